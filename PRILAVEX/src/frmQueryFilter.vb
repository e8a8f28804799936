' Shows a dialog for editing one query filter. SetQueryFilter receives the caller's filter and
' loads the filters available for its context and group from the server, or only the filter itself
' when either is blank. It then preselects the matching filter, operator and stored values.
' SetupScreen picks the visible value controls from the chosen column's data type, its lookup
' query and the operator, and OnResize lays them out. Operator and lookup-value lists fill on
' drop-down and reset when another filter is chosen; on OK the choices are written into the filter
' given to SetQueryFilter.
Option Compare Text

Imports System.ComponentModel

Public Class frmQueryFilter
    Inherits frmTFBase

    ''' <summary>
    ''' Definitions loaded from the server. A VB Collection is 1-based, so combo index i of
    ''' cboQueryFilter maps to Item(i + 1). It stays Nothing when the filter has no context or
    ''' group, and the handlers then fall back to mobjQueryFilter.
    ''' </summary>
    Dim mcolQueryFilters As Collection
    ''' <summary>
    ''' The filter passed to SetQueryFilter; lnkOk writes the chosen column, operator and values
    ''' into it.
    ''' </summary>
    Dim mobjQueryFilter As BridaLin.clsQueryFilter


    ''' <summary>
    ''' Pairs an operator token (Value, such as "NOT IN") with its display text. ToString returns
    ''' the description, so the combo shows it and SetQueryFilter can match the stored
    ''' OperatorDescription.
    ''' </summary>
    Private Class clsOperator
        Private mstrDescription, mstrValue As String
        Sub New(ByVal Value As String, ByVal Description As String)
            mstrValue = Value
            mstrDescription = Description
        End Sub
        Property Description()
            Get
                Description = mstrDescription
            End Get
            Set(ByVal Value)
                mstrDescription = Value
            End Set
        End Property
        Property Value() As String
            Get
                Value = mstrValue
            End Get
            Set(ByVal Value As String)
                mstrValue = Value
            End Set
        End Property
        Overrides Function ToString() As String
            ToString = mstrDescription
        End Function
    End Class

    ''' <summary>
    ''' When True, OnResize pins the form height to MinimumSize.Height; only the IN/NOT IN layout
    ''' leaves the height free.
    ''' </summary>
    Private mbFixedHeight As Boolean

    ''' <summary>
    ''' Active value inputs chosen by SetupScreen (a date, combo or text pair). They stay Nothing
    ''' until SetupScreen first gets past its selection check, and OnResize and OnActivated test for
    ''' that.
    ''' </summary>
    Private mctlValue1 As Control
    Private mctlValue2 As Control

    ''' <summary>
    ''' Fill flags for the value combos and the operator list. Selecting another filter clears them,
    ''' so the next drop-down reloads the lists.
    ''' </summary>
    Private mbComboPopulated As Boolean
    Private mbOperatorsPopulated As Boolean
    ''' <summary>
    ''' Set by SetupScreen: list mode for IN/NOT IN, and the second value control for BETWEEN.
    ''' SetQueryFilter reads them to decide how many stored values to restore.
    ''' </summary>
    Private mbListVisible As Boolean
    Private mbActivated As Boolean
    Private mbSecondControlVisible As Boolean

    Sub New()

        'inicializovat komponenty
        InitializeComponent()

        ' Runs after InitializeComponent because it sizes the designer-created controls.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Loads the choices and restores obj's current selection and values into the controls; any
    ''' failure is raised to the caller after the Finally disposes the table.
    ''' </summary>
    Public Sub SetQueryFilter(ByRef obj As BridaLin.clsQueryFilter)

        Dim dtQueryFilters As DataTable
        Dim objQueryFilter As BridaLin.clsQueryFilter
        Dim drQueryFilter As DataRow
        Dim intIndex As Integer
        Dim bShown As Boolean
        Try
            With Me

                ' Keeps the two SelectedIndexChanged handlers from running SetupScreen while the
                ' combos are filled and preselected.
                Populating = True

                'uložiť query filter referenciu
                mobjQueryFilter = obj

                cboQueryFilter.Items.Clear()
                mbSecondControlVisible = False

                'Load available query filters
                If obj.QueryFilterContext = "" Or obj.QueryFilterGroupName = "" Then

                    'Add existing filter
                    cboQueryFilter.Items.Add(obj.ColumnDescription)

                Else

                    ' Fetches the definitions for this context and group through the remoting
                    ' helper; only the first table of the result is read.
                    dtQueryFilters = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions).GetQueryFilters(pRequestSettings, obj.QueryFilterContext, obj.QueryFilterGroupName).Tables(0)

                    mcolQueryFilters = New Collection

                    For Each drQueryFilter In dtQueryFilters.Rows

                        'Local data
                        objQueryFilter = New BridaLin.clsQueryFilter

                        With objQueryFilter
                            .QueryFilterCategory = Nz(drQueryFilter("QueryFilterCategory"))
                            .QueryFilterDescription = Nz(drQueryFilter("QueryFilterDescription"))
                            .ColumnDataType = Nz(drQueryFilter("ColumnDataType"), 0)
                            .ColumnName = Nz(drQueryFilter("ColumnName"))
                            .ColumnDescription = Nz(drQueryFilter("ColumnDescription"))
                            .ColumnLookupQuery = Nz(drQueryFilter("ColumnLookupQuery"))
                        End With

                        ' The display text is "description - column", and the selection match
                        ' below builds the same format, so both must change together. Items go
                        ' into the collection in the same order as the combo, which keeps the
                        ' indexes aligned.
                        cboQueryFilter.Items.Add(objQueryFilter.QueryFilterDescription & " - " & objQueryFilter.ColumnDescription)

                        mcolQueryFilters.Add(objQueryFilter)
                    Next

                End If

                'Select query filter
                If cboQueryFilter.Items.Count > 0 Then

                    bShown = False

                    'Get current selection
                    If mobjQueryFilter.QueryFilterDescription <> "" And mobjQueryFilter.ColumnDescription <> "" Then

                        ' The comparison is case-insensitive under Option Compare Text, and the
                        ' first match wins. In the no-context branch the only item is the bare
                        ' ColumnDescription, so no match is found here and the fallback below
                        ' selects it.
                        For intIndex = 0 To cboQueryFilter.Items.Count - 1

                            If cboQueryFilter.Items(intIndex).ToString() = mobjQueryFilter.QueryFilterDescription & " - " & mobjQueryFilter.ColumnDescription Then

                                cboQueryFilter.SelectedIndex = intIndex
                                bShown = True
                                Exit For

                            End If

                        Next

                    End If

                    ' Falls back to the first entry when the stored filter is not in the list.
                    If Not bShown Then cboQueryFilter.SelectedIndex = 0

                    ' Calls the drop-down handler directly to fill the operators for the selected
                    ' filter. Its Finally sets Populating back to False, so choosing the operator
                    ' below already raises cboOperator_SelectedIndexChanged and runs SetupScreen.
                    cboOperator_DropDown(cboOperator, New EventArgs)

                    Application.DoEvents()

                End If

                'Select operator
                If cboOperator.Items.Count > 0 Then

                    bShown = False

                    For intIndex = 0 To cboOperator.Items.Count - 1

                        ' Matches on the description, since clsOperator.ToString returns it and
                        ' the stored filter keeps OperatorDescription.
                        If cboOperator.Items(intIndex).ToString() = mobjQueryFilter.OperatorDescription Then

                            cboOperator.SelectedIndex = intIndex
                            bShown = True
                            Exit For

                        End If

                    Next

                    If Not bShown Then cboOperator.SelectedIndex = 0

                End If

                Populating = False

                'Show values
                SetupScreen()

                ' Value is read as an Object array and restored into the controls SetupScreen just
                ' made visible. For IN/NOT IN every element goes into the list; otherwise element
                ' 0 is restored, plus element 1 for BETWEEN.
                If Not DirectCast(mobjQueryFilter.Value, Object()) Is Nothing Then

                    If mbListVisible Then

                        For intIndex = 0 To DirectCast(mobjQueryFilter.Value, Object()).Length - 1

                            Me.lstValues.Items.Add(DirectCast(mobjQueryFilter.Value, Object())(intIndex))

                        Next

                    ElseIf TypeOf mctlValue1 Is ComboBox Then

                        Me.cboValue1.Text = DirectCast(mobjQueryFilter.Value, Object())(0)
                        If mbSecondControlVisible Then Me.cboValue2.Text = DirectCast(mobjQueryFilter.Value, Object())(1)

                    ElseIf TypeOf mctlValue1 Is ctlTFDate Then

                        ' Dates are restored through IntValue, the integer form that lnkOk stores.
                        Me.datValue1.IntValue = DirectCast(mobjQueryFilter.Value, Object())(0)
                        If mbSecondControlVisible Then Me.datValue2.IntValue = DirectCast(mobjQueryFilter.Value, Object())(1)

                    ElseIf TypeOf mctlValue1 Is TextBox Then

                        Me.txtValue1.Text = DirectCast(mobjQueryFilter.Value, Object())(0)
                        If mbSecondControlVisible Then Me.txtValue2.Text = DirectCast(mobjQueryFilter.Value, Object())(1)

                    End If

                End If

            End With

        Catch ex As Exception

            Throw ex

        Finally

            ' The server table is disposed whether or not loading succeeded.
            If Not dtQueryFilters Is Nothing Then dtQueryFilters.Dispose()
            objQueryFilter = Nothing
            drQueryFilter = Nothing

        End Try

    End Sub

    Private Sub InitializeForm()



        'inicializovať TFBase triedu (dôležité!!!)
        TFInitializeForm()

        mbActivated = False

        ' Gives the date and combo inputs a common height of 19 so they fit the text-box slots
        ' that SetupScreen moves them into.
        Me.datValue1.Height = 19
        Me.datValue2.Height = 19
        Me.cboValue1.Height = 19
        Me.cboValue2.Height = 19

    End Sub

    ''' <summary>
    ''' Chooses and shows the value controls for the selected filter and operator, sets the minimum
    ''' size and forces a relayout. Errors, including a missing operator selection, are shown to the
    ''' user rather than thrown.
    ''' </summary>
    Private Sub SetupScreen()

        Dim intIndex As Integer
        Dim objQueryFilter As BridaLin.clsQueryFilter

        Dim bUseComboBox As Boolean

        Try

            ' Reset here because only the BETWEEN branch sets it again.
            mbSecondControlVisible = False

            'Get the item being viewed
            If mcolQueryFilters Is Nothing Then
                objQueryFilter = mobjQueryFilter
            Else

                intIndex = Me.cboQueryFilter.SelectedIndex
                ' With no filter selected the layout is left as it was, and mctlValue1 keeps its
                ' earlier control.
                If intIndex < 0 Then Exit Sub

                ' The collection is 1-based, hence the + 1.
                objQueryFilter = DirectCast(mcolQueryFilters.Item(intIndex + 1), BridaLin.clsQueryFilter)

            End If

            ' A non-blank lookup query switches columns that are neither date nor boolean from
            ' text boxes to combos.
            bUseComboBox = (Trim(objQueryFilter.ColumnLookupQuery) <> "")

            With Me

                ' Hides every value input before the chosen ones are shown again.
                .txtValue1.Visible = False
                .txtValue2.Visible = False
                .lstValues.Visible = False
                .datValue1.Visible = False
                .datValue2.Visible = False
                .cboValue1.Visible = False
                .cboValue2.Visible = False
                .lnkAddValue.Visible = False

                ' Date and combo controls are stacked on the text boxes' positions, so whichever
                ' pair is chosen appears in the same slots.
                .datValue1.Top = .txtValue1.Top
                .datValue2.Top = .txtValue2.Top
                .datValue1.Left = .txtValue1.Left
                .datValue2.Left = .txtValue2.Left
                .cboValue1.Top = .txtValue1.Top
                .cboValue1.Left = .txtValue1.Left
                .cboValue2.Top = .txtValue2.Top
                .cboValue2.Left = .txtValue2.Left

                mbListVisible = False

                .lblValues.Text = "Value"

                ' For example, a number column with no lookup query gets txtValue1/txtValue2, and
                ' the same column with a lookup query gets cboValue1/cboValue2.
                Select Case objQueryFilter.ColumnDataType

                    Case BridaLin.clsQueryFilter.FilterDataType.fdtDate
                        mctlValue1 = .datValue1
                        mctlValue2 = .datValue2

                    Case BridaLin.clsQueryFilter.FilterDataType.fdtBoolean
                        mctlValue1 = .cboValue1
                        mctlValue2 = .cboValue2

                    Case Else
                        If bUseComboBox Then
                            mctlValue1 = .cboValue1
                            mctlValue2 = .cboValue2
                        Else
                            mctlValue1 = .txtValue1
                            mctlValue2 = .txtValue2
                        End If


                End Select

                mctlValue1.Visible = True

                ' Throws when no operator is selected, and the Catch reports it. For example,
                ' BETWEEN on a text column shows both text boxes, the label "Values", a minimum
                ' height of 139 and a fixed height.
                Select Case DirectCast(.cboOperator.SelectedItem, clsOperator).Value
                    Case "IN", "NOT IN"
                        .lnkAddValue.Visible = True
                        .lstValues.Visible = True
                        mbListVisible = True

                        ' List mode needs room for lstValues and leaves the height resizable.
                        .MinimumSize = New System.Drawing.Size(282, 176)
                        mbFixedHeight = False

                    Case "BETWEEN"
                        'show second control too
                        mctlValue2.Visible = True
                        mbSecondControlVisible = True

                        .MinimumSize = New System.Drawing.Size(282, 139)
                        .lblValues.Text = "Values"
                        mbFixedHeight = True

                    Case Else
                        .MinimumSize = New System.Drawing.Size(282, 115)
                        mbFixedHeight = True

                End Select

                ' Reapplies widths and heights for the new layout.
                .OnResize(New EventArgs)

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Runs on every resize: OK and Cancel hug the right edge, and the combos and value inputs
    ''' stretch up to them.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            ' Layout waits until SetupScreen has chosen the value controls.
            If mctlValue1 Is Nothing Or mctlValue2 Is Nothing Then Exit Sub

            'controls adjustments
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then

                ' For example, a client width of 300 and a 40-wide lnkOk put the link at 252. A
                ' combo starting at 70 then gets a width of 252 - 8 - 70 = 174.
                Me.lnkOk.Left = Me.ClientRectangle.Width - 8 - Me.lnkOk.Width
                Me.lnkCancel.Left = Me.lnkOk.Left

                Me.cboQueryFilter.Width = Me.lnkOk.Left - 8 - Me.cboQueryFilter.Left
                Me.cboOperator.Width = Me.cboQueryFilter.Width

                If lnkAddValue.Visible Then
                    Me.lnkAddValue.Left = Me.cboQueryFilter.Left + Me.cboQueryFilter.Width - Me.lnkAddValue.Width
                    ' Date controls keep their own width. Other inputs stop 8 pixels short of the
                    ' add link while it is shown.
                    If Not TypeOf mctlValue1 Is ctlTFDate Then mctlValue1.Width = Me.lnkAddValue.Left - 8 - mctlValue1.Left
                Else
                    If Not TypeOf mctlValue1 Is ctlTFDate Then mctlValue1.Width = Me.cboQueryFilter.Width
                End If


                If Not TypeOf mctlValue2 Is ctlTFDate Then mctlValue2.Width = Me.cboQueryFilter.Width

                Me.lstValues.Width = Me.cboQueryFilter.Width

            End If

            ' Fixed-height layouts snap back to the minimum height, so only list mode can be made
            ' taller.
            If mbFixedHeight Then
                Me.Height = Me.MinimumSize.Height
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The list fills the client area down to 4 pixels above the bottom edge.
                Me.lstValues.Height = Me.ClientRectangle.Height - 4 - Me.lstValues.Top
            End If

        Catch ex As Exception


        End Try


    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        ' Releases the loaded definitions when the form closes.
        mcolQueryFilters = Nothing
        MyBase.OnClosed(e)

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Setting DialogResult closes a modally shown form with Cancel; mobjQueryFilter is not
        ' touched here.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Copies the selection into mobjQueryFilter, validates the entered values and stores them as
    ''' an Object array in Value, then closes with OK. Any failure, including the validation
    ''' messages thrown below, is shown and the form stays open.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Try

            Dim objQueryFilterCopy As BridaLin.clsQueryFilter
            Dim intIndex As Integer
            Dim objValues() As Object
            Dim i As Integer

            'Get the item being entered
            objQueryFilterCopy = mobjQueryFilter
            intIndex = Me.cboQueryFilter.SelectedIndex
            If intIndex < 0 Then Throw New Exception("Please select a filter.")

            'Copy the item to edit
            If Not mcolQueryFilters Is Nothing Then
                ' Only these definition fields are copied from the selected entry;
                ' ColumnLookupQuery and OperatorsAllowed keep what mobjQueryFilter already had.
                With DirectCast(mcolQueryFilters.Item(intIndex + 1), BridaLin.clsQueryFilter)

                    objQueryFilterCopy.QueryFilterCategory = .QueryFilterCategory
                    objQueryFilterCopy.QueryFilterDescription = .QueryFilterDescription
                    objQueryFilterCopy.ColumnName = .ColumnName
                    objQueryFilterCopy.ColumnDataType = .ColumnDataType
                    objQueryFilterCopy.ColumnDescription = .ColumnDescription

                End With
            End If

            If Me.cboOperator.SelectedItem Is Nothing Then Throw New Exception("Please choose a filter type.")

            ' Both the token and its display text are stored; SetQueryFilter later reselects the
            ' operator by the description.
            objQueryFilterCopy.Operator = DirectCast(Me.cboOperator.SelectedItem, clsOperator).Value
            objQueryFilterCopy.OperatorDescription = DirectCast(Me.cboOperator.SelectedItem, clsOperator).Description


            'Validate values
            Select Case DirectCast(Me.cboOperator.SelectedItem, clsOperator).Value

                Case "BETWEEN"

                    ' ColumnDataType was just copied from the selected definition, so these checks
                    ' follow the chosen column.
                    If mobjQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        ' Both dates must be set, and they are stored as integers through
                        ' IntValue.
                        If Not (IsDate(DirectCast(Me.mctlValue1, ctlTFDate).Value) And IsDate(DirectCast(Me.mctlValue2, ctlTFDate).Value)) Then Throw New Exception("Please specify beginning and ending values for your range.")

                        ReDim objValues(1)
                        objValues(0) = DirectCast(Me.mctlValue1, ctlTFDate).IntValue
                        objValues(1) = DirectCast(Me.mctlValue2, ctlTFDate).IntValue

                    ElseIf mobjQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber Then

                        ' Numbers are checked with IsNumeric but stored as trimmed text, so " 12 "
                        ' is saved as "12".
                        If Not IsNumeric(Me.mctlValue1.Text) Or Not IsNumeric(Me.mctlValue2.Text) Then Throw New Exception("Please specify numeric beginning and ending values for your range.")

                        ReDim objValues(1)
                        objValues(0) = Trim(Me.mctlValue1.Text)
                        objValues(1) = Trim(Me.mctlValue2.Text)

                    Else

                        If Trim(Me.mctlValue1.Text) = "" Or Trim(Me.mctlValue2.Text) = "" Then Throw New Exception("Please specify beginning and ending values for your range.")

                        ReDim objValues(1)
                        objValues(0) = Trim(Me.mctlValue1.Text)
                        objValues(1) = Trim(Me.mctlValue2.Text)

                    End If

                ' Each list entry becomes one element. Dates were added as short-date text and are
                ' parsed back with CDate, then converted to integers.
                Case "IN", "NOT IN"

                    If Me.lstValues.Items.Count = 0 Then Throw New Exception("Please specify the values for your list.")

                    ' The array is sized to the list count, so three entries give indexes 0 to 2.
                    ReDim objValues(Me.lstValues.Items.Count - 1)

                    For i = 0 To Me.lstValues.Items.Count - 1

                        If mobjQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                            objValues(i) = ConvertDateToInteger(CDate(Me.lstValues.Items(i).ToString()))
                        Else
                            objValues(i) = Me.lstValues.Items(i).ToString()
                        End If

                    Next

                ' All other operators take a single value.
                Case Else

                    If mobjQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        If Not IsDate(DirectCast(Me.mctlValue1, ctlTFDate).Value) Then Throw New Exception("Please specify filter value.")

                        ReDim objValues(0)
                        objValues(0) = DirectCast(Me.mctlValue1, ctlTFDate).IntValue
                    ElseIf mobjQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber Then

                        If Not IsNumeric(Me.mctlValue1.Text) Then Throw New Exception("Please specify numeric filter value.")

                        ReDim objValues(0)
                        objValues(0) = Trim(Me.mctlValue1.Text)
                    Else

                        If Trim(Me.mctlValue1.Text) = "" Then Throw New Exception("Please specify filter value.")

                        ReDim objValues(0)
                        objValues(0) = Trim(Me.mctlValue1.Text)

                    End If

            End Select

            ' Value is replaced only after its validation has passed.
            objQueryFilterCopy.Value = objValues

            Me.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub

    ''' <summary>
    ''' Redoes the layout when the user picks another operator.
    ''' </summary>
    Private Sub cboOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.SelectedIndexChanged

        If Not Populating Then SetupScreen()

    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Clears the base form's Modified flag before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)

    End Sub

    Private Sub cboQueryFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQueryFilter.SelectedIndexChanged

        If Not Populating Then

            ' SetupScreen runs with the operator still selected from the previous filter's list.
            ' The new operator list loads only on the next drop-down, once the flags below are
            ' cleared.
            Call SetupScreen()

            mbComboPopulated = False
            mbOperatorsPopulated = False

        End If

    End Sub

    ''' <summary>
    ''' Shared by both value combos. On the first drop-down after a filter change it fills both with
    ''' the same choices. A failure clears them and leaves the flag unset, so the next drop-down
    ''' retries.
    ''' </summary>
    Private Sub cboValue_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboValue1.DropDown, cboValue2.DropDown

        Try
            Dim objQueryFilter As BridaLin.clsQueryFilter
            Dim intIndex As Integer
            Dim dtQueryValues As DataTable
            Dim drQueryValue As DataRow
            Dim strSQLStatement As String

            If Not mbComboPopulated Then

                'Get the item being viewed
                intIndex = Me.cboQueryFilter.SelectedIndex
                If intIndex < 0 Then Exit Sub

                Me.cboValue1.Items.Clear()
                Me.cboValue2.Items.Clear()

                If mcolQueryFilters Is Nothing Then
                    objQueryFilter = mobjQueryFilter
                Else
                    objQueryFilter = DirectCast(mcolQueryFilters.Item(intIndex + 1), BridaLin.clsQueryFilter)
                End If

                ' Boolean columns get fixed Yes/No choices without a server call.
                If objQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtBoolean Then

                    Me.cboValue1.Items.Add("Yes")
                    Me.cboValue1.Items.Add("No")
                    Me.cboValue2.Items.Add("Yes")
                    Me.cboValue2.Items.Add("No")

                Else

                    'Obtain the list of values 
                    strSQLStatement = objQueryFilter.ColumnLookupQuery
                    ' Without a lookup query the flag stays unset, so each drop-down checks again.
                    If strSQLStatement = "" Then Exit Sub

                    ' Runs the lookup query on the server for the current user's company and
                    ' subscriber. Only the first column of each row is used.
                    dtQueryValues = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions).ExecuteColumnLookupQuery(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strSQLStatement).Tables(0)

                    For Each drQueryValue In dtQueryValues.Rows

                        Me.cboValue1.Items.Add(drQueryValue(0).ToString())
                        Me.cboValue2.Items.Add(drQueryValue(0).ToString())

                    Next

                End If

                mbComboPopulated = True

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)
            Me.cboValue1.Items.Clear()
            Me.cboValue2.Items.Clear()
            mbComboPopulated = False

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Delete removes the selected list entry; with nothing selected the key is ignored.
    ''' </summary>
    Private Sub lstValues_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstValues.KeyUp

        If e.KeyCode = Keys.Delete Then
            If Not Me.lstValues.SelectedItem Is Nothing Then Me.lstValues.Items.Remove(Me.lstValues.SelectedItem)
        End If

    End Sub

    ''' <summary>
    ''' Checks the single input against the column type, appends it to the list used by IN/NOT IN
    ''' and clears the input for the next entry.
    ''' </summary>
    Private Sub lnkAddValue_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddValue.LinkClicked

        Dim objQueryFilter As BridaLin.clsQueryFilter

        Try
            Dim intIndex As Integer

            'Get the item being entered
            intIndex = Me.cboQueryFilter.SelectedIndex
            If intIndex < 0 Then Throw New Exception("Please select a filter.")

            If mcolQueryFilters Is Nothing Then
                objQueryFilter = mobjQueryFilter
            Else
                objQueryFilter = DirectCast(mcolQueryFilters.Item(intIndex + 1), BridaLin.clsQueryFilter)
            End If

            'Validate values
            If objQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then

                If Not IsDate(DirectCast(Me.mctlValue1, ctlTFDate).Value) Then Throw New Exception("Please specify a valid date to add to your list.")

                ' Stored as short-date text, which lnkOk parses back with CDate.
                Me.lstValues.Items.Add(FormatDateTime(DirectCast(Me.mctlValue1, ctlTFDate).Value, DateFormat.ShortDate))
                DirectCast(Me.mctlValue1, ctlTFDate).Value = Nothing
            ElseIf objQueryFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber Then
                If Not IsNumeric(Me.mctlValue1.Text) Then Throw New Exception("Please specify a numeric value to add to your list.")

                Me.lstValues.Items.Add(Trim(Me.mctlValue1.Text))
                Me.mctlValue1.Text = ""

            Else
                If Trim(Me.mctlValue1.Text) = "" Then Throw New Exception("Please specify a value to add to your list.")

                Me.lstValues.Items.Add(Trim(Me.mctlValue1.Text))
                Me.mctlValue1.Text = ""

            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            objQueryFilter = Nothing

        End Try

    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        MyBase.OnActivated(e)

        ' Focuses the first value control on the first activation only. mctlValue1 is Nothing
        ' when SetQueryFilter has not run or the server has no filters for the group, as
        ' SetupScreen then exits before choosing the value controls; nothing is focused then.
        If Not mbActivated Then
            If Not mctlValue1 Is Nothing Then mctlValue1.Focus()
            mbActivated = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the operator list for the selected filter once, until another filter is chosen.
    ''' Populating is held True so that clearing and refilling the list does not run SetupScreen.
    ''' The Finally always sets it to False, also on the early exits.
    ''' </summary>
    Private Sub cboOperator_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.DropDown

        Dim objQueryFilter As BridaLin.clsQueryFilter
        Dim intIndex As Integer
        Dim strOperators() As String

        Try

            Dim i As Integer
            Dim bOldPopulating As Boolean = Me.Populating

            Me.Populating = True

            If mbOperatorsPopulated Then Exit Sub

            'Get the item being viewed
            intIndex = Me.cboQueryFilter.SelectedIndex
            If intIndex < 0 Then Exit Sub

            ' Without loaded definitions only Equals is offered.
            If mcolQueryFilters Is Nothing Then
                Me.cboOperator.Items.Clear()
                Me.cboOperator.Items.Add(New clsOperator("=", "Equals"))
            Else

                objQueryFilter = DirectCast(mcolQueryFilters.Item(intIndex + 1), BridaLin.clsQueryFilter)

                With Me.cboOperator

                    .Items.Clear()

                    ' An empty OperatorsAllowed offers all ten operators.
                    If objQueryFilter.OperatorsAllowed = "" Then

                        .Items.Add(New clsOperator("=", "Equals"))
                        .Items.Add(New clsOperator("!=", "Not Equals"))
                        .Items.Add(New clsOperator(">", "Greater Than"))
                        .Items.Add(New clsOperator(">=", "Greater Than Or Equal To"))
                        .Items.Add(New clsOperator("<", "Less Than"))
                        .Items.Add(New clsOperator("<=", "Less Than Or Equal To"))
                        .Items.Add(New clsOperator("LIKE", "Partially Matches"))
                        .Items.Add(New clsOperator("IN", "In List"))
                        .Items.Add(New clsOperator("NOT IN", "Not In List"))
                        .Items.Add(New clsOperator("BETWEEN", "In Range"))

                    Else

                        ' Tokens come from a plain comma split and are matched exactly
                        ' (case-insensitively). So "=,IN,BETWEEN" gives Equals, In List and In
                        ' Range in that order, but " IN" with a space matches nothing. Unknown
                        ' tokens are skipped, and a repeated token is added twice.
                        strOperators = Split(objQueryFilter.OperatorsAllowed, ",")

                        For i = 0 To strOperators.Length - 1

                            Select Case strOperators(i)

                                Case "="
                                    .Items.Add(New clsOperator("=", "Equals"))
                                Case "!="
                                    .Items.Add(New clsOperator("!=", "Not Equals"))
                                Case ">"
                                    .Items.Add(New clsOperator(">", "Greater Than"))
                                Case ">="
                                    .Items.Add(New clsOperator(">=", "Greater Than Or Equal To"))
                                Case "<"
                                    .Items.Add(New clsOperator("<", "Less Than"))
                                Case "<="
                                    .Items.Add(New clsOperator("<=", "Less Than Or Equal To"))
                                Case "LIKE"
                                    .Items.Add(New clsOperator("LIKE", "Partially Matches"))
                                Case "IN"
                                    .Items.Add(New clsOperator("IN", "In List"))
                                Case "NOT IN"
                                    .Items.Add(New clsOperator("NOT IN", "Not In List"))
                                Case "BETWEEN"
                                    .Items.Add(New clsOperator("BETWEEN", "In Range"))

                            End Select

                        Next

                    End If

                End With

            End If


            ' Reached only when the list was filled; the early exit for no selected filter leaves
            ' the flag unset, so the next drop-down tries again.
            mbOperatorsPopulated = True


        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            objQueryFilter = Nothing
            Populating = False
        End Try

    End Sub
End Class
