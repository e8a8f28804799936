<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportData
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

    Friend WithEvents fraFileType As System.Windows.Forms.GroupBox
    Friend WithEvents optFileTypeTXT As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeXML As System.Windows.Forms.RadioButton
    Friend WithEvents optFileNameRandom As System.Windows.Forms.RadioButton
    Friend WithEvents optFileNameSpecify As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeCSV As System.Windows.Forms.RadioButton
    Friend WithEvents txtFileName As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraFileName As System.Windows.Forms.GroupBox
    Friend WithEvents fraFileOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkFileOptionsColumnHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents lnkPreview As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents dlgSaveFolder As System.Windows.Forms.FolderBrowserDialog
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraFileType = New System.Windows.Forms.GroupBox()
        Me.optFileTypeCSV = New System.Windows.Forms.RadioButton()
        Me.optFileTypeXML = New System.Windows.Forms.RadioButton()
        Me.optFileTypeTXT = New System.Windows.Forms.RadioButton()
        Me.fraFileName = New System.Windows.Forms.GroupBox()
        Me.optFileNameSpecify = New System.Windows.Forms.RadioButton()
        Me.optFileNameRandom = New System.Windows.Forms.RadioButton()
        Me.txtFileName = New PRILAVEX.ctlTFTextBox()
        Me.fraFileOptions = New System.Windows.Forms.GroupBox()
        Me.chkFileOptionsColumnHeaders = New System.Windows.Forms.CheckBox()
        Me.lnkPreview = New System.Windows.Forms.LinkLabel()
        Me.lnkEmail = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkSave = New System.Windows.Forms.LinkLabel()
        Me.dlgSaveFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.fraFileType.SuspendLayout()
        Me.fraFileName.SuspendLayout()
        Me.fraFileOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraFileType
        '
        Me.fraFileType.Controls.Add(Me.optFileTypeCSV)
        Me.fraFileType.Controls.Add(Me.optFileTypeXML)
        Me.fraFileType.Controls.Add(Me.optFileTypeTXT)
        Me.fraFileType.Location = New System.Drawing.Point(8, 0)
        Me.fraFileType.Name = "fraFileType"
        Me.fraFileType.Size = New System.Drawing.Size(224, 104)
        Me.fraFileType.TabIndex = 0
        Me.fraFileType.TabStop = False
        Me.fraFileType.Text = "File Type"
        '
        'optFileTypeCSV
        '
        Me.optFileTypeCSV.Location = New System.Drawing.Point(8, 46)
        Me.optFileTypeCSV.Name = "optFileTypeCSV"
        Me.optFileTypeCSV.Size = New System.Drawing.Size(184, 16)
        Me.optFileTypeCSV.TabIndex = 2
        Me.optFileTypeCSV.Text = "Comma Separated Values (.csv)"
        '
        'optFileTypeXML
        '
        Me.optFileTypeXML.Location = New System.Drawing.Point(8, 72)
        Me.optFileTypeXML.Name = "optFileTypeXML"
        Me.optFileTypeXML.Size = New System.Drawing.Size(208, 17)
        Me.optFileTypeXML.TabIndex = 3
        Me.optFileTypeXML.Text = "Extensible Markup Language (.xml)"
        '
        'optFileTypeTXT
        '
        Me.optFileTypeTXT.Location = New System.Drawing.Point(8, 20)
        Me.optFileTypeTXT.Name = "optFileTypeTXT"
        Me.optFileTypeTXT.Size = New System.Drawing.Size(200, 16)
        Me.optFileTypeTXT.TabIndex = 1
        Me.optFileTypeTXT.Text = "Tab Delimited Text (.txt)"
        '
        'fraFileName
        '
        Me.fraFileName.Controls.Add(Me.optFileNameSpecify)
        Me.fraFileName.Controls.Add(Me.optFileNameRandom)
        Me.fraFileName.Controls.Add(Me.txtFileName)
        Me.fraFileName.Location = New System.Drawing.Point(8, 160)
        Me.fraFileName.Name = "fraFileName"
        Me.fraFileName.Size = New System.Drawing.Size(224, 89)
        Me.fraFileName.TabIndex = 2
        Me.fraFileName.TabStop = False
        Me.fraFileName.Text = "File Name"
        '
        'optFileNameSpecify
        '
        Me.optFileNameSpecify.Location = New System.Drawing.Point(8, 44)
        Me.optFileNameSpecify.Name = "optFileNameSpecify"
        Me.optFileNameSpecify.Size = New System.Drawing.Size(128, 17)
        Me.optFileNameSpecify.TabIndex = 8
        Me.optFileNameSpecify.Text = "Specify a file name:"
        '
        'optFileNameRandom
        '
        Me.optFileNameRandom.Location = New System.Drawing.Point(8, 20)
        Me.optFileNameRandom.Name = "optFileNameRandom"
        Me.optFileNameRandom.Size = New System.Drawing.Size(208, 17)
        Me.optFileNameRandom.TabIndex = 7
        Me.optFileNameRandom.Text = "Let the system make up a file name"
        '
        'txtFileName
        '
        Me.txtFileName.AlwaysReadOnly = False
        Me.txtFileName.Location = New System.Drawing.Point(24, 62)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(192, 19)
        Me.txtFileName.TabIndex = 9
        '
        'fraFileOptions
        '
        Me.fraFileOptions.Controls.Add(Me.chkFileOptionsColumnHeaders)
        Me.fraFileOptions.Location = New System.Drawing.Point(8, 104)
        Me.fraFileOptions.Name = "fraFileOptions"
        Me.fraFileOptions.Size = New System.Drawing.Size(224, 56)
        Me.fraFileOptions.TabIndex = 1
        Me.fraFileOptions.TabStop = False
        Me.fraFileOptions.Text = "File Options"
        '
        'chkFileOptionsColumnHeaders
        '
        Me.chkFileOptionsColumnHeaders.Location = New System.Drawing.Point(16, 24)
        Me.chkFileOptionsColumnHeaders.Name = "chkFileOptionsColumnHeaders"
        Me.chkFileOptionsColumnHeaders.Size = New System.Drawing.Size(176, 16)
        Me.chkFileOptionsColumnHeaders.TabIndex = 5
        Me.chkFileOptionsColumnHeaders.Text = "Column Headers in First Row"
        '
        'lnkPreview
        '
        Me.lnkPreview.AutoSize = True
        Me.lnkPreview.Location = New System.Drawing.Point(90, 253)
        Me.lnkPreview.Name = "lnkPreview"
        Me.lnkPreview.Size = New System.Drawing.Size(45, 13)
        Me.lnkPreview.TabIndex = 4
        Me.lnkPreview.TabStop = True
        Me.lnkPreview.Text = "Preview"
        Me.lnkPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEmail
        '
        Me.lnkEmail.AutoSize = True
        Me.lnkEmail.Location = New System.Drawing.Point(146, 253)
        Me.lnkEmail.Name = "lnkEmail"
        Me.lnkEmail.Size = New System.Drawing.Size(31, 13)
        Me.lnkEmail.TabIndex = 5
        Me.lnkEmail.TabStop = True
        Me.lnkEmail.Text = "Email"
        Me.lnkEmail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(190, 253)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 6
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(8, 253)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(68, 13)
        Me.lnkSave.TabIndex = 3
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save To Disk"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmExportData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(240, 276)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkEmail)
        Me.Controls.Add(Me.lnkPreview)
        Me.Controls.Add(Me.fraFileOptions)
        Me.Controls.Add(Me.fraFileName)
        Me.Controls.Add(Me.fraFileType)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Export Data"
        Me.fraFileType.ResumeLayout(False)
        Me.fraFileName.ResumeLayout(False)
        Me.fraFileOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
