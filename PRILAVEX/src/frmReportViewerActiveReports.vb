''' <summary>
''' Form that runs the base form setup and then gives itself to the ctlViewer control as its
''' ParentForm.
''' </summary>
Public Class frmReportViewerActiveReports
    Inherits frmTFBase

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        Me.InitializeForm()
    End Sub

    Private Sub InitializeForm()
        ' default properties
        TFInitializeForm()
        Me.ctlViewer.ParentForm = Me
    End Sub
End Class
