' Provides a date entry control that pairs an overwrite-style masked text box (txtDate) with a
' date picker (datDate) and keeps the two in step. The text box holds either a parseable date or a
' fixed-width mask of spaces and culture separators built from the current culture's short date
' pattern. KeyDown and KeyPress move a one-character selection across that mask and overwrite
' digits in place. mbPopulating is raised around every programmatic write so the TextChanged and
' picker ValueChanged handlers do not echo into each other. On entry the text is saved in
' txtDate.Tag, and TFValueChanged is raised when the content moves away from that baseline.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class ctlTFDate
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Raised when the user's entry becomes a new valid date, is cleared back to the mask, or is
    ''' typed over; writes made under mbPopulating do not raise it.
    ''' </summary>
    Public Event TFValueChanged As EventHandler
    ''' <summary>
    ''' True while the control itself writes to txtDate or datDate; both change handlers return
    ''' early so the two controls do not keep updating each other.
    ''' </summary>
    Private mbPopulating As Boolean
    Private mbReadOnly As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The picker starts on today's date so it has a position before any value is assigned.
        datDate.Value = Today
        mbPopulating = False

    End Sub

    ''' <summary>
    ''' Read-only leaves the text box selectable but disables the picker; KeyDown and KeyPress also
    ''' check mbReadOnly and stop before touching the text.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return mbReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mbReadOnly = Value
            txtDate.ReadOnly = mbReadOnly
            datDate.Enabled = Not (mbReadOnly)
        End Set
    End Property

    Public Property DateFormat() As String
        Get

            ' Displayed format is the slash template with the culture's real separator
            ' substituted, and every Format$ call in the control uses it; e.g. template dd/MM/yyyy
            ' with separator '.' gives dd.MM.yyyy.
            DateFormat = Replace(TemplateDateFormat, "/", System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator)

        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    ''' <summary>
    ''' Normalises the culture's short date pattern to fixed widths with '/' separators: the
    ''' separator is swapped for '/', the pattern split, and single d, single M and two-digit yy
    ''' widened; e.g. M/d/yyyy becomes MM/dd/yyyy. Indices 0 to 2 are read, so the pattern must
    ''' split into at least three parts. Because of Option Compare Text, the Case matches ignore
    ''' letter case.
    ''' </summary>
    Private ReadOnly Property TemplateDateFormat() As String
        Get
            Dim strSeparator As String
            Dim lngLoop As Integer
            Dim lvDates() As String

            lvDates = Split(Replace(System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern, System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator, "/"), "/")
            For lngLoop = 0 To 2
                Select Case lvDates(lngLoop)
                    Case "d"
                        lvDates(lngLoop) = "dd"
                    Case "M"
                        lvDates(lngLoop) = "MM"
                    Case "yy"
                        lvDates(lngLoop) = "yyyy"
                End Select
            Next
            TemplateDateFormat = lvDates(0) & "/" & lvDates(1) & "/" & lvDates(2)
        End Get
    End Property


    ''' <summary>
    ''' Blank template matching what FormatTFDate builds from no digits, e.g. '  /  /    ' with '/'
    ''' as separator. Any template order other than the three known ones yields an empty string,
    ''' which makes KeyDown and KeyPress leave the text box to its default editing.
    ''' </summary>
    Private ReadOnly Property DateMask() As String
        Get
            Dim strDateFormat As String
            strDateFormat = TemplateDateFormat
            Select Case strDateFormat
                Case "dd/MM/yyyy"
                    DateMask = Space(2) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(2) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(4)
                Case "MM/dd/yyyy"
                    DateMask = Space(2) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(2) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(4)
                Case "yyyy/MM/dd"
                    DateMask = Space(4) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(2) & System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator & Space(2)
                Case Else
                    DateMask = ""
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Shadows the base property so that enabling or disabling reaches both child controls; the
    ''' getter reports only the text box.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Enabled = txtDate.Enabled
        End Get
        Set(ByVal Value As Boolean)
            datDate.Enabled = Value
            txtDate.Enabled = Value
        End Set
    End Property

    'Changed to leave blank on invalid
    Public Property Value() As Object
        Get
            Dim strDate As String
            ' Reads the text box rather than the picker, because the picker always holds some date
            ' even when the text is blank or a partial mask; anything that does not parse is
            ' returned as DateTime.MinValue.
            If IsDate(txtDate.Text) Then
                Value = CDate(txtDate.Text)
            Else
                Value = DateTime.MinValue
            End If
        End Get
        Set(ByVal Value As Object)

            ' Non-dates, and a date equal to Nothing (the default Date), clear the text and park
            ' the picker on today; a real date sets the picker first and formats the text from it,
            ' so the text shows the picker's value.
            If Not (IsDate(Value)) Then
                mbPopulating = True
                datDate.Value = Today
                txtDate.Text = ""
                mbPopulating = False
            Else
                If Value = Nothing Then
                    mbPopulating = True
                    datDate.Value = Today
                    txtDate.Text = ""
                    mbPopulating = False
                Else
                    ' mbPopulating stays raised across both writes so neither change handler fires
                    ' TFValueChanged; Finally lowers it even if the conversion throws.
                    mbPopulating = True
                    Try
                        datDate.Value = CDate(Value)
                        txtDate.Text = Format$(datDate.Value, DateFormat)
                    Finally
                        mbPopulating = False
                    End Try
                End If
            End If

        End Set
    End Property

    Public Property IntValue() As Object
        Get
            ' Same reading rule as Value, but passed through ConvertDateToInteger, and 0 when the
            ' text is not a date.
            If IsDate(txtDate.Text) Then
                IntValue = ConvertDateToInteger(CDate(txtDate.Text))
            Else
                IntValue = 0
            End If
        End Get
        Set(ByVal Value As Object)

            Dim datNewDate As Date
            mbPopulating = True

            ' DBNull and non-numeric input clear the control; numeric input goes through CInt,
            ' which rounds fractional values, before ConvertIntegerToDate.
            If IsDBNull(Value) Then
                datDate.Value = Today
                txtDate.Text = ""
            ElseIf Not IsNumeric(Value) Then
                datDate.Value = Today
                txtDate.Text = ""
            Else
                datNewDate = ConvertIntegerToDate(CInt(Value))

                ' A result equal to Nothing, the default Date, also clears the control; otherwise
                ' the picker is set and the text formatted from it.
                Select Case datNewDate
                    Case Nothing
                        datDate.Value = Today
                        txtDate.Text = ""
                    Case Else
                        datDate.Value = datNewDate
                        txtDate.Text = Format$(datDate.Value, DateFormat)
                End Select
            End If

            mbPopulating = False

        End Set
    End Property

    ''' <summary>
    ''' Puts the text box into canonical shape: a parseable date is reformatted with DateFormat;
    ''' otherwise the digits typed so far are laid into the mask field by field, padded with spaces
    ''' by PadString. E.g. with dd/MM/yyyy and '/', digits 0312 give day 03, month 12 and a year of
    ''' four spaces. With no digits, bShowMaskOnBlank chooses between the blank mask and an empty
    ''' box. Other template orders leave non-date text untouched.
    ''' </summary>
    Public Sub FormatTFDate(ByVal bShowMaskOnBlank As Boolean)
        Dim strNumbers As String
        Dim strDateSeparator As String
        Dim bOldPopulating As Boolean
        Try

            strDateSeparator = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator
            ' The previous flag is restored in Finally rather than cleared, because KeyDown calls
            ' this while it holds mbPopulating and expects it to stay set.
            bOldPopulating = mbPopulating
            mbPopulating = True

            If IsDate(txtDate.Text) Then
                txtDate.Text = Format$(CDate(txtDate.Text), DateFormat)
            Else

                'Now get numbers only
                strNumbers = NumbersOnly(txtDate.Text)
                If strNumbers = "" And Not bShowMaskOnBlank Then
                    txtDate.Text = ""
                Else
                    Select Case TemplateDateFormat
                        Case "MM/dd/yyyy", "dd/MM/yyyy"
                            txtDate.Text = PadString(Strings.Left(strNumbers, 2), 2, " ", False) & strDateSeparator & PadString(Mid$(strNumbers, 3, 2), 2, " ", False) & strDateSeparator & PadString(Mid$(strNumbers, 5, 4), 4, " ", False)
                        Case "yyyy/MM/dd"
                            txtDate.Text = PadString(Strings.Left(strNumbers, 4), 4, " ", False) & strDateSeparator & PadString(Mid$(strNumbers, 5, 2), 2, " ", False) & strDateSeparator & PadString(Mid$(strNumbers, 7, 2), 2, " ", False)
                    End Select
                End If

            End If

        Catch excError As Exception
            Throw excError

        Finally
            mbPopulating = bOldPopulating
        End Try
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        Try

            If mbPopulating Then Exit Sub

            ' Text that parses is pushed into the picker under mbPopulating so
            ' datDate_ValueChanged does not rewrite the text; TFValueChanged is raised only if the
            ' text differs from what was saved on entry.
            If IsDate(txtDate.Text) Then
                mbPopulating = True
                datDate.Value = CDate(txtDate.Text)
                mbPopulating = False

                If txtDate.Text <> txtDate.Tag Then
                    RaiseEvent TFValueChanged(Me, New System.EventArgs)
                End If
            ElseIf txtDate.Tag <> "" And txtDate.Text = DateMask Then
                RaiseEvent TFValueChanged(Me, New System.EventArgs)
            End If
        Catch excError As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Tag becomes the baseline for change detection before the mask is shown. Selecting everything
    ''' lets a Delete in KeyDown clear the whole field.
    ''' </summary>
    Private Sub txtDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Enter, Me.Enter
        txtDate.Tag = txtDate.Text
        FormatTFDate(True)
        txtDate.SelectionStart = 0
        txtDate.SelectionLength = Len(txtDate.Text)
    End Sub

    ''' <summary>
    ''' Finalises the entry: FormatTFDate(False) turns an untouched mask into an empty box, then
    ''' remaining text that is not a date is either completed or rolled back to Tag. These writes
    ''' happen under mbPopulating, so none of them raise TFValueChanged or move the picker.
    ''' </summary>
    Private Sub txtDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Leave, Me.Leave
        Try
            Dim strDateSeparator As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator

            FormatTFDate(False)

            mbPopulating = True
            If Trim(txtDate.Text) <> "" Then

                If Not IsDate(txtDate.Text) Then
                    Select Case TemplateDateFormat
                        Case "MM/dd/yyyy", "dd/MM/yyyy"
                            ' For day-month and month-day orders, text that ends in a separator
                            ' once the blank year is trimmed, such as '03/12/', is completed with
                            ' the current year; otherwise the text from entry is restored.
                            If Strings.Right(Trim(txtDate.Text), 1) = strDateSeparator Then
                                If IsDate(Trim(txtDate.Text) & Year(Today)) Then
                                    txtDate.Text = Format$(CDate(Trim(txtDate.Text) & Year(Today)), DateFormat)
                                Else
                                    txtDate.Text = txtDate.Tag
                                End If
                            Else
                                txtDate.Text = txtDate.Tag
                            End If
                        ' Year-first and other orders have no completion rule, so any non-date
                        ' text reverts to Tag.
                        Case Else
                            txtDate.Text = txtDate.Tag
                    End Select
                End If

            End If
        Catch excError As Exception
            Throw excError

        Finally
            mbPopulating = False
        End Try
    End Sub

    ''' <summary>
    ''' A click selects the whole text instead of leaving a caret inside the mask; typing then
    ''' starts at the first character.
    ''' </summary>
    Private Sub txtDate_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDate.MouseUp
        txtDate.SelectionStart = 0
        txtDate.SelectionLength = Len(txtDate.Text)
    End Sub

    ''' <summary>
    ''' Replaces the text box's navigation with a one-character overwrite cursor over the
    ''' fixed-width mask; positions are zero-based while Mid$ is one-based, hence the +1 in each
    ''' lookup.
    ''' </summary>
    Private Sub txtDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDate.KeyDown
        Try
            Dim intCurrentPosition As Integer
            Dim strDateSeparator As String

            strDateSeparator = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator

            If mbReadOnly Then Exit Sub

            If DateMask = "" Then Exit Sub

            mbPopulating = True

            If e.KeyCode = System.Windows.Forms.Keys.Right Then

                e.Handled = True

                intCurrentPosition = txtDate.SelectionStart
                ' 9 is the last index of the ten-character mask built with a one-character
                ' separator. Moving right steps past separators, e.g. from index 1 in 'dd/MM/yyyy'
                ' to index 3.
                If intCurrentPosition < 9 Then
                    intCurrentPosition = intCurrentPosition + 1
                    Do While Mid$(txtDate.Text, intCurrentPosition + 1, 1) = strDateSeparator
                        intCurrentPosition = intCurrentPosition + 1
                    Loop
                    txtDate.SelectionStart = intCurrentPosition
                    txtDate.SelectionLength = 1
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Left Then

                e.Handled = True

                intCurrentPosition = txtDate.SelectionStart
                If intCurrentPosition > 0 Then
                    intCurrentPosition = intCurrentPosition - 1
                    ' Moving left likewise skips separators, landing on the last digit of the
                    ' previous field.
                    Do While Mid$(txtDate.Text, intCurrentPosition + 1, 1) = strDateSeparator
                        intCurrentPosition = intCurrentPosition - 1
                    Loop
                    txtDate.SelectionStart = intCurrentPosition
                    txtDate.SelectionLength = 1
                End If

            ElseIf e.KeyCode = System.Windows.Forms.Keys.End Then

                e.Handled = True
                ' End and Home select the last and first character rather than placing a bare
                ' caret.
                txtDate.SelectionStart = Len(txtDate.Text) - 1
                txtDate.SelectionLength = 1

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Home Then

                e.Handled = True
                txtDate.SelectionStart = 0
                txtDate.SelectionLength = 1

            ElseIf e.KeyCode = System.Windows.Forms.Keys.Delete Then

                e.Handled = True
                ' Delete acts only when the whole text is selected, as after entry or a click: the
                ' box is reset to the blank mask and, since mbPopulating silences TextChanged,
                ' TFValueChanged is raised here when the entry text was a real value.
                If txtDate.SelectionLength = Len(txtDate.Text) Then
                    txtDate.Text = ""
                    FormatTFDate(True)
                    If txtDate.Tag <> "" And txtDate.Tag <> DateMask Then RaiseEvent TFValueChanged(Me, New System.EventArgs)
                End If

            Else
                ' Backspace and every other key get no default editing here; typed characters go
                ' through txtDate_KeyPress, which discards non-digits.
                e.Handled = True
            End If

        Catch excError As Exception
            Throw excError

        Finally

            mbPopulating = False

        End Try
    End Sub


    ''' <summary>
    ''' Overwrites the character under the cursor with a typed digit instead of inserting it, so the
    ''' mask length stays fixed.
    ''' </summary>
    Private Sub txtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate.KeyPress
        Try
            Dim intCurrentPosition As Integer
            Dim strPressedChar As String
            Dim strOldValue As String
            Dim strDateSeparator As String

            strDateSeparator = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator

            If mbReadOnly Then Exit Sub

            If DateMask = "" Then Exit Sub

            With txtDate

                strOldValue = .Text
                intCurrentPosition = .SelectionStart
                .SelectionLength = 1
                ' If the cursor sits on a separator, the digit goes into the next position
                ' instead.
                If Mid$(.Text, intCurrentPosition + 1, 1) = strDateSeparator Then
                    intCurrentPosition = intCurrentPosition + 1
                    .SelectionStart = intCurrentPosition
                    .SelectionLength = 1
                End If

                strPressedChar = e.KeyChar
                ' Handled is set before the digit check so the text box never inserts a character
                ' itself; non-digits are simply dropped.
                e.Handled = True

                If Not IsNumeric(strPressedChar) Then Exit Sub

                ' Example: mask '  /  /    ' with the cursor at 0 and key 5 gives '5 /  /    '.
                .Text = Strings.Left(.Text, intCurrentPosition) & strPressedChar & Mid$(.Text, intCurrentPosition + 2)
                ' This write runs TextChanged normally, which already raises TFValueChanged for a
                ' complete date that differs from Tag; every other change raises it here, so each
                ' changing keystroke reports once.
                If .Text <> strOldValue AndAlso Not (IsDate(.Text) AndAlso .Text <> .Tag) Then
                    RaiseEvent TFValueChanged(Me, New System.EventArgs)
                End If

                ' At the last index the cursor stays put; elsewhere it advances and skips
                ' separators as the Right arrow does.
                If intCurrentPosition = 9 Then
                    .SelectionStart = 9
                    .SelectionLength = 1
                Else
                    intCurrentPosition = intCurrentPosition + 1
                    Do While Mid$(.Text, intCurrentPosition + 1, 1) = strDateSeparator
                        intCurrentPosition = intCurrentPosition + 1
                    Loop
                    .SelectionStart = intCurrentPosition
                    .SelectionLength = 1
                End If
            End With
        Catch excError As Exception
            Throw excError
        End Try
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        'Force focus onto the text box or we get nowhere with trapping keypresses.
        txtDate.Focus()
    End Sub

    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return txtDate.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            txtDate.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' A date chosen in the picker is written as text without mbPopulating, so TextChanged then
    ''' raises TFValueChanged; its write back to the picker is guarded and does not loop.
    ''' </summary>
    Private Sub datDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles datDate.ValueChanged
        If mbPopulating Then Exit Sub
        txtDate.Text = Format$(datDate.Value, DateFormat)
    End Sub

    Private Sub datDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles datDate.CloseUp
        If mbPopulating Then Exit Sub

        ' Closing the picker on its current value raises no ValueChanged, so a blank or partial
        ' text is filled here from the picker, e.g. choosing today after the control was cleared
        ' to today.
        If Not IsDate(txtDate.Text) Then
            txtDate.Text = Format$(Me.datDate.Value, DateFormat)
        End If
    End Sub
End Class
