Namespace DataGridTextBoxCombo

    ''' <summary>
    ''' Grid column that covers the standard cell text box with a NoKeyUpCombo while a cell is
    ''' edited. The combo's text is written to the row.
    ''' </summary>
    Public Class DataGridComboBoxColumn
        Inherits DataGridTextBoxColumn

        Public ColumnComboBox As NoKeyUpCombo

        Private _source As CurrencyManager = Nothing
        Private _rowNum As Integer
        Private _isEditing As Boolean = False

        Public Sub New()
            ColumnComboBox = New NoKeyUpCombo
            AddHandler ColumnComboBox.Leave, New EventHandler(AddressOf LeaveComboBox)
            AddHandler ColumnComboBox.SelectionChangeCommitted, New EventHandler(AddressOf ComboStartEditing)
            AddHandler ColumnComboBox.TextUpdate, New EventHandler(AddressOf ComboStartEditing)
        End Sub

        Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
            ' Base Edit places its text box on the cell; a read-only cell keeps that text box.
            MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            If Not [readOnly] Then
                _rowNum = rowNum
                _source = source
                ColumnComboBox.Parent = MyBase.TextBox.Parent
                ColumnComboBox.Location = MyBase.TextBox.Location
                ColumnComboBox.Size = New System.Drawing.Size(MyBase.TextBox.Size.Width, ColumnComboBox.Size.Height)
                ColumnComboBox.SelectedIndex = ColumnComboBox.FindStringExact(MyBase.TextBox.Text)
                MyBase.TextBox.Visible = False
                ColumnComboBox.Visible = True
                ColumnComboBox.BringToFront()
                ColumnComboBox.Focus()
            End If
        End Sub

        Private Sub ComboStartEditing(ByVal sender As System.Object, ByVal e As System.EventArgs)
            ' A choice or typed text marks the cell dirty and tells the grid editing started.
            _isEditing = True
            ColumnStartedEditing(CType(sender, System.Windows.Forms.Control))
        End Sub

        Protected Overrides Function Commit(ByVal dataSource As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer) As Boolean
            If _isEditing Then
                _isEditing = False
                SetColumnValueAtRow(dataSource, rowNum, ColumnComboBox.Text)
            End If
            Return True
        End Function

        Private Sub LeaveComboBox(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If _isEditing Then
                SetColumnValueAtRow(_source, _rowNum, ColumnComboBox.Text)
                _isEditing = False
                Invalidate()
            End If
            ColumnComboBox.Hide()
        End Sub

    End Class

End Namespace
