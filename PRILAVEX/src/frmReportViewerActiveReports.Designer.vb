<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewerActiveReports
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ctlViewer As PRILAVEX.ctlReportViewerActiveReports
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.ctlViewer = New PRILAVEX.ctlReportViewerActiveReports()
        Me.SuspendLayout()
        '
        'ctlViewer
        '
        Me.ctlViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ctlViewer.DefaultEmailTo = Nothing
        Me.ctlViewer.DefaultExportFileName = Nothing
        Me.ctlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlViewer.ExportEnabled = False
        Me.ctlViewer.Location = New System.Drawing.Point(0, 0)
        Me.ctlViewer.Name = "ctlViewer"
        Me.ctlViewer.ParentForm = Nothing
        Me.ctlViewer.PrintPreview = True
        Me.ctlViewer.ReportKey = Nothing
        Me.ctlViewer.ReportTitle = Nothing
        Me.ctlViewer.Size = New System.Drawing.Size(728, 438)
        Me.ctlViewer.TabIndex = 5
        '
        'frmReportViewerActiveReports
        '
        Me.ClientSize = New System.Drawing.Size(728, 438)
        Me.Controls.Add(Me.ctlViewer)
        Me.Name = "frmReportViewerActiveReports"
        Me.Text = "Report Viewer"
        Me.ResumeLayout(False)

    End Sub
End Class
