''' <summary>
''' Changes the logged-in user's password (File.ChangePassword, and the forced change at login).
''' The new password is typed twice; it is saved only when both entries match, and the dialog then
''' closes with DialogResult.OK, which is what InitializeApplication waits for.
''' </summary>
Public Class frmPasswd
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        MyBase.TFInitializeForm()
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' The file keeps the project's binary comparison, so the match is case-sensitive.
            If txtNewPassword.Text <> txtConfirmPassword.Text Then
                MsgBox("The two passwords do not match.", MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                txtConfirmPassword.Focus()
                Exit Sub
            End If

            DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).SaveSubscriberLoginPassword(pRequestSettings, pobjUser.SubscriberLoginID, txtNewPassword.Text)

            Modified = False
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Nothing here is kept when the dialog closes, so there is nothing to ask about.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

End Class
