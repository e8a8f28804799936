' Maintains the company's contact groups and lets the user add, rename, delete or pick one. Groups
' come from a remoted IContacts object into the list view. Selecting an item copies its ID and
' name into the edit panel, and Save or Delete calls the service and then requeries the list.
' mintContactGroupID, Modified and AddNew together decide which menu functions and links UpdateUI
' enables. When ReturnForm is set the form acts as a picker: Ok writes the chosen ID back to
' ReturnForm and closes with OK.
Option Compare Text
Imports BridaLin

Public Class frmContactGroups
    Inherits frmTFBase
    ''' <summary>
    ''' ID of the group in the edit panel; 0 means no group is loaded or a new one is being added,
    ''' and SaveContactGroup passes it on as such.
    ''' </summary>
    Private mintContactGroupID As Integer

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()

    End Sub

    '
    ' PolicyName - returns the TF policy used for security on this form
    '
    Public ReadOnly Property PolicyName() As String
        Get
            Return "Contact Groups"
        End Get
    End Property

    Public Sub NewContactGroup()
        Try
            If Modified Then
                ' DefaultButton2 makes No the default, so pressing Enter keeps the pending edits.
                If MsgBox("Abandon Changes?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' Resetting the ID to 0 makes the next save create a group. Modified is set at once so
            ' UpdateUI locks the list and labels the link "Save" before anything is typed.
            mintContactGroupID = 0
            ClearFields(panContactGroup)
            AddNew = True
            Modified = True
            Call UpdateUI()
            Call OnResize(New System.EventArgs)
            txtContactGroupName.Focus()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub SaveContactGroup()
        Dim objContacts As IContacts
        Dim intID As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

            ' The name is trimmed both here and when saved, so a name of only spaces is rejected;
            ' the thrown message reaches the user through the Catch.
            If Trim(txtContactGroupName.Text) = "" Then
                Throw New Exception("Please enter a contact group name.")
            End If

            ' The service returns the saved group's ID, which is used below to find the row again
            ' after the requery.
            intID = objContacts.SaveContactGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactGroupID, Trim(txtContactGroupName.Text), pobjUser.UserName)

            ' Requery
            Call GetContactGroups()
            ' The requery selects the first row. The ID returned by the service is then used as
            ' the item key to move the selection to the saved group.
            tflvwContactGroups.PickItem(intID.ToString)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Public Sub CancelContactGroup()
        Try
            ' With nothing selected there is nothing to reload, so the panel is cleared. Otherwise
            ' the selected group's stored values are reloaded, which discards the edits.
            If Me.tflvwContactGroups.SelectedItems.Count = 0 Then
                ClearFields(Me.panContactGroup)
                Modified = False
                Call UpdateUI()
            Else
                PickContactGroup()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Sub DeleteContactGroup()
        Dim objContacts As IContacts
        Dim blnResult As Boolean

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The wait cursor is already set here, but Exit Sub inside Try still runs Finally,
            ' which restores the cursor and the UI.
            If MsgBox("Are you sure you want to delete this contact group?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))

            blnResult = objContacts.DeleteContactGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintContactGroupID, pobjUser.UserName)

            ' The list is requeried in both branches, so the view matches the server even when the
            ' delete fails; only after that is the error raised.
            If blnResult Then
                Call GetContactGroups()
            Else
                Call GetContactGroups()
                Throw New Exception("An error occurred deleting contact group.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            Call UpdateUI()
        End Try
    End Sub

    Private Sub GetContactGroups()
        Dim objContacts As IContacts
        Dim objDataSet As DataSet
        Dim objDataTable As DataTable = Nothing

        Try
            Cursor.Current = Cursors.WaitCursor
            objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
            ' Reading uses SearchContextSubscriberID, while save and delete pass SubscriberID.
            objDataSet = objContacts.GetContactGroups(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID)
            objDataTable = objDataSet.Tables(0)

            With tflvwContactGroups
                SetupColumnHeaders()
                ' Rows are keyed on ContactGroupID. The item Tag read in PickContactGroup, lnkSave
                ' and ItemActivate therefore holds that ID.
                .SetDataTable(objDataTable, New String() {"ContactGroupID"})
                ' Selecting the first item raises SelectedIndexChanged, which loads that group
                ' into the edit panel through PickContactGroup.
                If .Items.Count > 0 Then
                    .Items.Item(0).Selected = True
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objDataTable IsNot Nothing Then objDataTable.Dispose()
            Call UpdateUI()
        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With Me.tflvwContactGroups
            ' Columns are cleared before they are added, so calling this on every requery does not
            ' duplicate them.
            .TFClear()
            .TFAddColumn("ContactGroupName", "Name", 200, HorizontalAlignment.Left, "")
            .TFAddColumn("NumberOfContacts", "# of Contacts", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With

    End Sub

    Private Sub InitializeForm()

        Call MyBase.TFInitializeForm()
        Call SetupColumnHeaders()
        Call GetContactGroups()

    End Sub

    Private Sub PickContactGroup()
        Dim objRow As DataRow

        Try
            ' Populating stays true while the fields are filled and is reset in Finally, even on
            ' the early Exit Sub.
            Populating = True

            ' If no item or several items are selected, the whole form is cleared and the ID reset
            ' to 0 instead of loading one group.
            If Me.tflvwContactGroups.SelectedItems.Count <> 1 Then
                mintContactGroupID = 0
                ClearFields(Me)
                Exit Sub
            End If

            objRow = Me.tflvwContactGroups.GetItem(CStr(Me.tflvwContactGroups.SelectedItems.Item(0).Tag))

            mintContactGroupID = CInt(objRow("ContactGroupID"))
            txtContactGroupName.Text = Nz(objRow("ContactGroupName"))

            ' Freshly loaded values count as an unchanged, existing group.
            Modified = False
            AddNew = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objRow = Nothing
            Populating = False
            Call UpdateUI()
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Widths are recomputed only at or above the minimum size. Example: a client width of
            ' 600 with fraMain.Left 8 gives a frame of 584; a list Left of 8 then gives a list of
            ' 568.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)

                ' frame met
                tflvwContactGroups.Width = fraMain.Width - (tflvwContactGroups.Left * 2)
                panContactGroup.Width = tflvwContactGroups.Width

                ' Cancel sits 8 px inside the frame's right edge, and Save sits 12 px to its left.
                lnkCancel.Left = fraMain.Left + fraMain.Width - 8 - lnkCancel.Width
                lnkSave.Left = lnkCancel.Left - 12 - lnkSave.Width

                txtContactGroupName.Width = panContactGroup.Width - 8 - txtContactGroupName.Left

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Without ReturnForm the links are hidden, so the frame reaches 8 px above the
                ' bottom. Otherwise it leaves room for the link row: a 5 px gap, the link height,
                ' and another 5 px.
                If ReturnForm Is Nothing Then
                    fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                Else
                    fraMain.Height = Me.ClientRectangle.Height - 5 - lnkSave.Height - 5 - fraMain.Top
                End If

                ' frame met
                tflvwContactGroups.Height = fraMain.Height - 8 - panContactGroup.Height - 8 - tflvwContactGroups.Top
                ' The list takes the frame height minus the panel and two 8 px gaps, and the panel
                ' then sits 8 px below the list.
                panContactGroup.Top = tflvwContactGroups.Top + tflvwContactGroups.Height + 8

                lnkSave.Top = fraMain.Top + fraMain.Height + 5
                lnkCancel.Top = lnkSave.Top
                lnkAddNew.Top = lnkSave.Top
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub lnkAddNew_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        NewContactGroup()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' With edits pending, Cancel only discards them; with none, it closes the dialog as
        ' Cancel.
        If Modified Then
            CancelContactGroup()
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
        Try
            If Modified Then
                SaveContactGroup()
            Else
                ' Unmodified, the link acts as Ok. It needs a selection and writes the ID
                ' late-bound through CObj, so ReturnForm must expose a settable ContactGroupID.
                If Me.tflvwContactGroups.SelectedItems.Count = 0 Then Throw New Exception("Please select a contact group from the list")
                CObj(ReturnForm).ContactGroupID = CInt(Me.tflvwContactGroups.SelectedItems(0).Tag)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base OnClosing runs, so it sees no pending edits.
        Modified = False
        MyBase.OnClosing(e)

    End Sub

    Private Sub tflvwContactGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContactGroups.SelectedIndexChanged
        PickContactGroup()
    End Sub

    Public Overrides Sub UpdateUI()

        Try
            With pfrmMDIMain
                ' New is offered only when no edits are pending. Delete is offered only for an
                ' existing group on a form that is not read-only.
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintContactGroupID <> 0 And Not IsReadOnly)
            End With

            lnkSave.Text = CStr(IIf(Modified, "Save", "Ok"))
            ' The Save, Add and Cancel links appear only in picker mode.
            lnkSave.Visible = ReturnForm IsNot Nothing
            lnkAddNew.Visible = ReturnForm IsNot Nothing
            lnkCancel.Visible = ReturnForm IsNot Nothing

            ' The name can be edited only when exactly one group is selected or a new one is being
            ' added.
            txtContactGroupName.Enabled = (Me.tflvwContactGroups.SelectedItems.Count = 1) Or AddNew
            ' The list is locked while edits are pending, so a change of selection cannot
            ' overwrite them.
            tflvwContactGroups.Enabled = Not Modified

            MyBase.UpdateUI()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        MyBase.UpdateUI()
        UpdateUI()
        OnResize(e)
    End Sub

    Private Sub tflvwContactGroups_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContactGroups.ItemActivate
        Dim intID As Integer
        Dim frmContactGroup As frmContactGroup = Nothing

        Try
            ' In normal mode the group's detail dialog opens modally and is disposed in Finally.
            ' In picker mode the item is handled as if Save/Ok had been clicked.
            If Me.ReturnForm Is Nothing Then

                intID = CInt(tflvwContactGroups.SelectedItems(0).Tag)

                frmContactGroup = New frmContactGroup
                frmContactGroup.ContactGroupID = intID
                frmContactGroup.ShowDialog(pfrmMDIMain)
            Else
                lnkSave_LinkClicked(lnkSave, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkSave.Links(0)))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmContactGroup IsNot Nothing Then
                frmContactGroup.Dispose()
            End If
        End Try
    End Sub
End Class
