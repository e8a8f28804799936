<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportViewerExport
    Inherits PRILAVEX.frmTFBase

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

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents grpFileType As System.Windows.Forms.GroupBox
    Friend WithEvents optFileTypePDF As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeHTM As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeRTF As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeTIF As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeXLS As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeTXT As System.Windows.Forms.RadioButton
    Friend WithEvents lnkSaveToDisk As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.grpFileType = New System.Windows.Forms.GroupBox
        Me.optFileTypeTXT = New System.Windows.Forms.RadioButton
        Me.optFileTypeXLS = New System.Windows.Forms.RadioButton
        Me.optFileTypeTIF = New System.Windows.Forms.RadioButton
        Me.optFileTypeRTF = New System.Windows.Forms.RadioButton
        Me.optFileTypeHTM = New System.Windows.Forms.RadioButton
        Me.optFileTypePDF = New System.Windows.Forms.RadioButton
        Me.lnkSaveToDisk = New System.Windows.Forms.LinkLabel
        Me.grpFileType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(192, 152)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 23)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'grpFileType
        '
        Me.grpFileType.Controls.Add(Me.optFileTypeTXT)
        Me.grpFileType.Controls.Add(Me.optFileTypeXLS)
        Me.grpFileType.Controls.Add(Me.optFileTypeTIF)
        Me.grpFileType.Controls.Add(Me.optFileTypeRTF)
        Me.grpFileType.Controls.Add(Me.optFileTypeHTM)
        Me.grpFileType.Controls.Add(Me.optFileTypePDF)
        Me.grpFileType.Location = New System.Drawing.Point(8, 8)
        Me.grpFileType.Name = "grpFileType"
        Me.grpFileType.Size = New System.Drawing.Size(224, 136)
        Me.grpFileType.TabIndex = 0
        Me.grpFileType.TabStop = False
        Me.grpFileType.Text = "File Type"
        '
        'optFileTypeTXT
        '
        Me.optFileTypeTXT.Location = New System.Drawing.Point(16, 116)
        Me.optFileTypeTXT.Name = "optFileTypeTXT"
        Me.optFileTypeTXT.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypeTXT.TabIndex = 5
        Me.optFileTypeTXT.Text = "Text Format (.txt)"
        '
        'optFileTypeXLS
        '
        Me.optFileTypeXLS.Location = New System.Drawing.Point(16, 96)
        Me.optFileTypeXLS.Name = "optFileTypeXLS"
        Me.optFileTypeXLS.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypeXLS.TabIndex = 4
        Me.optFileTypeXLS.Text = "Microsoft Excel (.xls)"
        '
        'optFileTypeTIF
        '
        Me.optFileTypeTIF.Location = New System.Drawing.Point(16, 76)
        Me.optFileTypeTIF.Name = "optFileTypeTIF"
        Me.optFileTypeTIF.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypeTIF.TabIndex = 3
        Me.optFileTypeTIF.Text = "TIFF Format (.tif)"
        '
        'optFileTypeRTF
        '
        Me.optFileTypeRTF.Location = New System.Drawing.Point(16, 56)
        Me.optFileTypeRTF.Name = "optFileTypeRTF"
        Me.optFileTypeRTF.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypeRTF.TabIndex = 2
        Me.optFileTypeRTF.Text = "Rich Text Format (.rtf)"
        '
        'optFileTypeHTM
        '
        Me.optFileTypeHTM.Location = New System.Drawing.Point(16, 16)
        Me.optFileTypeHTM.Name = "optFileTypeHTM"
        Me.optFileTypeHTM.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypeHTM.TabIndex = 0
        Me.optFileTypeHTM.Text = "HTML Format (.htm)"
        '
        'optFileTypePDF
        '
        Me.optFileTypePDF.Checked = True
        Me.optFileTypePDF.Location = New System.Drawing.Point(16, 36)
        Me.optFileTypePDF.Name = "optFileTypePDF"
        Me.optFileTypePDF.Size = New System.Drawing.Size(192, 18)
        Me.optFileTypePDF.TabIndex = 1
        Me.optFileTypePDF.TabStop = True
        Me.optFileTypePDF.Text = "Portable Document Format (.pdf)"
        '
        'lnkSaveToDisk
        '
        Me.lnkSaveToDisk.Location = New System.Drawing.Point(112, 152)
        Me.lnkSaveToDisk.Name = "lnkSaveToDisk"
        Me.lnkSaveToDisk.Size = New System.Drawing.Size(72, 16)
        Me.lnkSaveToDisk.TabIndex = 1
        Me.lnkSaveToDisk.TabStop = True
        Me.lnkSaveToDisk.Text = "Save To Disk"
        '
        'frmReportViewerExport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 176)
        Me.Controls.Add(Me.lnkSaveToDisk)
        Me.Controls.Add(Me.grpFileType)
        Me.Controls.Add(Me.lnkCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportViewerExport"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Export Report"
        Me.grpFileType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
