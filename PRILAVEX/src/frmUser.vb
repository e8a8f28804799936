Option Compare Text

Imports PRILAVEX.basStringUtils
Imports BridaLin

Public Class frmUser
    Inherits frmTFBase

    ''' <summary>
    ''' Building the form and then InitializeForm must run in this order, because InitializeForm
    ''' fills controls that InitializeComponent creates.
    ''' </summary>
    Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Dim dt As DataTable
        Dim dr As DataRow

        Try

            MyBase.TFInitializeForm()
            ' Populating stays True while controls are filled, so the SelectedIndexChanged
            ' handlers of the list and the company combo skip PickUser and GetSubscribers during
            ' loading.
            Populating = True

            ' Each company row becomes a ComboItem holding its name and CompanyID, and PickUser
            ' and lnkAddNew later match against that ID.
            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetCompanies(pRequestSettings).Tables(0)
            For Each dr In dt.Rows
                cboCompany.Items.Add(New ComboItem(CStr(dr!CompanyName), CInt(dr!CompanyID)))
            Next dr

            ' The user list is loaded first so that PickUser can read its selection; if not
            ' exactly one row is selected, PickUser clears the edit frame and sets DeadScreen.
            DisplayUsers()
            PickUser()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' dt stays Nothing if GetCompanies throws, so it is only disposed when the fetch
            ' succeeded.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dr = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub

    Private Sub DisplayUsers()

        Dim dt As DataTable

        Try

            Populating = True

            ' The list is keyed on SubscriberLoginID, so GetItem and PickItem elsewhere take that
            ' ID as a string.
            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetSubscriberLogins(pRequestSettings).Tables(0)

            With tflvwUser
                'Set up the column headers in the listview
                Call SetupColumnHeaders()

                'Set up the datasource for the listview
                .SetDataTable(dt, "SubscriberLoginID")

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Populating = False
            ' Reloading the list ends any edit in progress, so every refresh also returns the form
            ' to view mode.
            Modified = False
            Call UpdateUI()
        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwUser
            ' The columns are cleared first because every DisplayUsers refresh calls this method
            ' again.
            .TFClear()
            .TFAddColumn("CompanyName", "Company", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("SubscriberName", "Subscriber", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("UserName", "User Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstName", "First Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("MiddleName", "Middle Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LastName", "Last Name", 100, HorizontalAlignment.Left, "")
            ' Only the two boolean flag columns pass "Yes/No" as the last argument; the text
            ' columns pass an empty string.
            .TFAddColumn("ForceChangePassword", "Force Change Password", 100, HorizontalAlignment.Left, "Yes/No")
            .TFAddColumn("IsActive", "Active", 100, HorizontalAlignment.Left, "Yes/No")
        End With

    End Sub

    Public Overrides Sub UpdateUI()

        ' The list is disabled while an edit is pending so the selection cannot change under
        ' unsaved fields.
        tflvwUser.Enabled = Not Modified
        ' The link texts double as the form's mode, because lnkAddNew_LinkClicked and
        ' lnkCancel_LinkClicked branch on the exact text set here.
        lnkAddNew.Text = CStr(IIf(Modified, "Save", "Add New"))
        lnkCancel.Text = CStr(IIf(Modified, "Cancel", "Close"))
        fraMain.Enabled = Not DeadScreen

        MyBase.UpdateUI()
    End Sub

    Private Sub PickUser()

        Dim ci As ComboItem
        Dim intID As Integer
        Dim dr As DataRow

        Try

            ' Zero or several selected rows both count as no selection; the frame is cleared and
            ' DeadScreen disables it through UpdateUI.
            If tflvwUser.SelectedItems.Count <> 1 Then
                ClearFields(fraMain)
                DeadScreen = True
                Exit Try
            Else
                DeadScreen = False
            End If

            ' The item Tag carries the SubscriberLoginID, which is converted back to a string key
            ' for GetItem.
            intID = CInt(tflvwUser.SelectedItems(0).Tag)

            dr = tflvwUser.GetItem(intID.ToString)

            Populating = True

            'Company
            For Each ci In cboCompany.Items
                ' A null CompanyID becomes 0, so it matches only an item whose ID is 0, and
                ' otherwise the previous selection is kept.
                If ci.ID = Nz(dr!CompanyID, 0) Then
                    cboCompany.SelectedItem = ci
                    Exit For
                End If
            Next ci

            'Subscriber
            Call GetSubscribers()

            For Each ci In cboSubscriber.Items
                If ci.ID = Nz(dr!SubscriberID, 0) Then
                    cboSubscriber.SelectedItem = ci
                    Exit For
                End If
            Next ci

            txtUserName.Text = Nz(dr!UserName)
            txtPassword.Text = Nz(dr!Password)
            txtFirstName.Text = Nz(dr!FirstName)
            txtMiddleName.Text = Nz(dr!MiddleName)
            txtLastName.Text = Nz(dr!LastName)
            ' Null flags load as unchecked.
            chkForceChangePassword.Checked = CBool(Nz(dr!ForceChangePassword, False))
            chkIsActive.Checked = CBool(Nz(dr!IsActive, False))

            dr = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Populating = False
            ' These resets run even after the early exit, so Cancel and a change of selection
            ' always leave add and edit mode.
            AddNew = False
            Modified = False
            Call UpdateUI()
        End Try

    End Sub

    Private Sub lnkAddNew_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked

        Dim lngCompanyID As Integer
        Dim ci As ComboItem
        Dim strText

        Try

            ' sender is late-bound, and under Option Compare Text the comparisons against the link
            ' text ignore case.
            strText = sender.text
            If strText = "Add New" Then
                'Get the current company
                If cboCompany.SelectedItem Is Nothing Then
                    ' Zero stands for no company, and then the combo is not restored after
                    ' clearing.
                    lngCompanyID = 0
                Else
                    lngCompanyID = CType(cboCompany.SelectedItem, ComboItem).ID
                End If

                'Clear the controls and reset position if applicable
                Call ClearFields(fraMain)

                ' The company chosen before ClearFields is selected again, and its subscribers are
                ' reloaded so a new login starts under the same company.
                If lngCompanyID <> 0 Then
                    For Each ci In cboCompany.Items
                        If ci.ID = lngCompanyID Then
                            cboCompany.SelectedItem = ci
                            Exit For
                        End If
                    Next ci
                    Call GetSubscribers()
                End If

                'Set the addnew flag and set unmodified
                DeadScreen = False
                ' AddNew makes SaveUser and the reset-password handler use login ID 0 instead of
                ' reading the list selection.
                AddNew = True
                Modify()

            ElseIf strText = "Save" Then

                Call SaveUser()

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Call UpdateUI()
        End Try

    End Sub

    Private Sub SaveUser()

        Try

            Dim lngSubscriberLoginID As Integer
            Dim lngCompanyID As Integer
            Dim lngSubscriberID As Integer

            ' Zero marks a new login in the SaveSubscriberLogin call, and an existing login sends
            ' the ID of the selected row.
            If AddNew Then
                'Subscriberlogin default
                lngSubscriberLoginID = 0
            Else
                'Current Subscriber
                lngSubscriberLoginID = CInt(tflvwUser.GetItem(tflvwUser.SelectedItems(0).Tag)!SubscriberLoginID)
            End If

            'Company
            lngCompanyID = CType(cboCompany.SelectedItem, ComboItem).ID

            'Subscriber
            lngSubscriberID = CType(cboSubscriber.SelectedItem, ComboItem).ID

            'Save
            DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).SaveSubscriberLogin(pRequestSettings, lngSubscriberLoginID, lngCompanyID, lngSubscriberID, txtUserName.Text, txtPassword.Text, txtFirstName.Text, txtMiddleName.Text, txtLastName.Text, chkForceChangePassword.Checked, chkIsActive.Checked)

            ' If the save throws, execution jumps past these lines, so Modified stays True and the
            ' user remains in edit mode with the fields intact.
            DisplayUsers()
            ' The save answers no ID, so a new login is found by its user name in the refreshed list.
            If lngSubscriberLoginID = 0 Then
                For Each dr As DataRow In tflvwUser.GetItems()
                    ' The name match ignores case under Option Compare Text, and the loop does not
                    ' stop, so the last matching row supplies the ID.
                    If Nz(dr!UserName) = txtUserName.Text Then lngSubscriberLoginID = CInt(dr!SubscriberLoginID)
                Next
            End If
            AddNew = False
            Modified = False
            Call UpdateUI()

            ' The saved login is selected again in the refreshed list.
            tflvwUser.PickItem(lngSubscriberLoginID.ToString)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Dim strText

        strText = sender.text
        ' Cancel reloads the selected row through PickUser, which discards the edited fields and
        ' resets AddNew and Modified.
        If strText = "Cancel" Then
            Call PickUser()
        ElseIf strText = "Close" Then
            Me.Close()
        End If

    End Sub

    Private Sub lnkResetPassword_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkResetPassword.LinkClicked

        Try
            Dim lngSubscriberLoginID As Integer

            ' In add mode there is no saved login yet, so the ID stays 0 and the check below
            ' raises an error that ShowErrorMsg displays.
            If AddNew Then
                'Subscriberlogin default
                lngSubscriberLoginID = 0
            Else
                'Current Subscriber
                lngSubscriberLoginID = CInt(tflvwUser.GetItem(tflvwUser.SelectedItems(0).Tag)!SubscriberLoginID)
            End If

            If lngSubscriberLoginID = 0 Then
                Throw New Exception("Must have an existing user selected to reset password.")
            End If

            'Set the password to blank
            Dim strNewPassword As String = ""

            'Save
            DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).SaveSubscriberLoginPassword(pRequestSettings, lngSubscriberLoginID, strNewPassword)
            MsgBox("Password reset to blank.")

            ' The list is refreshed and the same login is selected again so the fields show the
            ' stored data after the reset.
            DisplayUsers()
            AddNew = False
            Modified = False
            Call UpdateUI()

            tflvwUser.PickItem(lngSubscriberLoginID.ToString)

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try

    End Sub


    Private Sub tflvwUser_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwUser.SelectedIndexChanged

        Try
            ' Programmatic selection changes made while Populating is True are ignored here, so
            ' PickUser is not re-entered during a load.
            If Not Populating Then
                Call PickUser()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            Call UpdateUI()
        End Try

    End Sub

    Private Sub cboCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCompany.SelectedIndexChanged
        ' Only a company change made by the user refills the subscribers; loads that set the
        ' company call GetSubscribers themselves.
        If Not Populating Then
            GetSubscribers()
        End If
    End Sub

    Private Sub GetSubscribers()
        Dim lngCompanyID As Integer
        Dim dt As DataTable
        Dim dr As DataRow
        Dim cboSub As ComboBox

        Try

            If cboCompany.SelectedItem Is Nothing Then
                ' With no company selected, ID 0 is sent to GetCompanySubscribers.
                lngCompanyID = 0
            Else
                lngCompanyID = CType(cboCompany.SelectedItem, ComboItem).ID
            End If

            dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetCompanySubscribers(pRequestSettings, lngCompanyID).Tables(0)

            'Fill the combobox
            cboSub = cboSubscriber
            ' The old subscribers are removed so the list holds only those of the current company.
            cboSub.Items.Clear()
            For Each dr In dt.Rows
                ' Each item also keeps the row's CompanyName as a third value next to the
                ' subscriber name and ID.
                cboSub.Items.Add(New ComboItem(CStr(dr!SubscriberName), CInt(dr!SubscriberID), CStr(dr!CompanyName)))
            Next dr


            'Set the default to the first item in the list
            If cboSub.Items.Count > 0 Then
                ' The first subscriber is preselected because SaveUser reads the ID of
                ' cboSubscriber.SelectedItem; an empty list leaves nothing selected, and a save
                ' then fails into ShowErrorMsg.
                cboSub.SelectedIndex = 0
            End If
            cboSub = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dr = Nothing
        End Try

    End Sub

End Class
