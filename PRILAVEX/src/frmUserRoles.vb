' Lets an operator pick a user, see that user's roles in a list view, add roles from a combo of
' roles the user lacks, remove roles with the Delete key, and then save or discard the edits.
' InitializeForm loads every role once into mobjDTRoles and fills cboUsers. Selecting a user
' fetches that user's roles into mobjDSUserRoles, which PopulateUserRoles and PopulateRoles then
' render. Edits touch only the in-memory UserRoles table and set Modified. Saving rewrites the
' stored roles from that table, while cancelling reloads them. UpdateUI locks cboUsers while
' Modified is set, so unsaved edits cannot be lost by switching users.
Option Compare Text

Imports BridaLin

Public Class frmUserRoles
    Inherits frmTFBase

    ''' <summary>
    ''' The selected user's roles. Its UserRoles table needs a primary key on RoleID, because
    ''' Rows.Find is called with a RoleID alone.
    ''' </summary>
    Private mobjDSUserRoles As DataSet
    ''' <summary>
    ''' Every role, fetched once. PopulateRoles filters it against the user's roles.
    ''' </summary>
    Private mobjDTRoles As DataTable

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    Private Sub InitializeForm()

        Dim ldtUsers As DataTable = Nothing
        Dim ldrUser As DataRow
        Dim lobjUsers As IUsers

        Try
            MyBase.TFInitializeForm()

            lobjUsers = _
                pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))

            mobjDTRoles = _
                CType(lobjUsers.GetRoles(pRequestSettings), DataSet).Tables(0)

            ldtUsers = _
                CType(lobjUsers.GetUsers(pRequestSettings), DataSet).Tables(0)

            With cboUsers

                For Each ldrUser In ldtUsers.Rows

                    ' The display text is the user name and the ID is SubscriberLoginID, which the
                    ' later service calls receive.
                    Dim lobjComboItem As ComboItem = New ComboItem(ldrUser("UserName"), ldrUser("SubscriberLoginID"))

                    .Items.Add(lobjComboItem)

                Next

                If .Items.Count = 0 Then
                    Throw New Exception("No users found.")
                End If

                ' Moving the index from -1 to 0 raises cboUsers_SelectedIndexChanged, which loads
                ' the first user's roles. With no users, the exception above reaches the
                ' constructor's caller instead.
                .SelectedIndex = 0

            End With

        Catch ex As Exception
            Throw ex
        Finally

            If Not ldtUsers Is Nothing Then ldtUsers.Dispose()

            ldrUser = Nothing
            lobjUsers = Nothing

            lobjUsers = Nothing

            ' Runs even after a failure, so the form always starts unmodified.
            Modified = False

            UpdateUI()

        End Try

    End Sub

    Private Sub cboUsers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUsers.SelectedIndexChanged

        Dim lobjUsers As IUsers

        Try

            lobjUsers = _
                pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))

            ' Replaces the whole dataset and discards any unsaved edits, which is how cancel and
            ' the reload after save work.
            mobjDSUserRoles = _
                lobjUsers.GetUserRolesByID(pRequestSettings, _
                 CType(cboUsers.SelectedItem, ComboItem).ID)

            PopulateUserRoles()

            Modified = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            lobjUsers = Nothing

            Populating = False

            UpdateUI()

        End Try

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwResults.Columns

            .Add("RoleName", 100, HorizontalAlignment.Left)
            .Add("RoleDescription", 200, HorizontalAlignment.Left)

        End With

    End Sub

    Private Sub PopulateUserRoles()

        Dim objRow As DataRow
        Dim objItem As ListViewItem

        Try
            Populating = True

            ' After this, no row is left in the Deleted state, so reading its fields in the loop
            ' cannot throw.
            mobjDSUserRoles.AcceptChanges()

            With tflvwResults

                .TFClear()

                Call SetupColumnHeaders()

                For Each objRow In mobjDSUserRoles.Tables("UserRoles").Rows

                    objItem = .Items.Add(objRow("RoleName"))
                    ' RoleID is kept in Tag so the selection and Delete-key handlers can find the
                    ' matching row.
                    objItem.Tag = objRow("RoleID")

                    With objItem
                        .SubItems.Add(Nz(objRow("RoleDescription")))
                    End With

                Next

            End With

            ' Rebuilt after every change so the add combo offers only roles the user lacks. For
            ' example, with roles 1, 2 and 3 and a user holding 2, the combo lists 1 and 3.
            PopulateRoles()

            If tflvwResults.Items.Count > 0 Then
                tflvwResults.Items.Item(0).Selected = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            objRow = Nothing

            Populating = False

            UpdateUI()

        End Try

    End Sub

    Private Sub PopulateRoles()

        Dim objRow As DataRow

        Try

            With cboRoles

                .Items.Clear()

                For Each objRow In mobjDTRoles.Rows

                    If mobjDSUserRoles.Tables("UserRoles").Rows.Find(objRow("RoleID")) Is Nothing Then
                        .Items.Add( _
                            New ComboItem(objRow("RoleName"), objRow("RoleID"), objRow("RoleDescription"), False))
                    End If

                Next

                ' If the user already holds every role, the combo stays empty, SelectedItem is
                ' Nothing, and UpdateUI disables lnkAddRole.
                If .Items.Count > 0 Then .SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            objRow = Nothing

            UpdateUI()

        End Try

    End Sub

    Private Sub tflvwResults_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.SelectedIndexChanged

        Dim lintRoleID As Integer

        Try

            If tflvwResults.SelectedItems.Count = 1 Then

                Populating = True

                ' Tag holds the RoleID as an Object, so this relies on implicit conversion to
                ' Integer.
                lintRoleID = tflvwResults.SelectedItems.Item(0).Tag

                ' Only checks that the row exists; no other state changes here.
                If mobjDSUserRoles.Tables("UserRoles").Rows.Find(lintRoleID) Is Nothing Then
                    Throw New Exception("Could not find role in underlying data table.")
                End If

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            Populating = False

            UpdateUI()

        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        MyBase.UpdateUI()

        lnkAddRole.Enabled = (Not cboRoles.SelectedItem Is Nothing)

        ' Save and cancel are offered only while edits are pending.
        lnkSave.Enabled = Modified
        lnkCancel.Enabled = Modified

        cboUsers.Enabled = Not Modified

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Cancel simply reloads the current user's roles from the server.
        Call cboUsers_SelectedIndexChanged(cboUsers, New System.EventArgs)

    End Sub

    Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked

        Try

            Dim lobjUsers As IUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))

            Dim ldrRows As DataRowCollection
            Dim ldrRow As DataRow

            ' Save replaces the stored roles: it deletes all of them, then writes one per table
            ' row. If a call fails partway, the error is shown, Modified stays set, and the table
            ' keeps the full set.
            lobjUsers.DeleteUserRoles(pRequestSettings, CType(cboUsers.SelectedItem, ComboItem).ID)

            ldrRows = mobjDSUserRoles.Tables("UserRoles").Rows

            For Each ldrRow In ldrRows

                lobjUsers.SaveUserRole(pRequestSettings, _
                    CType(cboUsers.SelectedItem, ComboItem).ID, ldrRow("RoleID"))

            Next

            ' The reload clears Modified. The handler ignores its sender.
            Call cboUsers_SelectedIndexChanged(cboRoles, New System.EventArgs)

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkAddRole_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddRole.LinkClicked

        Dim ldr As DataRow

        Try

            With mobjDSUserRoles.Tables("UserRoles")

                ldr = .NewRow
                ' A duplicate RoleID would break the table's key, but the combo never offers a
                ' role the user already holds.
                ldr.Item("UserName") = cboUsers.Text
                ldr.Item("RoleID") = CType(cboRoles.SelectedItem, ComboItem).ID
                ldr.Item("RoleName") = CType(cboRoles.SelectedItem, ComboItem).Value
                ldr.Item("RoleDescription") = CType(cboRoles.SelectedItem, ComboItem).Description
                .Rows.Add(ldr)

                ' Set before repopulating so UpdateUI enables save and cancel and locks cboUsers.
                Modified = True

                PopulateUserRoles()

                tflvwResults.PickItem(ldr.Item("RoleID"))

            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ldr = Nothing
        End Try

    End Sub

    Protected Overrides Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Both combos have their own handling, so the base handler is skipped for them. Option
        ' Compare Text makes the name test case-insensitive.
        If sender.name <> "cboUsers" And sender.name <> "cboRoles" Then
            Call MyBase.ComboBox_SelectedIndexChanged(sender, e)
        End If

    End Sub

    Private Sub tflvwResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwResults.KeyUp

        Dim lintRoleID As Integer
        Dim objRow As DataRow

        Try

            If e.KeyCode = Keys.Delete AndAlso tflvwResults.SelectedItems.Count = 1 Then '46 = Delete

                lintRoleID = tflvwResults.SelectedItems.Item(0).Tag

                objRow = mobjDSUserRoles.Tables("UserRoles").Rows.Find(lintRoleID)

                If objRow Is Nothing Then
                    Throw New Exception("Could not find role in underlying data table.")
                End If

                ' Delete followed by AcceptChanges removes the row outright, so neither the save
                ' loop nor Find sees it again.
                objRow.Delete()
                mobjDSUserRoles.AcceptChanges()

                Modified = True

                PopulateUserRoles()

                If tflvwResults.Items.Count > 0 Then

                    'Reselect the first item
                    tflvwResults.Items.Item(0).Selected = True

                End If

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            UpdateUI()

        End Try

    End Sub

End Class
