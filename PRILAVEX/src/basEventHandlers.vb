Option Compare Text

Module basEventHandlers
    ''' <summary>
    ''' Selecting all text on entry lets typing replace the whole value.
    ''' </summary>
    Public Sub StandardTextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
        With DirectCast(sender, TextBox)
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Sub

    ''' <summary>
    ''' Accepts only digits, control keys and a decimal point. A point is allowed only when the text
    ''' has none, or when every existing point lies inside the selection about to be replaced.
    ''' </summary>
    Public Sub Decimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim strSeparators As String = "."
        Dim x As Integer

        Try

            If Asc(e.KeyChar) = Keys.Back Then
                Exit Sub
            ElseIf e.KeyChar = strSeparators Then
                x = 0
                ' InStr is 1-based and SelectionStart 0-based, so a point at x is selected when
                ' SelectionStart < x <= SelectionStart + SelectionLength. Example: with 1.5 fully
                ' selected, x = 2 lies inside 0..3, so the key is accepted.
                Do While InStr(x + 1, DirectCast(sender, Windows.Forms.TextBox).Text, strSeparators, CompareMethod.Text) <> 0
                    x = InStr(x + 1, DirectCast(sender, Windows.Forms.TextBox).Text, strSeparators, CompareMethod.Text)
                    If x = 0 Then
                        Exit Do
                    End If
                    If DirectCast(sender, Windows.Forms.TextBox).SelectionLength = 0 Then
                        e.Handled = True
                        Exit Do
                    End If
                    If x <= DirectCast(sender, Windows.Forms.TextBox).SelectionStart Or x > DirectCast(sender, Windows.Forms.TextBox).SelectionStart + DirectCast(sender, Windows.Forms.TextBox).SelectionLength Then
                        e.Handled = True
                        Exit Do
                    End If
                Loop
            ElseIf IsNumeric(e.KeyChar) = False AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If

        Catch ex As Exception
            Call ShowErrorMsg(ex)
        End Try

    End Sub

End Module
