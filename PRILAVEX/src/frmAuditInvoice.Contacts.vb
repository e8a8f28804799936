' Handles the contact, payment-method, PRO and audit controls on the audit invoice form, keeping
' the invoice, order, pickup, dropoff and audit data rows in step with what the user picks.
' Contact-code and PRO boxes use a dirty flag that is cleared on Enter, set on TextChanged and
' checked at Leave, so lookups run only after a real edit. Routines that change rows in code save
' the shared Populating flag, set it, and restore the saved value in Finally, so handlers guarded
' by it skip their work meanwhile. mstrContactType is shared state naming the contact slot being
' searched for or updated. Option Compare Text makes the string comparisons and Select Case tests
' here case-insensitive.
Option Compare Text

Imports System.Runtime.Remoting
Imports System.Data.SqlClient
Imports system.Web.mail
Imports PRILAVEX.basStringUtils
Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmAuditInvoice
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Decides whether a contact should be copied into a slot after the order contact or method of
    ''' payment changes, and sets ContactID only when both an ID and a slot type were chosen.
    ''' strChangeSource controls prompting: the "replace existing" questions are asked only when it
    ''' is "Order" or "MethodOfPayment".
    ''' </summary>
    Private Sub UpdateAddresses(ByVal strChangeSource As String)
        Dim intContactID As Integer
        Dim myResult As MsgBoxResult

        Dim bOldPopulating As Boolean

        Try

            ' Populating is saved and set before the early exits, so the Finally block restores it
            ' and runs UpdateUI even when a row is missing.
            bOldPopulating = Populating
            Populating = True

            If mobjDROrders Is Nothing Then Exit Sub
            If mobjDROrders(0) Is Nothing Then Exit Sub
            If mobjDRPickup Is Nothing Then Exit Sub
            If mobjDRDropoff Is Nothing Then Exit Sub
            If mobjDRInvoice Is Nothing Then Exit Sub

            ' Both values start blank, so if no branch below picks a contact, the ContactID
            ' assignment is skipped.
            intContactID = 0
            mstrContactType = ""

            Select Case cboMethodOfPayment.Text
                Case "PPD"
                    ' With no order contact, the pickup stop's contact is used without a prompt.
                    ' Example: OrderContactID null and pickup StopContactID 42 give ID 42 with
                    ' type "Order".
                    If Nz(mobjDROrders(0).Item("OrderContactID"), 0) = 0 Then
                        If Nz(mobjDRPickup.Item("StopContactID"), 0) <> 0 Then
                            intContactID = Nz(mobjDRPickup.Item("StopContactID"), 0)
                            mstrContactType = "Order"
                        End If
                    Else
                        ' When an order contact exists and differs from the pickup stop's contact,
                        ' the user is asked before the origin is replaced. Matching IDs need no
                        ' change.
                        If Nz(mobjDRPickup.Item("StopContactID"), 0) <> Nz(mobjDROrders(0).Item("OrderContactID"), 0) Then
                            If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then
                                myResult = MsgBox("Update origin to requested by contact?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                                If myResult = MsgBoxResult.Yes Then
                                    intContactID = Nz(mobjDROrders(0).Item("OrderContactID"), 0)
                                    mstrContactType = "Origin"
                                End If
                            End If
                        End If
                    End If
                Case "COL"
                    ' Mirrors the PPD branch, using the dropoff stop as the destination.
                    If Nz(mobjDROrders(0).Item("OrderContactID"), 0) = 0 Then
                        If Nz(mobjDRDropoff.Item("StopContactID"), 0) <> 0 Then
                            intContactID = Nz(mobjDRDropoff.Item("StopContactID"), 0)
                            mstrContactType = "Order"
                        End If
                    Else
                        If Nz(mobjDRDropoff.Item("StopContactID"), 0) <> Nz(mobjDROrders(0).Item("OrderContactID"), 0) Then
                            If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then
                                myResult = MsgBox("Update destination to requested by contact?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                                If myResult = MsgBoxResult.Yes Then
                                    intContactID = Nz(mobjDROrders(0).Item("OrderContactID"), 0)
                                    mstrContactType = "Destination"
                                End If
                            End If
                        End If
                    End If
                Case "3P"
                    Dim intNewContactID As Integer

                    ' For third-party billing, the parent order contact is preferred when present.
                    ' Example: OrderContactID 17 and ParentOrderContactID 5 give 5, while a parent
                    ' of 0 gives 17.
                    If Nz(mobjDROrders(0).Item("OrderContactID"), 0) <> 0 Then
                        If Nz(mobjDROrders(0).Item("ParentOrderContactID"), 0) = 0 Then
                            intNewContactID = Nz(mobjDROrders(0).Item("OrderContactID"), 0)
                        Else
                            intNewContactID = Nz(mobjDROrders(0).Item("ParentOrderContactID"), 0)
                        End If
                        If strChangeSource = "Order" Or strChangeSource = "MethodOfPayment" Then
                            If Nz(mobjDRInvoice.Item("BillToContactID"), 0) <> intNewContactID Then
                                ' An empty bill-to is filled without asking, so the user is
                                ' prompted only before an existing bill-to is replaced.
                                If Nz(mobjDRInvoice.Item("BillToContactID"), 0) = 0 Then
                                    myResult = MsgBoxResult.Yes
                                Else
                                    myResult = MsgBox("Update bill to information to requested by contact bill to information?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
                                End If
                                If myResult = MsgBoxResult.Yes Then
                                    intContactID = intNewContactID
                                    mstrContactType = "BillTo"
                                End If
                            End If
                        End If
                    End If
                ' Unknown payment codes exit, and Finally still restores Populating.
                Case Else
                    Exit Sub
            End Select

            If (intContactID <> 0) And (mstrContactType <> "") Then
                ContactID = intContactID
            End If

            SetItemPanelProperties()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = bOldPopulating
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Sets BillToContactID from the stop that pays: the pickup for PPD or the dropoff for COL. The
    ''' stop's parent contact is preferred over the stop's own contact. Other payment methods leave
    ''' the bill-to untouched.
    ''' </summary>
    Private Sub GetBillToInformation()
        Dim intContactID As Integer
        Dim dtContact As DataTable

        Dim contactService As IContacts

        Dim bOldPopulating As Boolean

        Try

            bOldPopulating = Populating
            Populating = True

            If mobjDRPickup Is Nothing Then Exit Sub
            If mobjDRDropoff Is Nothing Then Exit Sub

            contactService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

            Select Case cboMethodOfPayment.Text
                Case "PPD"
                    ' Example: pickup ParentStopContactID 0 and StopContactID 9 give 9, while
                    ' ParentStopContactID 3 gives 3.
                    If Nz(mobjDRPickup.Item("ParentStopContactID"), 0) = 0 Then
                        intContactID = Nz(mobjDRPickup.Item("StopContactID"), 0)
                    Else
                        intContactID = Nz(mobjDRPickup.Item("ParentStopContactID"), 0)
                    End If
                Case "COL"
                    If Nz(mobjDRDropoff.Item("ParentStopContactID"), 0) = 0 Then
                        intContactID = Nz(mobjDRDropoff.Item("StopContactID"), 0)
                    Else
                        intContactID = Nz(mobjDRDropoff.Item("ParentStopContactID"), 0)
                    End If
                Case Else
                    Exit Sub
            End Select

            ' A result of 0 means neither contact is set, and the existing bill-to is kept.
            If intContactID <> 0 Then BillToContactID = intContactID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
            Populating = bOldPopulating
            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Clearing the flag on entry means only edits made during this visit to the box trigger a
    ''' lookup on Leave.
    ''' </summary>
    Private Sub txtOrderContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.Enter
        mbOrderContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Resolves the typed code to a contact ID through the contacts service and assigns
    ''' OrderContactID. A blank or whitespace entry clears the contact to 0. An unknown code raises
    ''' an error, and the text is reset to the code stored on the order.
    ''' </summary>
    Private Sub txtOrderContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.Leave
        Dim contactService As IContacts
        Dim dtContact As DataTable
        Dim intContactID As Integer

        Try

            If mbOrderContactCodeModified = False Then Exit Sub

            If Trim(txtOrderContactCode.Text) = "" Then
                intContactID = 0
            Else
                contactService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                dtContact = contactService.GetContact(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SearchContextSubscriberID, txtOrderContactCode.Text).Tables(0)

                ' If the lookup returns several rows, the first row's ContactID is used.
                If dtContact.Rows.Count = 0 Then
                    Throw New Exception("Invalid contact code.")
                Else
                    intContactID = dtContact.Rows(0).Item("ContactID")
                End If
            End If

            OrderContactID = intContactID

        Catch ex As Exception
            ' Putting back the stored code raises TextChanged and sets the dirty flag again. The
            ' Finally block clears it afterwards, so the reset text does not cause another lookup.
            txtOrderContactCode.Text = Nz(mobjDROrders(0).Item("OrderContactCode"))
            ShowErrorMsg(ex, False)
        Finally
            mbOrderContactCodeModified = False
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
        End Try

    End Sub

    Private Sub txtOrderContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.TextChanged
        mbOrderContactCodeModified = True
    End Sub

    Private Sub txtBillToContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Enter
        mbBillToContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Same lookup pattern as the order contact code, assigning BillToContactID and reverting to
    ''' the invoice's stored bill-to code on failure.
    ''' </summary>
    Private Sub txtBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Leave
        Dim contactService As IContacts
        Dim dtContact As DataTable
        Dim intContactID As Integer

        Try

            If mbBillToContactCodeModified = False Then Exit Sub

            If Trim(txtBillToContactCode.Text) = "" Then
                intContactID = 0
            Else
                contactService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                dtContact = contactService.GetContact(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SearchContextSubscriberID, txtBillToContactCode.Text).Tables(0)

                If dtContact.Rows.Count = 0 Then
                    Throw New Exception("Invalid contact code.")
                Else
                    intContactID = dtContact.Rows(0).Item("ContactID")
                End If
            End If

            BillToContactID = intContactID

        Catch ex As Exception
            txtBillToContactCode.Text = Nz(mobjDRInvoice.Item("BillToContactCode"))
            ShowErrorMsg(ex, False)
        Finally
            mbBillToContactCodeModified = False
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
        End Try

    End Sub

    Private Sub txtBillToContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.TextChanged
        mbBillToContactCodeModified = True
    End Sub

    Private Sub txtAgentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Enter
        mbAgentContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Same lookup pattern, assigning AgentContactID and reverting to the invoice's stored agent
    ''' code on failure.
    ''' </summary>
    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Leave
        Dim contactService As IContacts
        Dim dtContact As DataTable
        Dim intContactID As Integer

        Try

            If mbAgentContactCodeModified = False Then Exit Sub

            If Trim(txtAgentContactCode.Text) = "" Then
                intContactID = 0
            Else
                contactService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                dtContact = contactService.GetContact(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SearchContextSubscriberID, txtAgentContactCode.Text).Tables(0)

                If dtContact.Rows.Count = 0 Then
                    Throw New Exception("Invalid contact code.")
                Else
                    intContactID = dtContact.Rows(0).Item("ContactID")
                End If
            End If

            AgentContactID = intContactID

        Catch ex As Exception
            txtAgentContactCode.Text = Nz(mobjDRInvoice.Item("AgentContactCode"))
            ShowErrorMsg(ex, False)
        Finally
            mbAgentContactCodeModified = False
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
        End Try

    End Sub

    Private Sub txtAgentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.TextChanged
        mbAgentContactCodeModified = True
    End Sub

    Private Sub txtPRONumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRONumber.Enter
        mbPRONumberModified = False
    End Sub

    Private Sub txtPRONumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRONumber.TextChanged
        mbPRONumberModified = True
    End Sub

    ''' <summary>
    ''' The duplicate check runs only if the PRO number text changed while the box had focus.
    ''' </summary>
    Private Sub txtPRONumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRONumber.Leave
        If mbPRONumberModified Then
            CheckForDuplicatePRONumber()
        End If
    End Sub

    Private Sub datPRODate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles datPRODate.Enter
        mbPRODateModified = False
    End Sub

    ''' <summary>
    ''' Each value change writes both the integer and the date form of the PRO date into the invoice
    ''' row right away, even before focus leaves the control.
    ''' </summary>
    Private Sub datPRODate_TFValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles datPRODate.TFValueChanged
        mobjDRInvoice.Item("PRODateInt") = datPRODate.IntValue
        mobjDRInvoice.Item("PRODate") = datPRODate.Value
        mbPRODateModified = True
    End Sub

    ''' <summary>
    ''' After a real date edit, the audit profile is fetched before the duplicate PRO check runs.
    ''' The flag is cleared in Finally, even if either step fails.
    ''' </summary>
    Private Sub datPRODate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles datPRODate.Leave

        Try

            If mbPRODateModified = False Then Exit Sub

            GetAuditProfile()

            CheckForDuplicatePRONumber()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbPRODateModified = False
        End Try

    End Sub

    ''' <summary>
    ''' Each contact link records its slot in mstrContactType before FindContact runs, because
    ''' FindContact picks the search type, title and starting code from that value.
    ''' </summary>
    Private Sub lnkGetOrderContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContact.LinkClicked
        mstrContactType = "Order"
        FindContact()
    End Sub

    Private Sub lnkGetBillToContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToContact.LinkClicked
        mstrContactType = "BillTo"
        FindContact()
    End Sub

    Private Sub lnkGetAgentContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentContact.LinkClicked
        mstrContactType = "Agent"
        FindContact()
    End Sub

    ''' <summary>
    ''' Opens the contact search dialog, owned by the main MDI form, for the slot named in
    ''' mstrContactType. The order slot searches contacts of type "Customer". No result is read back
    ''' from the search form here after ShowDialog returns. ReturnForm is set to this form.
    ''' </summary>
    Private Sub FindContact()
        Dim frmSearch As frmContactSearch
        Dim strContactType As String
        Dim strTitle As String
        Dim strContactCode As String

        Try

            frmSearch = New frmContactSearch

            Select Case mstrContactType
                Case "Order"
                    strContactType = "Customer"
                    strTitle = "Select Ordered By Contact"
                    strContactCode = txtOrderContactCode.Text
                Case "BillTo"
                    strContactType = "BillTo"
                    strTitle = "Select Bill To Contact"
                    strContactCode = txtBillToContactCode.Text
                Case "Agent"
                    strContactType = "Agent"
                    strTitle = "Select Agent Contact"
                    strContactCode = txtAgentContactCode.Text
            End Select

            With frmSearch
                .ContactCode = strContactCode
                .ContactType = strContactType
                ' A search is run before the dialog opens only when the slot already has a code,
                ' so an empty slot opens a blank search.
                If strContactCode <> "" Then
                    .Search()
                End If
                .ReturnForm = Me
                .Text = strTitle
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The search form is disposed in Finally, whether the dialog closed normally or an
            ' error was raised.
            If Not frmSearch Is Nothing Then
                frmSearch.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the event history for the current audit, keyed by the audit row's AuditID.
    ''' </summary>
    Private Sub lnkEvents_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEvents.LinkClicked
        Dim frmEvents As frmEvents

        Try

            frmEvents = New frmEvents
            With frmEvents
                .ReturnForm = Me
                .ShowEvents("Audit", CInt(mobjDRAudit.Item("AuditID")))
                .ShowDialog(pfrmMDIMain)
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmEvents Is Nothing Then
                frmEvents.Dispose()
            End If
        End Try

    End Sub

    Private Sub lnkPerformAudit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPerformAudit.LinkClicked

        ViewAuditDetails(True)

    End Sub

    ''' <summary>
    ''' Opens the audit details dialog over the shared load data set. When bPerformAudit is True,
    ''' the audit is run before the dialog is shown. Items must all be valid and UpdateDataSetValues
    ''' must succeed first; a False return exits without a message.
    ''' </summary>
    Private Sub ViewAuditDetails(ByVal bPerformAudit As Boolean)
        Dim frmCRAudit As frmAuditDetails

        Try
            'Validate items panel
            If panInvoiceItems.AllMembersAreValid = False Then
                Throw New Exception("Cannot audit--at least one item is not valid.")
            End If
            If Not UpdateDataSetValues() Then Exit Sub

            frmCRAudit = New frmAuditDetails
            With frmCRAudit
                .ReturnForm = Me
                .IsReadOnly = IsReadOnly
                .IsNewLoad = mbIsNewLoad
                .IsNewAudit = AddNew
                .SetDataReferences(mobjLoad, mobjDRInvoice, mobjDRAudit, mobjDROrders, mobjDRPickup, mobjDRDropoff, mbLoadInvoiceIsReadOnly)
                If bPerformAudit = True Then
                    .PerformAudit(False)
                End If
                .ShowDialog(pfrmMDIMain)
                ' On OK, GetDeletedRecords runs before AcceptChanges, because AcceptChanges
                ' discards rows in the Deleted state and marks the rest unchanged. The panel and
                ' totals are then refreshed and the form is flagged as modified.
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    mobjLoad.GetDeletedRecords()
                    mobjLoad.LoadDataSet.AcceptChanges()
                    panInvoiceItems.RefreshPanel()
                    UpdateTotals()
                    Modify()
                Else
                    ' RejectChanges reverts the whole load data set to its last accepted state,
                    ' which UpdateDataSetValues set before the dialog opened, so only the
                    ' dialog's changes are discarded.
                    mobjLoad.LoadDataSet.RejectChanges()
                End If
            End With
            cboPaymentStatus.Focus()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmCRAudit Is Nothing Then
                frmCRAudit.Dispose()
            End If

            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Applies the selected carrier service: it stores its ID on the invoice, fetches the service,
    ''' and copies its service mode into both DefaultServiceModeID and ServiceModeID. The lookup
    ''' must return exactly one row; zero or several rows raise "Could not find carrier service."
    ''' </summary>
    Private Sub PickService()
        Dim dtServices As DataTable
        Dim intAgentContactID As Integer
        Dim intContactServiceID As Integer
        Dim drService As DataRow
        Dim cbiServiceMode As ComboItem

        Try
            If Not (cboContactService.SelectedItem Is Nothing) Then

                intContactServiceID = CType(cboContactService.SelectedItem, ComboItem).ID
                intAgentContactID = Nz(mobjDRInvoice.Item("AgentContactID"), 0)
                mobjDRInvoice.Item("AgentContactServiceID") = intContactServiceID

                Dim contactService As IContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts, BridaLin")), IContacts)
                dtServices = contactService.GetContactService(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactServiceID).Tables(0)
                If dtServices.Rows.Count = 1 Then
                    drService = dtServices.Rows(0)
                    mintDefaultServiceModeID = Nz(drService.Item("ServiceModeID"), 0)
                    mobjDRInvoice.Item("DefaultServiceModeID") = mintDefaultServiceModeID
                    mobjDRInvoice.Item("ServiceModeID") = mintDefaultServiceModeID
                    ' The combo is matched by item ID. If no item has the default mode's ID, the
                    ' current selection is left as it was.
                    For Each cbiServiceMode In cboServiceMode.Items
                        If cbiServiceMode.ID = mintDefaultServiceModeID Then
                            cboServiceMode.SelectedItem = cbiServiceMode
                            Exit For
                        End If
                    Next
                Else
                    Throw New Exception("Could not find carrier service.")
                End If

            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dtServices Is Nothing Then
                dtServices.Dispose()
            End If
            cbiServiceMode = Nothing
            drService = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while Populating, so filling the combo in code does not overwrite the invoice's
    ''' service fields.
    ''' </summary>
    Private Sub cboContactService_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboContactService.SelectedIndexChanged
        If Not Populating Then
            PickService()
        End If
    End Sub

    ''' <summary>
    ''' The payment code is written to the invoice before UpdateAddresses and GetBillToInformation
    ''' run, and those two are called in that order. For 3P only UpdateAddresses acts, because
    ''' GetBillToInformation exits on that code.
    ''' </summary>
    Private Sub cboMethodOfPayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMethodOfPayment.SelectedIndexChanged
        If Not Populating Then
            If Not (cboMethodOfPayment.SelectedItem Is Nothing) Then
                If Not mobjDRInvoice Is Nothing Then
                    mobjDRInvoice.Item("MethodOfPayment") = cboMethodOfPayment.Text
                    UpdateAddresses("MethodOfPayment")
                    GetBillToInformation()
                End If
            End If
        End If
    End Sub

    Private Sub cboDirectOrIndirect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDirectOrIndirect.SelectedIndexChanged
        If Not Populating Then
            If Not (cboDirectOrIndirect.SelectedItem Is Nothing) Then
                If Not mobjDRInvoice Is Nothing Then
                    mobjDRInvoice.Item("DirectOrIndirect") = cboDirectOrIndirect.Text
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Shortcut keys: F8 and F12 jump to a new row on the items or codes tab. F11, F10 and F9 call
    ''' the matching link handler with the link's first link, but only while that link is enabled.
    ''' </summary>
    Private Sub frmAuditInvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F8 Then
            tabItemsCodes.SelectedTab = tabItemsCodes.TabPages("pagItems")
            tabItemsCodes.Focus()
            panInvoiceItems.Focus()
            panInvoiceItems.FocusOnNewRow()
        ElseIf e.KeyCode = Keys.F12 Then
            tabItemsCodes.SelectedTab = tabItemsCodes.TabPages("pagCodes")
            tabItemsCodes.Focus()
            panInvoiceCodes.Focus()
            panInvoiceCodes.FocusOnNewRow()
        ElseIf e.KeyCode = Keys.F11 Then
            If lnkViewAuditDetails.Enabled = True Then
                Call lnkViewAuditDetails_LinkClicked(lnkViewAuditDetails, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkViewAuditDetails.Links((0))))
            End If
        ElseIf e.KeyCode = Keys.F10 Then
            If lnkPerformAudit.Enabled = True Then
                Call lnkPerformAudit_LinkClicked(lnkPerformAudit, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkPerformAudit.Links((0))))
            End If
        ElseIf e.KeyCode = Keys.F9 Then
            If lnkRetrieveData.Enabled = True Then
                Call lnkRetrieveData_LinkClicked(lnkRetrieveData, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkRetrieveData.Links((0))))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing "Approved" clears the reason to ID 0 and a blank description. Any other status
    ''' restores the reason and description saved on the audit row. If no reason item has that ID,
    ''' the reason combo keeps its current selection.
    ''' </summary>
    Private Sub cboPaymentStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPaymentStatus.SelectedIndexChanged
        If Not Populating Then
            Dim intPaymentStatusReasonID As Integer
            Dim strPaymentStatusReasonDescription As String
            Dim cbiPaymentStatusReason As ComboItem = Nothing

            If cboPaymentStatus.Text = "Approved" Then
                intPaymentStatusReasonID = 0
                strPaymentStatusReasonDescription = ""
            Else
                intPaymentStatusReasonID = Nz(mobjDRAudit.Item("PaymentStatusReasonID"), 0)
                strPaymentStatusReasonDescription = Nz(mobjDRAudit.Item("PaymentStatusReasonDescription"))
            End If

            For Each cbiPaymentStatusReason In cboPaymentStatusReason.Items
                If cbiPaymentStatusReason.ID = intPaymentStatusReasonID Then
                    cboPaymentStatusReason.SelectedItem = cbiPaymentStatusReason
                    Exit For
                End If
            Next
            txtPaymentStatusReasonDescription.Text = strPaymentStatusReasonDescription
        End If
    End Sub

End Class
