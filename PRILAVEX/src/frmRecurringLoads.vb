Option Compare Text

Public Class frmRecurringLoads
    Inherits PRILAVEX.frmTFBase

#Region " Member Variables "
    Private mintRecurringLoadID As Integer
#End Region

    Public Sub New()
        InitializeComponent()
        ' InitializeForm loads data into the controls, so it must run after InitializeComponent
        ' creates them.
        InitializeForm()
    End Sub

#Region " Properties "
    Public ReadOnly Property PolicyName() As String
        Get
            Return "Recurring Loads"
        End Get
    End Property
    Friend Overrides Property DeadScreen() As Boolean
        Get
            Return MyBase.DeadScreen
        End Get
        Set(ByVal vData As Boolean)
            ' Controls are toggled only on an actual change of state.
            If vData <> MyBase.DeadScreen Then
                SetControlsEnabled(Me.fraMain, Not vData)
                MyBase.DeadScreen = vData
            End If
        End Set
    End Property
#End Region

#Region " Form Functions "
    Private Sub InitializeForm()
        Try
            ' configure the form for the TF environment
            TFInitializeForm()
            ' load the list of recurring loads
            GetRecurringLoads()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    Public Overrides Sub UpdateUI()
        Try
            'AddNew property should be set before modify for menu options
            AddNew = mintRecurringLoadID = 0 And Modified
            With basMain.pfrmMDIMain
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", mintRecurringLoadID <> 0 And Not IsReadOnly)
            End With
            ' if modified, enable fields
            tfdecLoadID.Enabled = Modified Or tflvwRecurringLoads.SelectedItems.Count > 0
            ' The remaining edit fields follow the Load ID field, so they are editable only while
            ' editing or when a row is selected.
            txtNumberOfLoadsToCreate.Enabled = tfdecLoadID.Enabled
            chkCopyDates.Enabled = tfdecLoadID.Enabled
            chkCopyCarrier.Enabled = tfdecLoadID.Enabled
            txtComments.Enabled = tfdecLoadID.Enabled
            ' The list is locked during edits so a new selection cannot reload the fields over
            ' unsaved changes.
            tflvwRecurringLoads.Enabled = Not Modified
            SetControlsEnabled(Me, tflvwRecurringLoads.SelectedItems.Count > 0 Or Modified)
            ' Run the base class version
            MyBase.UpdateUI()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    Private Sub SetupColumnHeaders()
        With tflvwRecurringLoads
            .TFClear()
            .TFAddColumn("LoadID", "Load ID", 60, HorizontalAlignment.Left, "ID")
            .TFAddColumn("NumberOfLoadsToCreate", "Max # To Create", 80, HorizontalAlignment.Left, "Integer")
            .TFAddColumn("CopyCarrier", "Copy Carrier", 80, HorizontalAlignment.Left, "Y/N")
            .TFAddColumn("CopyDates", "Copy Dates", 80, HorizontalAlignment.Left, "Y/N")
            .TFAddColumn("FirstStop", "First Stop", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("LastStop", "Last Stop", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("NumberOfStops", "Stops", 60, HorizontalAlignment.Center, "Integer")
            .TFAddColumn("TotalActualWeight", "Act.Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("DefaultAgentContactName", "Default Carrier", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstBillToContactName", "First Customer", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("Comments", "Comments", 200, HorizontalAlignment.Left, "")
        End With
    End Sub
    Public Sub CancelRecurringLoad()
        Try
            'reselect the selected index causing the form to refresh
            tflvwRecurringLoads_SelectedIndexChanged(tflvwRecurringLoads, New System.EventArgs)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    Private Sub GetRecurringLoads()
        Dim objSet As DataTable
        Try
            ' show the wait cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Populating stays True while the list is rebuilt and the first row's selection is
            ' applied. The Finally block always resets it.
            Populating = True
            ' go get the recurring loads
            objSet = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetRecurringLoads(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID).Tables(0)
            With tflvwRecurringLoads
                ' setup the column headers for this list
                SetupColumnHeaders()
                ' populate the list
                .SetDataTable(objSet, New String() {"RecurringLoadID"})
                ' select the first item in the list by default
                If .Items.Count > 0 Then .Items(0).Selected = True
                ' populate the items
                tflvwRecurringLoads_SelectedIndexChanged(tflvwRecurringLoads, New System.EventArgs)
            End With
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            ' The table is disposed after SetDataTable has used it, whether or not loading
            ' succeeded.
            If Not (objSet Is Nothing) Then objSet.Dispose()
            Populating = False
            UpdateUI()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Sub DeleteRecurringLoad()
        Dim objRecurringLoads As BridaLin.ILoads

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' No is the default button. Exit Sub still runs the Finally block, which restores the
            ' cursor and the UI.
            If MsgBox("Are you sure you want to delete this recurring load?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            ' get a reference to the loads object
            objRecurringLoads = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
            ' delete the recurring load
            If objRecurringLoads.DeleteRecurringLoad(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                mintRecurringLoadID, basMain.pobjUser.UserName) <> 0 Then
                ' populate the recurring loads
                GetRecurringLoads()
            Else
                ' populate the recurring loads
                GetRecurringLoads()
                ' raise an error
                Throw New Exception("An error occurred deleting this recurring load.")
            End If
            'The item is deleted, set the unmodified.
            Modified = False
        Catch ex As Exception
            ' A zero result from DeleteRecurringLoad arrives here after the list has already been
            ' reloaded, and Modified is left unchanged.
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            UpdateUI()
        End Try
    End Sub
    ''' <summary>
    ''' The RecurringLoadID setter with 0 does the reset: fields are cleared, the maximum becomes 1,
    ''' and Modified and AddNew become True.
    ''' </summary>
    Public Sub NewRecurringLoad()
        Try
            'reset in case we are manually setting the recurring load ID from search
            RecurringLoadID = 0
            tfdecLoadID.Focus()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    Public Sub SaveRecurringLoad()
        Dim objRecurringLoads As BridaLin.ILoads
        Dim intRecurringLoadID As Integer

        ' The validations throw before anything is saved. The template load must exist, and the
        ' maximum must be from 1 to 10.
        Try
            ' show the wait cursor
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' get a reference to the loads object
            objRecurringLoads = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)

            ' validations

            ' make sure that a load is entered
            If tfdecLoadID.Value = 0 Then Throw New Exception("Load required to be the template for this recurring load.")
            ' make sure that the load id corresponds to an actual load
            If objRecurringLoads.GetLoad(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, CInt(tfdecLoadID.Value), False).Tables(0).Rows.Count = 0 Then
                Throw New Exception("The load id you have entered is invalid.")
            End If
            ' make sure that the number of loads to create is 1 or more
            If txtNumberOfLoadsToCreate.Value < 1 Then Throw New Exception("The number of loads to create from this template must be at least one.")
            ' make sure that the number of loads to create is ten or less
            If txtNumberOfLoadsToCreate.Value > 10 Then Throw New Exception("The number of loads to create from this template cannot be greater than ten.")

            ' end validations

            ' save the recurring load into the database
            intRecurringLoadID = objRecurringLoads.SaveRecurringLoad(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                mintRecurringLoadID, CInt(tfdecLoadID.Value), txtComments.Text, txtNumberOfLoadsToCreate.Text, _
                chkCopyCarrier.Checked, chkCopyDates.Checked, basMain.pobjUser.UserName)

            GetRecurringLoads()
            ' The list is rebuilt first so the saved row, new or edited, can be reselected by its
            ' RecurringLoadID.
            tflvwRecurringLoads.PickItem(intRecurringLoadID.ToString)
            ' Cleared after the reload, so the rebuilt list's selection does not leave the form
            ' marked modified.
            Modified = False
            UpdateUI()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region " Control Routines "
    Private Sub tflvwRecurringLoads_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRecurringLoads.SelectedIndexChanged
        Dim intRecurringLoadID As Integer
        Try
            ' if one item is selected, show it to the user
            If tflvwRecurringLoads.SelectedItems.Count = 1 Then
                ' show the recurring load
                intRecurringLoadID = CType(tflvwRecurringLoads.SelectedItems(0).Tag, Integer)
                ' if the selected picked for edit or delete
                RecurringLoadID = intRecurringLoadID
            Else
                ' clear the fields
                ClearFields(Me)
                'Update the controls
                DeadScreen = True
                'The item is removed, set the unmodified.
                Modified = False
                ' When there is no single selection, the form is emptied and shown as dead, and no
                ' pending edit or add remains.
                AddNew = False
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            UpdateUI()
        End Try
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' This keeps the list's left margin on the right as well. A 432-wide client area with
            ' Left = 8 gives a list width of 416.
            If ResizeFormWidth >= Me.MinimumSize.Width Then tflvwRecurringLoads.Width = CInt(ClientSize.Width - tflvwRecurringLoads.Left * 2)
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The frame is pinned 8 pixels above the bottom edge, and the list fills the space
                ' above it with 8-pixel gaps. A 270-high client area gives frame Top = 142 and
                ' list Height = 126.
                fraMain.Top = CInt(ClientSize.Height - fraMain.Height - 8)
                tflvwRecurringLoads.Height = CInt(ClientSize.Height - fraMain.Height - 8 - tflvwRecurringLoads.Top - 8)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lnkLoadID_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadID.LinkClicked
        Try
            ' show the load search form
            Dim objForm As New PRILAVEX.frmLoadSearch
            objForm.ReturnForm = Me
            objForm.ShowDialog(basMain.pfrmMDIMain)
            ' Only an OK result from the search marks this form modified.
            If objForm.DialogResult = System.Windows.Forms.DialogResult.OK Then Modify()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Setting this writes the load ID into the field and marks the form modified.
    ''' </summary>
    Public WriteOnly Property LoadID() As Integer
        Set(ByVal Value As Integer)
            'Populate the screen with the specified LoadID
            tfdecLoadID.Text = Value
            Modified = True
            UpdateUI()
        End Set
    End Property
    Private Sub tflvwRecurringLoads_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwRecurringLoads.MouseUp
        Dim objMenu As System.Windows.Forms.ContextMenu

        Try
            ' if the user has right clicked on the list, show a context menu
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A menu left by an earlier right-click that chose nothing is released first.
                If Not CType(sender, ListView).ContextMenu Is Nothing Then CType(sender, ListView).ContextMenu.Dispose()
                ' if no items are selected
                If sender.selecteditems.count = 0 Then
                    ' With nothing selected there is no template to copy, so no menu is attached.
                    CType(sender, ListView).ContextMenu = Nothing
                Else
                    ' show a context menu to the user
                    objMenu = New System.Windows.Forms.ContextMenu
                    CType(sender, ListView).ContextMenu = Nothing
                    ' The menu is attached to the list so CreateLoad can find and dispose it
                    ' through tflvwRecurringLoads.ContextMenu when it finishes.
                    CType(sender, ListView).ContextMenu = objMenu
                    ' populate the menu with the number of loads specified in the textbox
                    For intCount As Integer = 1 To txtNumberOfLoadsToCreate.Text
                        ' CreateLoad gets the count back by stripping "Create", "Loads" and "Load"
                        ' from this caption, so the wording must stay in step with it. For
                        ' example, "Create 3 Loads" becomes " 3 ", which converts to 3.
                        objMenu.MenuItems.Add("Create " & intCount & " Load" & IIf(intCount > 1, "s", ""), AddressOf CreateLoad)
                    Next
                    objMenu.Show(Me, New Drawing.Point(e.X, e.Y))
                End If
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        End Try
    End Sub
    ''' <summary>
    ''' The list is disabled while Modified, so a right-click only reaches here when the fields hold
    ''' the selected, saved template rather than unsaved edits.
    ''' </summary>
    Private Sub CreateLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objLoad As PRILAVEX.frmLoad
        Dim intLoadID As Integer
        Dim intNumberOfLoads As Integer
        Dim objLoads As BridaLin.ILoads
        Dim arrintLoadIDs() As Integer

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' get a reference to the loads object
            objLoads = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
            ' get the number of loads from the menu text
            intNumberOfLoads = CInt(Replace(Replace(Replace(sender.text, "Create", ""), "Loads", ""), "Load", ""))
            ' make a copy of the template load
            arrintLoadIDs = objLoads.CopyLoad(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                CInt(tfdecLoadID.Value), intNumberOfLoads, chkCopyDates.Checked, chkCopyCarrier.Checked, mintRecurringLoadID, _
                basMain.pobjUser.PRONumberType, "", basMain.pobjUser.UserName)
            ' Each copied load ID gets its own load form in the MDI parent. An empty array opens
            ' no forms.
            For intCount As Integer = 0 To arrintLoadIDs.Length - 1
                objLoad = New PRILAVEX.frmLoad
                objLoad.MdiParent = basMain.pfrmMDIMain
                objLoad.LoadID = arrintLoadIDs(intCount)
                objLoad.Show()
            Next
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex)
        Finally
            ' This runs whether or not the copy succeeded, so each right-click builds a new menu
            ' and the old one is not reused.
            If Not tflvwRecurringLoads.ContextMenu Is Nothing Then
                tflvwRecurringLoads.ContextMenu.Dispose()
                tflvwRecurringLoads.ContextMenu = Nothing
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Property RecurringLoadID() As Integer
        Get
            Return mintRecurringLoadID
        End Get
        Set(ByVal Value As Integer)
            Dim objSet As DataTable
            Try
                ' load the recurring load information if the load is not being added
                Populating = True
                ' Value 0 starts a new template: the fields are cleared, the maximum defaults to
                ' 1, and the form is marked modified so Save is offered.
                If Value = 0 Then
                    tfdecLoadID.Value = 0
                    ClearFields(Me)
                    txtNumberOfLoadsToCreate.Value = 1
                    mintRecurringLoadID = 0
                    'The item is being added/cleared, set the modified flag.
                    Modified = True
                    AddNew = True
                Else
                    ' get the recurring loads
                    objSet = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads).GetRecurringLoads(basMain.pRequestSettings, basMain.pobjUser.CompanyID, _
                        basMain.pobjUser.SubscriberID, Value).Tables(0)
                    ' Anything other than exactly one row throws before mintRecurringLoadID
                    ' changes, so the previous ID and field values stay in place.
                    If objSet.Rows.Count <> 1 Then Throw New Exception("Error retrieving recurring loads.")
                    mintRecurringLoadID = Value
                    With objSet.Rows(0)
                        tfdecLoadID.Value = .Item("LoadID")
                        chkCopyCarrier.Checked = .Item("CopyCarrier")
                        chkCopyDates.Checked = .Item("CopyDates")
                        txtComments.Text = .Item("Comments")
                        txtNumberOfLoadsToCreate.Value = .Item("NumberOfLoadsToCreate")
                    End With
                    'The item is selected, set the modified flag.
                    Modified = False
                    AddNew = False
                End If
            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex)
            Finally
                ' Populating is reset even when the lookup fails.
                Populating = False
                UpdateUI()
            End Try
        End Set
    End Property
#End Region
End Class
