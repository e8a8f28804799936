' Lets a user pick a role, view and edit that role's policy rights, add or remove policies, and
' save the result through the Users business component obtained from the remoting helper.
' InitializeForm loads the full policy list and the roles; choosing a role fetches its
' RolePolicies dataset, which PopulateRolePolicies shows in the list view while PopulatePolicies
' offers only the unassigned policies for adding. Check box edits are written into the selected
' DataRow and echoed to its list item, and the Populating flag stops that write-back while code
' itself sets the boxes. The Modified flag drives UpdateUI, locking the role combo and enabling
' Save and Cancel. Option Compare Text makes the string tests below, such as "Y" and the combo
' names, case-insensitive.
Option Compare Text

Imports System.Type
Imports System.DateTime
Imports BridaLin

Partial Public Class frmRolePolicies

    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Policies of the currently selected role; its "RolePolicies" table is searched with Rows.Find
    ''' by PolicyID, so that table must carry a primary key on PolicyID or Find throws.
    ''' </summary>
    Private mobjDSRolePolicies As DataSet
    ''' <summary>
    ''' Every policy known to the Users component, kept for the life of the form; it filters the
    ''' add-policy combo and supplies HasRights for newly added rows.
    ''' </summary>
    Private mobjDTPolicies As DataTable
    ''' <summary>
    ''' Index of the zero-width HasRights sub-item: sub-item 0 is the policy name and 1 to 5 are
    ''' Create, Delete, Edit, View and Allow, matching SetupColumnHeaders.
    ''' </summary>
    Const SUBITEM_HASRIGHTS As Integer = 6

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#Region " procedures "
    ' Screen support procedures
    Private Sub InitializeForm()
        Dim objDT As DataTable
        Dim objDR As DataRow
        Dim objUsers As IUsers
        Dim objCombo As ComboBox

        Try
            TFInitializeForm()

            ' Connect to the Users business component
            objUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))

            ' Loaded once here and never refreshed, so policies added elsewhere appear only after
            ' the form is reopened.
            mobjDTPolicies = objUsers.GetPolicies(pRequestSettings).Tables(0)

            ' Get the role data into a table
            objDT = objUsers.GetRoles(pRequestSettings).Tables(0)
            objCombo = cboRoles
            For Each objDR In objDT.Rows
                ' Add an item to a combobox
                objCombo.Items.Add(New ComboItem(CType(objDR.Item("RoleName"), String), _
                    CType(objDR.Item("RoleID"), Integer)))
            Next
            ' With no roles there is nothing to edit, so the form fails to construct and the
            ' exception reaches the caller of New.
            If objCombo.Items.Count = 0 Then Throw New Exception("No roles found.")
            ' Setting the index raises cboRoles_SelectedIndexChanged, which loads the first role's
            ' policies before the constructor returns.
            objCombo.SelectedIndex = 0
            objCombo = Nothing

        Catch ex As Exception
            Throw ex
        Finally
            If Not objDT Is Nothing Then objDT.Dispose()
            objDR = Nothing
            objUsers = Nothing
            ' Runs after the first role has been loaded, so the form always starts in the
            ' unmodified state.
            Modified = False
            UpdateUI()
        End Try

    End Sub

    Private Sub cboRoles_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles cboRoles.SelectedIndexChanged
        Dim lngRoleID As Integer
        Dim objUsers As IUsers
        Try
            ' Every item in cboRoles is a ComboItem whose ID is the RoleID added in
            ' InitializeForm.
            lngRoleID = CType(cboRoles.SelectedItem, ComboItem).ID

            objUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))
            mobjDSRolePolicies = _
                objUsers.GetRolePolicies(pRequestSettings, lngRoleID)

            ' Rebuilding from the freshly fetched dataset discards any unsaved local edits; Cancel
            ' and Save both rely on this.
            PopulateRolePolicies()
            Modified = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objUsers = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Columns are re-added after every TFClear, and their order must match the sub-item indices
    ''' used by PopulateRolePolicy and UpdateUI; the HasRights column has width 0 so its text stays
    ''' readable but hidden.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Dim objLV As ctlTFListview = tflvwResults
        objLV.Columns.Add("Policy", 120, HorizontalAlignment.Left)
        objLV.Columns.Add("Create", 60, HorizontalAlignment.Center)
        objLV.Columns.Add("Delete", 60, HorizontalAlignment.Center)
        objLV.Columns.Add("Edit", 60, HorizontalAlignment.Center)
        objLV.Columns.Add("View", 60, HorizontalAlignment.Center)
        objLV.Columns.Add("Allow", 60, HorizontalAlignment.Center)
        objLV.Columns.Add("HasRights", 0, HorizontalAlignment.Left)
    End Sub

    Private Sub PopulateRolePolicies()
        Dim objLI As ListViewItem
        Dim objLV As ctlTFListview
        Dim objDR As DataRow

        Try
            ' Raised while the list and combos are rebuilt so that events fired by the rebuild do
            ' not write back into the dataset.
            Populating = True
            ' Removes rows marked Deleted and marks added ones unchanged; without it a row removed
            ' with Delete would stay in Rows and reading its items in the loop would throw.
            mobjDSRolePolicies.AcceptChanges()
            objLV = tflvwResults
            objLV.TFClear()
            SetupColumnHeaders()

            ' Add a row for each of the items in the ds
            For Each objDR In mobjDSRolePolicies.Tables("RolePolicies").Rows
                ' Create a new list item
                objLI = objLV.Items.Add(objDR.Item("PolicyName"))

                ' Save the policyid as the ID of the item
                objLI.Tag = objDR.Item("PolicyID")

                ' Populate the remaining info for the list item
                PopulateRolePolicy(objDR, objLI, True)
            Next
            objLV = Nothing

            ' Must follow the loop's data source being current, since it hides every policy
            ' already present in RolePolicies.
            PopulatePolicies()


            If tflvwResults.Items.Count > 0 Then
                ' Selecting the first item raises tflvwResults_SelectedIndexChanged, which loads
                ' that policy's flags into the check boxes.
                tflvwResults.Items(0).Selected = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            objLI = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' With bAdd True the six sub-items are appended in column order, so the item must hold only
    ''' its name text; with bAdd False the existing sub-items 1 to 6 are overwritten. Nz with a
    ''' False default turns DBNull into "N", for example a null CanEdit shows as "N".
    ''' </summary>
    Private Sub PopulateRolePolicy(ByVal objDR As DataRow, _
            ByVal itmX As ListViewItem, _
            ByVal bAdd As Boolean)

        If bAdd Then
            ' Set the subitems for the list item
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("CanCreate"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(1).Text = IIf(CType(Nz(objDR.Item("CanCreate"), False), Boolean), "Y", "N")
        End If

        If bAdd Then
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("CanDelete"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(2).Text = IIf(CType(Nz(objDR.Item("CanDelete"), False), Boolean), "Y", "N")
        End If

        If bAdd Then
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("CanEdit"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(3).Text = IIf(CType(Nz(objDR.Item("CanEdit"), False), Boolean), "Y", "N")
        End If

        If bAdd Then
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("CanView"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(4).Text = IIf(CType(Nz(objDR.Item("CanView"), False), Boolean), "Y", "N")
        End If

        If bAdd Then
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("Allow"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(5).Text = IIf(CType(Nz(objDR.Item("Allow"), False), Boolean), "Y", "N")
        End If

        If bAdd Then
            itmX.SubItems.Add(IIf(CType(Nz(objDR.Item("HasRights"), False), Boolean), "Y", "N"))
        Else
            itmX.SubItems(SUBITEM_HASRIGHTS).Text = IIf(CType(Nz(objDR.Item("HasRights"), False), Boolean), "Y", "N")
        End If
    End Sub

    ''' <summary>
    ''' Fills cboPolicies with policies not yet assigned to the role; for example with policies 1, 2
    ''' and 3 and the role holding 2, the combo offers 1 and 3.
    ''' </summary>
    Private Sub PopulatePolicies()
        Dim objDR As DataRow
        Dim objCombo As ComboBox

        Try
            objCombo = cboPolicies
            objCombo.Items.Clear()
            For Each objDR In mobjDTPolicies.Rows
                If mobjDSRolePolicies.Tables("RolePolicies").Rows.Find(objDR.Item("PolicyID")) Is Nothing Then
                    objCombo.Items.Add(New ComboItem( _
                        CType(objDR.Item("PolicyName"), String), _
                        CType(objDR.Item("PolicyID"), Integer)))
                End If
            Next
            ' When every policy is assigned the combo stays empty with no selection, which
            ' UpdateUI uses to disable lnkAddPolicy.
            If objCombo.Items.Count > 0 Then objCombo.SelectedIndex = 0
            objCombo = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            UpdateUI()
        End Try
    End Sub
#End Region

#Region " listview events "
    Private Sub tflvwResults_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tflvwResults.SelectedIndexChanged
        Dim lngPolicyID As Integer
        Dim objDR As DataRow

        Try
            ' With zero or several items selected the check boxes keep their old values; UpdateUI
            ' disables them in that case.
            If Not tflvwResults.SelectedItems.Count = 1 Then Exit Sub
            ' Each Checked assignment below raises CheckBox_CheckedChanged, which copies all five
            ' boxes into the row; without this flag the first assignment would write the previous
            ' policy's remaining box values over this row.
            Populating = True

            ' The Tag holds the PolicyID stored when the item was created.
            lngPolicyID = CType(tflvwResults.SelectedItems(0).Tag, Integer)
            objDR = mobjDSRolePolicies.Tables("RolePolicies").Rows.Find(lngPolicyID)
            If objDR Is Nothing Then Throw New Exception( _
                "Could not find policy in underlying data table.")

            chkCanCreate.Checked = CType(Nz(objDR.Item("CanCreate")), Boolean)
            chkCanDelete.Checked = CType(Nz(objDR.Item("CanDelete")), Boolean)
            chkCanEdit.Checked = CType(Nz(objDR.Item("CanEdit")), Boolean)
            chkCanView.Checked = CType(Nz(objDR.Item("CanView")), Boolean)
            chkAllow.Checked = CType(Nz(objDR.Item("Allow")), Boolean)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            Populating = False
            UpdateUI()
        End Try
    End Sub
#End Region

#Region " * new code * "
    Public Overrides Sub UpdateUI()

        Try
            MyBase.UpdateUI()

            lnkAddPolicy.Enabled = (cboPolicies.SelectedItem IsNot Nothing)
            lnkSave.Enabled = Modified
            lnkCancel.Enabled = Modified
            ' Switching roles while edits are pending would reload and lose them, so the role
            ' combo stays locked until Save or Cancel.
            cboRoles.Enabled = Not Modified

            ' HasRights "Y" enables the four Create, Delete, Edit and View boxes and disables
            ' Allow; "N" does the reverse, so a policy only ever edits one kind of flag.
            If tflvwResults.SelectedItems.Count = 1 Then
                Dim blnEnabled As Boolean = _
                    (tflvwResults.SelectedItems(0).SubItems(SUBITEM_HASRIGHTS).Text = "Y")
                chkCanCreate.Enabled = blnEnabled
                chkCanDelete.Enabled = blnEnabled
                chkCanEdit.Enabled = blnEnabled
                chkCanView.Enabled = blnEnabled
                chkAllow.Enabled = Not blnEnabled
            Else
                chkCanCreate.Enabled = False
                chkCanDelete.Enabled = False
                chkCanEdit.Enabled = False
                chkCanView.Enabled = False
                chkAllow.Enabled = False
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkCancel.LinkClicked
        ' Cancel is a plain reload of the current role from the server, dropping the local
        ' dataset.
        cboRoles_SelectedIndexChanged(cboRoles, New EventArgs)
    End Sub

    Private Sub lnkSave_LinkClicked( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkSave.LinkClicked
        Dim objUsers As IUsers
        Dim objDR As DataRow

        Try
            objUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin"))
            ' All of the role's policy rows are removed on the server first, then every remaining
            ' local row is written back, so policies deleted locally disappear simply by not being
            ' re-saved.
            objUsers.DeleteRolePolicies(pRequestSettings, _
                CType(cboRoles.SelectedItem, ComboItem).ID)
            ' If a save call throws, the loop stops, the error is shown and the reload is skipped,
            ' so local edits and Modified stay as they were and Save can be run again.
            For Each objDR In mobjDSRolePolicies.Tables("RolePolicies").Rows
                objUsers.SaveRolePolicy(pRequestSettings, _
                    objDR.Item("RoleID"), objDR.Item("PolicyID"), _
                    objDR.Item("CanCreate"), objDR.Item("CanDelete"), _
                    objDR.Item("CanEdit"), objDR.Item("CanView"), _
                    objDR.Item("Allow"))
            Next

            ' Requery the role policies after saving
            cboRoles_SelectedIndexChanged(cboRoles, New EventArgs)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkAddPolicy_LinkClicked( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkAddPolicy.LinkClicked
        Dim lngPolicyID As Integer
        Dim objDR As DataRow
        Dim objTable As DataTable
        Dim objNewDR As DataRow

        Try
            ' Get the policyid of the selected item
            lngPolicyID = CType(cboPolicies.SelectedItem, ComboItem).ID

            ' Find the row in the table
            objDR = mobjDTPolicies.Rows.Find(lngPolicyID)
            ' The master row is needed for its HasRights value, which the role row does not yet
            ' have.
            If objDR Is Nothing Then Throw New Exception( _
                "Could not find policy in underlying data table.")

            objTable = mobjDSRolePolicies.Tables("RolePolicies")
            ' The new row starts with all five flags False; only the user's check box edits change
            ' them.
            objNewDR = objTable.NewRow
            objNewDR("RoleID") = CType(cboRoles.SelectedItem, ComboItem).ID
            objNewDR("PolicyID") = CType(cboPolicies.SelectedItem, ComboItem).ID
            objNewDR("PolicyName") = _
                CType(cboPolicies.SelectedItem, ComboItem).ToString
            objNewDR("CanCreate") = False
            objNewDR("CanDelete") = False
            objNewDR("CanEdit") = False
            objNewDR("CanView") = False
            objNewDR("Allow") = False
            objNewDR("HasRights") = objDR("HasRights")
            ' A second row with the same PolicyID would break the table's key, which
            ' PopulatePolicies prevents by offering only unassigned policies.
            objTable.Rows.Add(objNewDR)
            Modified = True

            ' Rebuilding the list also removes the added policy from cboPolicies and, through
            ' UpdateUI, enables Save now that Modified is set.
            PopulateRolePolicies()
            tflvwResults.PickItem(CType(objNewDR("PolicyID"), String))

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objNewDR = Nothing
        End Try
    End Sub

    Private Sub CheckBox_CheckedChanged( _
            ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles chkCanCreate.CheckedChanged, chkCanDelete.CheckedChanged, _
                chkCanEdit.CheckedChanged, chkCanView.CheckedChanged, _
                chkAllow.CheckedChanged
        Dim lngPolicyID As Integer
        Dim objDR As DataRow
        Try
            ' Skips changes made by code while a policy is loaded or the list is rebuilt.
            If Populating Then Exit Sub

            ' Update the info in the underlying datatable
            lngPolicyID = CType(tflvwResults.SelectedItems(0).Tag, Integer)
            objDR = mobjDSRolePolicies.Tables("RolePolicies").Rows.Find(lngPolicyID)
            If objDR Is Nothing Then Throw New Exception( _
                "Could not find policy in underlying data table.")

            ' All five boxes are copied, not only the sender, so this one handler serves every
            ' check box.
            objDR("CanCreate") = chkCanCreate.Checked
            objDR("CanDelete") = chkCanDelete.Checked
            objDR("CanEdit") = chkCanEdit.Checked
            objDR("CanView") = chkCanView.Checked
            objDR("Allow") = chkAllow.Checked

            ' And update the listview
            PopulateRolePolicy(objDR, tflvwResults.SelectedItems(0), False)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The base handler is bypassed for the two combos this form handles itself, matched by control
    ''' name.
    ''' </summary>
    Protected Overrides Sub ComboBox_SelectedIndexChanged( _
            ByVal sender As Object, ByVal e As System.EventArgs)

        ' Make sure the sender is not the roles combo
        If sender.name <> "cboRoles" And sender.name <> "cboPolicies" Then
            MyBase.ComboBox_SelectedIndexChanged(sender, e)
        Else
            ' The roles combo and policies combos do their own thing
        End If
    End Sub

    Private Sub tflvwResults_KeyUp( _
            ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles tflvwResults.KeyUp

        Dim lngPolicyID As Integer
        Dim objDR As DataRow
        Try
            If e.KeyCode = Keys.Delete AndAlso tflvwResults.SelectedItems.Count = 1 Then
                lngPolicyID = _
                    CType(tflvwResults.SelectedItems(0).Tag, Integer)
                objDR = _
                    mobjDSRolePolicies.Tables("RolePolicies").Rows.Find(lngPolicyID)
                If objDR Is Nothing Then Throw New Exception( _
                    "Could not find policy in underlying data table.")

                ' Delete followed by AcceptChanges removes the row from the table outright, so the
                ' next Save omits it and the server-side delete-all drops it.
                objDR.Delete()
                mobjDSRolePolicies.AcceptChanges()

                Modified = True
                ' The rebuild returns the removed policy to cboPolicies so it can be added again.
                PopulateRolePolicies()
                If tflvwResults.Items.Count > 0 Then
                    tflvwResults.Items(0).Selected = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkUserRoles_LinkClicked( _
            ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkUserRoles.LinkClicked

        ' A new User Roles form is opened as an MDI child on every click.
        Dim frmNew As New frmUserRoles

        frmNew.MdiParent = pfrmMDIMain
        frmNew.Show()

    End Sub

#End Region

End Class
