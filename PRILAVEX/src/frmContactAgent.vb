' Edits one agent (carrier) link for a contact and lists that link's accounts, loading and saving
' through the BridaLin.IContacts remote service. Callers should call SetContactID first and then
' assign ContactAgentID, because the load passes the stored contact ID to GetContactAgents. The
' agent is chosen either by typing a code, which is checked when focus leaves the box, or through
' the contact search form, and both paths end in the ContactID setter. The inherited Modified flag
' drives UpdateUI, which enables the links. Saving, adding, editing or deleting an account all end
' by assigning ContactAgentID again, which reloads the screen from the database. Option Compare
' Text makes = on strings case-insensitive here, so " Abc" and "abc" both trim and compare as text
' without regard to case.
Option Compare Text

Public Class frmContactAgent
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' ID of the agent link being edited; 0 means a new, unsaved link, which keeps lnkAdd disabled.
    ''' </summary>
    Private mintContactAgentID As Integer
    ''' <summary>
    ''' ID of the contact chosen as the agent (carrier); saving is refused while it is 0.
    ''' </summary>
    Private mintAgentContactID As Integer
    ''' <summary>
    ''' Owning contact, set by SetContactID before loading and then replaced by the ContactID column
    ''' of the loaded row.
    ''' </summary>
    Private mintContactID As Integer
    ''' <summary>
    ''' Set while the agent code box has been typed in since it gained focus, so the Leave handler
    ''' only validates real edits.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Records that at least one save happened while the form was open, so closing returns OK
    ''' rather than Cancel.
    ''' </summary>
    Private mbChangesMade As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
        ' Centering runs after InitializeForm so the form is fully built before it is placed.
        Me.CenterToParent()

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwContactAgentAccounts
            ' Columns are cleared before they are added, so calling this again on each reload does
            ' not duplicate them.
            .TFClear()
            .TFAddColumn("AccountDescription", "Description", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AccountNumber", "Account #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AccountName", "Account Name", 100, HorizontalAlignment.Center, "")
        End With

    End Sub

    Public Property ContactAgentID() As Integer
        Get
            Return mintContactAgentID
        End Get
        Set(ByVal Value As Integer)

            Dim dsContactAgent As DataSet
            Dim objDataRow As DataRow

            Try
                ' Zero starts a new record: the fields are cleared and the form is marked
                ' modified, so only Save and Cancel are usable.
                If Value = 0 Then

                    mintContactAgentID = 0
                    ClearFields(Me)
                    Modified = True

                Else

                    Dim objContacts As BridaLin.IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                    dsContactAgent = objContacts.GetContactAgents(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, mintContactID, pobjUser.UserName)

                    ' Verify that we got back a result from the DB
                    If dsContactAgent.Tables(0).Rows.Count <> 1 Then
                        Throw New System.Exception("Could not find record in database.")
                    End If

                    objDataRow = dsContactAgent.Tables(0).Rows(0)
                    mintContactAgentID = Value
                    mintAgentContactID = Nz(objDataRow("AgentContactID"), 0)
                    mintContactID = Nz(objDataRow("ContactID"), 0)
                    txtAgentContactCode.Text = Nz(objDataRow("AgentContactCode"))
                    txtAgentContactName.Text = Nz(objDataRow("AgentContactName"))
                    txtWebSiteUserName.Text = Nz(objDataRow("WebSiteUserName"))
                    txtWebSitePassword.Text = Nz(objDataRow("WebSitePassword"))
                    txtWebServiceUserName.Text = Nz(objDataRow("WebServiceUserName"))
                    txtWebServicePassword.Text = Nz(objDataRow("WebServicePassword"))
                    txtWebServiceAccessKey.Text = Nz(objDataRow("WebServiceAccessKey"))
                    SetupColumnHeaders()

                    ' Loads the accounts of this agent link by its ID; the zeros and empty strings
                    ' are passed as the service's other filter arguments.
                    dsContactAgent = objContacts.GetContactAgentAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintContactAgentID, 0, 0, "", "", pobjUser.UserName)
                    ' ContactAgentAccountID is given as the key column, which the edit and delete
                    ' handlers later read back from the selected item.
                    tflvwContactAgentAccounts.SetDataTable(dsContactAgent.Tables(0), New String() {"ContactAgentAccountID"})

                    ' Clearing Modified after a successful load is what turns Cancel into Close
                    ' and re-enables the account links.
                    Modified = False

                    objDataRow = Nothing

                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' On the zero path the data set is never assigned, so it is checked for Nothing
                ' before disposing.
                If Not dsContactAgent Is Nothing Then
                    dsContactAgent.Dispose()
                End If
                UpdateUI()
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Sets only the owning contact, with no lookup or UI change; it must run before ContactAgentID
    ''' is assigned.
    ''' </summary>
    Public Sub SetContactID(ByVal intContactID As Integer)
        mintContactID = intContactID
    End Sub

    ''' <summary>
    ''' Assigning an agent contact looks it up, shows its code and name, and marks the form
    ''' modified; 0 clears the agent.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim dtContact As DataTable

            Try

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                If Value <> 0 Then

                    ' Validate that the contact exists
                    Dim objContacts As BridaLin.IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                    dtContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    ' An unknown contact is turned into 0 so the code below clears the fields
                    ' instead of reading a missing row.
                    If dtContact.Rows.Count = 0 Then
                        MsgBox("Carrier not found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        Value = 0
                    End If

                End If

                mintAgentContactID = Value

                If mintAgentContactID = 0 Then
                    txtAgentContactCode.Text = ""
                    txtAgentContactName.Text = ""
                Else
                    ' Only reached with a nonzero Value, which means the lookup ran and returned a
                    ' row, so dtContact is set.
                    txtAgentContactCode.Text = Nz(dtContact.Rows(0).Item("ContactCode"))
                    txtAgentContactName.Text = Nz(dtContact.Rows(0).Item("ContactName"))
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not dtContact Is Nothing Then
                    dtContact.Dispose()
                End If
                ' Runs even when the lookup fails, so any assignment leaves the form in the
                ' modified state.
                Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End Try

        End Set
    End Property


    Private Sub InitializeForm()

        Try
            MyBase.TFInitializeForm()

            mbChangesMade = False

            SetupColumnHeaders()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        ' For example, right after a load Modified is False, so the link reads Close, Save is
        ' disabled, and Add is enabled when the link has a nonzero ID.
        lnkCancel.Text = IIf(Modified, "Cancel", "Close")
        lnkSave.Enabled = Modified
        lnkAdd.Enabled = Not Modified And mintContactAgentID <> 0
        ' Edit and Delete need exactly one selected account, because their handlers read item 0 of
        ' the selection.
        lnkEdit.Enabled = Not Modified And tflvwContactAgentAccounts.SelectedItems.Count = 1
        lnkDelete.Enabled = Not Modified And tflvwContactAgentAccounts.SelectedItems.Count = 1

        MyBase.UpdateUI()

    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked

        Dim objContacts As BridaLin.IContacts

        Try

            ' Ensure there is an agent specified
            If mintAgentContactID = 0 Then
                Throw New System.Exception("Please specify a carrier.")
            End If

            objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            ' Only the website user name is trimmed; the password, web service and access key
            ' values are sent as typed. The service returns the ID, which for a new record
            ' replaces 0.
            mintContactAgentID = objContacts.SaveContactAgent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactAgentID, mintContactID, mintAgentContactID, txtWebSiteUserName.Text.Trim, txtWebSitePassword.Text, txtWebServiceUserName.Text, txtWebServicePassword.Text, txtWebServiceAccessKey.Text, pobjUser.UserName)
            mbChangesMade = True

            ' Reassigning the ID reloads the saved record from the database, which also clears
            ' Modified.
            ContactAgentID = mintContactAgentID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
        End Try

    End Sub

    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAgentCode.LinkClicked

        Dim frmSearchWnd As frmContactSearch

        Try

            frmSearchWnd = New frmContactSearch
            ' The search form is given this form as its ReturnForm; UpdateUI runs afterward in
            ' case a contact was set.
            frmSearchWnd.ReturnForm = Me
            frmSearchWnd.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmSearchWnd Is Nothing Then
                frmSearchWnd.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub

    Private Sub txtAgentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.TextChanged

        ' Treat the agent code as if it's modified; this will flag the
        ' need for validation when the focus leaves the field
        If Not Populating Then mbAgentCodeModified = True

    End Sub

    Private Sub txtAgentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Enter

        mbAgentCodeModified = False

    End Sub

    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentContactCode.Leave

        Dim dtContact As DataTable

        Try

            If mbAgentCodeModified Then
                ' A blank code clears the agent through the ContactID setter, which also marks the
                ' form modified.
                If Trim(txtAgentContactCode.Text) = "" Then
                    ContactID = 0
                Else

                    Dim objContacts As BridaLin.IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                    ' Looks the code up under SearchContextSubscriberID, while the ContactID
                    ' setter looks the contact up under SubscriberID.
                    dtContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentContactCode.Text).Tables(0)

                    If dtContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Clearing the text fires TextChanged and sets the flag again; the Finally
                        ' block resets it, and Focus returns the user to the box.
                        txtAgentContactCode.Text = ""
                        txtAgentContactName.Text = ""
                        mintAgentContactID = 0
                        txtAgentContactCode.Focus()
                    Else
                        ' Sends the found ID through the ContactID setter, which looks the contact
                        ' up again and fills in the name.
                        ContactID = dtContact.Rows(0).Item("ContactID")
                    End If

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbAgentCodeModified = False
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Try

            If Modified Then
                ' If there is no ID, set NotModified to cause the window to close;
                ' otherwise, reload the original info and set NotModified
                If mintContactAgentID = 0 Then
                    Modified = False
                    DialogResult = DialogResult.Cancel
                Else
                    ContactAgentID = mintContactAgentID
                End If
            Else
                ' Set the dialog result which will cause us to close
                If mbChangesMade Then
                    DialogResult = DialogResult.OK
                Else
                    DialogResult = DialogResult.Cancel
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked, lnkEdit.LinkClicked

        Dim intContactAgentAccountID As Integer
        Dim frmContactAgentAccount As frmContactAgentAccount

        Try

            ' One handler serves both Add and Edit; an ID of 0 asks the account form for a new
            ' account.
            If sender Is lnkAdd Then
                intContactAgentAccountID = 0
            Else
                intContactAgentAccountID = tflvwContactAgentAccounts.GetItem(tflvwContactAgentAccounts.SelectedItems.Item(0).Tag).Item("ContactAgentAccountID")
            End If

            ' Passes both contact IDs and the agent link ID to the account form before its
            ' ContactAgentAccountID is set.
            frmContactAgentAccount = New frmContactAgentAccount(mintContactID, mintAgentContactID)
            frmContactAgentAccount.SetContactAgentID(mintContactAgentID)
            frmContactAgentAccount.ContactAgentAccountID = intContactAgentAccountID
            If frmContactAgentAccount.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' Reload the contact agent accounts
                ContactAgentID = mintContactAgentID
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmContactAgentAccount Is Nothing Then
                frmContactAgentAccount.Dispose()
            End If
        End Try

    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked

        Dim intContactAgentAccountID As Integer

        Try

            intContactAgentAccountID = tflvwContactAgentAccounts.GetItem(tflvwContactAgentAccounts.SelectedItems.Item(0).Tag).Item("ContactAgentAccountID")

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Are you sure you want to delete this account?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                Dim objContacts As BridaLin.IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
                ' The list is reloaded only when the service reports that the delete succeeded.
                If objContacts.DeleteContactAgentAccount(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactAgentAccountID, pobjUser.UserName) Then
                    ContactAgentID = mintContactAgentID
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub txtWebSitePassword_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebSitePassword.DoubleClick

        ' Shows the password text in a message box only when the current user name matches one of
        ' the names in the condition, compared case-insensitively; for other users the
        ' double-click does nothing.
        If pobjUser.UserName = "kwalker" Or pobjUser.UserName = "rbaker" Or pobjUser.UserName = "lmorgan" Then
            MsgBox(txtWebSitePassword.Text)
        End If

    End Sub

    Private Sub txtWebServicePassword_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWebServicePassword.DoubleClick

        ' Same name check as for the website password, applied to the web service password.
        If pobjUser.UserName = "kwalker" Or pobjUser.UserName = "rbaker" Or pobjUser.UserName = "lmorgan" Then
            MsgBox(txtWebServicePassword.Text)
        End If

    End Sub

End Class
