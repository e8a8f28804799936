' Numeric text box for decimal amounts: key presses are filtered to digits, one decimal character,
' a leading minus sign, Backspace and Enter, and the value is shown with a fixed number of
' decimals. Text and Value present the content as a string or a Decimal, returning empty or 0 when
' it is not numeric, and their setters format through FormatNumber. mbPopulating hides the
' reformatting done on Leave from TextChanged listeners.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class ctlTFDecimal
    Inherits System.Windows.Forms.TextBox

    Private mstrDecimalCharacter As String = "."
    Private mintNumberOfDecimals As Integer = 2
    Private mbPopulating As Boolean = False
    Private mbAlwaysReadOnly As Boolean
    Private mbClearOnZero As Boolean = False

    Public Property ClearOnZero() As Boolean
        Get
            Return mbClearOnZero
        End Get
        Set(ByVal Value As Boolean)
            mbClearOnZero = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting true forces ReadOnly on; setting false leaves ReadOnly as it is.
    ''' </summary>
    Public Property AlwaysReadOnly() As Boolean
        Get
            Return mbAlwaysReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mbAlwaysReadOnly = Value
            If mbAlwaysReadOnly Then
                Me.ReadOnly = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used only by OnKeyPress to recognise the decimal key; formatting follows FormatNumber and
    ''' the current culture.
    ''' </summary>
    Public Property DecimalCharacter() As String
        Get
            DecimalCharacter = mstrDecimalCharacter
        End Get
        Set(ByVal Value As String)
            mstrDecimalCharacter = Value
        End Set
    End Property

    Public Property NumberOfDecimals() As Integer
        Get
            NumberOfDecimals = mintNumberOfDecimals
        End Get
        Set(ByVal Value As Integer)
            mintNumberOfDecimals = Value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        'Only numeric characters, the decimal character, backspaces and enter can be entered


        If e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Then
            'Backspace & Enter ok
            MyBase.OnKeyPress(e)

        ElseIf CStr(e.KeyChar) = mstrDecimalCharacter Then
            'Only 1 Decimal point please!
            Dim intPos As Integer
            intPos = 0
            ' Each existing decimal character blocks the key unless it lies inside the selection
            ' the keystroke will replace; InStr is one-based, so a character at position p is
            ' selected when SelectionStart < p <= SelectionStart + SelectionLength. E.g. in '1.5'
            ' with the dot selected (start 1, length 1), p = 2 passes.
            Do While InStr((intPos + 1), MyBase.Text, mstrDecimalCharacter) <> 0
                intPos = InStr((intPos + 1), MyBase.Text, mstrDecimalCharacter)
                If intPos = 0 Then Exit Do
                If Me.SelectionLength = 0 Then
                    e.Handled = True
                    Exit Sub
                ElseIf intPos <= Me.SelectionStart Or intPos > Me.SelectionStart + Me.SelectionLength Then
                    e.Handled = True
                    Exit Sub
                End If
            Loop

        ElseIf CStr(e.KeyChar) = "-" Then
            ' Minus is accepted only as the first character.
            If Me.SelectionStart <> 0 Then e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar)) Then
            e.Handled = True
        End If
        ' Back and Enter already went to the base handler above, so they are excluded here to
        ' avoid a second call.
        If Not e.Handled AndAlso e.KeyChar <> Chr(Keys.Back) AndAlso e.KeyChar <> Chr(Keys.Enter) Then MyBase.OnKeyPress(e)

    End Sub

    'This it the decimal control, we want good, sensible formatting.
    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)

        'Nice formatting on leave
        If IsNumeric(Me.Text) Then
            mbPopulating = True
            ' Example: '3.14159' with two decimals becomes '3.14'; '.5' gains a leading zero and
            ' no digit grouping is added.
            Me.Text = (FormatNumber(MyBase.Text, mintNumberOfDecimals, TriState.True, TriState.False, TriState.False))
            mbPopulating = False
        End If
        MyBase.OnLeave(e)

    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)

        If mbPopulating Then Exit Sub
        MyBase.OnTextChanged(e)

    End Sub

    'Now our decimal property value
    Public Overrides Property Text() As String
        Get
            ' Partial input such as a lone '-' is not numeric and reads as an empty string.
            If IsNumeric(MyBase.Text) Then
                Return MyBase.Text
            Else
                Return ""
            End If
        End Get
        Set(ByVal Value As String)
            If IsNumeric(Value) Then
                MyBase.Text = FormatNumber(Value, mintNumberOfDecimals, TriState.True, TriState.False, TriState.False)
            Else
                MyBase.Text = ""
            End If
        End Set

    End Property

    Public Property Value() As Decimal
        Get
            If IsNumeric(MyBase.Text) Then
                Return CDec(MyBase.Text)
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Decimal)
            ' With ClearOnZero, 0 shows as a blank box, which the getter reads back as 0.
            If mbClearOnZero And Value = 0 Then
                MyBase.Text = ""
            Else
                MyBase.Text = FormatNumber(Value, mintNumberOfDecimals, TriState.True, TriState.False, TriState.False)
            End If
        End Set

    End Property


End Class
