''' <summary>
''' The new-message indicator that frmMDIMain.ShowNewMessageIndicator places in the bottom right
''' corner: a small yellow square. A click hides it; the main window shows the same instance again
''' when more unread messages arrive.
''' </summary>
Public Class frmSystemNotify
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub lblMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.Click
        Hide()
    End Sub

End Class
