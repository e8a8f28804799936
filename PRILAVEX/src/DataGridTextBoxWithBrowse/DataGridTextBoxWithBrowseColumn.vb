' A grid text column that lays a ctlTFTextBoxWithBrowse control over the base text box whenever a
' cell enters edit mode. Edit places, sizes and fills that control and remembers the row and
' currency manager. The control's ValueChanged sets an editing flag and tells the grid that
' editing began. Whichever of Commit or LeaveTextBox runs next writes the value into the row,
' clears the flag and passes the value to ReturnValueToApplication. Option Compare Text makes the
' "Contact" string comparison case-insensitive.
Option Compare Text

Namespace DataGridTextBoxWithBrowse

    Public Class DataGridTextBoxWithBrowseColumn
        Inherits DataGridTextBoxColumn

        ''' <summary>
        ''' One control is created in the constructor and reused for every cell of this column, so
        ''' it always holds the most recently edited cell's value.
        ''' </summary>
        Public WithEvents ColumnTextBox As ctlTFTextBoxWithBrowse

        ''' <summary>
        ''' Captured by Edit because LeaveTextBox gets no row arguments and must still know which
        ''' cell to write.
        ''' </summary>
        Private WithEvents _source As CurrencyManager = Nothing
        Private _rowNum As Integer
        ''' <summary>
        ''' Set only by ValueChanged and cleared by whichever of Commit or LeaveTextBox runs first,
        ''' so one change is written once.
        ''' </summary>
        Private _isEditing As Boolean = False

        Public Sub New()
            ColumnTextBox = New ctlTFTextBoxWithBrowse
            AddHandler ColumnTextBox.Enter, New EventHandler(AddressOf EnterTextBox)
            AddHandler ColumnTextBox.Leave, New EventHandler(AddressOf LeaveTextBox)
            AddHandler ColumnTextBox.ValueChanged, New EventHandler(AddressOf TextBoxValueChanged)
        End Sub

        Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal readOnly1 As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
            ' For read-only cells nothing happens, so neither the base editor nor the browse
            ' control is shown.
            If Not readOnly1 Then
                MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, cellIsVisible)
                _rowNum = rowNum
                _source = source
                ColumnTextBox.Parent = MyBase.TextBox.Parent
                ColumnTextBox.Location = MyBase.TextBox.Location
                ' Takes the base text box's width but keeps its own height.
                ColumnTextBox.Size = New System.Drawing.Size(MyBase.TextBox.Size.Width, ColumnTextBox.Size.Height)
                ColumnTextBox.Value = MyBase.TextBox.Text
                MyBase.TextBox.Visible = False
                ColumnTextBox.Visible = True
                ColumnTextBox.BringToFront()
                ColumnTextBox.Focus()
            End If
        End Sub

        Private Sub TextBoxValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            _isEditing = True
            ' Marks the cell as edited so the grid will later call Commit for it.
            ColumnStartedEditing(CType(sender, System.Windows.Forms.Control))
        End Sub


        Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer) As Boolean
            ' With no change since the last write, Commit stores nothing and leaves the row as it
            ' was.
            If _isEditing Then
                _isEditing = False
                SetColumnValueAtRow(dataSource, rowNum, ColumnTextBox.Value)
                ReturnValueToApplication()
            End If
            ' Returning True in every case tells the grid the commit succeeded, so the cell never
            ' stays in edit mode because of this column.
            Return True
        End Function

        Private Sub LeaveTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If _isEditing Then
                SetColumnValueAtRow(_source, _rowNum, ColumnTextBox.Value)
                _isEditing = False
                ' Repaints the column so the grid shows the value just written.
                Invalidate()
                ReturnValueToApplication()
            End If
            ' Hidden on every leave, whether or not anything was written.
            ColumnTextBox.Hide()
        End Sub

        Private Sub ReturnValueToApplication()
            ' Only a return form of type frmSystemIntegrationContactMapping combined with the
            ' "Contact" browse type receives the value.
            If TypeOf (Me.ColumnTextBox.ReturnForm) Is frmSystemIntegrationContactMapping AndAlso Me.ColumnTextBox.BrowseButtonType = "Contact" Then
                CType(Me.ColumnTextBox.ReturnForm, frmSystemIntegrationContactMapping).ContactCode = Me.ColumnTextBox.Value
            End If
        End Sub

        Private Sub EnterTextBox(ByVal sender As System.Object, ByVal e As System.EventArgs)
        End Sub

        ''' <summary>
        ''' Write-only: the value is stored on the shared browse control, not on the column.
        ''' </summary>
        Public WriteOnly Property BrowseButtonType() As String
            Set(ByVal value As String)
                ColumnTextBox.BrowseButtonType = value
            End Set
        End Property

        Public Property ReturnForm() As System.Windows.Forms.Form
            Get
                Return ColumnTextBox.ReturnForm
            End Get
            Set(ByVal value As System.Windows.Forms.Form)
                ColumnTextBox.ReturnForm = value
            End Set
        End Property
    End Class

End Namespace
