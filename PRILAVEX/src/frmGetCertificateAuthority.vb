''' <summary>
''' Sends the user to a certificate web page and reports the outcome through DialogResult: Done
''' returns OK, Cancel returns Cancel, and Continue keeps the form open.
''' </summary>
Public Class frmGetCertificateAuthority
    Inherits frmTFBase

#Region "Form"

    Public Sub New()
        InitializeComponent()
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
    End Sub

    Private Sub cmdContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdContinue.Click
        ' Opens the page through the shell's default handler without closing the dialog, so the
        ' user can return and press Done.
        System.Diagnostics.Process.Start("http://updates.fenvalix.example/GetCertificate.asp")
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Setting DialogResult closes a form shown with ShowDialog.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

#End Region

End Class
