Namespace DataGridTextBoxCombo
Public Class NoKeyUpCombo : Inherits System.Windows.Forms.ComboBox

    ' an integer value representing the WM_KEYUP message
    Private WM_KEYUP As Integer = 257

    ' Overrides WndProc to intercept the WM_KEYUP message 
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Key releases are swallowed so the combo never handles them; every other message passes
        ' through.
        If m.Msg <> WM_KEYUP Then
            MyBase.WndProc(m)
        End If
    End Sub

End Class
End Namespace
