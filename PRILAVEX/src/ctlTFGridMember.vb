''' <summary>
'''  Base class that determines basic functionality of ctlTFGridMember class
''' </summary>
Partial Public Class ctlTFGridMember

    ''' <summary>
    ''' Each flag starts False; Modify and the control handlers set mbModified, and while
    ''' mbPopulating is True no change marks the member as modified.
    ''' </summary>
    Private mbIsValid As Boolean
    Private mbIsNewRow As Boolean
    Private mbIsReadOnly As Boolean
    Private mbCanDelete As Boolean
    Private mbShowHeader As Boolean
    Private mintKey As Integer
    Friend MemberDataRow As System.Data.DataRow
    Private mbModified As Boolean
    Private mbPopulating As Boolean
    ''' <summary>
    ''' SystemOfMeasurement and IsUS read through GridPanel, so it must be set before either is used
    ''' or the read throws.
    ''' </summary>
    Friend GridPanel As ctlTFGridPanel

    ''' <summary>
    ''' Each event is raised only by the matching Friend method below, and its sender is the member
    ''' passed to that method, not necessarily Me.
    ''' </summary>
    Public Event MemberDeleting(ByVal sender As ctlTFGridMember)
    Public Event MemberSelectedChanged(ByVal sender As ctlTFGridMember)
    Public Event AssigningCarrier(ByVal sender As ctlTFGridMember)
    Public Event RequestingBid(ByVal sender As ctlTFGridMember)
    Public Event RequestingCarrierRate(ByVal sender As ctlTFGridMember)

    ''' <summary>
    ''' The constructor does not wire change handlers; TFInitializeControl must be called to do
    ''' that.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        mbIsNewRow = False
        mbCanDelete = False
        mbIsValid = False
    End Sub

''' <summary>
''' Runs AddControlHandlers over every child control, then in Finally resets the modified, read-only
''' and populating flags and calls UpdateUI, so the UI is refreshed even when wiring fails.
''' </summary>
Protected Overridable Sub TFInitializeControl()
  Try
    AddControlHandlers(Me)

  Catch Excep As Exception
    basErrorHandler.ShowErrorMsg(Excep, False)
  Finally
    mbModified = False
    mbIsReadOnly = False
    mbPopulating = False
    UpdateUI()
  End Try
End Sub

Public ReadOnly Property SystemOfMeasurement() As String
  Get
    Return GridPanel.SystemOfMeasurement
  End Get
End Property

Public ReadOnly Property IsUS() As Boolean
  Get
    Return GridPanel.IsUS
  End Get
End Property

''' <summary>
''' Walks the control tree recursively and routes each editable control's change event to Modify;
''' calling it twice on the same container attaches every handler twice.
''' </summary>
Protected Overridable Sub AddControlHandlers(ByVal objContainer As Object)
  Dim ctlControl As Control

  Try
    For Each ctlControl In objContainer.Controls

      ' A UserControl is matched first, so its children are never visited; only ctlTFDate and
      ' ctlTFTime get a handler, and any other UserControl is skipped.
      If TypeOf ctlControl Is UserControl Then
        If TypeOf ctlControl Is ctlTFDate Then
          AddHandler CType(ctlControl, ctlTFDate).TFValueChanged, AddressOf TFDate_TFValueChanged
        ElseIf TypeOf ctlControl Is ctlTFTime Then
          AddHandler CType(ctlControl, ctlTFTime).TFValueChanged, AddressOf TFTime_TFValueChanged
        End If

      ElseIf ctlControl.Controls.Count > 0 Then
        ' Recurse through the object
        If TypeOf ctlControl Is TabControl Then
          AddHandler CType(ctlControl, TabControl).SelectedIndexChanged, AddressOf TabControl_SelectedIndexChanged
        End If
        AddControlHandlers(ctlControl)

      ElseIf TypeOf ctlControl Is TextBox Then
        ' A TextBox whose parent is a ctlTFDate gets no handlers, so its text edits are not
        ' reported through TextChanged here.
        If Not TypeOf ctlControl.Parent Is ctlTFDate Then
          AddHandler CType(ctlControl, TextBox).TextChanged, AddressOf TextBox_TextChanged
          AddHandler CType(ctlControl, TextBox).Enter, AddressOf basEventHandlers.StandardTextBox_Enter
        End If

      ElseIf TypeOf ctlControl Is ComboBox Then
        ' An editable DropDown combo reports typed text through TextChanged, while the other
        ' styles report only through SelectedIndexChanged.
        If DirectCast(ctlControl, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then
          AddHandler CType(ctlControl, ComboBox).TextChanged, AddressOf ComboBox_TextChanged
        Else
          AddHandler CType(ctlControl, ComboBox).SelectedIndexChanged, AddressOf ComboBox_SelectedIndexChanged
        End If

      ElseIf TypeOf ctlControl Is CheckBox Then
        AddHandler CType(ctlControl, CheckBox).CheckStateChanged, AddressOf Checkbox_CheckStateChanged

      ElseIf TypeOf ctlControl Is RadioButton Then
        AddHandler CType(ctlControl, RadioButton).CheckedChanged, AddressOf RadioButton_CheckedChanged

      ElseIf TypeOf ctlControl Is TabControl Then
        AddHandler CType(ctlControl, TabControl).SelectedIndexChanged, AddressOf TabControl_SelectedIndexChanged

      ElseIf TypeOf ctlControl Is ctlTFListview Then
        AddHandler CType(ctlControl, ctlTFListview).MouseUp, AddressOf TFListview_MouseUp
        AddHandler CType(ctlControl, ctlTFListview).SelectedIndexChanged, AddressOf TFListview_SelectedIndexChanged
        AddHandler CType(ctlControl, ctlTFListview).ItemCheck, AddressOf TFListview_ItemCheck
      End If

    Next ctlControl
  Catch Excep As Exception
    basErrorHandler.ShowErrorMsg(Excep, False)
  End Try
End Sub

''' <summary>
''' Sets the flag and refreshes the UI; the Modified setter sets the flag without refreshing.
''' </summary>
Public Overridable Sub Modify()
  mbModified = True
  UpdateUI()
End Sub

''' <summary>
''' Each change handler ignores events while Populating is True, so loading values into the controls
''' does not count as an edit.
''' </summary>
Protected Sub TFDate_TFValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Sub TFTime_TFValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Sub TextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Overridable Sub ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Sub ComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Sub Checkbox_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

Protected Sub RadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  If Not mbPopulating Then
    Me.Modify()
  End If
End Sub

''' <summary>
''' List view and tab events only refresh the UI and never mark the member as modified.
''' </summary>
Protected Sub TFListview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
  UpdateUI()
End Sub

Protected Sub TFListview_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
  UpdateUI()
End Sub

Protected Sub TFListview_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
  UpdateUI()
End Sub

Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    UpdateUI()
End Sub

Overridable Property Modified() As Boolean
  Get
    Return mbModified
  End Get
  Set(ByVal Value As Boolean)
    mbModified = Value
  End Set
End Property

Overridable Property Populating() As Boolean
  Get
    Return mbPopulating
  End Get
  Set(ByVal Value As Boolean)
    mbPopulating = Value
  End Set
End Property

''' <summary>
''' Stores the row reference that the overridable populate and update hooks below work on.
''' </summary>
Friend Overridable Sub SetDataRow(ByRef objDR As System.Data.DataRow)
  MemberDataRow = objDR
End Sub

''' <summary>
''' These four hooks are empty here and do nothing unless a derived class overrides them.
''' </summary>
Friend Overridable Sub InitializeControl()
End Sub

Friend Overridable Sub PopulateMemberValues()
End Sub

Friend Overridable Sub PopulateDefaultValues()
End Sub

Friend Overridable Sub UpdateDataRow()
End Sub

''' <summary>
''' Unlike IsValid, the IsNewRow, CanDelete and IsReadOnly setters each call UpdateUI so the display
''' follows the new value.
''' </summary>
Friend Overridable Property IsNewRow() As Boolean
  Get
    Return mbIsNewRow
  End Get
  Set(ByVal Value As Boolean)
    mbIsNewRow = Value
    UpdateUI()
  End Set
End Property

Friend Overridable Property CanDelete() As Boolean
  Get
    Return mbCanDelete
  End Get
  Set(ByVal Value As Boolean)
    mbCanDelete = Value
    UpdateUI()
  End Set
End Property

Friend Overridable Property IsReadOnly() As Boolean
  Get
    Return mbIsReadOnly
  End Get
  Set(ByVal Value As Boolean)
    mbIsReadOnly = Value
    UpdateUI()
  End Set
End Property

''' <summary>
''' The base class reports no width constraint (0).
''' </summary>
Friend Overridable ReadOnly Property MinimumWidth() As Integer
  Get
    Return 0
  End Get
End Property

''' <summary>
''' Setting IsValid does not refresh the UI; OnEnter reads it.
''' </summary>
Friend Overridable Property IsValid() As Boolean
  Get
    Return mbIsValid
  End Get
  Set(ByVal Value As Boolean)
    mbIsValid = Value
  End Set
End Property

''' <summary>
''' These five methods only raise their events; the listeners decide what happens.
''' </summary>
Friend Sub DeleteMember(ByVal member As ctlTFGridMember)
  RaiseEvent MemberDeleting(member)
End Sub

Friend Sub ChangeSelectedMember(ByVal member As ctlTFGridMember)
  RaiseEvent MemberSelectedChanged(member)
End Sub

Friend Sub RequestCarrierRate(ByVal member As ctlTFGridMember)
  RaiseEvent RequestingCarrierRate(member)
End Sub

Friend Sub RequestBid(ByVal member As ctlTFGridMember)
  RaiseEvent RequestingBid(member)
End Sub

Friend Sub AssignCarrier(ByVal member As ctlTFGridMember)
  RaiseEvent AssigningCarrier(member)
End Sub

''' <summary>
''' Left empty here, so every refresh call does nothing unless a derived class overrides this.
''' </summary>
Friend Overridable Sub UpdateUI()
' Update the Userinterface based on the parents state
End Sub

Friend Overridable Property ShowHeader() As Boolean
  Get
    Return mbShowHeader
  End Get
  Set(ByVal Value As Boolean)
    mbShowHeader = Value
    ' Raises a resize so the layout is redone when the header is shown or hidden.
    Me.OnResize(New System.EventArgs())
  End Set
End Property

''' <summary>
''' When the member is valid, entering it clears the modified flag without calling UpdateUI.
''' </summary>
Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
  If IsValid Then
    mbModified = False
  End If
  MyBase.OnEnter(e)
End Sub

''' <summary>
''' A UserControl is set both as a whole and through its children, a container with children only
''' through its children, and a leaf directly; a container with no children is set itself.
''' objContainer is accessed late-bound, so an object without Controls throws and the error is
''' shown.
''' </summary>
Protected Overridable Sub SetControlsReadOnly(ByVal objContainer As Object, ByVal bReadOnly As Boolean)
  Dim ctlControl As Control

  Try
    If objContainer.Controls.Count > 0 Then
      For Each ctlControl In objContainer.Controls
        If TypeOf ctlControl Is UserControl Then
          SetControlReadOnly(ctlControl, bReadOnly)
          SetControlsReadOnly(ctlControl, bReadOnly)
        ElseIf ctlControl.Controls.Count > 0 Then
          SetControlsReadOnly(ctlControl, bReadOnly)
        Else
          SetControlReadOnly(ctlControl, bReadOnly)
        End If
      Next
    Else
      SetControlReadOnly(objContainer, bReadOnly)
    End If

  Catch Excep As Exception
    basErrorHandler.ShowErrorMsg(Excep, False)
  End Try
End Sub

''' <summary>
''' A read-only TextBox, for example, gets ReadOnly True and a ControlLight background, and
''' unlocking it restores the Window background; a control matching no branch is left unchanged.
''' </summary>
Protected Overridable Sub SetControlReadOnly(ByVal ctl As Control, ByVal bReadOnly As Boolean)
  Dim clrBack As Color

  Try
    If bReadOnly Then
      clrBack = SystemColors.ControlLight
    Else
      clrBack = SystemColors.Window
    End If

    ' ctlTFTextBox and ctlTFDecimal are tested before plain TextBox so that one marked
    ' AlwaysReadOnly keeps its state and colour.
    If TypeOf ctl Is ctlTFTextBox Then
      If Not CType(ctl, ctlTFTextBox).AlwaysReadOnly Then
        CType(ctl, ctlTFTextBox).ReadOnly = bReadOnly
        ctl.BackColor = clrBack
      End If
    ElseIf TypeOf ctl Is ctlTFDecimal Then
      If Not CType(ctl, ctlTFDecimal).AlwaysReadOnly Then
        CType(ctl, ctlTFDecimal).ReadOnly = bReadOnly
        ctl.BackColor = clrBack
      End If
    ElseIf TypeOf ctl Is TextBox Then
      CType(ctl, TextBox).ReadOnly = bReadOnly
      ctl.BackColor = clrBack
    ElseIf TypeOf ctl Is ComboBox Then
      ' ComboBox has no ReadOnly property, so it is disabled instead.
      CType(ctl, ComboBox).Enabled = Not bReadOnly
      ctl.BackColor = clrBack
    ElseIf TypeOf ctl Is ctlTFDate Then
      CType(ctl, ctlTFDate).ReadOnly = bReadOnly
    ElseIf TypeOf ctl Is DateTimePicker Then
      CType(ctl, DateTimePicker).Enabled = Not bReadOnly
    ElseIf TypeOf ctl Is ctlTFTime Then
      CType(ctl, ctlTFTime).ReadOnly = bReadOnly
    ElseIf TypeOf ctl Is CheckBox Then
      CType(ctl, CheckBox).Enabled = Not bReadOnly
    ElseIf TypeOf ctl Is RadioButton Then
      CType(ctl, RadioButton).Enabled = Not bReadOnly
    End If

  Catch excep As Exception
    basErrorHandler.ShowErrorMsg(excep, False)
  End Try
End Sub

End Class
