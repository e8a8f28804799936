' Copies one invoice row, and the load dataset it belongs to, into this form's controls and its
' charges grid. SetInvoiceDataRow is the entry point. It stores the load and row, fills the
' carrier or customer fields depending on LoadInvoiceType, and calls DisplayBillToInfo. It then
' builds a private charges table for the grid and loads the orders or stops, the AR/AP
' transactions and the GL codes, and finally works out whether the form is read-only. Populating
' is held True while controls are filled; SetInvoiceDefaults and DisplayBillToInfo save and
' restore its earlier value so they can run inside that fill. Option Compare Text makes the string
' comparisons here, such as "Cost", "Metric" and the Select Case codes, ignore case.
Option Compare Text

#Region "Imports"
Imports BridaLin
Imports BridaLin.ClientObjects

#End Region

Partial Public Class frmLoadInvoice
	Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' The caller must fill the combo lists first, because this routine only selects among their
    ''' existing items. The one exception is a saved customer-side carrier that is missing from the
    ''' list, which gets added. Any error is rethrown, but the Finally block still clears Populating
    ''' and refreshes the UI.
    ''' </summary>
    Public Sub SetInvoiceDataRow(ByRef objDR As DataRow, ByRef objLoad As BridaLin.ClientObjects.clsLoad)
        Dim strTitleBar As String, dvCharges As DataView
        Dim blnSelectedCarrier As Boolean
        Dim objItem As basStringUtils.ComboItem

        Try
            ' Populating is set back to False in Finally, not restored to an earlier value, so the
            ' form is never left in populating mode after this call.
            Populating = True

            mobjLoad = objLoad
            mobjDRInvoice = objDR
            ' Set up the length text
            If Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement")) = "Metric" Then
                ' Only the first load row's SystemOfMeasurement decides. Any value other than
                ' Metric gets the mileage and feet labels.
                lblTotalMileage.Text = "Distance (Km):"
                lnkBillableMileage.Text = "Billable Distance (Km):"
                lblTotalLength.Text = "Length (m):"
            Else
                lblTotalMileage.Text = "Mileage:"
                lnkBillableMileage.Text = "Billable Mileage:"
                lblTotalLength.Text = "Length (ft):"
            End If

            mintLoadTypeID = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID"), 0)

            ' These columns are assigned without Nz, so a null in LoadID, LoadInvoiceID or
            ' LoadInvoiceScreenID would fail the Integer conversion and abort the fill.
            mintLoadID = mobjDRInvoice("LoadID")
            mintLoadInvoiceID = mobjDRInvoice("LoadInvoiceID")
            mintLoadInvoiceScreenID = mobjDRInvoice("LoadInvoiceScreenID")
            mstrCarrierName = mobjDRInvoice("CarrierName").ToString
            mstrCarrierSCAC = mobjDRInvoice("CarrierSCAC").ToString

            LoadInvoiceType = CStr(mobjDRInvoice("LoadInvoiceType"))
            ' A null or zero AdjustmentToLoadInvoiceID means the invoice is not an adjustment. Any
            ' other id turns on the adjustment wording in the tab and title.
            mbIsAdjustment = (Nz(mobjDRInvoice("AdjustmentToLoadInvoiceID"), 0) <> 0)

            If mbIsAdjustment = True Then
                ' For example, an adjustment to PRO 123 gives the tab text "Invoice Information
                ' (Adjustment to PRO # 123)".
                pagInvoice.Text = "Invoice Information " & _
                    "(Adjustment to PRO # " & Nz(mobjDRInvoice("AdjustmentToPRONumber")) & ")"
            Else
                pagInvoice.Text = "Invoice Information"
            End If


            With mobjDRInvoice
                mintDefaultServiceModeID = Nz(.Item("DefaultServiceModeID"), 0)
                ' Cost invoices are the carrier side and everything else is the customer side; the
                ' two branches differ only in carrier selection and title text.
                If mstrLoadInvoiceType = "Cost" Then

                    ' With no saved agent on a cost invoice, nothing is selected here, but at
                    ' least one agent must exist. Otherwise the whole fill stops with this
                    ' exception.
                    If Nz(.Item("AgentContactID"), 0) = 0 Then
                        ' look for and select if there's only one carrier on the order.
                        If cboAgentCode.Items.Count = 0 Then
                            Throw New Exception("There are no carriers assigned to any stops on this load.")
                        End If
                    Else
                        AgentContactID = Nz(.Item("AgentContactID"), 0)
                    End If
                    If mbIsAdjustment Then
                        strTitleBar = "Carrier Adjustment Freight Bill - " & mobjDRInvoice("InvoiceStatus")
                    Else
                        strTitleBar = "Carrier Freight Bill - " & mobjDRInvoice("InvoiceStatus")
                    End If
                Else
                    ' On the customer side, an unsaved agent defaults to the first list entry when
                    ' the list has any.
                    If Nz(.Item("AgentContactID"), 0) = 0 Then
                        ' look for and select if there's only one carrier on the order.
                        If cboAgentCode.Items.Count > 0 Then cboAgentCode.SelectedIndex = 0
                    Else
                        blnSelectedCarrier = False
                        For Each objItem In cboAgentCode.Items
                            If objItem.ID = .Item("AgentContactID") Then
                                blnSelectedCarrier = True
                                cboAgentCode.SelectedItem = objItem
                                Exit For
                            End If
                        Next objItem
                        ' If the saved carrier is not an existing stop carrier,
                        '  then we need to add it to the list.
                        If blnSelectedCarrier = False Then
                            ' The saved agent's code and id are appended and selected, so a
                            ' carrier that no longer sits on any stop still shows and keeps its
                            ' id.
                            cboAgentCode.Items.Add(New basStringUtils.ComboItem(Nz(.Item("AgentContactCode")), _
                                CInt(.Item("AgentContactID"))))
                            cboAgentCode.SelectedIndex = cboAgentCode.Items.Count - 1
                        End If
                    End If
                    ' AgentContactID follows the combo selection, so it stays unset when the agent
                    ' list is empty.
                    If Not (cboAgentCode.SelectedItem Is Nothing) Then
                        AgentContactID = CType(cboAgentCode.SelectedItem, basStringUtils.ComboItem).ID
                    End If
                    If mbIsAdjustment Then
                        strTitleBar = "Customer Adjustment Freight Bill - " & mobjDRInvoice("InvoiceStatus")
                    Else
                        strTitleBar = "Customer Freight Bill - " & mobjDRInvoice("InvoiceStatus")
                    End If
                End If

                'invoice info tab
                'Note: The invoice form MUST always have values for the DefaultGLCode and the DefaultGLCodeID, so use the 
                'UserGLCode and UserGLCodeID when the values in the DB are empty.
                If Nz(.Item("DefaultGLCodeID"), 0) = 0 Then
                    ' A null or zero DefaultGLCodeID falls back to the user's GL code id; the grid
                    ' uses the result below as the default for new charge rows.
                    DefaultGLCodeID = mintDefaultUserGLCodeID
                Else
                    DefaultGLCodeID = Nz(.Item("DefaultGLCodeID"), 0)
                End If

                txtPRONumber.Text = Nz(.Item("PRONumber"))
                datPRODate.IntValue = .Item("PRODateInt")

                ' The search runs only for a positive id. If no item matches, the combo keeps
                ' whatever it already showed.
                If Nz(.Item("AgentContactServiceID"), 0) > 0 Then
                    Dim objCBI As basStringUtils.ComboItem
                    For Each objCBI In cboContactService.Items
                        If objCBI.ID = Nz(.Item("AgentContactServiceID"), 0) Then
                            cboContactService.SelectedItem = objCBI
                            Exit For
                        End If
                    Next
                End If

                ' ToString turns a null into an empty string, so missing or unknown codes select
                ' Domestic.
                Select Case .Item("ImportExportDomestic").ToString
                    Case "I"
                        optImport.Checked = True
                    Case "E"
                        optExport.Checked = True
                    Case Else
                        optDomestic.Checked = True
                End Select

                ' FindStringExact returns -1 when nothing matches. A null method defaults to PPD,
                ' and if even that text is absent the first entry (index 0) is used.
                Dim intMOP As Integer = cboMethodOfPayment.FindStringExact(CStr(Nz(.Item("MethodOfPayment"), "PPD")))
                cboMethodOfPayment.SelectedIndex = IIf(intMOP >= 0, intMOP, 0)

                txtReferenceNumber.Text = Nz(.Item("ReferenceNumber"))

                cboDirectOrIndirect.Text = CStr(Nz(.Item("DirectOrIndirect"), "Direct"))

                If Nz(.Item("ServiceModeID"), 0) > 0 Then
                    Dim objCBI As basStringUtils.ComboItem
                    For Each objCBI In cboServiceMode.Items
                        If objCBI.ID = Nz(.Item("ServiceModeID"), 0) Then
                            cboServiceMode.SelectedItem = objCBI
                            Exit For
                        End If
                    Next
                End If

                txtMasterBOLNumber.Text = Nz(.Item("MasterBOLNumber"))
                txtReferenceBOLNumber.Text = Nz(.Item("ReferenceBOLNumber"))

                ' FormatNumber rounds to one decimal before the value is set; for example, 123.46
                ' is shown as 123.5.
                tfdecBillableMileage.Value = FormatNumber(Nz(.Item("BillableMileage"), 0), 1)

                Dim cboI As basStringUtils.ComboItem, blnFound As Boolean
                blnFound = False
                'cboPaymentStatus 
                For Each cboI In cboPaymentStatus.Items
                    ' A null PaymentStatusID is compared as 0. If no item matches, the first
                    ' status is selected, so the combo is never left blank while it has items.
                    If cboI.ID = Nz(.Item("PaymentStatusID"), 0) Then
                        cboPaymentStatus.SelectedItem = cboI
                        blnFound = True
                        Exit For
                    End If
                Next

                If blnFound = False AndAlso cboPaymentStatus.Items.Count > 0 Then
					cboPaymentStatus.SelectedIndex = 0
                End If

                'cboPaymentStatusReason
                For Each cboI In cboPaymentStatusReason.Items
                    ' Unlike payment status, an unmatched reason has no fallback and the combo
                    ' keeps its current selection.
                    If cboI.ID = Nz(.Item("PaymentStatusReasonID"), 0) Then
                        cboPaymentStatusReason.SelectedItem = cboI
                        Exit For
                    End If
                Next
                txtPaymentStatusReasonDescription.Text = Nz(.Item("PaymentStatusReasonDescription"))

                tfdecAllocatedCostAmount.Value = Nz(.Item("AllocatedCostAmount"), 0)

                txtComments.Text = Nz(.Item("Comments"))

                '------------------------------------------------------------------
                'Carrier Info
                '------------------------------------------------------------------
                chkAgentIsCarrier.Checked = CBool(Nz(.Item("AgentIsCarrier"), True))
                ' ToString on a null column yields an empty string, so these text fields get
                ' blanks, not errors, for missing values.
                txtCarrierName.Text = .Item("CarrierName").ToString
                txtCarrierSCAC.Text = .Item("CarrierSCAC").ToString
                txtCarrierServiceDescription.Text = .Item("CarrierServiceDescription").ToString
                txtCarrierTrackingNumber.Text = .Item("CarrierTrackingNumber").ToString
                txtRateReferenceNumber.Text = .Item("RateReferenceNumber").ToString

                tfdecServiceGuideTransitDays.Value = Nz(.Item("ServiceGuideTransitDays"), 0)

                txtContainerNumber.Text = .Item("ContainerNumber").ToString
                txtSealNumber.Text = .Item("SealNumber").ToString
                txtOriginContainerNumber.Text = .Item("OriginContainerNumber").ToString
                txtInbondTransitNumber.Text = .Item("InbondTransitNumber").ToString
                txtExportBookingNumber.Text = .Item("ExportBookingNumber").ToString
                txtFreightForwarderName.Text = .Item("FreightForwarderName").ToString
                txtFreightForwarderStreet.Text = .Item("FreightForwarderStreet").ToString
                txtFreightForwarderCity.Text = .Item("FreightForwarderCity").ToString
                txtFreightForwarderState.Text = .Item("FreightForwarderState").ToString
                txtFreightForwarderZip.Text = .Item("FreightForwarderZip").ToString
                ' An empty country falls back to the user's default country for display.
                If .Item("FreightForwarderCountry").ToString = "" Then
                    tfcouFreightForwarderCountry.Value = pobjUser.DefaultCountry
                Else
                    tfcouFreightForwarderCountry.Value = .Item("FreightForwarderCountry").ToString
                End If
                ' The phone and fax are formatted with the row's country exactly as stored, not
                ' with the defaulted value chosen above.
                tfphoFreightForwarderPhone.SetValue(.Item("FreightForwarderPhone").ToString, .Item("FreightForwarderCountry").ToString)
                tfphoFreightForwarderFax.SetValue(.Item("FreightForwarderFax").ToString, .Item("FreightForwarderCountry").ToString)

                '------------------------------------------------------------------
                'Bill To Info
                '------------------------------------------------------------------
                DisplayBillToInfo()

                'Invoice-Level Rate Confirmation
                chkIsRateConfReceived.Checked = CBool(Nz(.Item("IsRateConfReceived"), False))
                txtRateConfReceivedDateTime.Text = .Item("RateConfReceivedDateTime").ToString
                datRateExpirationDateTime.IntValue = .Item("RateExpirationDateTimeInt")

                ' COD Tab
                If mstrLoadInvoiceType <> "Cost" Then
                    ' Only cost invoices keep the COD page, but the COD controls are still filled
                    ' below for every type.
                    tabMain.TabPages.Remove(pagCOD)
                End If
                tfdecCODAmount.Value = Nz(.Item("CODAmount"), 0)
                txtCODRemitToName.Text = .Item("CODRemitToName").ToString
                txtCODRemitToStreet.Text = .Item("CODRemitToStreet").ToString
                txtCODRemitToCity.Text = .Item("CODRemitToCity").ToString
                txtCODRemitToState.Text = .Item("CODRemitToState").ToString
                txtCODRemitToZip.Text = .Item("CODRemitToZip").ToString
                tfcouCODRemitToCountry.Value = .Item("CODRemitToCountry").ToString
                ' Any value other than Consignee, including blank, selects the shipper option.
                If .Item("CODPaidBy").ToString = "Consignee" Then
                    optCODPaidByConsignee.Checked = True
                Else
                    optCODPaidByShipper.Checked = True
                End If

                ' Any value other than CertifiedCheck, including blank, selects the company check
                ' option.
                If .Item("CODPaymentType").ToString = "CertifiedCheck" Then
                    optCODPaymentTypeCertifiedCheck.Checked = True
                Else
                    optCODPaymentTypeCompanyCheck.Checked = True
                End If

            End With

            ' Setup the dataview variables for the grid
            mobjDSInvoiceCharges = New DataSet("LoadInvoiceChargesSet")
            ' Copy the loadinvoicecharges to our dataview dataset, because it's all for this loadinvoice
            mobjDSInvoiceCharges.Tables.Add(mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Clone())

            ' Clone copied only the table's structure. Adding each child row's ItemArray creates
            ' new, separate rows, so grid edits change this private table and not the load
            ' dataset's rows directly.
            For Each objChargeDR As DataRow In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                mobjDSInvoiceCharges.Tables("LoadInvoiceCharges").Rows.Add(objChargeDR.ItemArray)
            Next

            ' The grid's table style is set up before the view is bound.
            SetupTableStyle()

            ' let's set up the dataview variables for the grid
            dvCharges = New DataView(mobjDSInvoiceCharges.Tables("LoadInvoiceCharges"))
            ' Set the default value for the GLCodes Column to be  of the last entered GLCode
            dvCharges.Table.Columns("GLCode").DefaultValue = mstrDefaultGLCode
            ' Rows added in the grid start with the GL code and id resolved earlier, so the
            ' DefaultGLCodeID assignment above must come first.
            dvCharges.Table.Columns("GLCodeID").DefaultValue = DefaultGLCodeID

            grdCharges.DataSource = dvCharges
            grdCharges.SetDataBinding(dvCharges, "")
            ' The handlers are attached only after the charge rows are copied in, so loading the
            ' rows does not fire them. RowDeleting is routed to the same handler as RowChanged.
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.RowChanged, AddressOf Charges_RowChanged
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.RowDeleting, AddressOf Charges_RowChanged
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.ColumnChanging, AddressOf Charges_ColumnChanging

            mobjLoad.SyncLoadTotals(False)

            ' A null invoice amount is shown as zero in currency format.
            lblTotalChargesData.Text = Format(Nz(mobjDRInvoice("LoadInvoiceAmount"), 0), "Currency")

            ' new way to display invoice information
            ' IF the invoice is of type order, the grid shows the order(s) on it.
            ' IF the invoice is of type stop, the grid shows the stop and all its direct child orders, each with an ordersubinvoice(charges to bill on each to the bill to)
            If mstrLoadInvoiceType = "Charge" Then
                ' Display the order# and total invoice charges for each order.
                Call DisplayLoadInvoiceOrders()
            Else
                'Bring all orders that are on this invoice, on all its stops
                Call DisplayLoadInvoiceStops(False)
            End If
            ' Display the ARTransactions for the invoice
            Call DisplayARAPTransactions()
            ' Get the cost GLcodes, for auto inserting of linehaul
            Call GetChargeGLCodes()

            ' A form already marked read-only stays that way. Otherwise GetRowReadOnlyStatus makes
            ' it read-only whenever it returns a non-empty string.
            If Not IsReadOnly Then
                ' Check the status of this load invoice based on the order status
                IsReadOnly = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                                                                   CInt(mobjDRInvoice("LoadInvoiceScreenID")), _
                                                                   "LoadInvoice", _
                                                                   pobjUser.UserInfo) <> ""
            End If

            ' Set the datagrid enable status before you fill the dataset
            DirectCast(grdCharges.DataSource, DataView).AllowNew = Not IsReadOnly
            ' Add, edit and delete on the charges grid all follow the read-only flag worked out
            ' above.
            DirectCast(grdCharges.DataSource, DataView).AllowEdit = Not IsReadOnly
            DirectCast(grdCharges.DataSource, DataView).AllowDelete = Not IsReadOnly

            ' For example, a read-only posted cost invoice is titled "Carrier Freight Bill - "
            ' plus its status, followed by " (Read Only)".
            Text = strTitleBar & IIf(Me.IsReadOnly = True, " (Read Only)", "")

            ' Modified is cleared only after every control has been set, so loading the invoice
            ' does not count as a user change.
            Modified = False
            mbInColumnChangingChargeCodeEvent = False

            ' Resizing is forced once so the layout fits the tabs and controls just filled.
            OnResize(New System.EventArgs())

        Catch ex As System.Exception
            Throw ex
        Finally
            Populating = False
            ' Only the local reference is cleared; the grid keeps its own reference to the view.
            dvCharges = Nothing
            Call UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' An invoice whose id is not positive has no transactions, so nothing is fetched. Cost
    ''' invoices read AP data and others read AR data. The unapplied list shows the transactions
    ''' keyed by their transaction id, and the applied list shows the details keyed by detail id.
    ''' Errors are shown rather than rethrown, so a failed fetch does not stop SetInvoiceDataRow.
    ''' </summary>
    Private Sub DisplayARAPTransactions()
        Dim objInvoices As BridaLin.IInvoices, dsTrans As DataSet
        Try

            If mintLoadInvoiceID > 0 Then
                objInvoices = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IInvoices,BridaLin")),  _
                    BridaLin.IInvoices)
                Call SetupColumnHeaders("tflvwUnappliedTransactions")
                Call SetupColumnHeaders("tflvwAppliedTransactions")
                If mstrLoadInvoiceType = "Cost" Then
                    dsTrans = objInvoices.GetAPTransactions(pRequestSettings, pobjUser.CompanyID, 0, mintLoadInvoiceID, True, pobjUser.UserName)
                    Call tflvwUnappliedTransactions.SetDataTable(dsTrans.Tables(0), New String() {"APTransactionID"})
                    dsTrans = objInvoices.GetAPTransactionDetails(pRequestSettings, pobjUser.CompanyID, 0, 0, mintLoadInvoiceID, pobjUser.UserName)
                    Call tflvwAppliedTransactions.SetDataTable(dsTrans.Tables(0), New String() {"APTransactionDetailID"})
                Else
                    dsTrans = objInvoices.GetARTransactions(pRequestSettings, pobjUser.CompanyID, 0, mintLoadInvoiceID, True, pobjUser.UserName)
                    Call tflvwUnappliedTransactions.SetDataTable(dsTrans.Tables(0), New String() {"ARTransactionID"})
                    dsTrans = objInvoices.GetARTransactionDetails(pRequestSettings, pobjUser.CompanyID, 0, 0, mintLoadInvoiceID, pobjUser.UserName)
                    Call tflvwAppliedTransactions.SetDataTable(dsTrans.Tables(0), New String() {"ARTransactionDetailID"})
                End If
            End If
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            If dsTrans Is Nothing = False Then dsTrans.Dispose()
            objInvoices = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Fills the agent or bill-to contact for the user when there is exactly one choice. If both
    ''' rules apply, the bill-to rule runs last and sets ContactID again. mbSettingDefaults is True
    ''' only while this runs.
    ''' </summary>
    Public Sub SetInvoiceDefaults()

        Dim blnPopulating As Boolean

        Try

            ' The earlier Populating value is kept so it can be restored in Finally, which leaves
            ' a surrounding fill still in populating mode.
            blnPopulating = Populating
            Populating = True
            mbSettingDefaults = True

            ' If our load has no cost invoice yet and there is only one option for our
            ' carrier, we can go ahead and set this value for the user automatically.
            If mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'").Count = 0 Then
                ' The agent rule applies only when the load has no cost invoice yet and the agent
                ' list holds exactly one entry.
                If cboAgentCode.Items.Count = 1 Then
                    mstrContactType = "Agent"
                    ContactID = CType(cboAgentCode.Items(0), basStringUtils.ComboItem).ID
                End If
            End If

            ' If method of payment is "Third Party" and there is only one option for our
            ' bill to, then we can go ahead and set this value for the user automatically.
            If cboMethodOfPayment.Text = "3P" Then
                ' The bill-to rule applies only when the method of payment reads 3P and exactly
                ' one bill-to code is listed.
                If cboBillToCode.Items.Count = 1 Then
                    mstrContactType = "BillTo"
                    ContactID = CType(cboBillToCode.Items(0), basStringUtils.ComboItem).ID
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Populating = blnPopulating
            mbSettingDefaults = False
        End Try

    End Sub

    ''' <summary>
    ''' Fills the bill-to fields from the stored invoice row. SetInvoiceDataRow calls it in the
    ''' middle of its fill, which is why the earlier Populating value is saved and restored. Errors
    ''' are shown rather than thrown.
    ''' </summary>
    Private Sub DisplayBillToInfo()
        Dim bPopulating As Boolean, cboI As basStringUtils.ComboItem, bFound As Boolean

        Try

            bPopulating = Populating
            Populating = True

            With mobjDRInvoice
                cboBillToCode.Text = Nz(.Item("BillToContactCode"))
                txtBillToContactName.Text = Nz(.Item("BillToContactName"))
                ' Leading and trailing blanks in the stored address are removed before display.
                txtBillToAddress.Text = Trim(Nz(.Item("BillToAddress")))

                bFound = False
                For Each cboI In cboPaymentTerms.Items
                    ' Payment terms are matched by id. A null is compared as 0.
                    If cboI.ID = Nz(.Item("PaymentTerms"), 0) Then
                        cboPaymentTerms.SelectedItem = cboI
                        bFound = True
                        Exit For
                    End If
                Next
                If Not bFound Then
                    ' Terms missing from the list are typed in as text instead; for example, an
                    ' unlisted 45 shows as "45".
                    cboPaymentTerms.Text = CStr(Nz(.Item("PaymentTerms"), 0))
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = bPopulating
            cboI = Nothing
            ' The UI is refreshed here and again when SetInvoiceDataRow finishes.
            Call UpdateUI()
        End Try
    End Sub

End Class
