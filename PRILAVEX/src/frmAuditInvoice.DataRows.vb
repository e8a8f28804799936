' Fills the audit invoice form from one audit DataRow and one load invoice DataRow, then works out
' which parts of the load may still be edited. SetAuditInvoiceDataRows stores both rows in form
' fields. Unless it is only refreshing, it fetches the related order, pickup and dropoff rows. It
' then copies values into the controls and runs read-only checks in order: audit, load, invoice,
' the two stops, then the order. SetupOtherFreightBillMenu builds the other-freight-bills link
' menu from the same load dataset. Under Option Compare Text, string tests such as = "Charge" or =
' "Metric" ignore case.
Option Compare Text

Imports BridaLin

Partial Public Class frmAuditInvoice
    Inherits frmTFBase

    ''' <summary>
    ''' With bRefreshOnly True, the order, pickup and dropoff rows already held are kept. The
    ''' reference lookups, new-load defaults, audit profile fetch and duplicate PRO check are also
    ''' skipped. A full load clears those rows first; later steps index mobjDROrders(0),
    ''' mobjDRPickupLSOs(0) and mobjDRDropoffLSOs(0), so the Get*InvoiceReferences call must set
    ''' them again.
    ''' </summary>
    Private Sub SetAuditInvoiceDataRows(ByRef objDRAudit As DataRow, ByRef objDRInvoice As DataRow, ByVal bRefreshOnly As Boolean)
        Dim strFormTitle As String
        Dim objItem As basStringUtils.ComboItem
        Dim strLoadInvoiceType As String
        Dim intAgentContactServiceID As Integer
        Dim intServiceModeID As Integer = 0

        Try

            ' Populating stays True for the whole fill, and the Finally block resets it even when
            ' an exception leaves this method.
            Populating = True
            mobjDRInvoice = objDRInvoice
            mobjDRAudit = objDRAudit
            If Not bRefreshOnly Then
                mobjDROrders = Nothing
                mobjDRPickup = Nothing
                mobjDRDropoff = Nothing
            End If

            mintLoadInvoiceScreenID = mobjDRInvoice("LoadInvoiceScreenID")
            mstrLoadInvoiceType = mobjDRInvoice("LoadInvoiceType")
            mobjLoad.CurrentAuditScreenID = CInt(objDRAudit("AuditScreenID"))

            If Not bRefreshOnly Then
                ' Any LoadInvoiceType other than Charge, in any letter case, is looked up as a
                ' cost invoice.
                If mstrLoadInvoiceType = "Charge" Then
                    GetChargeInvoiceReferences()
                Else
                    GetCostInvoiceReferences()
                End If
            End If

            ' Defaults for a new load: both stops take the invoice's agent contact. The pickup
            ' uses the PRO date as both begin and end date, and the dropoff dates are zeroed. Null
            ' values become 0, and only the first stop order of each stop is marked on time.
            If mbIsNewLoad AndAlso Not bRefreshOnly Then
                mobjDRPickup("AgentContactID") = Nz(mobjDRInvoice("AgentContactID"), 0)
                mobjDRDropoff("AgentContactID") = Nz(mobjDRInvoice("AgentContactID"), 0)
                mobjDRPickup("PickupOrDropoffDateTimeBeginInt") = Nz(mobjDRInvoice("PRODateInt"), 0)
                mobjDRPickup("PickupOrDropoffDateTimeEndInt") = Nz(mobjDRInvoice("PRODateInt"), 0)
                mobjDRPickup("PickupOrDropoffDateTimeBeginTime") = ""
                mobjDRPickup("PickupOrDropoffDateTimeEndTime") = ""
                mobjDRDropoff("PickupOrDropoffDateTimeBeginInt") = 0
                mobjDRDropoff("PickupOrDropoffDateTimeEndInt") = 0
                mobjDRDropoff("PickupOrDropoffDateTimeBeginTime") = ""
                mobjDRDropoff("PickupOrDropoffDateTimeEndTime") = ""

                mobjDRPickupLSOs(0)("DeliveredOnTime") = True
                mobjDRDropoffLSOs(0)("DeliveredOnTime") = True
            End If

            SetupOtherFreightBillMenu()

            ' An invoice counts as an adjustment when AdjustmentToLoadInvoiceID is neither null
            ' nor 0.
            mbIsAdjustment = (Nz(mobjDRInvoice("AdjustmentToLoadInvoiceID"), 0) <> 0)
            With mobjDRInvoice
                ' Example: AddNew, a new load, an adjustment and a Charge invoice give "New Audit
                ' - New Customer Adj. Freight Bill". " (Read Only)" is appended at the end if the
                ' form ends up read-only.
                strLoadInvoiceType = CStr(IIf(mstrLoadInvoiceType = "Charge", "Customer", "Carrier"))
                If AddNew Then
                    strFormTitle = "New Audit - " & CStr(IIf(mbIsNewLoad, "New ", "Existing ")) & CStr(IIf(mbIsAdjustment, strLoadInvoiceType & " Adj. Freight Bill", strLoadInvoiceType & " Freight Bill"))
                Else
                    strFormTitle = "Audit - " & CStr(IIf(mbIsAdjustment, strLoadInvoiceType & " Adj. Freight Bill", strLoadInvoiceType & " Freight Bill"))
                End If


                OrderContactID = CInt(Nz(mobjDROrders(0)("OrderContactID"), 0))

                BillToContactID = CInt(Nz(.Item("BillToContactID"), 0))
                ' With no linked bill-to contact, the free-text bill-to fields are joined with
                ' single spaces. Null parts become empty, so a missing street leaves two spaces
                ' between name and city.
                If Nz(.Item("BillToContactID"), 0) = 0 Then
                    txtBillToContactName.Text = CStr(Nz(.Item("BillToName"), ""))
                    txtBillToContactName.Text &= " " & Nz(.Item("BillToStreet"), "")
                    txtBillToContactName.Text &= " " & Nz(.Item("BillToCity"), "")
                    txtBillToContactName.Text &= " " & Nz(.Item("BillToState"), "")
                    txtBillToContactName.Text &= " " & Nz(.Item("BillToZip"), "")
                End If
                intAgentContactServiceID = CInt(Nz(.Item("AgentContactServiceID"), 0))
                intServiceModeID = CInt(Nz(.Item("ServiceModeID"), 0))
                AgentContactID = CInt(Nz(.Item("AgentContactID"), 0))

                ' The ID is written back only when it is non-zero, so a null AgentContactServiceID
                ' stays null instead of becoming 0.
                If intAgentContactServiceID <> 0 Then .Item("AgentContactServiceID") = intAgentContactServiceID
                txtPRONumber.Text = Nz(.Item("PRONumber"))

                datPRODate.IntValue = Nz(.Item("PRODateInt"), 0)

                txtOrderNumber.Text = Nz(mobjDROrders(0)("OrderNumber"))

                txtMasterBOLNumber.Text = Nz(.Item("MasterBOLNumber"))
                cboMethodOfPayment.Text = Nz(.Item("MethodOfPayment"))
                cboDirectOrIndirect.Text = Nz(.Item("DirectOrIndirect"))
                tfdecFuelSurchargePercentage.Value = CDec(Nz(mobjDRAudit("FuelSurchargePercentage"), 0))

                'Populate Service Name combobox
                mintDefaultServiceModeID = CInt(Nz(.Item("DefaultServiceModeID"), 0))
                ' Selects the first combo item whose ID matches. If none matches, the existing
                ' selection is left as it was; the payment status loops below behave the same way.
                For Each objItem In cboContactService.Items
                    If objItem.ID = Nz(.Item("AgentContactServiceID"), 0) Then
                        cboContactService.SelectedItem = objItem
                        Exit For
                    End If
                Next

                'Populate Service Mode combobox
                If intServiceModeID <> 0 Then
                    ' Mirrors the service row: the value is written back, and the combo searched,
                    ' only for a non-zero ServiceModeID.
                    .Item("ServiceModeID") = intServiceModeID
                    For Each objItem In cboServiceMode.Items
                        If objItem.ID = Nz(.Item("ServiceModeID"), 0) Then
                            cboServiceMode.SelectedItem = objItem
                            Exit For
                        End If
                    Next
                End If

                txtOrigin.Text = Nz(mobjDRPickup("StopAddress"))
                txtDestination.Text = Nz(mobjDRDropoff("StopAddress"))
                tfdecBillableMileage.Value = CDec(Nz((.Item("BillableMileage")), 0))

                SetItemPanelProperties()

                ' The items panel is filtered by the LoadOrderID of the first order, and the codes
                ' panel by this invoice's LoadInvoiceID. Both use the IsReadOnly value from before
                ' the read-only checks below; the items panel is set again afterwards.
                panInvoiceItems.SetDataTable(mobjLoad.LoadDataSet.Tables("LoadOrderItems"), "LoadOrderID=" & mobjDROrders(0).Item("LoadOrderID").ToString, _
                                             "", IsReadOnly, True)
                panInvoiceCodes.SetDataTable(mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes"), "LoadInvoiceID=" & mobjDRInvoice.Item("LoadInvoiceID").ToString, _
                                             "", IsReadOnly, True)

                For Each objItem In cboPaymentStatus.Items
                    If objItem.ID = Nz(.Item("PaymentStatusID"), 0) Then
                        cboPaymentStatus.SelectedItem = objItem
                        Exit For
                    End If
                Next
                For Each objItem In cboPaymentStatusReason.Items
                    If objItem.ID = Nz(.Item("PaymentStatusReasonID"), 0) Then
                        cboPaymentStatusReason.SelectedItem = objItem
                        Exit For
                    End If
                Next
                txtPaymentStatusReasonDescription.Text = Nz(.Item("PaymentStatusReasonDescription"))

                txtOrderReferenceNumber.Text = Nz(mobjDROrders(0).Item("ReferenceNumber"))

                tfdecCODAmount.Value = CDec(Nz(.Item("CODAmount"), 0))
                tfdecTotalLength.Value = CDec(Nz(.Item("TotalLength"), 0))


                datPickupRequestedDate.IntValue = mobjDRPickup("PickupOrDropoffDateTimeBeginInt")
                timPickupRequestedTimeBegin.Value = Nz(mobjDRPickup("PickupOrDropoffDateTimeBeginTime"))
                timPickupRequestedTimeEnd.Value = Nz(mobjDRPickup("PickupOrDropoffDateTimeEndTime"))

                datDropoffRequestedDate.IntValue = mobjDRDropoff("PickupOrDropoffDateTimeBeginInt")
                timDropoffRequestedTimeBegin.Value = Nz(mobjDRDropoff("PickupOrDropoffDateTimeBeginTime"))
                timDropoffRequestedTimeEnd.Value = Nz(mobjDRDropoff("PickupOrDropoffDateTimeEndTime"))

                ' Actual pickup and delivery values come from the first stop order of each stop. A
                ' null DeliveredOnTime shows as checked.
                tfdatPickupDate.IntValue = Nz(mobjDRPickupLSOs(0).Item("PODDateTimeInt"), 0)
                tftimPickupTime.Value = mobjDRPickupLSOs(0).Item("PODDateTimeTime").ToString
                chkPickedUpOnTime.Checked = CBool(Nz(mobjDRPickupLSOs(0).Item("DeliveredOnTime"), True))

                tfdatPODDate.IntValue = Nz(mobjDRDropoffLSOs(0).Item("PODDateTimeInt"), 0)
                tftimPODTime.Value = mobjDRDropoffLSOs(0).Item("PODDateTimeTime").ToString
                chkDeliveredOnTime.Checked = CBool(Nz(mobjDRDropoffLSOs(0).Item("DeliveredOnTime"), True))


            End With

            'Set para read only flags
            mbLoadIsReadOnly = False
            ' Each level below is checked only when the level above it is not read-only, and a
            ' read-only level forces every level under it. Example: if the load is read-only, the
            ' invoice, pickup, dropoff and order all become read-only with no further lookups or
            ' messages.
            mbLoadInvoiceIsReadOnly = False
            mbPickupIsReadOnly = False
            mbDropoffIsReadOnly = False
            mbLoadOrderIsReadOnly = False

            'Check Audit row read only state
            If Not IsReadOnly Then
                ' strLoadInvoiceType is reused here as a message holder. A non-empty result from
                ' GetRowReadOnlyStatus marks the row read-only and is shown to the user as the
                ' reason.
                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjDRAudit("AuditScreenID")), "Audit", basMain.pobjUser.UserInfo)
                If strLoadInvoiceType <> "" Then
                    MsgBox(strLoadInvoiceType, , pstrMsgBoxTitle)
                    IsReadOnly = True
                End If
            End If

            If IsReadOnly Then
                mbLoadIsReadOnly = True
            End If

            'Next, check Load readonly state
            If Not mbLoadIsReadOnly Then
                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjLoad.LoadDataSet.Tables("Loads").Rows(0).Item("LoadID")), "Load", basMain.pobjUser.UserInfo)
                If strLoadInvoiceType <> "" Then
                    MsgBox(strLoadInvoiceType & vbNewLine & "Some elements cannot be edited.", , pstrMsgBoxTitle)
                    mbLoadIsReadOnly = True
                End If
            End If

            If mbLoadIsReadOnly Then
                mbLoadInvoiceIsReadOnly = True
            End If

            'Now, check LoadInvoice readonly state.
            If Not mbLoadInvoiceIsReadOnly Then

                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                                        CInt(mobjDRInvoice.Item("LoadInvoiceScreenID")), "LoadInvoice", basMain.pobjUser.UserInfo)
                If strLoadInvoiceType <> "" Then
                    ' Opening a new audit on a read-only Cost invoice aborts the whole fill. The
                    ' exception passes back to the caller through the Catch block, and Finally
                    ' still resets Populating and calls UpdateUI.
                    If AddNew And mobjDRInvoice("LoadInvoiceType") = "Cost" Then
                        Throw New Exception(strLoadInvoiceType & vbNewLine & "You cannot create an audit from a read-only carrier freight bill.")
                    Else
                        MsgBox(strLoadInvoiceType & vbNewLine & "Some elements cannot be edited.", , pstrMsgBoxTitle)
                        mbLoadInvoiceIsReadOnly = True
                    End If

                End If
            End If

            If mbLoadInvoiceIsReadOnly Then
                mbPickupIsReadOnly = True
                mbDropoffIsReadOnly = True
                mbLoadOrderIsReadOnly = True
            End If

            ' The pickup and dropoff are checked separately, so one stop can be read-only while
            ' the other stays editable. Their messages are prefixed Origin and Destination.
            If Not mbPickupIsReadOnly Then
                'get pickup type of read only error
                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                                    CInt(mobjDRPickup.Item("LoadStopScreenID")), "LoadStop", basMain.pobjUser.UserInfo)

                If strLoadInvoiceType <> "" Then
                    MsgBox("Origin " & strLoadInvoiceType & vbNewLine & "Some elements cannot be edited.", , pstrMsgBoxTitle)
                    mbPickupIsReadOnly = True
                End If
            End If

            If Not mbDropoffIsReadOnly Then
                'get dropoff type of read only error
                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                                    CInt(mobjDRDropoff.Item("LoadStopScreenID")), "LoadStop", basMain.pobjUser.UserInfo)

                If strLoadInvoiceType <> "" Then
                    MsgBox("Destination " & strLoadInvoiceType & vbNewLine & "Some elements cannot be edited.", , pstrMsgBoxTitle)
                    mbDropoffIsReadOnly = True
                End If
            End If


            If Not mbLoadOrderIsReadOnly Then
                strLoadInvoiceType = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                                    CInt(mobjDROrders(0).Item("LoadOrderScreenID")), "LoadOrder", basMain.pobjUser.UserInfo)

                If strLoadInvoiceType <> "" Then
                    MsgBox(strLoadInvoiceType & vbNewLine & "Some elements cannot be edited.", , pstrMsgBoxTitle)
                    mbLoadOrderIsReadOnly = True
                End If
            End If

            ' Invoice items cannot be edited on adjustments, even when the invoice row itself is
            ' editable.
            panInvoiceItems.IsReadOnly = IsReadOnly Or mbLoadInvoiceIsReadOnly Or mbIsAdjustment
            ' The setting comes from the first row of the dataset's first table. Only "Metric"
            ' switches the label to kilometres; any other value, including null, shows miles.
            If Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement")) = "Metric" Then
                lnkBillableDistance.Text = "Billable Distance (Km)"
            Else
                lnkBillableDistance.Text = "Billable Mileage"

            End If


            ' The audit profile must be fetched before the Customer Pricing test below, which
            ' reads mstrAuditProfileBillingMethod. On a refresh, the value from the earlier full
            ' load is used.
            If Not bRefreshOnly Then
                GetAuditProfile()
                CheckForDuplicatePRONumber()
            End If

            ' For a saved invoice whose audit has not been saved yet, under Customer Pricing,
            ' CustomerAmount is taken from the other non-Cost invoices. The loop does not stop at
            ' the first match, so the last such row wins; with other Charge rows of 100 then 150,
            ' CustomerAmount becomes 150.
            If (Nz(mobjDRInvoice("LoadInvoiceID"), 0) <> 0) Then
                If (Nz(mobjDRAudit("AuditID"), 0) = 0) Then
                    If (mstrAuditProfileBillingMethod = "Customer Pricing") Then
                        For Each objDRLoadInvoice As Object In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                            If (objDRLoadInvoice.Item("LoadInvoiceScreenID") <> mintLoadInvoiceScreenID AndAlso objDRLoadInvoice.Item("LoadInvoiceType") <> "Cost") Then
                                mobjDRAudit("CustomerAmount") = Nz(objDRLoadInvoice.Item("LoadInvoiceAmount"), 0)
                            End If
                        Next
                    End If
                End If
            End If

            With mobjDRAudit
                tfdecAuditBatchID.Value = CDec(Nz((.Item("AuditBatchID")), 0))
            End With

            ' Runs after CustomerAmount may have been set above and before UpdateTotals reads the
            ' totals.
            mobjLoad.SyncLoadTotals(True) ' wait to recalc when Audit record is available

            ' Both amount labels start hidden on every fill; whatever runs afterwards decides
            ' whether they reappear.
            lblLoadInvoiceAmount.Visible = False
            lblLoadInvoiceAmountWarning.Visible = False

            UpdateTotals()

            Me.Text = strFormTitle & CStr(IIf(IsReadOnly, " (Read Only)", ""))

        Catch ex As Exception
            Throw ex
        Finally
            ' UpdateUI runs only after Populating is False, whether the fill succeeded or failed.
            Populating = False
            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Lists every LoadInvoices row except the one on screen as a menu item on the link. The menu
    ''' is created, or its old items cleared, only when the first such row is found. With no other
    ''' rows the earlier items stay, but the link is disabled.
    ''' </summary>
    Private Sub SetupOtherFreightBillMenu()

        Dim bSet As Boolean = False
        Dim strCodeName As String = ""
        Dim objDRLoadInvoice As DataRow

        Try

            For Each objDRLoadInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If objDRLoadInvoice("LoadInvoiceScreenID") <> mintLoadInvoiceScreenID Then 'ignore rows that are not visible. deleted or from the wrong carrier

                    If Not bSet Then
                        If lnkOtherFreightBills.ContextMenu Is Nothing Then
                            lnkOtherFreightBills.ContextMenu = New System.Windows.Forms.ContextMenu
                        Else
                            lnkOtherFreightBills.ContextMenu.MenuItems.Clear()
                        End If
                    End If
                    bSet = True

                    ' Cost rows are labelled by agent code. Other rows are labelled by bill-to
                    ' code, with the prefix Quote, Client Quote or Charge chosen from
                    ' InvoiceStatus.
                    If objDRLoadInvoice("LoadInvoiceType") = "Cost" Then
                        strCodeName = "Cost " & objDRLoadInvoice("AgentContactCode").ToString
                    Else 'support for Client quotes
                        If objDRLoadInvoice("InvoiceStatus").ToString = "Quote" Then

                            strCodeName = "Quote " & objDRLoadInvoice("BillToContactCode").ToString
                        ElseIf objDRLoadInvoice("InvoiceStatus").ToString = "Client Quote" Then
                            strCodeName = "Client Quote " & objDRLoadInvoice("BillToContactCode").ToString
                        Else
                            strCodeName = "Charge " & objDRLoadInvoice("BillToContactCode").ToString
                        End If
                    End If
                    ' Example: a Cost row with agent code ABC and amount 1234.5 gives "Cost ABC
                    ' $1,234.50" under a US culture, since FormatCurrency follows the current
                    ' culture.
                    strCodeName &= " " & FormatCurrency(Nz(objDRLoadInvoice("LoadInvoiceAmount"), 0), 2)

                    ' Each item calls OpenOtherFreightBill and carries that row's
                    ' LoadInvoiceScreenID, as a string, in its Tag.
                    lnkOtherFreightBills.ContextMenu.MenuItems.Add(strCodeName, AddressOf OpenOtherFreightBill).Tag = objDRLoadInvoice("LoadInvoiceScreenID").ToString

                End If

            Next
            lnkOtherFreightBills.Enabled = bSet
        Catch ex As Exception

            ' Errors are shown here and not rethrown, so SetAuditInvoiceDataRows keeps filling the
            ' form after a menu failure.
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            objDRLoadInvoice = Nothing
        End Try
    End Sub


End Class
