Public Class frmQuickRoute
    Inherits frmTFBase

#Region "Class Constructor"

    Public Sub New()
        Call MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

#Region "Screen Display"

    ''' <summary>
    ''' This runs after InitializeComponent so the shared base setup sees the built form.
    ''' </summary>
    Private Sub InitializeForm()
        Call TFInitializeForm()
    End Sub

#End Region
End Class
