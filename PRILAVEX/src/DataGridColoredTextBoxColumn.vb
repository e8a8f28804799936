''' <summary>
''' A DataGrid text column that paints each cell with its own background and foreground colors
''' instead of the brushes the grid passes to Paint. While a color is still Color.Empty, reading it
''' copies the owning table style's color and caches that copy, so later table style changes no
''' longer reach it. Paint turns the cell value into text, with DBNull giving NullText and Nothing
''' giving an empty string. It then builds solid brushes from the two properties, draws with
''' PaintText and disposes the brushes it created. ReadOnly always reads back True, though the
''' setter still forwards the value to the base column.
''' </summary>
Public Class DataGridColoredTextBoxColumn
    Inherits DataGridTextBoxColumn

    Private m_backColor As Color
    Private m_foreColor As Color

    Sub New()

    End Sub

    Public Property BackColor() As Color
        Get
            If m_backColor.IsEmpty Then
                m_backColor = DataGridTableStyle.BackColor
            End If
            Return m_backColor
        End Get
        Set(ByVal Value As Color)
            m_backColor = Value
        End Set
    End Property

    Public Property ForeColor() As Color
        Get
            If m_foreColor.IsEmpty Then
                m_foreColor = DataGridTableStyle.ForeColor
            End If
            Return m_foreColor
        End Get
        Set(ByVal Value As Color)
            m_foreColor = Value
        End Set
    End Property

    Private Function GetText(ByVal Value As Object) As String
        If TypeOf Value Is DBNull Then
            GetText = NullText
        ElseIf Value Is Nothing Then
            GetText = ""
        Else
            GetText = Value.ToString
        End If
    End Function

    Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Dim strText As String
        strText = GetText(GetColumnValueAtRow(source, rowNum))
        backBrush = New SolidBrush(BackColor)
        foreBrush = New SolidBrush(ForeColor)
        PaintText(g, bounds, strText, backBrush, foreBrush, alignToRight)
        backBrush.Dispose()
        foreBrush.Dispose()
    End Sub

    Public Overrides Property [ReadOnly]() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            MyBase.ReadOnly = Value
        End Set
    End Property

End Class
