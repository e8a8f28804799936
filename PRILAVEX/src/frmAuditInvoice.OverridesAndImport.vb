' Controls the audit invoice form's enabled and read-only state, its layout on resize, its edit
' lock, the duplicate freight bill number check and the import of outside data into the load's
' rows. UpdateUI reads the form's flags (IsReadOnly, Modified, AddNew, the adjustment and load
' lock flags, the audit batch ID) to set main menu functions and controls, then calls the base.
' Modify renews the load's write lock on the first change to an existing load, and switches the
' form to read-only if the renewal fails. GetDataImportInformation copies the UI into the data set
' first, fetches import data from a remote service, and writes it into the invoice, first order,
' pickup, drop-off and invoice code rows before relinking the audit and invoice rows. Option
' Compare Text makes every string = and <> here ignore case, so "Approved", "3P", "Fatal" and code
' names match in any case.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing
Imports BridaLin.ClientObjects

Partial Public Class frmAuditInvoice
    Inherits PRILAVEX.frmTFBase

#Region "   Public Sub UpdateUI()"
    ''' <summary>
    ''' Recomputes which controls and menu functions are usable from the form's current flags, and
    ''' calls the base UpdateUI last. Any error is shown but not rethrown, so a failure leaves some
    ''' controls in their earlier state.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Dim blnHasMultipleOrders As Boolean = False
        Try
            ' Returns at once while the form is being populated, so state is never derived from
            ' half-loaded values.
            If Populating = True Then Exit Sub
            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                ' Save needs unsaved changes on a writable record. Print and Delete need an
                ' existing record (AddNew False), and Delete also needs the record to be writable.
                .SetApplicationFunction("File.Save", (Modified = True And Me.IsReadOnly = False))
                .SetApplicationFunction("File.Print", (Me.AddNew = False))
                .SetApplicationFunction("File.Undo", (Modified = True))
                .SetApplicationFunction("File.Delete", (Me.AddNew = False And Me.IsReadOnly = False))
            End With
            ' The events link needs a saved audit: a null AuditID becomes 0 through Nz, so an
            ' unsaved audit keeps the link disabled.
            If IsNothing(mobjDRAudit) = True Then
                Me.lnkEvents.Enabled = False
            Else
                Me.lnkEvents.Enabled = (basMain.Nz(Me.mobjDRAudit("AuditID"), 0) <> 0)
            End If
            If Me.cboPaymentStatus.SelectedItem Is Nothing Then
                Me.lnkMapContacts.Enabled = False
            Else
                ' Contact mapping opens only once the selected payment status is Approved;
                ' SelectedItem is late-bound here, so its item must expose ID.
                Me.lnkMapContacts.Enabled = (Me.cboPaymentStatus.SelectedItem.ID = BridaLin.clsTFEnums.PaymentStatus.Approved)
            End If
            lnkPerformAudit.Enabled = (Me.IsReadOnly = False)
            lnkAutoCode.Enabled = (Me.IsReadOnly = False)

            ' A nonzero audit batch ID locks both payment combos. For example, batch 0 on a
            ' writable form enables them, while batch 12 disables them even when the form is
            ' writable. The reason combo is also locked while the status text reads Approved.
            Me.cboPaymentStatus.Enabled = (Me.IsReadOnly = False And Me.tfdecAuditBatchID.Value = 0)
            Me.cboPaymentStatusReason.Enabled = (Me.IsReadOnly = False And Me.cboPaymentStatus.Text <> "Approved" And Me.tfdecAuditBatchID.Value = 0)
            Me.lnkRetrieveData.Enabled = (Me.IsReadOnly = False)
            Me.lnkAllocateCosts.Enabled = (Me.IsReadOnly = False)

            ' These two links depend only on the adjustment and invoice lock flags, not on
            ' IsReadOnly.
            Me.lnkAdditionalReferenceInfo.Enabled = Not (Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly)
            Me.lnkBillableDistance.Enabled = Not (Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly)

            ' On a read-only form only the two lookup links are disabled here; the text boxes keep
            ' whatever read-only state was last applied.
            If Me.IsReadOnly = True Then
                Me.lnkGetAgentContact.Enabled = False
                Me.lnkGetBillToContact.Enabled = False
            Else
                Me.SetControlReadOnly(Me.txtAgentContactCode, (Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly Or Me.tfdecAuditBatchID.Value <> 0))
                Me.lnkGetAgentContact.Enabled = Not (Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly Or Me.tfdecAuditBatchID.Value <> 0)
                ' The bill-to code can be edited only when the method of payment is "3P" and no
                ' lock condition holds. With any other method it is read-only, and TabStop follows
                ' it so tabbing skips the locked box.
                Me.SetControlReadOnly(Me.txtBillToContactCode, ((Me.cboMethodOfPayment.Text <> "3P") Or Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly Or Me.tfdecAuditBatchID.Value <> 0))
                Me.txtBillToContactCode.TabStop = Not Me.txtBillToContactCode.ReadOnly
                Me.lnkGetBillToContact.Enabled = ((Me.cboMethodOfPayment.Text = "3P") And Not (Me.mbIsAdjustment Or Me.mbLoadInvoiceIsReadOnly Or Me.tfdecAuditBatchID.Value <> 0))
                Me.SetControlReadOnly(Me.txtOrderNumber, (Me.mbLoadOrderIsReadOnly Or Me.mbIsAdjustment))
                Me.SetControlReadOnly(txtOrderReferenceNumber, (Me.mbLoadOrderIsReadOnly Or Me.mbIsAdjustment))
                Me.SetControlReadOnly(Me.txtPRONumber, Me.mbLoadInvoiceIsReadOnly)
                Me.datPRODate.ReadOnly = Me.mbLoadInvoiceIsReadOnly
                Me.cboMethodOfPayment.Enabled = (Me.mbLoadInvoiceIsReadOnly = False)
                Me.cboDirectOrIndirect.Enabled = (Me.mbLoadInvoiceIsReadOnly = False)
                Me.SetControlReadOnly(Me.txtMasterBOLNumber, (Me.mbLoadInvoiceIsReadOnly Or Me.mbIsAdjustment))
                Me.cboServiceMode.Enabled = (Me.mbLoadInvoiceIsReadOnly = False)
                Me.cboContactService.Enabled = (Me.mbLoadInvoiceIsReadOnly = False)
                ' More than one order row locks the total length box; when mobjDROrders is Nothing
                ' the flag stays False.
                If mobjDROrders IsNot Nothing Then
                    blnHasMultipleOrders = mobjDROrders.Length > 1
                End If
                Me.SetControlReadOnly(Me.tfdecTotalLength, (Me.mbLoadOrderIsReadOnly Or Me.mbLoadInvoiceIsReadOnly Or Me.mbIsAdjustment Or blnHasMultipleOrders))
            End If
            ' The pickup and drop-off controls follow their own lock flags and are set whether or
            ' not the form is read-only.
            Me.datPickupRequestedDate.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.timPickupRequestedTimeBegin.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.timPickupRequestedTimeEnd.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.datDropoffRequestedDate.Enabled = (Me.mbDropoffIsReadOnly = False)
            Me.timDropoffRequestedTimeBegin.Enabled = (Me.mbDropoffIsReadOnly = False)
            Me.timDropoffRequestedTimeEnd.Enabled = (Me.mbDropoffIsReadOnly = False)
            'rem - Updated the UI to set the TF datetime controls to enabled to allow users to complete the offering of the original values from the DEN
            Me.tfdatPickupDate.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.tftimPickupTime.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.chkPickedUpOnTime.Enabled = (Me.mbPickupIsReadOnly = False)
            Me.tfdatPODDate.Enabled = (Me.mbDropoffIsReadOnly = False)
            Me.tftimPODTime.Enabled = (Me.mbDropoffIsReadOnly = False)
            Me.chkDeliveredOnTime.Enabled = (Me.mbDropoffIsReadOnly = False)

            MyBase.UpdateUI()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region "   Private Sub lnkViewAuditDetails_LinkClicked(...) Handles lnkViewAuditDetails.LinkClicked)"
    Private Sub lnkViewAuditDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewAuditDetails.LinkClicked
        Me.ViewAuditDetails(False)
    End Sub
#End Region

#Region "   Protected Overrides Sub OnResize(...)"
    ''' <summary>
    ''' Lays out the form only when the tracked width or height reaches the form's minimum, so
    ''' shrinking below the minimum keeps the last layout. Width and height are handled separately,
    ''' and any exception is swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' fraMain keeps equal margins on both sides: client width minus twice its left
                ' offset.
                Me.fraMain.Width = Me.ClientSize.Width - (Me.fraMain.Left * 2)

                Me.tabItemsCodes.Width = Me.fraMain.Width - Me.tabItemsCodes.Left - 8
                Me.pagItems.Width = Me.tabItemsCodes.Width
                ' The items panel fills the page, leaving room for the totals panel and two
                ' 5-pixel gaps, and the totals panel sits just after it. For example, a page of
                ' 800, totals of 150 and a left of 3 give 800-5-150-5-3=637, with the totals panel
                ' at left 3+637+5=645.
                Me.panInvoiceItems.Width = Me.pagItems.Width - 5 - Me.panItemTotals.Width - 5 - Me.panInvoiceItems.Left
                Me.panItemTotals.Left = Me.panInvoiceItems.Left + Me.panInvoiceItems.Width + 5

                Me.pagCodes.Width = Me.tabItemsCodes.Width
                ' The codes page follows the same pattern, with the auto-code link and its
                ' retrieve label and box stacked in the right-hand column.
                Me.panInvoiceCodes.Width = Me.pagCodes.Width - 5 - Me.lnkAutoCode.Width - 5 - Me.panInvoiceCodes.Left
                Me.lnkAutoCode.Left = Me.panInvoiceCodes.Left + Me.panInvoiceCodes.Width + 5
                Me.lblAutoCodeRetrieveValue.Left = Me.lnkAutoCode.Left
                Me.txtAutoCodeRetrieveValue.Left = Me.lnkAutoCode.Left

                ' PerformAudit sits flush with fraMain's right edge and Events 8 pixels to its
                ' left. RetrieveData and OtherFreightBills chain rightward after MapContacts with
                ' 8-pixel gaps.
                Me.lnkPerformAudit.Left = Me.fraMain.Left + Me.fraMain.Width - Me.lnkPerformAudit.Width
                Me.lnkEvents.Left = Me.lnkPerformAudit.Left - 8 - Me.lnkEvents.Width
                Me.lnkRetrieveData.Left = Me.lnkMapContacts.Left + Me.lnkMapContacts.Width + 8
                Me.lnkOtherFreightBills.Left = Me.lnkRetrieveData.Left + Me.lnkRetrieveData.Width + 8

                ' The payment and summary frames split fraMain into halves with a 5-pixel gap; for
                ' example, (805-5)/2 gives 400 each.
                Me.fraPaymentInfo.Width = CInt((Me.fraMain.Width - 5) / 2)
                Me.fraAuditSummary.Width = Me.fraPaymentInfo.Width
                Me.fraAuditSummary.Left = Me.fraPaymentInfo.Left + Me.fraPaymentInfo.Width + 5
                Me.cboPaymentStatusReason.Width = Me.fraPaymentInfo.Width - 8 - Me.cboPaymentStatusReason.Left
                Me.txtPaymentStatusReasonDescription.Width = Me.cboPaymentStatusReason.Width
                ' The batch ID box is right-aligned with the reason combo, and its label sits 8
                ' pixels to its left.
                Me.tfdecAuditBatchID.Left = Me.cboPaymentStatusReason.Left + Me.cboPaymentStatusReason.Width - Me.tfdecAuditBatchID.Width
                Me.lblAuditBatchID.Left = Me.tfdecAuditBatchID.Left - 8 - Me.lblAuditBatchID.Width
            End If


            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' fraMain takes the height left after the bottom stack (link row, payment frame,
                ' three 5-pixel gaps). It must be sized first, because the Top values that follow
                ' are derived from it.
                Me.fraMain.Height = Me.ClientSize.Height - 5 - Me.lnkEvents.Height - 5 - Me.fraPaymentInfo.Height - 5 - Me.fraMain.Top
                Me.fraPaymentInfo.Top = Me.fraMain.Top + Me.fraMain.Height + 5
                Me.fraAuditSummary.Top = Me.fraPaymentInfo.Top
                Me.lnkEvents.Top = Me.fraPaymentInfo.Top + Me.fraPaymentInfo.Height + 5
                Me.lnkMapContacts.Top = Me.lnkEvents.Top
                Me.lnkOtherFreightBills.Top = Me.lnkMapContacts.Top
                Me.lnkRetrieveData.Top = Me.lnkEvents.Top
                Me.lnkPerformAudit.Top = Me.lnkEvents.Top
                Me.lnkAllocateCosts.Top = Me.lnkEvents.Top
                Me.lnkImages.Top = Me.lnkEvents.Top

                ' The tab and both pages fill fraMain, and the inner panels keep a 5-pixel bottom
                ' margin.
                Me.tabItemsCodes.Height = Me.fraMain.Height - 5 - Me.tabItemsCodes.Top
                Me.pagItems.Height = Me.tabItemsCodes.Height
                Me.pagCodes.Height = Me.tabItemsCodes.Height
                Me.panInvoiceItems.Height = Me.pagItems.Height - Me.panInvoiceItems.Top - 5
                Me.panInvoiceCodes.Height = Me.pagCodes.Height - Me.panInvoiceCodes.Top - 5
            End If
        Catch ex As Exception
            ' rem - We do not show this error because it is confusing to our users
        End Try
    End Sub
#End Region

#Region "   Public Overrides Sub Modify()"
    ''' <summary>
    ''' On the first change to an existing, writable load, renews the load's write lock. A failed
    ''' renewal makes the form read-only, adds a suffix to the caption and tells the user why, yet
    ''' the base Modify still runs. New loads skip the renewal. Afterwards the load row's Modified
    ''' column is set when that row exists.
    ''' </summary>
    Public Overrides Sub Modify()
        Try
            If Me.mbIsNewLoad = False Then
                ' Renewal is tried only while Modified is still False and the form is writable.
                If Me.Modified = False AndAlso Me.IsReadOnly = False Then
                    Try
                        If Me.mobjLoad.RenewWriteLock() = False Then
                            ' A False return is raised as an exception so both ways of failing
                            ' share the read-only handling below.
                            Throw New Exception("Renew write lock failed.")
                        End If
                    Catch e As Exception
                        Me.IsReadOnly = True
                        Me.Text &= " (Read Only)"
                        MsgBox("You will not be able to save changes to this record for the following reason:" & vbNewLine & e.Message, , basMain.pstrMsgBoxTitle)
                    End Try
                End If
            End If

            MyBase.Modify()
            If Not Me.mobjLoad.LoadDataRow Is Nothing Then
                Me.mobjLoad.LoadDataRow("Modified") = True
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
#End Region

#Region "   Private Sub CheckForDuplicatePRONumber()"
    ''' <summary>
    ''' Returns silently, leaving the color as it was, unless there is PRO text, a nonzero agent
    ''' contact and a PRO date. Otherwise it sends the invoice ID, bill-to and agent contacts (nulls
    ''' as 0), the trimmed PRO text and the integer date to the remote audits service. "Fatal" shows
    ''' a message and turns the text red, "Warning" only turns it red, and any other result turns it
    ''' black.
    ''' </summary>
    Private Sub CheckForDuplicatePRONumber()
        Dim objAudits As BridaLin.IAudits
        Dim strPRONumberStatus As String
        Try
            If Trim(Me.txtPRONumber.Text) = "" Or basMain.Nz(Me.mobjDRInvoice("AgentContactID"), 0) = 0 Or Me.datPRODate.Value = Nothing Then
                Exit Sub
            End If
            ' The service is obtained through the remoting helper from its assembly-qualified type
            ' name.
            objAudits = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAudits,BridaLin")), BridaLin.IAudits)

            strPRONumberStatus = objAudits.CheckForDuplicatePRONumber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                                                      basMain.Nz(Me.mobjDRInvoice("LoadInvoiceID"), 0), _
                                                                      basMain.Nz(Me.mobjDRInvoice("BillToContactID"), 0), _
                                                                      basMain.Nz(Me.mobjDRInvoice("AgentContactID"), 0), _
                                                                      Trim(Me.txtPRONumber.Text), Me.datPRODate.IntValue, pobjUser.UserName)
            If strPRONumberStatus = "Fatal" Then
                MsgBox("This freight bill number exists for a carrier contact with the same SCAC as the currently specified carrier.", , basMain.pstrMsgBoxTitle)
                Me.txtPRONumber.ForeColor = Color.Red
            ElseIf strPRONumberStatus = "Warning" Then
                Me.txtPRONumber.ForeColor = Color.Red
            Else
                Me.txtPRONumber.ForeColor = Color.Black
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub
#End Region

#Region "   Private Sub GetDataImportInformation(ByVal strRetrieveValue As String)"
    ''' <summary>
    ''' Fills the invoice, first order, stops and codes from a remote custom import keyed by the
    ''' retrieve value. Any failure, including the guard exceptions below, is shown through the
    ''' error handler, and the data already written before the failure stays in the rows.
    ''' </summary>
    Private Sub GetDataImportInformation(ByVal strRetrieveValue As String)
        Dim objSysUtilities As BridaLin.ISystemUtilities
        Dim dsImportInfo As System.Data.DataSet
        Dim dt As DataTable
        Dim drImportInfo As DataRow, drNewRow As DataRow, drAuditCodes As DataRow
        Dim dtmShipDate As Date
        Dim intAuditProfileID As Integer
        Dim intLoadInvoiceScreenID As Integer
        Dim intLoadOrderScreenID As Integer
        Dim blnFound As Boolean

        Try
            'rem - Need to call this to get the latest from the UI in case they already typed a PRO#
            Me.UpdateDataSetValues()

            ' The audit must have a profile; 0 or null stops the import with an explanatory
            ' message.
            intAuditProfileID = Nz(Me.mobjDRAudit("AuditProfileID"), 0)
            If intAuditProfileID = 0 Then
                Throw New Exception("Cannot retrieve data for this freight bill because the audit profile has not been determined for this audit.")
            End If
            intLoadInvoiceScreenID = Nz(Me.mobjDRInvoice("LoadInvoiceScreenID"), 0)
            ' Only the first order row is used, for the screen ID and the order fields below, so
            ' mobjDROrders needs at least one row.
            intLoadOrderScreenID = Nz(Me.mobjDROrders(0)("LoadOrderScreenID"), 0)
            Dim objSysInt As BridaLin.ISystemIntegration
            objSysInt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemIntegration,BridaLin")), BridaLin.ISystemIntegration)
            objSysUtilities = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)
            dsImportInfo = objSysInt.GetCustomDataImportInfo(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intAuditProfileID, Me.mobjLoad.LoadDataSet, intLoadInvoiceScreenID, intLoadOrderScreenID, strRetrieveValue, pobjUser.UserName)
            ' An empty ImportInformation table raises an error, and only its first row is read.
            If dsImportInfo.Tables("ImportInformation").Rows.Count = 0 Then
                Throw New Exception("No import data found.")
            End If
            If dsImportInfo.Tables("ImportInformation").Rows.Count > 0 Then
                drImportInfo = dsImportInfo.Tables("ImportInformation").Rows(0)
                With Me.mobjDRInvoice
                    ' The invoice keeps the typed PRO number. The imported waybill only triggers a
                    ' warning when it is nonblank and differs; for example, typed "abc1" against
                    ' imported "ABC1" gives no warning because comparison ignores case.
                    .Item("PRONumber") = Me.txtPRONumber.Text
                    If drImportInfo.Item("WaybillNumber").ToString.Trim <> "" AndAlso drImportInfo.Item("WaybillNumber").ToString.Trim <> Me.txtPRONumber.Text Then
                        MsgBox("WARNING! PRO Number '" & drImportInfo.Item("WaybillNumber").ToString.Trim & "' found in data lookup is different than what you have entered.", , basMain.pstrMsgBoxTitle)
                    End If
                    ' An empty or unparseable ship date clears PRODateInt to DBNull instead of
                    ' keeping the old value.
                    If Date.TryParse(drImportInfo.Item("ShipDate").ToString, dtmShipDate) = True Then
                        .Item("PRODateInt") = BridaLin.ClientObjects.clsDataFunctions.ConvertDateToInteger(dtmShipDate)
                    Else
                        .Item("PRODateInt") = DBNull.Value
                    End If
                End With

                With Me.mobjDROrders(0)
                    .Item("OrderNumber") = Trim(Nz(drImportInfo.Item("HWCSalesOrder"), "")).ToString

                    .Item("ReferenceNumber") = Trim(Nz(drImportInfo.Item("PurchaseOrderNumber"), "")).ToString
                    'rem Get the first order item and set the pallet value
                    If Nz(drImportInfo.Item("Weight"), 0) <> 0 AndAlso Me.mobjDROrders(0).GetChildRows("LoadOrdersToLoadOrderItems").Count = 0 Then

                        drNewRow = Me.mobjLoad.CreateNewOrderItemRow(intLoadOrderScreenID)
                        drNewRow.Item("ActualWeight") = drImportInfo.Item("Weight")
                        If Nz(drImportInfo.Item("NumberOfPieces"), 0) <> 0 Then
                            drNewRow.Item("Pallets") = drImportInfo.Item("NumberOfPieces")
                            drNewRow.Item("Pieces") = drImportInfo.Item("NumberOfPieces")
                        End If

                        Me.mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drNewRow)
                    End If
                End With

                ' Pickup columns come from the trimmed Shipper fields with the country fixed to
                ' US. The formatted address is built by the remote utility from the same values.
                With Me.mobjDRPickup
                    .Item("StopName") = Trim(Nz(drImportInfo.Item("ShipperCompany"), "")).ToString
                    .Item("StopStreet") = Trim(Nz(drImportInfo.Item("ShipperAddress1"), "")).ToString
                    .Item("StopCity") = Trim(Nz(drImportInfo.Item("ShipperCity"), "")).ToString
                    .Item("StopState") = Trim(Nz(drImportInfo.Item("ShipperState"), "")).ToString
                    .Item("StopZip") = Trim(Nz(drImportInfo.Item("ShipperZip"), "")).ToString
                    .Item("StopCountry") = "US"
                    .Item("StopAddress") = objSysUtilities.GetFormattedAddress(pRequestSettings, Trim(Nz(drImportInfo.Item("ShipperCompany"))), "", Trim(Nz(drImportInfo.Item("ShipperAddress1"))), Trim(Nz(drImportInfo.Item("ShipperCity"))), Trim(Nz(drImportInfo.Item("ShipperState"))), Trim(Nz(drImportInfo.Item("ShipperZip"))), "US", True)
                End With
                With Me.mobjDRDropoff
                    ' Drop-off columns use clsStringFunctions.Nz without trimming, while the
                    ' formatted address below uses trimmed values.
                    .Item("StopName") = clsStringFunctions.Nz(drImportInfo.Item("RecipientCompany"), "").ToString
                    .Item("StopStreet") = clsStringFunctions.Nz(drImportInfo.Item("RecipientAddress1"), "").ToString
                    .Item("StopCity") = clsStringFunctions.Nz(drImportInfo.Item("RecipientCity"), "").ToString
                    .Item("StopState") = clsStringFunctions.Nz(drImportInfo.Item("RecipientState"), "").ToString
                    .Item("StopZip") = clsStringFunctions.Nz(drImportInfo.Item("RecipientZip"), "").ToString
                    .Item("StopCountry") = "US"
                    .Item("StopAddress") = objSysUtilities.GetFormattedAddress(pRequestSettings, Trim(Nz(drImportInfo.Item("RecipientCompany"))), "", Trim(Nz(drImportInfo.Item("RecipientAddress1"))), Trim(Nz(drImportInfo.Item("RecipientCity"))), Trim(Nz(drImportInfo.Item("RecipientState"))), Trim(Nz(drImportInfo.Item("RecipientZip"))), "US", True)
                End With


                ' An OrderNumber code goes into the order textbox, and only when it is nonblank
                ' and differs from it. Any other code updates the first invoice code row with the
                ' same name, or adds a new row if none matches.
                With dsImportInfo.Tables("LoadInvoiceCodes")
                    For Each drImportInfo In .Rows
                        If drImportInfo.Item("CodeName") = "OrderNumber" Then
                            ' rem - Make sure that we do not overwrite the ordernumber in the UI with a DEN value if the UI value has manually been changed to something else
                            ' rem - We accomplish this by ensuring that the DEN value does not match the UI Value
                            If drImportInfo.Item("CodeValue").ToString <> "" And drImportInfo.Item("CodeValue").ToString <> txtOrderNumber.Text Then
                                txtOrderNumber.Text = drImportInfo.Item("CodeValue").ToString
                            End If
                        Else
                            blnFound = False
                            For Each drAuditCodes In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCodes")
                                If basMain.Nz(drImportInfo.Item("CodeName")) = basMain.Nz(drAuditCodes.Item("CodeName")) Then
                                    drAuditCodes.Item("CodeValue") = basMain.Nz(drImportInfo.Item("CodeValue"))
                                    blnFound = True
                                    Exit For
                                End If
                            Next
                            If blnFound = False Then
                                'rem - Import information from profile that did nto already exist in the audit invoice codes
                                drNewRow = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").NewRow
                                ' New code rows get ID 0, take the screen and invoice IDs from the
                                ' current invoice row, and copy the required flag and validation
                                ' fields from the import.
                                drNewRow.Item("LoadInvoiceCodeID") = 0
                                drNewRow.Item("LoadInvoiceScreenID") = Me.mobjDRInvoice("LoadInvoiceScreenID")
                                drNewRow.Item("LoadInvoiceID") = Me.mobjDRInvoice("LoadInvoiceID")
                                drNewRow.Item("CodeName") = drImportInfo.Item("CodeName")
                                drNewRow.Item("CodeValue") = drImportInfo.Item("CodeValue")
                                drNewRow.Item("IsRequired") = drImportInfo.Item("IsRequired")
                                drNewRow.Item("ValidationRule") = drImportInfo.Item("ValidationRule")
                                drNewRow.Item("ValidationDetails") = drImportInfo.Item("ValidationDetails")
                                Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").Rows.Add(drNewRow)
                            End If
                        End If
                    Next
                End With
                'rem - Standardizing on how we check for an existing audit
                SetAuditInvoiceDataRows(Me.mobjDRAudit, Me.mobjDRInvoice, True)
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Releases references and disposes the import data set whether the import succeeded or
            ' failed.
            objSysUtilities = Nothing
            drImportInfo = Nothing
            If dt IsNot Nothing Then
                dt.Dispose()
            End If

            If dsImportInfo IsNot Nothing Then
                dsImportInfo.Dispose()
            End If

        End Try
    End Sub
#End Region

End Class
