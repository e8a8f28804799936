Public Class frmEquipmentEventInfo 
    Inherits PRILAVEX.frmTFBase

#Region "Form Specific Code"

#Region "Form Constants"

#End Region

#Region "Form Property Variables"

#End Region

#Region "Form Property Procedures"

#End Region

#Region "Form Procedures"

#End Region

#Region "Form Events"


#End Region

#Region "Form-Tab Handling"

#End Region

#End Region

#Region "Windows Form code"
#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

    ''' <summary>
    ''' Runs after InitializeComponent so the base form's setup sees the controls the designer has
    ''' created.
    ''' </summary>
    Private Sub InitializeForm()
        '   Ancestor Form Init
        TFInitializeForm()
    End Sub
#End Region

End Class
