Public Class frmSalesRepPaymentSearch
    Inherits frmTFBase

#Region " Constructors & Initialization "

    ''' <summary>
    ''' Controls must exist before TFInitializeForm runs, so InitializeComponent is called first.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '/-- Required by the Windows Form Designer --/'
        InitializeComponent()

        '/-- Initializes the form --/'
        TFInitializeForm() '/-- Placed here for base-class accessability --/'
    End Sub

    Private Sub InitializeForm()

        MyBase.TFInitializeForm()

    End Sub

#End Region

End Class
