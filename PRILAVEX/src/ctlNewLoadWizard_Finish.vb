''' <summary>
''' Final wizard page that shows a message supplied by the caller and offers two links that end the
''' wizard. The message can only be set, and it goes straight into the label. Each link takes the
''' inherited WizardForm as a frmNewLoadWizard and sets its DialogResult. The classic-view link sets
''' OK and the cancel link sets Cancel, so the code that reads the dialog's result decides what
''' happens next.
''' </summary>
Public Class ctlNewLoadWizard_Finish
    Inherits PRILAVEX.ctlTFWizardControl

#Region "Properties"
    Public WriteOnly Property FinishMessage() As String
        Set(ByVal Value As String)
            lblMessage.Text = Value
        End Set
    End Property

#End Region

#Region "Event Handlers"
    Private Sub lnkClassicView_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClassicView.LinkClicked
        Dim wizForm As frmNewLoadWizard
        wizForm = WizardForm

        wizForm.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Dim wizForm As frmNewLoadWizard
        wizForm = WizardForm

        wizForm.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region

End Class
