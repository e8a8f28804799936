<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlReportViewerActiveReports
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlReportViewerActiveReports))
        Me.ctlViewer = New GrapeCity.ActiveReports.Viewer.Win.Viewer()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ctlViewer
        '
        Me.ctlViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ctlViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctlViewer.Document = New GrapeCity.ActiveReports.Document.SectionDocument("ARNet Document")
        Me.ctlViewer.Location = New System.Drawing.Point(0, 0)
        Me.ctlViewer.Name = "ctlViewer"
        Me.ctlViewer.ReportViewer.BackColor = System.Drawing.SystemColors.Control
        Me.ctlViewer.ReportViewer.CurrentPage = 0
        Me.ctlViewer.ReportViewer.MultiplePageCols = 3
        Me.ctlViewer.ReportViewer.MultiplePageRows = 2
        Me.ctlViewer.ReportViewer.ViewType = GrapeCity.Viewer.Common.Model.ViewType.Normal
        Me.ctlViewer.Size = New System.Drawing.Size(827, 654)
        Me.ctlViewer.TabIndex = 6
        Me.ctlViewer.TableOfContents.Text = "Table Of Contents"
        Me.ctlViewer.TableOfContents.Width = 200
        Me.ctlViewer.TabTitleLength = 35
        Me.ctlViewer.Toolbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Save")
        Me.ImageList1.Images.SetKeyName(1, "NewMessage")
        Me.ImageList1.Images.SetKeyName(2, "DirectionFirst")
        Me.ImageList1.Images.SetKeyName(3, "DirectionLast")
        '
        'ctlReportViewerActiveReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ctlViewer)
        Me.Name = "ctlReportViewerActiveReports"
        Me.Size = New System.Drawing.Size(827, 654)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ctlViewer As GrapeCity.ActiveReports.Viewer.Win.Viewer

End Class
