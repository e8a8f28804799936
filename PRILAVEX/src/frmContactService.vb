' Edits one contact-service DataRow that the caller hands in. At construction it fills the
' service-mode and service-guide combos from remote lookups. SetContactServiceDataRow copies the
' row into the controls, and OK writes them back only after validation. The agent mapping runs
' through the write-only ContactID property, which fetches the agent contact and its services
' through IContacts and rebuilds the agent-service combo. The agent-code textbox's TextChanged,
' Enter and Leave handlers share a flag that decides whether leaving the box resolves the typed
' code.
Option Compare Text

Imports system.Data.OleDb

Public Class frmContactService
    Inherits frmTFBase

    ''' <summary>
    ''' SetContactServiceDataRow stores the caller's row here, and lnkOk writes edits straight into
    ''' that same row object.
    ''' </summary>
    Private mobjDRContactService As DataRow

    ''' <summary>
    ''' Set by TextChanged when the user (not Populating code) edits the agent code, and cleared by
    ''' Enter and Leave. Leave looks up the code only when it is True.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Last accepted agent code, put back into the textbox when Leave finds no contact for the
    ''' typed code.
    ''' </summary>
    Private mstrAgentContactCode As String
    ''' <summary>
    ''' ID of the mapped agent contact, where 0 means none. OK writes it to MapToContactID.
    ''' </summary>
    Private mintAgentContactID As Integer


    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The combos must be filled before SetContactServiceDataRow runs, because it selects items
        ' by matching stored IDs against these lists.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Each combo is matched by item ID. When nothing matches, the combo keeps its current
    ''' selection. For example, a null ServiceModeID becomes 0 through Nz and selects the blank item
    ''' added by InitializeForm.
    ''' </summary>
    Public Sub SetContactServiceDataRow(ByVal objDRContactService As DataRow)

        Dim objItem As basStringUtils.ComboItem

        Try

            mobjDRContactService = objDRContactService
            With mobjDRContactService

                txtServiceDescription.Text = Nz(.Item("ServiceDescription"))

                For Each objItem In cboContactServicesMode.Items
                    If objItem.ID = Nz(.Item("ServiceModeID"), 0) Then
                        cboContactServicesMode.SelectedItem = objItem
                        Exit For
                    End If
                Next

                For Each objItem In cboServiceGuide.Items
                    If objItem.ID = Nz(.Item("ServiceGuideID"), 0) Then
                        cboServiceGuide.SelectedItem = objItem
                        Exit For
                    End If
                Next

            End With

            ' Setting ContactID rebuilds the agent-service combo and preselects the contact's
            ' default service, so the loop below must come after it. The loop then overrides that
            ' choice with the stored MapToContactServiceID when that ID is in the list.
            ContactID = Nz(objDRContactService.Item("MapToContactID"), 0)

            ' After ContactID = 0 the combo is cleared, so no selection is made.
            If cboAgentContactService.Items.Count > 0 Then
                For Each objItem In cboAgentContactService.Items
                    If objItem.ID = Nz(objDRContactService.Item("MapToContactServiceID"), 0) Then
                        cboAgentContactService.SelectedItem = objItem
                        Exit For
                    End If
                Next
            End If

            tfdecOnTimePercentage.Value = Nz(objDRContactService.Item("OnTimePercentage"), 0)
            chkIsExpedited.Checked = Nz(objDRContactService.Item("IsExpedited"), False)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objItem = Nothing
            ' ContactID's setter marks the form Modified, so this reset is what leaves a freshly
            ' loaded row unmodified and OK disabled.
            Me.Modified = False
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' A value of 0 clears the code, the name and the service list. Any other value looks the
    ''' contact up by ID. The Finally always sets Modified True, even when the contact is missing or
    ''' a call fails.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim objContacts As BridaLin.IContacts
            Dim objDT As DataTable
            Dim objDR As DataRow
            Dim objItem As basStringUtils.ComboItem
            Dim lngID As Integer
            Dim bContactFound As Boolean
            Dim lngAgentContact As Integer

            Try

                bContactFound = False

                Cursor.Current = Cursors.WaitCursor

                'Preserve current mapping in case the current contactID is
                'the same
                lngAgentContact = mintAgentContactID
                If Value = 0 Then
                    mintAgentContactID = 0
                Else
                    objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                    objDT = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                    ' An unknown ID shows a message and falls through to the same clearing path as
                    ' 0.
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        mintAgentContactID = 0
                    Else
                        mintAgentContactID = Nz(objDT.Rows(0).Item("ContactID"), 0)
                    End If
                End If

                If mintAgentContactID = 0 Then

                    txtAgentContactCode.Text = ""
                    txtAgentContactName.Text = ""

                    cboAgentContactService.Items.Clear()

                Else

                    bContactFound = True

                    ' The default selection is the contact's own ContactServiceID. If the same
                    ' contact is set again, the user's current choice is kept instead. For
                    ' example, previous agent 42 resolving to 42 again with service 7 selected
                    ' gives lngID = 7.
                    lngID = Nz(objDT.Rows(0).Item("ContactServiceID"), 0)

                    If lngAgentContact = Nz(objDT.Rows(0).Item("ContactID"), 0) Then
                        If Not cboAgentContactService.SelectedItem Is Nothing Then
                            lngID = CType(cboAgentContactService.SelectedItem, basStringUtils.ComboItem).ID
                        End If
                    End If

                    txtAgentContactCode.Text = Nz(objDT.Rows(0).Item("ContactCode"))
                    txtAgentContactName.Text = Nz(objDT.Rows(0).Item("ContactName"))

                End If

                mstrAgentContactCode = txtAgentContactCode.Text

                ' This is True only on the path where objContacts was created and the contact row
                ' was found.
                If bContactFound Then

                    objDT = objContacts.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID).Tables(0)

                    With cboAgentContactService
                        .Items.Clear()
                        ' The blank item with ID 0 stands for no service, so a count of 1 means
                        ' the contact returned no services.
                        .Items.Add(New basStringUtils.ComboItem("", 0))

                        For Each objDR In objDT.Rows
                            .Items.Add(New basStringUtils.ComboItem(objDR.Item("ServiceDescription"), objDR.Item("ContactServiceID")))
                        Next

                        If .Items.Count = 1 Then
                            MsgBox("Warning! The specified carrier does not have any services.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        End If

                        .DropDownWidth = 200
                        For Each objItem In .Items
                            ' If lngID matches no item, nothing is selected after Clear, and OK
                            ' then writes 0 as MapToContactServiceID.
                            If objItem.ID = lngID Then
                                .SelectedItem = objItem
                                Exit For
                            End If
                        Next

                    End With

                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' This enables OK through UpdateUI on every path, including an unknown contact or
                ' an exception.
                Me.Modified = True
                UpdateUI()
                Cursor.Current = Cursors.Default
                objContacts = Nothing
                If Not objDT Is Nothing Then objDT.Dispose()
                objDR = Nothing
            End Try

        End Set

    End Property

    ''' <summary>
    ''' Each combo starts with a blank item of ID 0, which stays selected. Failures are shown and do
    ''' not stop construction, and the form ends unmodified.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objContacts As BridaLin.IContacts
        Dim objLookups As BridaLin.ILookups
        Dim objDT As DataTable
        Dim objDR As DataRow

        Try

            Me.TFInitializeForm()

            mbAgentCodeModified = False
            mstrAgentContactCode = ""

            objLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

            'Service modes
            cboContactServicesMode.Items.Add(New basStringUtils.ComboItem("", 0))
            objDT = objLookups.GetServiceModes(pRequestSettings).Tables(0)

            For Each objDR In objDT.Rows
                Me.cboContactServicesMode.Items.Add(New basStringUtils.ComboItem(objDR.Item("ServiceModeDescription"), objDR.Item("ServiceModeID")))
            Next

            Me.cboContactServicesMode.SelectedIndex = 0

            objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            'Service guides
            cboServiceGuide.Items.Add(New basStringUtils.ComboItem("", 0))
            objDT = objContacts.GetServiceGuides(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", pobjUser.UserName).Tables(0)

            For Each objDR In objDT.Rows
                Me.cboServiceGuide.Items.Add(New basStringUtils.ComboItem(objDR.Item("ServiceGuideDescription"), objDR.Item("ServiceGuideID")))
            Next

            Me.cboServiceGuide.SelectedIndex = 0

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDT Is Nothing Then objDT.Dispose()
            objDR = Nothing
            Me.Modified = False
            UpdateUI()
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        MyBase.UpdateUI()
        ' OK is clickable only while the form has unsaved changes.
        lnkOk.Enabled = Modified

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' The stored row is not touched. Setting DialogResult closes the modal dialog with Cancel.
        Me.Modified = False
        Me.DialogResult = DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Both checks throw before any field is written, so a failed validation leaves the row
    ''' unchanged. ShowErrorMsg then reports it, and because DialogResult stays unset the dialog
    ''' remains open.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked


        Try

            With mobjDRContactService

                If Trim(txtServiceDescription.Text) = "" Then
                    Throw New Exception("Please specify service description.")
                End If

                ' The blank mode item has an empty Value, so leaving it selected fails here. The
                ' guide has no such check, so a blank guide saves ID 0 and an empty description.
                If CType(cboContactServicesMode.SelectedItem, basStringUtils.ComboItem).Value = "" Then
                    Throw New Exception("Please specify service mode.")
                End If

                .Item("ServiceDescription") = Trim(txtServiceDescription.Text)
                .Item("ServiceModeID") = CType(cboContactServicesMode.SelectedItem, basStringUtils.ComboItem).ID
                .Item("ServiceModeDescription") = CType(cboContactServicesMode.SelectedItem, basStringUtils.ComboItem).Value

                .Item("ServiceGuideID") = CType(cboServiceGuide.SelectedItem, basStringUtils.ComboItem).ID
                .Item("ServiceGuideDescription") = CType(cboServiceGuide.SelectedItem, basStringUtils.ComboItem).Value

                'Agent contacts services
                .Item("MapToContactID") = mintAgentContactID
                ' The combo has no selection after ContactID clears it or finds no matching
                ' service. In that case the mapping is saved as 0.
                If Me.cboAgentContactService.SelectedItem Is Nothing Then
                    .Item("MapToContactServiceID") = 0
                Else
                    .Item("MapToContactServiceID") = CType(cboAgentContactService.SelectedItem, basStringUtils.ComboItem).ID
                End If

                .Item("OnTimePercentage") = tfdecOnTimePercentage.Value
                .Item("IsExpedited") = chkIsExpedited.Checked

            End With

            Me.Modified = False

            Me.DialogResult = DialogResult.OK

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub


    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        MyBase.OnClosed(e)

    End Sub

    ''' <summary>
    ''' Opens a modal contact search limited to type Agent, prefilled with the current code, with
    ''' this form as ReturnForm. The form is disposed afterwards, and UpdateUI refreshes OK's state.
    ''' </summary>
    Private Sub lnkGetAgentCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked

        Dim frmContacts As frmContactSearch

        Try

            frmContacts = New frmContactSearch

            frmContacts.MdiParent = Nothing
            frmContacts.ReturnForm = Me
            frmContacts.ContactType = "Agent"
            frmContacts.ContactCode = txtAgentContactCode.Text
            frmContacts.ShowDialog(pfrmMDIMain)

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmContacts Is Nothing Then frmContacts.Dispose()
            UpdateUI()

        End Try

    End Sub

    Private Sub txtAgentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.TextChanged

        ' Text set while Populating is True does not count as a user edit.
        If Not Populating Then
            mbAgentCodeModified = True
        End If

    End Sub

    Private Sub txtAgentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Enter

        ' The flag is reset on entry so that only edits made during this focus visit cause a
        ' lookup on Leave.
        mbAgentCodeModified = False

    End Sub

    ''' <summary>
    ''' A blank code clears the mapping through ContactID = 0. An unknown code restores the previous
    ''' text and returns focus to the box. A match sets ContactID, which reloads the services. This
    ''' lookup passes the code and SearchContextSubscriberID, whereas the ContactID setter uses the
    ''' ID and SubscriberID.
    ''' </summary>
    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Leave

        Dim objContacts As BridaLin.IContacts
        Dim objDT As DataTable

        Try

            If mbAgentCodeModified Then

                If Trim(txtAgentContactCode.Text) = "" Then
                    ContactID = 0
                Else

                    objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                    objDT = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentContactCode.Text).Tables(0)

                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Restoring the text raises TextChanged, which sets the flag again, so it
                        ' is cleared on the next line.
                        txtAgentContactCode.Text = mstrAgentContactCode
                        mbAgentCodeModified = False
                        txtAgentContactCode.Focus()
                    Else
                        ContactID = CType(objDT.Rows(0).Item("ContactID"), Integer)
                    End If

                End If

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' The flag is cleared on every path, so a later Leave without new typing does no
            ' lookup.
            mbAgentCodeModified = False

            If Not objDT Is Nothing Then objDT.Dispose()

        End Try


    End Sub

End Class
