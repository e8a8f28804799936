Partial Public Class ctlTFWizardControl

    ''' <summary>
    ''' The form hosting this wizard page. The setter only stores the reference and nothing here
    ''' checks for Nothing.
    ''' </summary>
    Private mfrmWizardForm As frmTFBase
    Public Property WizardForm() As frmTFBase
        Get
            WizardForm = mfrmWizardForm
        End Get
        Set(ByVal Value As frmTFBase)
            mfrmWizardForm = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
