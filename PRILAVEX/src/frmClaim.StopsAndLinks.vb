' Lets the claim form edit its origin and destination addresses, open contact person, event and
' workflow popups, check a typed claim contact code, print the claim and renew the claim's write
' lock. The address editors copy shipper or consignee columns from mobjDRClaim into a detached
' temporary row and pass it to frmLoadStop. On OK they copy the row back, rebuild the formatted
' address through the remote ISystemUtilities object, and call Modify. The contact code check
' depends on the Enter, TextChanged and Leave handlers firing in that order around the
' mbContactCodeModified flag. Option Compare Text makes string comparisons here, such as the
' sender name tests, case-insensitive.
Option Compare Text
Imports BridaLin
Partial Public Class frmClaim
    Inherits frmTFBase

    ''' <summary>
    ''' One handler serves both edit links and picks the shipper or consignee branch by the sender's
    ''' name, read late-bound from Object. A sender matching neither name does nothing except the
    ''' Finally cleanup.
    ''' </summary>
    Private Sub EditStopAddress(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEditOrigin.LinkClicked, lnkEditDestination.LinkClicked '*** NEW ***
        'Purpose:   Calls the load stop popup box
        'Accepts:   ignores incoming params
        'Returns:   none
        Dim frmLS As frmLoadStop
        Dim objRemObject As ISystemUtilities

        Try
            ' The popup is created inside the Try, so if construction fails frmLS stays Nothing
            ' and the Finally skips Dispose.
            frmLS = New frmLoadStop
            frmLS.ReturnForm = Me
            frmLS.IsReadOnly = IsReadOnly

            ' The remote utilities object is fetched before the dialog opens, even though only the
            ' OK path uses it to format the address.
            objRemObject = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            'Setup a temp datarow for the modal load stop form
            Dim objDT As New DataTable("ClaimStops")
            ' Each column assigned below must exist here, or setting the row item throws and the
            ' error handler aborts the edit.
            objDT.Columns.Add("LoadStopScreenID", Type.GetType("System.Int32"))
            objDT.Columns.Add("LoadStopID", Type.GetType("System.Int32"))
            objDT.Columns.Add("StopName", Type.GetType("System.String"))
            objDT.Columns.Add("StopStreet", Type.GetType("System.String"))
            objDT.Columns.Add("StopCity", Type.GetType("System.String"))
            objDT.Columns.Add("StopState", Type.GetType("System.String"))
            objDT.Columns.Add("StopZip", Type.GetType("System.String"))
            objDT.Columns.Add("StopCountry", Type.GetType("System.String"))
            objDT.Columns.Add("PickupOrDropoff", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactID", Type.GetType("System.Int32"))
            objDT.Columns.Add("ParentStopContactID", Type.GetType("System.Int32")) '*** REV2 ***

            'REV4 ADDED THIS (WASN'T SEEING THE SINGLE DEFAULT CONTACT, CONTACT CODE, CONTACT NAM ON THIS FORM WHEN IT WAS CALLED FROM A CLAIM...)
            objDT.Columns.Add("StopContactCode", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactName", Type.GetType("System.String"))

            objDT.Columns.Add("StopContactPersonName", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactPersonPhone", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactPersonFax", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactPersonEmail", Type.GetType("System.String"))
            objDT.Columns.Add("StopAirportCode", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactShippingTimeBeginTime", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactShippingTimeEndTime", Type.GetType("System.String"))
            objDT.Columns.Add("StopContactShippingSpecialInstructions", Type.GetType("System.String"))
            objDT.Columns.Add("StopOpenTimeInt", Type.GetType("System.Int32"))
            objDT.Columns.Add("StopOpenTimeTime", Type.GetType("System.String"))
            objDT.Columns.Add("StopCloseTimeInt", Type.GetType("System.Int32"))
            objDT.Columns.Add("StopCloseTimeTime", Type.GetType("System.String"))

            ' NewRow gives a row with this schema that is never added to objDT. The save-back
            ' reads objDR after the dialog closes, so it relies on frmLoadStop writing into this
            ' same row object.
            Dim objDR As DataRow = objDT.NewRow

            'Which address is this?
            If sender.name = "lnkEditOrigin" Then
                'ORIGIN
                With objDR
                    ' Both IDs are fixed at zero because the popup works on a single row rather
                    ' than a stop list.
                    .Item("LoadStopScreenID") = 0 'Doesn't matter for popups
                    .Item("LoadStopID") = 0 'No arrayindex matters either here
                    .Item("StopName") = mobjDRClaim.Item("ShipperName")
                    .Item("StopStreet") = mobjDRClaim.Item("ShipperStreet")
                    .Item("StopCity") = mobjDRClaim.Item("ShipperCity")
                    .Item("StopState") = mobjDRClaim.Item("ShipperState")
                    .Item("StopZip") = mobjDRClaim.Item("ShipperZip")
                    .Item("StopCountry") = mobjDRClaim.Item("ShipperCountry")
                    ' "P" marks the origin as a pickup; the destination branch uses "D".
                    .Item("PickupOrDropoff") = "P"

                    .Item("StopContactID") = mobjDRClaim.Item("ShipperContactID")
                    .Item("StopContactCode") = mobjDRClaim.Item("ShipperContactCode")
                    .Item("StopContactName") = mobjDRClaim.Item("ShipperContactName")

                    ' Columns not set on this new row, such as StopContactPersonEmail,
                    ' ParentStopContactID and the open/close times, stay DBNull.
                    .Item("StopAirportCode") = ""
                    .Item("StopContactPersonName") = mobjDRClaim.Item("ShipperContactPersonName")
                    .Item("StopContactPersonPhone") = mobjDRClaim.Item("ShipperContactPersonPhone")
                    .Item("StopContactPersonFax") = mobjDRClaim.Item("ShipperContactPersonFax")
                    'Do we want to default to the default contacts shipping times?  Don't think we need to carry these over...would be a bit confusing to see a 7:00A-5:00P default...
                    .Item("StopContactShippingTimeBeginTime") = DBNull.Value
                    .Item("StopContactShippingTimeEndTime") = DBNull.Value
                    .Item("StopContactShippingSpecialInstructions") = DBNull.Value
                End With

                'Copy everything into this temporary datarow
                frmLS.SetClaimStopDataRow(objDR) 'REV2 (MOVED CALL) - WASN"T FILLING UP THE PARENT CONTACT FIELD UNTIL WE SAVE THE DATAROW
                ' Modify runs after SetClaimStopDataRow, so it acts on the loaded row, and only
                ' when the claim itself is editable.
                If Not IsReadOnly Then
                    frmLS.Modify()
                End If

                'Call the form
                If frmLS.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then 'Special ShowDialog() call to force this child form to be modal but also keep the MDI bar active...
                    'Save the origin back to the claim screen
                    With objDR
                        ' The copy-back runs only on OK. A cancelled dialog leaves mobjDRClaim
                        ' unchanged even if the popup edited objDR.
                        mobjDRClaim.Item("ShipperName") = .Item("StopName")
                        mobjDRClaim.Item("ShipperStreet") = .Item("StopStreet")
                        mobjDRClaim.Item("ShipperCity") = .Item("StopCity")
                        mobjDRClaim.Item("ShipperState") = .Item("StopState")
                        mobjDRClaim.Item("ShipperZip") = .Item("StopZip")
                        mobjDRClaim.Item("ShipperCountry") = .Item("StopCountry")

                        mobjDRClaim.Item("ShipperContactID") = .Item("StopContactID")
                        mobjDRClaim.Item("ShipperContactCode") = .Item("StopContactCode")
                        mobjDRClaim.Item("ShipperContactName") = .Item("StopContactName")
                        mobjDRClaim.Item("ShipperContactPersonName") = .Item("StopContactPersonName")
                        mobjDRClaim.Item("ShipperContactPersonPhone") = .Item("StopContactPersonPhone")
                        mobjDRClaim.Item("ShipperContactPersonFax") = .Item("StopContactPersonFax")

                        ' The formatted address comes from the remote call, not from local string
                        ' building. Each part goes through Nz and Trim first, and the empty second
                        ' argument and the False flag are passed unchanged.
                        mobjDRClaim.Item("ShipperAddressFormatted") = objRemObject.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(objDR.Item("StopName"))), "", Trim(Nz(objDR.Item("StopStreet"))), Trim(Nz(objDR.Item("StopCity"))), Trim(Nz(objDR.Item("StopState"))), Trim(Nz(objDR.Item("StopZip"))), Trim(Nz(objDR.Item("StopCountry"))), False, Trim(Nz(objDR.Item("StopContactPersonName"))), Trim(Nz(objDR.Item("StopContactPersonPhone"))), Trim(Nz(objDR.Item("StopContactPersonFax"))))

                        ' The origin textbox shows the freshly formatted text rather than the
                        ' separate address parts.
                        txtOrigin.Text = mobjDRClaim.Item("ShipperAddressFormatted")

                        ' Calling Modify here goes through the override below, so the first change
                        ' to a saved claim also tries to renew its write lock.
                        Modify()

                    End With
                End If
            ElseIf sender.name = "lnkEditDestination" Then
                'DESTINATION
                With objDR
                    ' This mirrors the origin branch, except the shipping-time columns are not
                    ' set. On a fresh row they are already DBNull, so the result is the same.
                    .Item("LoadStopScreenID") = 0 'Doesn't matter for popups
                    .Item("LoadStopID") = 0 'No arrayindex matters either here
                    .Item("StopName") = mobjDRClaim.Item("ConsigneeName")
                    .Item("StopStreet") = mobjDRClaim.Item("ConsigneeStreet")
                    .Item("StopCity") = mobjDRClaim.Item("ConsigneeCity")
                    .Item("StopState") = mobjDRClaim.Item("ConsigneeState")
                    .Item("StopZip") = mobjDRClaim.Item("ConsigneeZip")
                    .Item("StopCountry") = mobjDRClaim.Item("ConsigneeCountry")
                    .Item("PickupOrDropoff") = "D"

                    .Item("StopContactID") = mobjDRClaim.Item("ConsigneeContactID")
                    .Item("StopContactCode") = mobjDRClaim.Item("ConsigneeContactCode")
                    .Item("StopContactName") = mobjDRClaim.Item("ConsigneeContactName")

                    ' The airport code is blanked for both stops instead of being read from the
                    ' claim row.
                    .Item("StopAirportCode") = ""
                    .Item("StopContactPersonName") = mobjDRClaim.Item("ConsigneeContactPersonName")
                    .Item("StopContactPersonPhone") = mobjDRClaim.Item("ConsigneeContactPersonPhone")
                    .Item("StopContactPersonFax") = mobjDRClaim.Item("ConsigneeContactPersonFax")
                End With

                'Copy everything into this temporary datarow
                frmLS.SetClaimStopDataRow(objDR)
                If Not IsReadOnly Then
                    frmLS.Modify()
                End If

                'Call the form
                If frmLS.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    'Save the destination back to the claim screen
                    With objDR
                        ' Consignee columns are written back only on OK, in the same order as the
                        ' origin branch.
                        mobjDRClaim.Item("ConsigneeName") = .Item("StopName")
                        mobjDRClaim.Item("ConsigneeStreet") = .Item("StopStreet")
                        mobjDRClaim.Item("ConsigneeCity") = .Item("StopCity")
                        mobjDRClaim.Item("ConsigneeState") = .Item("StopState")
                        mobjDRClaim.Item("ConsigneeZip") = .Item("StopZip")
                        mobjDRClaim.Item("ConsigneeCountry") = .Item("StopCountry")

                        mobjDRClaim.Item("ConsigneeContactID") = .Item("StopContactID")
                        mobjDRClaim.Item("ConsigneeContactCode") = .Item("StopContactCode")
                        mobjDRClaim.Item("ConsigneeContactName") = .Item("StopContactName")
                        mobjDRClaim.Item("ConsigneeContactPersonName") = .Item("StopContactPersonName")
                        mobjDRClaim.Item("ConsigneeContactPersonPhone") = .Item("StopContactPersonPhone")
                        mobjDRClaim.Item("ConsigneeContactPersonFax") = .Item("StopContactPersonFax")

                        ' The formatted consignee address is built remotely with the same argument
                        ' layout as the origin branch.
                        mobjDRClaim.Item("ConsigneeAddressFormatted") = objRemObject.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(objDR.Item("StopName"))), "", Trim(Nz(objDR.Item("StopStreet"))), Trim(Nz(objDR.Item("StopCity"))), Trim(Nz(objDR.Item("StopState"))), Trim(Nz(objDR.Item("StopZip"))), Trim(Nz(objDR.Item("StopCountry"))), False, Trim(Nz(objDR.Item("StopContactPersonName"))), Trim(Nz(objDR.Item("StopContactPersonPhone"))), Trim(Nz(objDR.Item("StopContactPersonFax"))))
                        txtDestination.Text = mobjDRClaim.Item("ConsigneeAddressFormatted") 'REV6 - not setting it!

                        Modify()

                    End With
                End If
            End If

        Catch ex As Exception
            ' Any failure, including a missing column or a remote error, is reported here and the
            ' claim row keeps whatever was copied before the failure.
            ShowErrorMsg(ex, False)
        Finally
            ' The popup is disposed on every path, whether the dialog returned OK, was cancelled
            ' or threw.
            If Not frmLS Is Nothing Then frmLS.Dispose()
            objRemObject = Nothing
            ' UpdateUI runs even after a cancel or error, so the screen state is refreshed every
            ' time.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' mbActivated limits the focus move to the first activation, so later reactivations keep the
    ''' user's current field. The base call still raises the Activated event.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        If mbActivated = False Then
            mbActivated = True
            txtClaimNumber.Focus()
        End If
        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' Any sender other than the assigned-carrier link falls into the recon branch.
    ''' </summary>
    Private Sub lnkGetCarrierContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAssignedCarrierContactPerson.LinkClicked, lnkGetReconCarrierContactPersonName.LinkClicked
        'REV1 - after adding the right click menu to the textboxes, I noticed that I wasn't populating the textbox.  what?
        'Purpose:  To call the frmContactPerson screen with the selected contact person name
        Dim intContactID As Integer
        ' It is declared without initialization and checked in Finally, because the zero-ID throw
        ' happens before the form is created.
        Dim frmContactPersons As frmContactPersons
        Dim txtContactPersonTextBox As ctlTFTextBox
        Try

            ' mstrContactType is set before the contact check, so it changes even when the method
            ' then throws for a missing carrier.
            If sender.Name = "lnkGetAssignedCarrierContactPerson" Then
                'ASSIGNED CARRIER CONTACT PERSON
                mstrContactType = "AssignedAgent"
                ' A DBNull agent contact ID becomes 0 through the default argument and then hits
                ' the no-carrier error.
                intContactID = Nz(mobjDRClaim.Item("AgentContactID"), 0)
                txtContactPersonTextBox = txtAssignedCarrierContactPersonName
            Else
                mstrContactType = "ReconAgent"
                intContactID = Nz(mobjDRClaim.Item("DeliveryAgentContactID"), 0)
                txtContactPersonTextBox = txtReconCarrierContactPersonName
            End If

            'Error if there is no selected contact
            If intContactID = 0 Then
                ' The message is shown through ShowErrorMsg in the Catch; nothing propagates to
                ' the caller.
                Throw New Exception("No carrier has been specified.")
            End If

            frmContactPersons = New frmContactPersons
            frmContactPersons.ReturnForm = Me
            frmContactPersons.ContactID = intContactID
            ' The popup starts from the current textbox text. This method ignores the dialog
            ' result and does not write back to the textbox.
            frmContactPersons.ContactPersonName = txtContactPersonTextBox.Text
            frmContactPersons.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmContactPersons Is Nothing Then frmContactPersons.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The lookup runs only when the text changed since the field gained focus. Exit Try still
    ''' passes through Finally, which clears the flag.
    ''' </summary>
    Private Sub txtClaimContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaimContactCode.Leave
        Dim dtbContacts As DataTable
        Dim objRemObject As IContacts

        Try
            'Don't look up the contact ID if we didn't change anything
            If mbContactCodeModified = False Then
                Exit Try
            End If

            ' A blank or whitespace-only code clears the contact by setting ClaimContactID to 0
            ' without a remote call.
            Dim intContactID As Integer
            'If the conctact code is null, we don't need to do anything
            If Trim(txtClaimContactCode.Text) = "" Then
                intContactID = 0
            Else
                'Otherwise, get the contact ID
                objRemObject = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                ' The code is sent untrimmed, scoped by the user's company and search-context
                ' subscriber, and only the first table of the result is used.
                dtbContacts = objRemObject.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtClaimContactCode.Text).Tables(0)

                'Error if we didn't find a contact
                If dtbContacts.Rows.Count = 0 Then
                    ' No match restores the previous code from the claim row in the Catch and
                    ' leaves ClaimContactID unchanged.
                    Throw New Exception("Invalid contact code.")
                End If

                ' If several rows come back, the first row's ContactID wins.
                intContactID = dtbContacts.Rows(0).Item("ContactID")
            End If

            ' The ID is applied through the ClaimContactID property rather than written to the row
            ' directly.
            ClaimContactID = intContactID
        Catch ex As Exception
            'Reset the contact code back to what it was
            txtClaimContactCode.Text = Nz(mobjDRClaim.Item("ClaimContactCode"))
            ' Restoring the text above fires TextChanged and sets the flag again. The Finally
            ' below then clears it, so the next Leave without typing does not repeat the lookup.
            ShowErrorMsg(ex, False)
        Finally
            ' The flag is cleared after both success and failure, so a lookup happens at most once
            ' per edit.
            mbContactCodeModified = False
            If Not dtbContacts Is Nothing Then dtbContacts.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Text loaded into the box while it is not focused also sets the flag through TextChanged.
    ''' Clearing it on Enter limits lookups to changes made during this visit.
    ''' </summary>
    Private Sub txtClaimContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaimContactCode.Enter
        'Don't look up the contact ID if they haven't modified anything...
        mbContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Both user typing and programmatic assignment raise this event and set the flag.
    ''' </summary>
    Private Sub txtClaimContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClaimContactCode.TextChanged
        mbContactCodeModified = True
    End Sub

    ''' <summary>
    ''' The events popup is modal and disposed afterwards. Its result is not examined.
    ''' </summary>
    Private Sub lnkEvents_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEvents.LinkClicked
        Dim frmEvents As frmEvents

        Try
            'Should Be A Valid Event ID
            frmEvents = New frmEvents
            frmEvents.ReturnForm = Me
            ' Events are requested for the "Claim" category using the claim row's ClaimID.
            frmEvents.ShowEvents("Claim", mobjDRClaim.Item("ClaimID"))
            frmEvents.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmEvents Is Nothing Then frmEvents.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, so a switch can run it twice; the last run writes the
    ''' final Yes state. The Nothing check skips changes raised before a claim row is loaded.
    ''' </summary>
    Private Sub optReconsigned_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optReconsignedYes.CheckedChanged, optReconsignedNo.CheckedChanged
        If Not mobjDRClaim Is Nothing Then
            mobjDRClaim.Item("WasReconsigned") = optReconsignedYes.Checked
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' AcceptScreenValues runs first so the workflow form, which receives the same data set and
    ''' rows, sees the current screen edits.
    ''' </summary>
    Private Sub lnkWorkflow_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWorkflow.LinkClicked
        Dim frmClaimWorkflow As frmClaimWorkflow
        Try
            AcceptScreenValues()
            'Call the workflow form...
            frmClaimWorkflow = New frmClaimWorkflow
            frmClaimWorkflow.ReturnForm = Me
            frmClaimWorkflow.IsReadOnly = IsReadOnly
            ' The dataset and row objects are handed over directly, so edits made in the workflow
            ' form land in the claim's own data.
            frmClaimWorkflow.SetDataReferences(mobjDSClaim, mobjDRClaim, mobjDRClaimWorkflow)
            frmClaimWorkflow.ShowDialog(pfrmMDIMain)
            'REV2 - setting the form to modified if they saved changes from the workflow screen
            If frmClaimWorkflow.DialogResult = Windows.Forms.DialogResult.OK Then
                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmClaimWorkflow Is Nothing Then frmClaimWorkflow.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The report form is shown non-modal as an MDI child, so it is not disposed here and outlives
    ''' this call.
    ''' </summary>
    Public Sub PrintClaim()
        'Purpose:   Setups up the params and calls the General Parameterized report form...
        Dim objParams As New Collection
        Try

            ' ClaimID is passed as a string tagged "Number". A DBNull ClaimID makes CStr throw,
            ' and the error is shown instead of opening the report.
            objParams.Add(New clsReportParameter("@ClaimID", CStr(mobjDRClaim.Item("ClaimID")), "Number"))

            Dim frmR As New frmRptBase
            frmR.Parameters = objParams
            frmR.CategoryDescription = "Claims"
            frmR.MdiParent = pfrmMDIMain
            frmR.Show()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Write-lock renewal is attempted only for an existing claim that is not yet modified and not
    ''' read-only, so it happens on the first change after a save or load.
    ''' </summary>
    Public Overrides Sub Modify()

        Dim objRemObject As ISystemUtilities
        Try

            If Not AddNew Then
                If Not (Modified Or IsReadOnly) Then
                    ' A zero lock ID throws to the outer Catch, so MyBase.Modify is not reached
                    ' and the form is not marked modified.
                    If mlngWriteLockID = 0 Then Throw New Exception("No write lock specified for this claim.")
                    objRemObject = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    Try
                        'Try to renew the write lock if it's been a while since we've saved a change.
                        If Not objRemObject.RenewWriteLock(pRequestSettings, "Claim", ClaimID, mlngWriteLockID) Then Throw New Exception("Renew write lock failed.")
                    Catch ex As Exception
                        ' On failure the lock ID is cleared and the form switches to read-only
                        ' with a title suffix. The user is told why, and execution continues to
                        ' MyBase.Modify.
                        mlngWriteLockID = 0
                        IsReadOnly = True
                        Text &= " (Read Only)"
                        MsgBox("You will not be able to save changes to this record for the following reason:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    End Try
                End If
            End If

            ' The base Modify runs after a successful renewal and after a failed one, but not
            ' after the zero-lock-ID error.
            MyBase.Modify()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objRemObject = Nothing
        End Try

    End Sub

End Class
