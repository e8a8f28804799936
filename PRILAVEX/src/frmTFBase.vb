' A base form that tracks editing state (modified, populating, read-only, adding new) and attaches
' standard handlers to its input controls, so a user edit marks the form modified and refreshes
' its UI through UpdateUI. A subclass finishes its own setup by calling TFInitializeForm, which
' applies user settings, walks the control tree with AddControlHandlers and resets every flag.
' Code that fills or clears controls raises the Populating flag so the handlers ignore the events
' this causes. Showing, focus and activation call UpdateUI; hiding saves list-view column widths
' and the window position; closing a modified, editable form asks before discarding changes.
Partial Public Class frmTFBase

    ''' <summary>
    ''' Constructor for a form with no return form. Icon(Me.GetType, ...) looks up the embedded icon
    ''' against the runtime type, so a subclass resolves "TFConnect_16.ico" in its own assembly and
    ''' namespace.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set Icon
        Me.Icon = New Icon(Me.GetType, "TFConnect_16.ico")
        ' record this form in the global list of active forms (used for Application_OnCriticalError)
        basFormUtilities.Forms.Add(Me)
    End Sub

    ''' <summary>
    ''' Constructor that records the form to return to. It sets StartPosition to CenterParent before
    ''' InitializeComponent runs, so any StartPosition assigned in the designer code takes
    ''' precedence.
    ''' </summary>
    Public Sub New(ByVal frmReturnForm As Windows.Forms.Form)
        MyBase.New()
        mfrmReturnForm = frmReturnForm
        If mfrmReturnForm IsNot Nothing Then
            Me.StartPosition = FormStartPosition.CenterParent
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set Icon
        Me.Icon = New Icon(Me.GetType, "TFConnect_16.ico")
        ' record this form in the global list of active forms (used for Application_OnCriticalError)
        basFormUtilities.Forms.Add(Me)
    End Sub

    ''' <summary>
    ''' Set by Modify and cleared by TFInitializeForm. OnClosing reads it, together with
    ''' mbIsReadOnly, to decide whether to ask before closing.
    ''' </summary>
    Private mbModified As Boolean
    ''' <summary>
    ''' While True, the change handlers and UpdateUI return at once, so loading values into controls
    ''' neither marks the form modified nor refreshes the UI.
    ''' </summary>
    Private mbPopulating As Boolean
    Private mbDeadScreen As Boolean       'The user cannot exit the forms. This controls MDI parent viewing
    Private mbAddNew As Boolean
    Private mbIsReadOnly As Boolean
    ''' <summary>
    ''' Holds the last size that was not minimized. For a maximized form it holds the MDI main
    ''' form's client size instead.
    ''' </summary>
    Private mintResizeFormWidth As Integer
    Private mintResizeFormHeight As Integer
    ''' <summary>
    ''' Typed as Object, so ReturnForm can hold any value even though the constructor takes a Form.
    ''' </summary>
    Private mfrmReturnForm As Object

    ''' <summary>
    ''' Becomes True the first time the form is made visible and is reset by TFInitializeForm.
    ''' ActivateMe and the list-view and tab handlers check it so they don't call UpdateUI before
    ''' the form is first shown.
    ''' </summary>
    Private mbHasBeenShown As Boolean

    Public Overridable Property ReturnForm() As Object
        Get
            Return mfrmReturnForm
        End Get
        Set(ByVal Value As Object)
            mfrmReturnForm = Value
        End Set
    End Property


    ''' <summary>
    ''' Resets the MDI main toolbar and, once the form has been shown, runs UpdateUI to reapply this
    ''' form's state. Any exception is passed to ShowErrorMsg and is not rethrown.
    ''' </summary>
    Public Overridable Sub ActivateMe()
        Try
            'MDIMain toolbar:
            pfrmMDIMain.ResetToolbar()
            If mbHasBeenShown Then
                UpdateUI()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public ReadOnly Property HasBeenShown() As Boolean
        Get
            Return mbHasBeenShown
        End Get
    End Property


    ''' <summary>
    ''' Procedures you want to implement when any data on the form has changed. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub Modify()
        'Set the flag indicating some control value has changed. 
        mbModified = True
        'Update the UI
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Default UpdateUI Procedures setup. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub UpdateUI()
        ' A run of value changes made while Populating is set causes no refresh, so code that
        ' loads data should call UpdateUI itself after clearing Populating.
        If mbPopulating Then Exit Sub
        If pobjUser IsNot Nothing Then
            pobjUser.UpdateUserUI(Me)
        End If
    End Sub

    '================================================================
    Friend ReadOnly Property ResizeFormWidth() As Integer
        Get
            Return mintResizeFormWidth
        End Get
    End Property

    Friend ReadOnly Property ResizeFormHeight() As Integer
        Get
            Return mintResizeFormHeight
        End Get
    End Property

    ''' <summary>
    ''' Unlike Modify, the setter only stores the flag and does not call UpdateUI. Setting Modified
    ''' to False after a save therefore does not refresh the UI by itself.
    ''' </summary>
    Friend Overridable Property Modified() As Boolean 'READONLY (Use Modify procedures)
        Get
            Return mbModified
        End Get
        Set(ByVal Value As Boolean)
            mbModified = Value
        End Set
    End Property

    Friend Overridable Property Populating() As Boolean
        Get
            Return mbPopulating
        End Get
        Set(ByVal Value As Boolean)
            mbPopulating = Value
        End Set
    End Property

    Friend Overridable Property DeadScreen() As Boolean
        Get
            Return mbDeadScreen
        End Get
        Set(ByVal Value As Boolean)
            mbDeadScreen = Value
        End Set
    End Property

    Friend Property AddNew() As Boolean
        Get
            Return mbAddNew
        End Get
        Set(ByVal Value As Boolean)
            mbAddNew = Value
        End Set
    End Property

    Friend Overridable Property IsReadOnly() As Boolean
        Get
            Return mbIsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mbIsReadOnly = Value
            ' Applies the new state to the whole control tree. Clearing read-only does not restore
            ' the AcceptButton that setting it removed.
            SetControlsReadOnly(Me, mbIsReadOnly)
            If mbIsReadOnly Then
                ' if we set controls readonly, we need to make sure that the form doesn't do anything when they hit ENTER
                Me.AcceptButton = Nothing
            End If
        End Set
    End Property

    ''' <summary>
    ''' Order: clear the shown flag, apply the user's settings, then attach handlers. The flags are
    ''' reset in Finally, so the form starts unmodified, editable and not populating even if a step
    ''' fails. mbIsReadOnly is reset through the field, not the property, so controls are not
    ''' touched. Each call adds handlers again, so a second call makes every change run Modify
    ''' twice.
    ''' </summary>
    Protected Overridable Sub TFInitializeForm()
        ' Default InitializeForm() Procedure setup. 
        ' This procedure should be called at the end of all InitializeForm procdures in decendents of this class.
        Try
            ' reset HasBeenShown to ensure the general form initialization run correctly
            mbHasBeenShown = False

            ' first, apply global user settings to this form 
            If pobjUser IsNot Nothing Then pobjUser.InitializeUserForm(Me)

            ' now set up the standard handlers for any control events, etc.
            AddControlHandlers(Me)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            'Set UI flags:
            mbAddNew = False
            ' The form starts as a dead screen; a subclass that needs another value must set
            ' DeadScreen after calling this method.
            mbDeadScreen = True
            mbModified = False
            mbPopulating = False
            mbIsReadOnly = False
        End Try
    End Sub

    '================================================================
    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        ' Runs before MyBase.OnVisibleChanged, so VisibleChanged subscribers already see
        ' HasBeenShown set and the settings saved.
        If Me.Visible Then
            ' somewhat of a "OnShown" event
            mbHasBeenShown = True
            UpdateUI()
        Else
            ' somewhat of an "OnHide" event
            ' save all of the subforms formatting settings.
            TFSaveControlSettingsToRegistry(Me)

            ' if sizeable (non-modal dialog, so save form position)
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then SaveFormPosition(Me)
        End If

        ' call the base OnVisibleChanged event
        MyBase.OnVisibleChanged(e)
    End Sub

    '================================================================
    Protected Sub TFDate_TFValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every input-change handler follows this pattern: ignore the event while populating,
        ' otherwise call Modify. Only the SelectedIndexChanged handler for combo boxes is
        ' Overridable.
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Sub TFTime_TFValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Overridable Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Sub ComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Sub Checkbox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    Protected Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbPopulating Then Exit Sub
        Modify()
    End Sub

    ''' <summary>
    ''' A list-view selection or check change only refreshes the UI; it never marks the form
    ''' modified, and it waits until the form has been shown.
    ''' </summary>
    Protected Sub TFListview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbHasBeenShown And Not mbPopulating Then UpdateUI()
    End Sub

    Protected Sub TFListview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Runs without checking the flags. UpdateUI still returns early while Populating is set.
        UpdateUI()
    End Sub

    Protected Sub TFListview_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        If mbHasBeenShown And Not mbPopulating Then UpdateUI()
    End Sub


    ''' <summary>
    ''' Private, so a subclass cannot override it. AddControlHandlers attaches it to each TabControl
    ''' it finds, whether or not the TabControl has children.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If mbHasBeenShown And Not mbPopulating Then UpdateUI()
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        'MDIMain toolbar:
        If pfrmMDIMain IsNot Nothing Then pfrmMDIMain.ResetToolbar()
        MyBase.OnClosed(e)
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            ' The base call runs first, so Closing subscribers act before the prompt.
            MyBase.OnClosing(e)

            If mbModified And Not mbIsReadOnly Then
                Dim bActive As Boolean
                ' For a child of the MDI main form, the prompt appears only while "File.Save" is
                ' enabled there. Example: Modified is True and File.Save is disabled, so bActive
                ' is False, no prompt appears and e.Cancel keeps its value. Any other form always
                ' prompts.
                If Me.MdiParent Is pfrmMDIMain Then
                    bActive = pfrmMDIMain.IsApplicationFunctionEnabled("File.Save")
                Else
                    bActive = True
                End If

                If bActive Then
                    ' Answering No cancels the close. Answering Yes sets Cancel to False, which
                    ' overrides a cancel set earlier by a Closing subscriber.
                    If MsgBox("Abandon changes?", vbYesNo, pstrMsgBoxTitle) = vbNo Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                    End If
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' A minimized form keeps the values stored before, so they still hold the size it had
            ' before minimizing. Example: a normal 800x600 form stores 800 and 600; a maximized
            ' one stores pfrmMDIMain's client size.
            If Me.WindowState = FormWindowState.Minimized Then
                Exit Sub
            ElseIf Me.WindowState = FormWindowState.Maximized Then
                mintResizeFormWidth = pfrmMDIMain.ClientSize.Width
                mintResizeFormHeight = pfrmMDIMain.ClientSize.Height
            Else
                mintResizeFormWidth = Me.Width
                mintResizeFormHeight = Me.Height
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks the tree recursively. A UserControl gets a handler only if it is a ctlTFDate or
    ''' ctlTFTime, and its inner controls are not visited. Other containers are recursed into, and a
    ''' TabControl with pages also gets its handler. Leaf controls get handlers by type.
    ''' objContainer is late bound, so any object with a Controls collection can be passed.
    ''' </summary>
    Protected Overridable Sub AddControlHandlers(ByVal objContainer As Object)
        Try
            Dim ctl As Control
            For Each ctl In objContainer.Controls
                If TypeOf ctl Is UserControl Then
                    If TypeOf ctl Is ctlTFDate Then
                        AddHandler CType(ctl, ctlTFDate).TFValueChanged, AddressOf TFDate_TFValueChanged
                    ElseIf TypeOf ctl Is ctlTFTime Then
                        AddHandler CType(ctl, ctlTFTime).TFValueChanged, AddressOf TFTime_TFValueChanged
                    End If
                ElseIf ctl.Controls.Count > 0 Then
                    If TypeOf ctl Is TabControl Then
                        AddHandler CType(ctl, TabControl).SelectedIndexChanged, AddressOf TabControl_SelectedIndexChanged
                    End If
                    AddControlHandlers(ctl)
                Else
                    If TypeOf ctl Is TextBox Then
                        ' TextBoxes whose parent is a ctlTFDate are skipped; the date control
                        ' reports its changes through TFValueChanged.
                        If Not TypeOf ctl.Parent Is ctlTFDate Then
                            AddHandler CType(ctl, TextBox).TextChanged, AddressOf TextBox_TextChanged
                            AddHandler CType(ctl, TextBox).Enter, AddressOf StandardTextBox_Enter
                        End If
                    ElseIf TypeOf ctl Is ComboBox Then
                        ' A DropDown combo lets the user type text, so its text changes count as
                        ' edits. Every other style is watched through SelectedIndexChanged.
                        If CType(ctl, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
                            AddHandler CType(ctl, ComboBox).TextChanged, AddressOf ComboBox_TextChanged
                        Else
                            AddHandler CType(ctl, ComboBox).SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
                        End If
                    ElseIf TypeOf ctl Is CheckBox Then
                        AddHandler CType(ctl, CheckBox).CheckStateChanged, AddressOf Checkbox_CheckStateChanged
                    ElseIf TypeOf ctl Is RadioButton Then
                        AddHandler CType(ctl, RadioButton).CheckedChanged, AddressOf RadioButton_CheckedChanged
                    ElseIf TypeOf ctl Is TabControl Then
                        AddHandler CType(ctl, TabControl).SelectedIndexChanged, AddressOf TabControl_SelectedIndexChanged
                    ElseIf TypeOf ctl Is ctlTFListview Then
                        AddHandler CType(ctl, ctlTFListview).MouseUp, AddressOf TFListview_MouseUp
                        AddHandler CType(ctl, ctlTFListview).SelectedIndexChanged, AddressOf TFListview_SelectedIndexChanged
                        AddHandler CType(ctl, ctlTFListview).ItemCheck, AddressOf TFListview_ItemCheck

                        ' load the column widths from the registry file
                        GetListViewColWidths(Me, CType(ctl, ctlTFListview))
                    End If
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves Populating, sets it, and restores it in Finally, so clearing never marks the form
    ''' modified. In nested calls the flag stays True until the outermost call returns. Example: the
    ''' outer call sees False and sets True; the inner call saves True and restores True; the outer
    ''' call then restores False.
    ''' </summary>
    Protected Overridable Sub ClearFields(ByVal objContainer As Object)
        Dim bPopulating As Boolean
        Try
            bPopulating = mbPopulating
            mbPopulating = True

            'recurse through all of the controls in the collection
            Dim ctl As Windows.Forms.Control
            For Each ctl In objContainer.Controls
                ' Recurses into plain containers but treats a UserControl as one field, so a
                ' ctlTFDate with child controls is cleared through its Value.
                If ctl.Controls.Count > 0 And Not TypeOf ctl Is UserControl Then
                    ClearFields(ctl)
                Else
                    If TypeOf ctl Is TextBox Then
                        ctl.Text = ""
                    ElseIf TypeOf ctl Is ctlTFCountry Then
                        If CType(ctl, ctlTFCountry).Items.Count > 0 Then
                            CType(ctl, ctlTFCountry).Value = "US"
                        End If
                    ElseIf TypeOf ctl Is ComboBox Then
                        ' An empty combo is left alone; otherwise its first item is selected.
                        If CType(ctl, ComboBox).Items.Count > 0 Then
                            CType(ctl, ComboBox).SelectedIndex = 0
                        End If
                    ElseIf TypeOf ctl Is ctlTFDate Then
                        CType(ctl, ctlTFDate).Value = Nothing
                    ElseIf TypeOf ctl Is ctlTFTime Then
                        CType(ctl, ctlTFTime).Value = Nothing
                    ElseIf TypeOf ctl Is CheckBox Then
                        CType(ctl, CheckBox).Checked = False
                    ElseIf TypeOf ctl Is RadioButton Then
                        CType(ctl, RadioButton).Checked = False
                    End If
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' reset the state of Populating
            mbPopulating = bPopulating
        End Try
    End Sub

    ''' <summary>
    ''' A UserControl is set itself and then recursed into. Other containers are only recursed into,
    ''' so a panel's own Enabled is never changed. If a control with no children is passed directly,
    ''' it is handled as a single control.
    ''' </summary>
    Protected Overridable Sub SetControlsEnabled(ByVal objContainer As Object, ByVal bEnabled As Boolean)
        Try
            If objContainer.Controls.Count > 0 Then
                'recurse through all of the controls in the collection
                For Each ctl As Control In objContainer.Controls
                    If TypeOf ctl Is UserControl Then
                        SetControlEnabled(ctl, bEnabled)
                        SetControlsEnabled(ctl, bEnabled)
                    Else
                        If ctl.Controls.Count > 0 Then
                            SetControlsEnabled(ctl, bEnabled)
                        Else
                            SetControlEnabled(ctl, bEnabled)
                        End If
                    End If
                Next
            Else
                SetControlEnabled(objContainer, bEnabled)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the types listed below are changed; labels, buttons and other controls are left as they
    ''' are. Back color is applied only to TextBox and ComboBox.
    ''' </summary>
    Protected Overridable Sub SetControlEnabled(ByVal ctl As Windows.Forms.Control, ByVal bEnabled As Boolean)
        Try
            ' the Textbox back colors are messed up if it is readonly
            Dim clrBackColor As Color
            Dim bReadOnly As Boolean
            If TypeOf ctl Is TextBox Then
                bReadOnly = CType(ctl, TextBox).ReadOnly
            Else : bReadOnly = False
            End If
            ' A read-only TextBox always gets ControlLight. Otherwise the color is Window when
            ' enabled and ControlLight when disabled. Example: an enabled read-only TextBox gets
            ' ControlLight.
            If bReadOnly Then
                clrBackColor = SystemColors.ControlLight
            Else
                If bEnabled Then
                    clrBackColor = SystemColors.Window
                Else
                    clrBackColor = SystemColors.ControlLight
                End If
            End If
            ' Tested first, so a ctlTFContactName only has its Enabled state changed and never its
            ' back color.
            If TypeOf ctl Is ctlTFContactName Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is TextBox Then
                ctl.Enabled = bEnabled
                ctl.BackColor = clrBackColor
            ElseIf TypeOf ctl Is ComboBox Then
                ctl.Enabled = bEnabled
                ctl.BackColor = clrBackColor
            ElseIf TypeOf ctl Is ctlTFDate Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is DateTimePicker Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is ctlTFTime Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is CheckBox Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is RadioButton Then
                ctl.Enabled = bEnabled
            ElseIf TypeOf ctl Is LinkLabel Then
                ctl.Enabled = bEnabled
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same recursion rules as SetControlsEnabled: a UserControl is set itself and then
    ''' recursed into, and other containers are only recursed into.
    ''' </summary>
    Protected Overridable Sub SetControlsReadOnly(ByVal objContainer As Object, ByVal bReadOnly As Boolean)
        Try
            If objContainer.Controls.Count > 0 Then
                'recurse through all of the controls in the collection
                For Each ctl As Windows.Forms.Control In objContainer.Controls
                    If TypeOf ctl Is UserControl Then
                        SetControlReadOnly(ctl, bReadOnly)
                        SetControlsReadOnly(ctl, bReadOnly)
                    Else
                        If ctl.Controls.Count > 0 Then
                            SetControlsReadOnly(ctl, bReadOnly)
                        Else
                            SetControlReadOnly(ctl, bReadOnly)
                        End If
                    End If
                Next
            Else
                SetControlReadOnly(objContainer, bReadOnly)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Controls that have a ReadOnly property get it set. ComboBox, DateTimePicker, CheckBox and
    ''' RadioButton are disabled instead. The specific text types are tested before TextBox, so
    ''' their AlwaysReadOnly rule applies.
    ''' </summary>
    Public Overridable Sub SetControlReadOnly(ByVal ctl As Windows.Forms.Control, ByVal bReadOnly As Boolean)
        Try
            Dim clrBackColor As Color
            If bReadOnly Then
                clrBackColor = SystemColors.ControlLight
            Else
                clrBackColor = SystemColors.Window
            End If
            If TypeOf ctl Is ctlTFContactName Then
                Dim ctlContact As ctlTFContactName = CType(ctl, ctlTFContactName)
                ctlContact.ReadOnly = bReadOnly
            ElseIf TypeOf ctl Is ctlTFTextBox Then
                Dim ctltxtBox As ctlTFTextBox = CType(ctl, ctlTFTextBox)
                ' A box marked AlwaysReadOnly is never changed, so clearing read-only on the form
                ' leaves it read-only and keeps its color.
                If Not ctltxtBox.AlwaysReadOnly Then
                    ctltxtBox.ReadOnly = bReadOnly
                    ctl.BackColor = clrBackColor
                End If
            ElseIf TypeOf ctl Is ctlTFDecimal Then
                Dim ctltxtBox As ctlTFDecimal = CType(ctl, ctlTFDecimal)
                If Not ctltxtBox.AlwaysReadOnly Then
                    ctltxtBox.ReadOnly = bReadOnly
                    ctl.BackColor = clrBackColor
                End If
            ElseIf TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = CType(ctl, TextBox)
                txtBox.ReadOnly = bReadOnly
                ctl.BackColor = clrBackColor
            ElseIf TypeOf ctl Is ComboBox Then
                Dim cmbo As ComboBox = CType(ctl, ComboBox)
                cmbo.Enabled = Not bReadOnly
                ctl.BackColor = clrBackColor
            ElseIf TypeOf ctl Is ctlTFDate Then
                Dim dtTime As ctlTFDate = CType(ctl, ctlTFDate)
                dtTime.ReadOnly = bReadOnly
            ElseIf TypeOf ctl Is DateTimePicker Then
                Dim dtTime As DateTimePicker = CType(ctl, DateTimePicker)
                dtTime.Enabled = Not bReadOnly
            ElseIf TypeOf ctl Is ctlTFTime Then
                Dim ctlTime As ctlTFTime = CType(ctl, ctlTFTime)
                ctlTime.ReadOnly = bReadOnly
            ElseIf TypeOf ctl Is CheckBox Then
                Dim chk As CheckBox = CType(ctl, CheckBox)
                chk.Enabled = Not bReadOnly
            ElseIf TypeOf ctl Is RadioButton Then
                Dim opt As RadioButton = CType(ctl, RadioButton)
                opt.Enabled = Not bReadOnly
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the column widths of each ctlTFListview found outside user controls. Populating is
    ''' raised during the walk and restored the same way as in ClearFields.
    ''' </summary>
    Protected Overridable Sub TFSaveControlSettingsToRegistry(ByVal objContainer As Object)
        Dim bPopulating As Boolean
        Try
            bPopulating = mbPopulating
            mbPopulating = True

            Dim ctl As Control
            For Each ctl In objContainer.Controls
                If ctl.Controls.Count > 0 And Not TypeOf ctl Is UserControl Then
                    TFSaveControlSettingsToRegistry(ctl)
                Else
                    If TypeOf ctl Is ctlTFListview Then
                        SaveListViewColWidths(Me, CType(ctl, ctlTFListview))
                    End If
                End If
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbPopulating = bPopulating
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes after the base handler, so the MDI toolbar and menu commands match this form once
    ''' it has focus.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)

        ' if form gets focus, we probably need to update the UI (because otherwise the toolbar and toolbar menu commands won't become active)
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Restores the saved position after the base load has run. SaveFormPosition stores that
    ''' position when a sizable form is hidden, and any failure here is ignored.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Try
            ' try to return the form to the previous position
            SetFormPosition(Me)
        Catch ex As Exception
            ' ignore all errors - there is no need to report failures
        End Try
    End Sub

End Class
