' Maintains a company's equipment types in a list with a details panel, reading and writing them
' through the IEquipment service obtained from pobjRemotingHelper. Picking a row copies its
' subitem text into the edit controls and stores its ID in mintEquipmentTypeID, which stays 0 when
' no stored type is loaded. New, Save, Delete and Cancel all reload or reset the form and then
' call UpdateUI, which maps the inherited Modified, AddNew and IsReadOnly flags onto menu
' functions, links and panel visibility. Setting ReturnForm turns the form into a picker that
' writes the chosen ID back to that form and closes with OK. Option Compare Text makes string
' comparisons here case-insensitive, so "metric" matches "Metric".
Option Compare Text

Imports PRILAVEX.basMain
Imports BridaLin

Partial Public Class frmEquipmentTypes
    Inherits PRILAVEX.frmTFBase
    ' //-- Private constants
    Private Const SUBITEM_EQUIPMENTTYPEID As Integer = 0
    ''' <summary>
    ''' These indices, starting with 0 for the ID column, must follow the order of the TFAddColumn
    ''' calls in SetupColumnHeaders, because the selection handler reads subitems by position.
    ''' </summary>
    Private Const SUBITEM_EQUIPMENTTYPEDESCRIPTION As Integer = 1
    Private Const SUBITEM_AVAILABLELENGTH As Integer = 2
    Private Const SUBITEM_AVAILABLEWIDTH As Integer = 3
    Private Const SUBITEM_AVAILABLEHEIGHT As Integer = 4
    Private Const SUBITEM_AVAILABLEVOLUME As Integer = 5
    Private Const SUBITEM_AVAILABLEWEIGHT As Integer = 6
    Private Const SUBITEM_SYSTEMOFMEASUREMENT As Integer = 7
    Private Const SUBITEM_SUBSCRIBERID As Integer = 8

    ' //-- Private Variables
    Private mintEquipmentTypeID As Integer


#Region "   Constructor"
    Public Sub New()

        ' InitializeForm runs after InitializeComponent so that the list and combo already exist
        ' when the data is loaded.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub

#End Region

#Region "   ReturnForm"
    Public Overrides Property ReturnForm() As Object
        Get

            Return MyBase.ReturnForm

        End Get
        Set(ByVal Value As Object)

            ' A Nothing value selects maintenance mode and any other value selects picker mode;
            ' the caption, link visibility and layout all depend on this.
            MyBase.ReturnForm = Value

            If ReturnForm Is Nothing Then
                Text = "Equipment Types"
            Else
                Text = "Select Equipment Type"
            End If

            UpdateUI()
            ' Layout is recomputed because the frame and list heights differ between the two
            ' modes.
            OnResize(New System.EventArgs)

        End Set
    End Property

#End Region


#Region "   PolicyName"
    Public ReadOnly Property PolicyName() As String
        Get

            Return "Equipment Types"

        End Get
    End Property

#End Region

#Region "  InitializeForm"
    Public Sub InitializeForm()
        ' //--
        ' //-- Initialize this form.
        ' //--

        Try

            TFInitializeform()

            Modified = False
            ' 0 marks "no stored equipment type"; UpdateUI keeps File.Delete disabled while it
            ' holds.
            mintEquipmentTypeID = 0
            SetupColumnHeaders()
            ' GetEquipmentTypes rebuilds the columns itself, so calling SetupColumnHeaders first
            ' only prepares an empty list in case the load fails.
            GetEquipmentTypes()

            With cboSystemOfMeasurement
                .Items.Clear()
                ' The blank first entry lets a cleared form show no system of measurement, and
                ' SaveEquipmentType refuses to save while the text is blank.
                .Items.Add("")
                .Items.Add("English")
                .Items.Add("Metric")
            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try


    End Sub
#End Region

#Region "   EquipmentTypeID"
    Public ReadOnly Property EquipmentTypeID() As Long
        Get

            ' The Integer field is widened to Long for callers.
            Return mintEquipmentTypeID

        End Get
    End Property

#End Region

#Region "  CancelEquipmentType"
    Public Sub CancelEquipmentType()


        Dim objEventArgs As System.EventArgs
        Try

            ' //--
            ' //-- Reload the controls from the selected equipment type,
            ' //-- or clear them when nothing is selected.
            ' //--
            If tflvwEquipmentTypes.SelectedItems.Count = 0 Then

                ' With nothing selected there is no record to reload, so the fields are emptied
                ' and edit mode is dropped.
                ClearFields(Me)

                Modified = False
                UpdateUI()

            Else

                objEventArgs = New EventArgs
                ' The selection handler is called directly with the list as sender, because it
                ' reads sender.SelectedItems late-bound; its Finally block sets Modified back to
                ' False.
                tflvwEquipmentTypes_SelectedIndexChanged(tflvwEquipmentTypes, objEventArgs)

            End If


        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' Runs even when an exception was shown.
            objEventArgs = Nothing

        End Try

    End Sub

#End Region
#Region "  SetupColumnHeaders"
    Private Sub SetupColumnHeaders()

        Try

            With tflvwEquipmentTypes
                .TFClear()
                ' Width 0 hides the key columns, and the last argument is the display format
                ' passed to TFAddColumn, for example "Decimal(1)" for the size columns.
                .TFAddColumn("EquipmentTypeID", "ID", 0, HorizontalAlignment.Left, "ID")
                .TFAddColumn("EquipmentTypeDescription", "Description", 150, HorizontalAlignment.Left, "")
                .TFAddColumn("AvailableLength", "Avail. Length", 80, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("AvailableWidth", "Avail. Width", 80, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("AvailableHeight", "Avail. Height", 80, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("AvailableVolume", "Avail. Volume", 80, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("AvailableWeight", "Avail. Weight", 80, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("SystemOfMeasurement", "Measurement Sys.", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("SubscriberID", "ID", 0, HorizontalAlignment.Left, "ID")
            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try
    End Sub
#End Region
#Region "   GetEquipmentTypes"
    Private Sub GetEquipmentTypes()

        Dim objDataSet As DataTable = Nothing

        Try

            Cursor.Current = Cursors.WaitCursor

            ' Requests the types for the user's company, passing 0 as the third argument, and
            ' binds only the first table of the returned set.
            objDataSet = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, 0).Tables(0)

            With tflvwEquipmentTypes
                SetupColumnHeaders()
                ' EquipmentTypeID is given as the key column, and SaveEquipmentType later passes
                ' an ID string to PickItem after a reload.
                .SetDataTable(objDataSet, New String() {"EquipmentTypeID"})

                If .Items.Count > 0 Then
                    ' //-- select the first equipment type
                    .PickItem(0)
                Else
                    ' //--
                    ' //-- No equipment types available, make sure we deal with no
                    ' //-- selection gracefully.
                    ' //--
                    ClearFields(Me)
                    ' With an empty list, the ID and Modified are reset so that Delete and Save
                    ' are disabled.
                    mintEquipmentTypeID = 0
                    Modified = False
                End If
            End With
        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' The Finally block refreshes the UI and restores the cursor on both success and
            ' failure.
            If Not objDataSet Is Nothing Then objDataSet.Dispose()
            UpdateUI()
            Cursor.Current = Cursors.Default

        End Try

    End Sub
#End Region

#Region "   DeleteEquipmentType"
    Public Sub DeleteEquipmentType()

        Try

            Cursor.Current = Cursors.WaitCursor

            ' No is the default button, and leaving the Sub here still runs the Finally block, so
            ' the cursor is restored.
            If MsgBox("Are you sure you want to delete this equipment type?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            If CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).DeleteEquipmentType(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEquipmentTypeID, pobjUser.UserName) Then
                ' The list is reloaded whether or not the delete succeeded, so it matches the
                ' server before any error is shown.
                GetEquipmentTypes()
            Else
                GetEquipmentTypes()
                ' This is caught by the handler below and shown through ShowErrorMsg.
                Throw New Exception("An error occurred deleting equipment type.")
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            Cursor.Current = Cursors.Default
            UpdateUI()

        End Try

    End Sub


#End Region

#Region "  UpdateUI"
    Public Overrides Sub UpdateUI()
        ' //-------------------------------------------------------------
        ' //-- POST: handles updating the UI as to what a user can do
        ' //--       and see at various stages in thier interaction with
        ' //--       this form.
        ' //-------------------------------------------------------------

        Try

            With pfrmMDIMain

                ' For example, with Modified True and IsReadOnly False, New is off and Save and
                ' Undo are on; with Modified False, only New stays available among these.
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                ' Delete needs a stored ID, so a new, unsaved record cannot be deleted.
                .SetApplicationFunction("File.Delete", (mintEquipmentTypeID <> 0 And Not IsReadOnly))

            End With

            ' Passed through the DeadScreen override to SetControlsEnabled on panDetails, so the
            ' detail controls follow whether a row is selected or an edit is in progress.
            DeadScreen = (Modified) Or (tflvwEquipmentTypes.SelectedItems.Count > 0)

            lnkSave.Text = IIf(Modified, "Save", "Ok")
            ' The Save, Add New and Cancel links appear only in picker mode, where the MDI menu is
            ' not the only way to act.
            lnkSave.Visible = (ReturnForm Is Nothing = False)
            lnkAddNew.Visible = (ReturnForm Is Nothing = False)
            lnkCancel.Visible = (ReturnForm Is Nothing = False)
            ' In picker mode the details panel is shown only while a new type is being added.
            panDetails.Visible = AddNew Or ReturnForm Is Nothing

            ' Disabling the list stops the selection from changing and overwriting an unsaved
            ' edit.
            tflvwEquipmentTypes.Enabled = Not Modified

            ' Any other text, including blank, labels the fields in feet and pounds.
            If cboSystemOfMeasurement.Text = "Metric" Then
                lblLength.Text = "Available Length (m)"
                lblWidth.Text = "Available Width (m)"
                lblHeight.Text = "Available Height (m)"
                lblVolume.Text = "Available Volume (m³)"
                lblWeight.Text = "Available Weight (kg)"
            Else
                lblLength.Text = "Available Length (ft)"
                lblWidth.Text = "Available Width (ft)"
                lblHeight.Text = "Available Height (ft)"
                lblVolume.Text = "Available Volume (ft³)"
                lblWeight.Text = "Available Weight (lbs)"
            End If

            ' The base update runs after this form's own settings.
            MyBase.UpdateUI()

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
#End Region
#Region "   NewEquipmentType"
    Public Sub NewEquipmentType()

        Try

            ' //--
            ' //-- Confirm abandoning any changes that have been made.
            ' //--
            If Modified Then
                ' No is the default, so pressing Enter keeps the pending changes.
                If MsgBox("Abandon Changes?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' The ID is reset before the fields are cleared, so the next save is sent with ID 0.
            mintEquipmentTypeID = 0

            ClearFields(Me)

            AddNew = True
            Modified = True

            ' A new type starts with the user's default measurement system, which also sets the
            ' unit labels through UpdateUI.
            cboSystemOfMeasurement.Text = pobjUser.DefaultSystemOfMeasurement

            UpdateUI()
            ' AddNew can reveal the details panel in picker mode, so the list height must be
            ' recomputed.
            OnResize(New System.EventArgs)
            txtEquipmentTypeDescription.Focus()

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
#End Region
#Region "   SaveEquipmentType"
    Public Sub SaveEquipmentType()

        Dim objEquipment As IEquipment
        Dim lngEquipmentTypeID As Integer

        Try

            Cursor.Current = Cursors.WaitCursor
            objEquipment = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment)

            ' Validation happens before any service call; the exception is shown below and
            ' Modified stays True, so the user can correct the entry and save again.
            If cboSystemOfMeasurement.Text = "" Then
                Throw New Exception("Please specify system of measurement.")
            End If

            If Trim(txtEquipmentTypeDescription.Text) = "" Then
                Throw New Exception("Please enter an equipment type description.")
            End If

            ' The current ID is sent, 0 for a new record, and the service returns the ID that is
            ' used to reselect the row after the reload.
            lngEquipmentTypeID = objEquipment.SaveEquipmentType(pRequestSettings, _
                                                                pobjUser.CompanyID, _
                                                                pobjUser.SubscriberID, _
                                                                mintEquipmentTypeID, _
                                                                cboSystemOfMeasurement.Text, _
                                                                Trim(txtEquipmentTypeDescription.Text), _
                                                                tfdecAvailableLength.Value, _
                                                                tfdecAvailableWidth.Value, _
                                                                tfdecAvailableHeight.Value, _
                                                                tfdecAvailableVolume.Value, _
                                                                tfdecAvailableWeight.Value, _
                                                                pobjUser.UserName)

            GetEquipmentTypes()
            ' This reselects the saved row in place of the first row chosen by GetEquipmentTypes.
            tflvwEquipmentTypes.PickItem(lngEquipmentTypeID.ToString)

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            Cursor.Current = Cursors.Default

        End Try

    End Sub
#End Region
#Region "  tflvwEquipmentTypes_SelectedIndexChanged"
    Private Sub tflvwEquipmentTypes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwEquipmentTypes.SelectedIndexChanged


        ' //--
        ' //-- When the selected index changes in the listview,
        ' //-- load the selected equipment type's
        ' //-- information on screen.
        ' //--

        Dim lobjListViewItem As Object
        ' Holds the caller's Populating state so that it can be restored instead of being forced
        ' to False.
        Dim lblnPopulatingCache As Boolean

        Try

            ' //-- turn off modified detection
            ' //-- since populating the controls cause
            ' //-- change events to occur.
            lblnPopulatingCache = Populating
            ' While Populating is True, control change events raised by filling the fields are not
            ' counted as user edits.
            Populating = True

            ' //-- clear fields
            If sender.selecteditems.count = 1 Then

                lobjListViewItem = sender.selecteditems(0)

                txtEquipmentTypeDescription.Text = lobjListViewItem.Subitems(SUBITEM_EQUIPMENTTYPEDESCRIPTION).Text

                ' The subitem text is parsed back from its display format, so "12.5" becomes 12.5;
                ' text that does not parse raises an exception that is shown, and the later fields
                ' are left unloaded.
                tfdecAvailableLength.Value = CDec(lobjListViewItem.Subitems(SUBITEM_AVAILABLELENGTH).Text)

                tfdecAvailableWidth.Value = CDec(lobjListViewItem.Subitems(SUBITEM_AVAILABLEWIDTH).Text)

                tfdecAvailableHeight.Value = CDec(lobjListViewItem.Subitems(SUBITEM_AVAILABLEHEIGHT).Text)

                tfdecAvailableVolume.Value = CDec(lobjListViewItem.Subitems(SUBITEM_AVAILABLEVOLUME).Text)

                tfdecAvailableWeight.Value = CDec(lobjListViewItem.Subitems(SUBITEM_AVAILABLEWEIGHT).Text)

                cboSystemOfMeasurement.Text = lobjListViewItem.subitems(SUBITEM_SYSTEMOFMEASUREMENT).text

                ' //-- capture selected equipment type id
                mintEquipmentTypeID = sender.SelectedItems(0).tag
                lobjListViewItem = Nothing

            Else

                ClearFields(Me)
                mintEquipmentTypeID = 0

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' Runs even after an exception, so the form always leaves this handler unmodified and
            ' with a refreshed UI.
            Populating = lblnPopulatingCache
            Modified = False
            UpdateUI()

        End Try

    End Sub
#End Region

#Region "  OnResize"
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' //----------------------------------------------------------------
        ' //-- PRE:  called automatically when the form is is resized by
        ' //--       the system or the user
        ' //--
        ' //-- POST: override override handles dynamic sizing of the
        ' //--       embedded listview.
        ' //----------------------------------------------------------------

        Try
            ' The base handler runs first, before the checks on ResizeFormWidth and
            ' ResizeFormHeight.
            MyBase.OnResize(e)

            ' Widths are adjusted only when the form is at least its minimum width; for example, a
            ' ClientSize.Width of 600 with fraMain.Left 8 gives fraMain.Width 584.
            If ResizeFormWidth >= MinimumSize.Width Then
                ' //--
                ' //-- Adjust Left Right
                ' //--

                fraMain.Width = ClientSize.Width - fraMain.Left * 2

                tflvwEquipmentTypes.Width = fraMain.Width - tflvwEquipmentTypes.Left * 2
                panDetails.Width = tflvwEquipmentTypes.Width

                txtEquipmentTypeDescription.Width = panDetails.Width - 8 - txtEquipmentTypeDescription.Left

                lnkCancel.Left = fraMain.Left + fraMain.Width - 8 - lnkCancel.Width
                ' Save sits 12 pixels to the left of Cancel, and both are right-aligned 8 pixels
                ' inside the frame's right edge.
                lnkSave.Left = lnkCancel.Left - 12 - lnkSave.Width

            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' //--
                ' //-- Adjust Up Down
                ' //--

                If ReturnForm Is Nothing Then
                    ' In maintenance mode the frame fills the client area, leaving an 8-pixel
                    ' bottom margin.
                    fraMain.Height = ClientRectangle.Height - fraMain.Top - 8
                Else
                    ' Picker mode reserves a row for the links; for example, a client height of
                    ' 400, lnkSave.Height 17 and fraMain.Top 8 give 400 - 5 - 17 - 5 - 8 = 365.
                    fraMain.Height = ClientRectangle.Height - 5 - lnkSave.Height - 5 - fraMain.Top
                End If

                If AddNew Or ReturnForm Is Nothing Then
                    ' When the details panel is visible, the list gives up the panel's height plus
                    ' two 8-pixel gaps.
                    tflvwEquipmentTypes.Height = fraMain.Height - 8 - panDetails.Height - 8 - tflvwEquipmentTypes.Top
                Else
                    tflvwEquipmentTypes.Height = fraMain.Height - 8 - tflvwEquipmentTypes.Top
                End If


                ' The panel always follows the list 8 pixels below it, even when the panel is
                ' hidden.
                panDetails.Top = tflvwEquipmentTypes.Top + tflvwEquipmentTypes.Height + 8

                ' The links sit 5 pixels below the frame, inside the space reserved in picker
                ' mode.
                lnkSave.Top = fraMain.Top + fraMain.Height + 5
                lnkCancel.Top = lnkSave.Top
                lnkAddNew.Top = lnkSave.Top

            End If

        Catch ex As Exception


        End Try

    End Sub
#End Region
#Region "  DeadScreen"
    Friend Overrides Property DeadScreen() As Boolean
        ' //------------------------------------------------------------------
        ' //-- POST: Enables\Disables all controls based on boolean argument.
        ' //------------------------------------------------------------------
        Get

            Return MyBase.DeadScreen

        End Get
        Set(ByVal Value As Boolean)

            ' Acting only on a real change avoids re-enabling every panel control on each UpdateUI
            ' call.
            If Value <> MyBase.DeadScreen Then
                ' //--
                ' //-- Act only if argument is not the current state.
                ' //--
                SetControlsEnabled(panDetails, Value)

                ' The base value is stored after the panel controls are updated.
                MyBase.DeadScreen = Value
            End If

        End Set
    End Property

#End Region


#Region "  Item Activate"
    Private Sub tflvwEquipmentTypes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwEquipmentTypes.ItemActivate

        ' Only in picker mode with exactly one row selected; in maintenance mode a double-click
        ' does nothing here.
        If ReturnForm Is Nothing = False AndAlso _
        tflvwEquipmentTypes.SelectedItems.Count = 1 Then
            ' ReturnForm is late-bound, so its type must expose a writable EquipmentTypeID
            ' property or this fails at run time.
            CObj(ReturnForm).EquipmentTypeID = CInt(tflvwEquipmentTypes.SelectedItems(0).Tag)
            ' Setting DialogResult closes the form when it is shown modally, returning OK to the
            ' caller.
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub
#End Region
#Region "  lnkAddNew_LinkClicked"
    Private Sub lnkAddNew_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNew.LinkClicked
        NewEquipmentType()
    End Sub
#End Region
#Region "  lnkSave_LinkClicked"
    Private Sub lnkSave_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked

        Try

            ' The same link reads "Save" while editing and "Ok" otherwise, so one click either
            ' saves or confirms the selection.
            If Modified Then
                SaveEquipmentType()
            Else
                If tflvwEquipmentTypes.SelectedItems.Count = 0 Then
                    ' Thrown and then shown below, leaving the dialog open.
                    Throw New Exception("Please select an equipment type from the list")
                End If

                CObj(ReturnForm).EquipmentTypeID = CInt(tflvwEquipmentTypes.SelectedItems(0).Tag)
                DialogResult = System.Windows.Forms.DialogResult.OK

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub
#End Region
#Region "  lnkCancel_LinkClicked"
    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        If Modified Then
            ' While editing, Cancel discards the changes and keeps the dialog open; a second click
            ' closes it.
            CancelEquipmentType()
        Else
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If

    End Sub
#End Region

#Region "  lnkCalculate_LinkClicked"
    Private Sub lnkCalculate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCalculate.LinkClicked
        CalculateVolume()
    End Sub
#End Region
#Region "  tfdecVolumeComponents_Leave"
    Private Sub tfdecVolumeComponents_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecAvailableLength.Leave, tfdecAvailableHeight.Leave, tfdecAvailableWidth.Leave
        ' Leaving length, height or width recomputes the volume, so a volume typed by hand is
        ' overwritten on the next exit from any of those fields.
        CalculateVolume()
    End Sub

#End Region
#Region "  CalculateVolume"
    Private Sub CalculateVolume()

        ' For example, 2 × 3 × 4 gives 24 in the cube of the length unit, such as m³ when the
        ' system is Metric.
        tfdecAvailableVolume.Value = tfdecAvailableLength.Value * tfdecAvailableWidth.Value * tfdecAvailableHeight.Value

    End Sub

#End Region

End Class
