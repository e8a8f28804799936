' A user control for entering a time of day in separate hour and minute boxes, plus a link that
' opens a menu of half-hour presets. The time is kept as a string in mstrValue. Every change in
' either box rebuilds that string and raises TFValueChanged. The Value getter returns hour and
' minute joined by a colon, and the setter fills both boxes. KeyPress handlers block keys that
' would produce an out-of-range hour or minute. OnLeave writes mstrValue back through Value, so
' the boxes show the stored time. Option Strict Off allows the Object concatenation used in the
' KeyPress handlers.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class ctlTFTime

    Public Event TFValueChanged As System.EventHandler

    Private mbReadOnly As Boolean
    Private mstrValue As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Call InitializeControl()

    End Sub

    Private Sub InitializeControl()
        'In order to cope with the exception to the rule of 30 minutes separation, make sure the last clock time is the day's last time
        'when the call to AddMinutes(30) will overshoot midnights
        Try
            'Set the Clock Context MenuItems
            lnkClock.ContextMenu = New ContextMenu
            Dim strTime As String
            Dim dteTimePassing As Date
            Dim dteStart As Date = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            Dim booIsAllowed As Boolean
            dteTimePassing = dteStart
            ' The loop starts at today's midnight and steps by 30 minutes. It stops once the step
            ' from 23:30 crosses into the next day.
            Do While dteStart.Day = dteTimePassing.Day
                booIsAllowed = True
                ' Hours below 6 and above 18 are skipped. That leaves 06:00 through 18:30, which
                ' is 13 hours times 2, or 26 menu items.
                If dteTimePassing.Hour < 6 Then
                    booIsAllowed = False
                ElseIf dteTimePassing.Hour > 18 Then
                    booIsAllowed = False
                End If

                If booIsAllowed = True Then
                    ' The menu text uses the short time format of the current culture.
                    ' SetClockTime later hands that text to the Value setter, which parses it with
                    ' IsDate.
                    strTime = dteTimePassing.ToShortTimeString
                    lnkClock.ContextMenu.MenuItems.Add(strTime, New EventHandler(AddressOf Me.SetClockTime))
                End If
                dteTimePassing = dteTimePassing.AddMinutes(30)
            Loop
        Catch excep As System.Exception
            ShowErrorMsg(excep, False)
        End Try
    End Sub

    Public Property [ReadOnly]() As Boolean
        Get
            [ReadOnly] = mbReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mbReadOnly = Value
            ' ReadOnly keeps both boxes enabled but not editable and disables only the clock link.
            ' Enabled is the separate switch for the boxes themselves.
            txtHour.ReadOnly = mbReadOnly
            txtMinute.ReadOnly = mbReadOnly
            lnkClock.Enabled = Not mbReadOnly
        End Set
    End Property

    Public Property Value() As String
        Get
            Dim dteTime As Date
            Dim strHour As String
            Dim strMinute As String
            ' Text that is not a date gives "". Otherwise the hour and minute are read with
            ' DatePart, passed through PadString with width 2 and fill "0", and joined with a
            ' colon.
            If Not IsDate(mstrValue) Then
                Value = ""
            Else
                dteTime = CDate(mstrValue)
                strHour = PadString(DatePart(DateInterval.Hour, dteTime).ToString, 2, "0", False)
                strMinute = PadString(DatePart(DateInterval.Minute, dteTime).ToString, 2, "0", False)
                Value = strHour & ":" & strMinute
            End If
        End Get
        Set(ByVal Value As String)
            Dim dteTime As Date
            ' Setting the box texts fires TextBox_TextChanged, which rebuilds mstrValue from the
            ' boxes and raises TFValueChanged. So the stored value ends up taken from the boxes,
            ' not from the raw string.
            If Not IsDate(Value) Then
                mstrValue = ""
                txtHour.Text = ""
                txtMinute.Text = ""
            Else
                mstrValue = Value
                dteTime = CDate(mstrValue)
                txtHour.Text = PadString(DatePart(DateInterval.Hour, dteTime).ToString, 2, "0", False)
                txtMinute.Text = PadString(DatePart(DateInterval.Minute, dteTime).ToString, 2, "0", False)
            End If
        End Set
    End Property

    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinute.TextChanged, txtHour.TextChanged
        Dim strNewTime As String
        Dim strHour As String
        Dim strMinute As String

        ' A filled hour with an empty minute is read as whole hours, so "9" and "" becomes "9:00".
        ' An empty hour with a filled minute uses hour "0". With both boxes empty the result ":"
        ' fails IsDate and clears the value.
        If txtHour.Text.Trim <> "" And txtMinute.Text.Trim = "" Then
            strMinute = "00"
            strHour = txtHour.Text.Trim
        ElseIf txtHour.Text.Trim = "" And txtMinute.Text.Trim <> "" Then
            strHour = "0"
            strMinute = txtMinute.Text.Trim
        Else
            strHour = txtHour.Text.Trim
            strMinute = txtMinute.Text.Trim
        End If
        strMinute = PadString(strMinute, 2, "0", False)

        strNewTime = strHour & ":" & strMinute
        If IsDate(strNewTime) Then
            mstrValue = strNewTime
        Else
            mstrValue = ""
        End If
        ' Raised on every text change, even when the value was just cleared.
        RaiseEvent TFValueChanged(Me, New System.EventArgs)
    End Sub

    Private Sub cboAMPM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent TFValueChanged(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Builds the text as it would read once the key replaces the selection, and rejects the key
    ''' unless that text is a number from 0 to 23. Backspace always passes.
    ''' </summary>
    Private Sub txtHour_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHour.KeyPress
        Dim varNewValue As Object
        If Asc(e.KeyChar) <> 8 Then
            With txtHour
                ' When the caret is at the start, varNewValue stays Nothing, and & treats it as an
                ' empty string. Example: with text "2" and the caret after it, key "5" yields
                ' "25", which is above 23 and is rejected.
                If .SelectionStart > 0 Then varNewValue = Strings.Left(.Text, .SelectionStart)
                varNewValue = varNewValue & e.KeyChar
                varNewValue = varNewValue & Mid(.Text, .SelectionStart + 1 + .SelectionLength)
            End With
            If Not IsNumeric(varNewValue) Then
                e.Handled = True
                Exit Sub
            Else
                If CInt(varNewValue) < 0 Or CInt(varNewValue) > 23 Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the hour check but with an upper limit of 59, and backspace (code 8) always
    ''' passes. Example: "5" then key "9" gives "59" and is allowed, while a further "7" gives "597"
    ''' and is blocked.
    ''' </summary>
    Private Sub txtMinute_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinute.KeyPress
        Dim varNewValue As Object
        If Asc(e.KeyChar) <> 8 Then
            With txtMinute
                If .SelectionStart > 0 Then varNewValue = Strings.Left(.Text, .SelectionStart)
                varNewValue = varNewValue & e.KeyChar
                varNewValue = varNewValue & Mid(.Text, .SelectionStart + 1 + .SelectionLength)
            End With
            If Not IsNumeric(varNewValue) Then
                e.Handled = True
                Exit Sub
            Else
                If CInt(varNewValue) > 59 Then e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtMinute_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinute.Leave
        ' Pads a single minute digit, so "5" becomes "05". The change fires TextBox_TextChanged
        ' again.
        If Len(Trim(txtMinute.Text)) = 1 Then
            txtMinute.Text = "0" & Trim(txtMinute.Text)
        End If
    End Sub

    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim txt As System.Windows.Forms.TextBox
        txt = CType(sender, System.Windows.Forms.TextBox)
        txt.SelectionStart = 0
        txt.SelectionLength = Len(txt.Text)
    End Sub

    Public Overloads Property Enabled() As Boolean
        Get
            ' Reports only the hour box's state, since the setter changes all three controls
            ' together.
            Enabled = txtHour.Enabled
        End Get
        Set(ByVal Value As Boolean)
            txtHour.Enabled = Value
            txtMinute.Enabled = Value
            lnkClock.Enabled = Value
        End Set
    End Property

    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        ' Runs before the base OnLeave, so the boxes are already normalized when Leave handlers
        ' run. An invalid stored value clears both boxes.
        Value = mstrValue
        MyBase.OnLeave(e)
    End Sub

    Private Sub lnkClock_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClock.LinkClicked
        'Make the ContextMenu display in the Center of the Link which was Clicked
        Try
            ' Opens the preset menu at the centre of the link, with each half rounded by CInt.
            lnkClock.ContextMenu.Show(lnkClock, New System.Drawing.Point(CInt(lnkClock.Width / 2), CInt(lnkClock.Height / 2)))
        Catch excep As System.Exception
            ShowErrorMsg(excep, False)
        End Try
    End Sub

    Private Sub SetClockTime(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The clicked item's text goes into the Value setter, which fills the boxes and raises
            ' TFValueChanged through TextBox_TextChanged.
            Value = CType(sender, MenuItem).Text
        Catch excep As System.Exception
            ShowErrorMsg(excep, False)
        End Try
    End Sub

End Class
