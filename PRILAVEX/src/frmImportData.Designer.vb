<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportData
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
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
        Me.tflvwImportData = New PRILAVEX.ctlTFListview
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.panMain = New System.Windows.Forms.Panel
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtUploadFile = New System.Windows.Forms.TextBox
        Me.btnUpload = New System.Windows.Forms.Button
        Me.pbProgressBar = New System.Windows.Forms.ProgressBar
        Me.fraMain.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwImportData
        '
        Me.tflvwImportData.CanSort = True
        Me.tflvwImportData.CheckedColumnName = Nothing
        Me.tflvwImportData.FullRowSelect = True
        Me.tflvwImportData.HideSelection = False
        Me.tflvwImportData.Location = New System.Drawing.Point(8, 8)
        Me.tflvwImportData.MultiSelect = False
        Me.tflvwImportData.Name = "tflvwImportData"
        Me.tflvwImportData.Size = New System.Drawing.Size(268, 114)
        Me.tflvwImportData.TabIndex = 0
        Me.tflvwImportData.TFDefaultColumnWidths = ""
        Me.tflvwImportData.UseCompatibleStateImageBehavior = False
        Me.tflvwImportData.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tflvwImportData)
        Me.fraMain.Controls.Add(Me.panMain)
        Me.fraMain.Location = New System.Drawing.Point(4, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(284, 224)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'panMain
        '
        Me.panMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMain.Controls.Add(Me.btnUpload)
        Me.panMain.Controls.Add(Me.pbProgressBar)
        Me.panMain.Controls.Add(Me.btnBrowse)
        Me.panMain.Controls.Add(Me.txtUploadFile)
        Me.panMain.Location = New System.Drawing.Point(9, 136)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(269, 77)
        Me.panMain.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(178, 14)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtUploadFile
        '
        Me.txtUploadFile.Location = New System.Drawing.Point(17, 16)
        Me.txtUploadFile.Name = "txtUploadFile"
        Me.txtUploadFile.ReadOnly = True
        Me.txtUploadFile.Size = New System.Drawing.Size(155, 20)
        Me.txtUploadFile.TabIndex = 0
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(178, 43)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(75, 23)
        Me.btnUpload.TabIndex = 3
        Me.btnUpload.Text = "Upload"
        Me.btnUpload.UseVisualStyleBackColor = True
        '
        'pbProgressBar
        '
        Me.pbProgressBar.Location = New System.Drawing.Point(17, 43)
        Me.pbProgressBar.Name = "pbProgressBar"
        Me.pbProgressBar.Size = New System.Drawing.Size(155, 23)
        Me.pbProgressBar.TabIndex = 2
        '
        'frmImportData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 232)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "frmImportData"
        Me.Text = "Import Data"
        Me.fraMain.ResumeLayout(False)
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tflvwImportData As PRILAVEX.ctlTFListview
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtUploadFile As System.Windows.Forms.TextBox
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents pbProgressBar As System.Windows.Forms.ProgressBar
End Class
