' Keeps a quote's data row, its bill-to, shipper and consignee fields, and the form's controls in
' step. UpdateAddresses uses the method of payment and the source of the change to pick which
' contact should fill which block. It records the block in mstrContactType before assigning
' ContactID. GetBillToInformation reloads bill-to data from the remote contacts service into both
' the row and the text boxes, and UpdateDatasetValues copies every control back into the row and
' rebuilds the accessorial rows. The address methods save Populating, force it True, then restore
' the saved value and call UpdateUI in Finally. Option Compare Text makes every string comparison
' here case-insensitive, including Select Case on payment codes.
Option Compare Text
Imports System.Runtime.Remoting
Imports BridaLin.clsTFEnums
Imports PRILAVEX.basStringUtils
Imports PRILAVEX.basGeneral
Imports PRILAVEX.basMain
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basUserPreference

Partial Public Class frmQuote
    Inherits frmTFBase


#Region " Methods "
    ' determines if the contact is eligible for default fill from 
    ' the quote's method of payment, and sets the contact ID
    ' to fill to if the contact is to be filled.
    Private Sub UpdateAddresses(ByVal strChangeSource As String)
        Dim cmbiMOP As ComboItem
        Dim bSave As Boolean
        Dim nContactId As Integer

        Dim nBilltoContactId As Integer

        Try

            ' The previous Populating value is kept and restored in Finally rather than reset to
            ' False, so a call made while an outer routine is already populating leaves the flag
            ' True for that caller.
            bSave = Me.Populating
            Me.Populating = True

            cmbiMOP = DirectCast(Me.cboMOP.SelectedItem, ComboItem)
            ' Both early exits still run the Finally block, so Populating is restored and UpdateUI
            ' runs even when no payment method is selected or no quote row is loaded.
            If cmbiMOP Is Nothing Then Exit Sub
            If Me.mobjQuote.QuoteDataRow Is Nothing Then Exit Sub

            ' Both are reset on every call, so a branch that chooses nothing leaves
            ' mstrContactType empty and the ContactID assignment at the end is skipped.
            nContactId = 0
            mstrContactType = ""


            ' Any payment code other than the three below leaves without touching ContactID; under
            ' Option Compare Text a lower-case code still matches.
            Select Case cmbiMOP.Value
                Case "PPD"

                    ' SHIPPER - if we have no address, then fill from order contact
                    ' if we have an address and it's not from this contact, then ask,
                    ' and get the contact id from the shipper contact, else default leave.
                    If Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0) = 0 Then
                        ' With no order contact yet, an existing shipper becomes the order contact
                        ' without asking: ShipperContactID 57 with OrderContactID 0 gives
                        ' nContactId 57 and type Order.
                        If Nz(Me.mobjQuote.QuoteDataRow("ShipperContactID"), 0) <> 0 Then
                            'update with requestor info
                            nContactId = Nz(Me.mobjQuote.QuoteDataRow("ShipperContactID"), 0)
                            mstrContactType = "Order"
                        End If
                    Else
                        'there is a requester.  Only ask if this is Shipper
                        If Nz(Me.mobjQuote.QuoteDataRow("ShipperContactID"), 0) <> Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0) Then
                            ' The prompt appears only when the change came from the order contact
                            ' or the payment method; other sources leave a differing shipper
                            ' alone, and equal IDs never prompt.
                            If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then

                                If MsgBox("Update shipper to requested by contact?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                    ' On Yes the order contact's ID is routed to the shipper
                                    ' block; on No nContactId stays 0, so nothing is assigned
                                    ' below.
                                    nContactId = Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0)
                                    mstrContactType = "Shipper"
                                End If

                            End If
                        End If

                    End If

                Case "COL"
                    'CONSIGNEE - if we have no address, then fill from order contact
                    ' if we have an address and it's not from this contact, then ask,
                    ' and get the contact id from the shipper contact, else default leave.

                    If Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0) = 0 Then
                        ' Mirrors the prepaid branch with consignee fields: a consignee with no
                        ' order contact is promoted to the order contact without a prompt.
                        If Nz(Me.mobjQuote.QuoteDataRow("ConsigneeContactID"), 0) <> 0 Then
                            'update with requestor info
                            nContactId = Nz(Me.mobjQuote.QuoteDataRow("ConsigneeContactID"), 0)
                            mstrContactType = "Order"
                        End If
                    Else
                        'there is a requester.  Only ask if this is Consignee
                        If Nz(Me.mobjQuote.QuoteDataRow("ConsigneeContactID"), 0) <> Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0) Then
                            ' Same gate as the shipper prompt: only order or payment-method
                            ' changes ask, and only when the two IDs differ.
                            If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then

                                If MsgBox("Update consignee to requested by contact?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                                    nContactId = Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0)
                                    mstrContactType = "Consignee"
                                End If

                            End If

                        End If

                    End If

                Case "3P"
                    ' Third Party -- If order contact id has been set (aka, if ordering contact <> third party  then
                    ' ask to set bill to info.  If it is already set, then ask to update it (if it's different from the requesting contact) else
                    ' don't ask if they are the same.
                    If Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0) <> 0 Then
                        ' The bill-to candidate is the order contact's parent when one is
                        ' recorded, otherwise the order contact itself; ParentOrderContactID 40
                        ' over OrderContactID 12 yields 40.
                        If Nz(Me.mobjQuote.QuoteDataRow("ParentOrderContactID"), 0) = 0 Then
                            nBilltoContactId = Nz(Me.mobjQuote.QuoteDataRow("OrderContactID"), 0)

                        Else
                            nBilltoContactId = Nz(Me.mobjQuote.QuoteDataRow("ParentOrderContactID"), 0)

                        End If
                        If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then
                            ' Nothing changes when the bill-to already equals the candidate; an
                            ' empty bill-to is filled without a prompt, while a different existing
                            ' bill-to needs the user's confirmation.
                            If Nz(Me.mobjQuote.QuoteDataRow("BillToContactID"), 0) <> nBilltoContactId Then
                                Dim objResult As MsgBoxResult

                                ' Example: BillToContactID 0 with candidate 12 gives an automatic
                                ' Yes, nContactId 12 and type BillTo, so ContactID becomes 12
                                ' below.
                                If Nz(Me.mobjQuote.QuoteDataRow("BillToContactID"), 0) = 0 Then
                                    objResult = MsgBoxResult.Yes
                                Else
                                    objResult = MsgBox("Update bill to information to requested by contact bill to information?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                                End If

                                If objResult = MsgBoxResult.Yes Then
                                    nContactId = nBilltoContactId
                                    mstrContactType = "BillTo"
                                End If

                            End If
                        End If

                    End If

                Case Else
                    Exit Sub
            End Select

            ' ContactID is assigned only after mstrContactType names the target block, so this
            ' order must hold; And evaluates both sides here, which is harmless because both are
            ' plain comparisons.
            If nContactId <> 0 And mstrContactType <> "" Then

                ContactID = nContactId
            End If

        Catch ex As Exception
            ' Errors go through the shared handler with False passed, and the Finally block still
            ' restores the flag and refreshes the UI.
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            cmbiMOP = Nothing
            ' The caller's Populating value is restored before UpdateUI, so the refresh runs with
            ' the outer state.
            Me.Populating = bSave
            Me.UpdateUI()
        End Try

    End Sub


    ' GetBillToInformation -- Retrieves the bill to information from the contact for the method of payment.
    Private Sub GetBillToInformation()
        Dim cmbiMOP As ComboItem
        Dim objContacts As BridaLin.IContacts
        Dim dt As DataTable
        Dim nContactId As Integer
        Dim bSave As Boolean

        Try
            bSave = Me.Populating
            Me.Populating = True

            cmbiMOP = DirectCast(Me.cboMOP.SelectedItem, ComboItem)
            If cmbiMOP Is Nothing Then Exit Sub
            If Me.mobjQuote.QuoteDataRow Is Nothing Then Exit Sub

            ' The contacts service is resolved through the remoting helper by type name; any
            ' exception here lands in the Catch before any bill-to field is written.
            objContacts = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            ' Prepaid bills the shipper and collect bills the consignee, with the recorded parent
            ' contact preferred in each case; any other payment code, third party included,
            ' returns without changing the bill-to.
            Select Case cmbiMOP.Value
                Case "PPD"
                    If Nz(Me.mobjQuote.QuoteDataRow("ParentShipperContactID"), 0) = 0 Then
                        nContactId = Nz(Me.mobjQuote.QuoteDataRow("ShipperContactID"), 0)
                    Else
                        nContactId = Nz(Me.mobjQuote.QuoteDataRow("ParentShipperContactID"), 0)
                    End If

                Case "COL"
                    If Nz(Me.mobjQuote.QuoteDataRow("ParentConsigneeContactID"), 0) = 0 Then
                        nContactId = Nz(Me.mobjQuote.QuoteDataRow("ConsigneeContactID"), 0)
                    Else
                        nContactId = Nz(Me.mobjQuote.QuoteDataRow("ParentConsigneeContactID"), 0)
                    End If

                Case Else
                    Exit Sub
            End Select

            'Always go get the latest info.  No sense in asking the contact if nothing ever changes.

            If nContactId <> 0 Then
                ' The contact is re-read from the service rather than taken from the row, so later
                ' edits appear; a missing contact sets nContactId to 0, which clears the bill-to
                ' below.
                dt = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, nContactId, False).Tables(0)
                If dt.Rows.Count = 0 Then
                    nContactId = 0

                Else
                    ' see if the billto has a parent customer

                    If Nz(dt.Rows(0)("ParentContactID"), 0) <> 0 Then
                        dt.Dispose()
                        dt = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(dt.Rows(0)("ParentContactID"), 0), False).Tables(0)
                        If dt.Rows.Count = 0 Then
                            ' A parent that no longer exists also clears the bill-to rather than
                            ' falling back to the child contact.
                            nContactId = 0

                        End If
                    End If
                End If

            End If

            With Me.mobjQuote.QuoteDataRow
                ' A zero ID clears every bill-to column and its matching control, with country
                ' falling back to the user's default rather than an empty string; row and controls
                ' are written in parallel so both agree.
                If nContactId = 0 Then
                    .Item("ParentBillToContactID") = 0
                    .Item("BillToContactID") = 0
                    .Item("BillToContactCode") = ""
                    .Item("BillToContactName") = ""
                    .Item("BillToName") = ""
                    .Item("BillToStreet") = ""
                    .Item("BillToCity") = ""
                    .Item("BillToState") = ""
                    .Item("BillToZip") = ""
                    .Item("BillToCountry") = pobjUser.DefaultCountry

                    Me.txtBillToContactCode.Text = ""
                    Me.txtBillToContactName.Text = ""
                    Me.txtBillToName.Text = ""
                    Me.txtBillToStreet.Text = ""
                    Me.txtBillToCity.Text = ""
                    Me.txtBillToState.Text = ""
                    Me.txtBillToZip.Text = ""
                    Me.tfcouBillToCountry.Value = pobjUser.DefaultCountry
                Else


                    ' Row 0 of dt is the parent when one was found, so the bill-to takes the
                    ' parent's code, name and billing address; BillToContactName and BillToName
                    ' both come from ContactName.
                    .Item("BillToContactID") = dt.Rows(0)("ContactID")
                    ' ParentBillToContactID is copied without Nz, so whatever the contact row
                    ' holds, including a database null, is stored as is.
                    .Item("ParentBillToContactID") = dt.Rows(0)("ParentContactID")
                    .Item("BillToContactCode") = Nz(dt.Rows(0)("ContactCode"))
                    .Item("BillToContactName") = Nz(dt.Rows(0)("ContactName"))
                    .Item("BillToName") = Nz(dt.Rows(0)("ContactName"))
                    .Item("BillToStreet") = Nz(dt.Rows(0)("ContactBillingStreet"))
                    .Item("BillToCity") = Nz(dt.Rows(0)("ContactBillingCity"))
                    .Item("BillToState") = Nz(dt.Rows(0)("ContactBillingState"))
                    .Item("BillToZip") = Nz(dt.Rows(0)("ContactBillingZip"))
                    .Item("BillToCountry") = Nz(dt.Rows(0)("ContactBillingCountry"))

                    Me.txtBillToContactCode.Text = Nz(dt.Rows(0)("ContactCode"))
                    Me.txtBillToContactName.Text = Nz(dt.Rows(0)("ContactName"))
                    Me.txtBillToName.Text = Nz(dt.Rows(0)("ContactName"))
                    Me.txtBillToStreet.Text = Nz(dt.Rows(0)("ContactBillingStreet"))
                    Me.txtBillToCity.Text = Nz(dt.Rows(0)("ContactBillingCity"))
                    Me.txtBillToState.Text = Nz(dt.Rows(0)("ContactBillingState"))
                    Me.txtBillToZip.Text = Nz(dt.Rows(0)("ContactBillingZip"))
                    Me.tfcouBillToCountry.Value = Nz(dt.Rows(0)("ContactBillingCountry"))
                End If
            End With


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            cmbiMOP = Nothing
            objContacts = Nothing
            ' dt is Nothing on the early exits and when no contact was fetched, hence the check
            ' before Dispose.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            Me.Populating = bSave
            Me.UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Returns True once the row and the accessorial table are written and the changes accepted,
    ''' and False after showing any exception; a failure partway leaves the fields already written
    ''' in place. Passing bIgnoreStatus True skips the customer order status, which is otherwise
    ''' written only when the user may edit it and a status is selected.
    ''' </summary>
    Private Function UpdateDatasetValues(ByVal bIgnoreStatus As Boolean) As Boolean
        Dim drAccessorial As DataRow
        Dim i As Integer

        Try
            ' load the latest values from the form back into the dataset.

            With Me.mobjQuote.QuoteDataRow
                If Not bIgnoreStatus Then
                    If Me.mbCanEditCustomerOrderStatus Then
                        If Me.cboCustomerOrderStatus.SelectedItem IsNot Nothing Then .Item("CustomerOrderStatusID") = DirectCast(Me.cboCustomerOrderStatus.SelectedItem, ComboItem).ID
                    End If
                End If

                .Item("OrderNumber") = Trim(Me.txtOrderNumber.Text)
                .Item("ReferenceNumber") = Trim(Me.txtReferenceNumber.Text)
                .Item("OrderContactPersonName") = Trim(Me.txtOrderContactPersonName.Text)
                .Item("OrderContactPersonPhone") = Me.tfphoOrderContactPersonPhone.Text
                .Item("OrderContactPersonFax") = Me.tfphoOrderContactPersonFax.Text
                .Item("OrderContactPersonEmail") = Me.txtOrderContactPersonEmail.Text

                ' This line needs a selected payment method; without one, reading Value raises an
                ' exception, which the Catch reports before returning False.
                .Item("MethodOfPayment") = DirectCast(Me.cboMOP.SelectedItem, ComboItem).Value

                ' Names and address parts are trimmed, while phone, fax and most email fields are
                ' stored as entered.
                .Item("BillToName") = Trim(Me.txtBillToName.Text)
                .Item("BillToStreet") = Trim(Me.txtBillToStreet.Text)
                .Item("BillToCity") = Trim(Me.txtBillToCity.Text)
                .Item("BillToState") = Trim(Me.txtBillToState.Text)
                .Item("BillToZip") = Trim(Me.txtBillToZip.Text)
                .Item("BillToCountry") = Me.tfcouBillToCountry.Value

                .Item("ShipperName") = Trim(Me.txtShipperName.Text)
                .Item("ShipperStreet") = Trim(Me.txtShipperStreet.Text)
                .Item("ShipperCity") = Trim(Me.txtShipperCity.Text)
                .Item("ShipperState") = Trim(Me.txtShipperState.Text)
                .Item("ShipperZip") = Trim(Me.txtShipperZip.Text)
                .Item("ShipperCountry") = Me.tfcouShipperCountry.Value
                .Item("ShipperContactPersonName") = Trim(Me.txtShipperContactPersonName.Text)
                .Item("ShipperContactPersonPhone") = Me.tfphoShipperContactPersonPhone.Text
                .Item("ShipperContactPersonFax") = Me.tfphoShipperContactPersonFax.Text
                .Item("ShipperContactPersonEmail") = Me.txtShipperContactPersonEmail.Text
                .Item("PickupInstructions") = Me.txtPickupInstructions.Text

                .Item("ConsigneeName") = Trim(Me.txtConsigneeName.Text)
                .Item("ConsigneeStreet") = Trim(Me.txtConsigneeStreet.Text)
                .Item("ConsigneeCity") = Trim(Me.txtConsigneeCity.Text)
                .Item("ConsigneeState") = Trim(Me.txtConsigneeState.Text)
                .Item("ConsigneeZip") = Trim(Me.txtConsigneeZip.Text)
                .Item("ConsigneeCountry") = Me.tfcouConsigneeCountry.Value
                .Item("ConsigneeContactPersonName") = Trim(Me.txtConsigneeContactPersonName.Text)
                .Item("ConsigneeContactPersonPhone") = Me.tfphoConsigneeContactPersonPhone.Text
                .Item("ConsigneeContactPersonFax") = Me.tfphoConsigneeContactPersonFax.Text
                .Item("ConsigneeContactPersonEmail") = Trim(Me.txtConsigneeContactPersonEmail.Text)
                .Item("DropoffInstructions") = Me.txtDropoffInstructions.Text

                If Me.optImport.Checked Then
                    .Item("ImportExportDomestic") = "I"
                ElseIf Me.optExport.Checked Then
                    .Item("ImportExportDomestic") = "E"
                Else
                    .Item("ImportExportDomestic") = "D"
                End If

                ' Begin and end share one requested date and differ only in time, so a pickup
                ' window cannot span two days here; the same holds for dropoff.
                .Item("PickupRequestedDateTimeBeginInt") = Me.datPickupRequestedDate.IntValue
                .Item("PickupRequestedDateTimeBeginTime") = Me.timPickupRequestedTimeBegin.Value
                .Item("PickupRequestedDateTimeEndInt") = Me.datPickupRequestedDate.IntValue
                .Item("PickupRequestedDateTimeEndTime") = Me.timPickupRequestedTimeEnd.Value
                .Item("DropoffRequestedDateTimeBeginInt") = Me.datDropoffRequestedDate.IntValue
                .Item("DropoffRequestedDateTimeBeginTime") = Me.timDropoffRequestedTimeBegin.Value
                .Item("DropoffRequestedDateTimeEndInt") = Me.datDropoffRequestedDate.IntValue
                .Item("DropoffRequestedDateTimeEndTime") = Me.timDropoffRequestedTimeEnd.Value

                ' With no equipment type selected, the row gets ID 0 and an empty description.
                If Me.cboEquipmentType.SelectedItem Is Nothing Then
                    .Item("EquipmentTypeID") = 0
                    .Item("EquipmentTypeDescription") = ""
                Else
                    .Item("EquipmentTypeID") = DirectCast(Me.cboEquipmentType.SelectedItem, ComboItem).ID
                    .Item("EquipmentTypeDescription") = DirectCast(Me.cboEquipmentType.SelectedItem, ComboItem).Value
                End If
                .Item("TotalLength") = Me.tfdecTotalLength.Value
                .Item("FreightValue") = Me.tfdecFreightValue.Value
                .Item("CODAmount") = Me.tfdecCODAmount.Value
                .Item("Mileage") = Me.tfdecMileage.Value
                .Item("SpecialInstructions") = Trim(Me.txtSpecialInstructions.Text)
                ' Load type is written only when one is selected, so clearing the combo keeps the
                ' row's previous LoadTypeID.
                If Me.cboLoadType.SelectedItem IsNot Nothing Then .Item("LoadTypeID") = DirectCast(Me.cboLoadType.SelectedItem, ComboItem).ID

                ' A missing charge agent service is stored as 0 rather than left at its old value.
                If Me.cboChargeAgentContactServiceDescription.SelectedItem IsNot Nothing Then
                    .Item("ChargeAgentContactServiceID") = DirectCast(Me.cboChargeAgentContactServiceDescription.SelectedItem, ComboItem).ID
                Else
                    .Item("ChargeAgentContactServiceID") = 0
                End If

                .Item("FollowUpDateInt") = Me.datFollowUpDate.IntValue
                .Item("FollowUpDateTime") = Me.tftimFollowUpTime.Value
                .Item("RateExpirationDateTimeInt") = Me.datRateExpirationDate.IntValue
                .Item("FollowUpNotes") = Me.txtFollowUpNotes.Text
                .Item("RateComments") = Trim(Me.txtRateComments.Text)

                ' No service mode selection is stored as None.
                If Me.cboRequestedServiceMode.SelectedItem Is Nothing Then
                    .Item("RequestedServiceModeID") = ServiceModeID.None
                Else
                    .Item("RequestedServiceModeID") = DirectCast(Me.cboRequestedServiceMode.SelectedItem, ComboItem).ID
                End If

            End With

            '*** Customer order accessorials table
            ' nuke all the criteria ones and reinsert them from the checkboxes,
            ' so that we eliminate the complexity of developing a diff engine
            ' to set it up.
            ' We will get rid of those criteria rows we deleted in the tables using the 
            ' rowstate field.
            ' We will reload any deleted rows from the GetDeletedRecords function

            ' delete all the rows
            For i = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Count - 1 To 0 Step -1
                ' The loop runs from the last index down because Delete on a row added since the
                ' last AcceptChanges removes that row from the collection at once, shifting later
                ' indexes; counting down keeps each index valid.
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows(i)
                ' Rows already marked Deleted are skipped; the rest become Deleted, or disappear
                ' entirely if they were only Added.
                If drAccessorial.RowState <> DataRowState.Deleted Then
                    drAccessorial.Delete()
                End If
            Next i

            ' add them back in.

            If Me.chkAPD.Checked Then
                ' Each checked box adds one new row holding only its ChargeCode, so the table ends
                ' with exactly one live row per checked box; other columns take the table's
                ' defaults.
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "APD"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If

            If Me.chkMNC.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "MNC"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkAPT.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "APT"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkLFT.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "LFT"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkLGP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "LGP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkIPU.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "IPU"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkIDL.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "IDL"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkRES.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "RES"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkREP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "REP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkHAZ.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "HAZ"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkCSP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "CSP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkCSD.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "CSD"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkLAP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "LAP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkLAD.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "LAD"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkTSP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "TSP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkTSD.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "TSD"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkAPP.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "APP"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If
            If Me.chkPSH.Checked Then
                drAccessorial = Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").NewRow
                drAccessorial.Item("ChargeCode") = "PSH"
                Me.mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows.Add(drAccessorial)
            End If

            ' GetDeletedRecords has to run before AcceptChanges, which drops every Deleted row for
            ' good and marks all remaining rows Unchanged; swapping the two calls would lose the
            ' deletions and the record of which rows were added.
            Me.mobjQuote.GetDeletedRecords()
            Me.mobjQuote.QuoteDataSet.AcceptChanges()

            Return True

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            Return False

        End Try

    End Function
#End Region

#Region " Event Handlers "


    ''' <summary>
    ''' Sets the target block before FindContact runs, using the same field UpdateAddresses sets
    ''' before assigning ContactID; the shipper and consignee links below do the same with their own
    ''' block names.
    ''' </summary>
    Private Sub lnkGetBillToCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToCode.LinkClicked
        mstrContactType = "BillTo"
        Me.FindContact()
    End Sub

    Private Sub lnkGetShipperContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetShipperContactCode.LinkClicked
        mstrContactType = "Shipper"
        Me.FindContact()
    End Sub

    Private Sub lnkGetConsigneeContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetConsigneeContactCode.LinkClicked
        mstrContactType = "Consignee"
        Me.FindContact()
    End Sub

#End Region

End Class
