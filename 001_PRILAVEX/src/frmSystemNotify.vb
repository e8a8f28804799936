''' <summary>
''' The yellow square the main window shows in its bottom right corner when a new message comes
''' in. The main window keeps one and shows it again; a click hides it.
''' </summary>
Public Class frmSystemNotify
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub lblMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMessage.Click
        Me.Hide()
    End Sub

End Class
