''' <summary>
''' Wizard page that shows an error; the message can only be set, and it goes straight into the
''' label.
''' </summary>
Public Class ctlNewLoadWizard_Error
    Inherits PRILAVEX.ctlTFWizardControl

#Region "Properties"
    Public WriteOnly Property ErrorMessage() As String
        Set(ByVal Value As String)
            lblError.Text = Value
        End Set
    End Property

#End Region

End Class
