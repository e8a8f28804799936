<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImages
	Inherits frmTFBase
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwImages As PRILAVEX.ctlTFListview
    Public WithEvents lblImageType As System.Windows.Forms.Label
    Public WithEvents cboImageType As System.Windows.Forms.ComboBox
	Friend WithEvents txtImageDescription As PRILAVEX.ctlTFTextBox
	Friend WithEvents lblImageDescription As System.Windows.Forms.Label
	Public WithEvents lblImageResourceTypeLabel As System.Windows.Forms.Label
	Friend WithEvents panMain As System.Windows.Forms.Panel
	Friend WithEvents lnkViewOrUpload As System.Windows.Forms.LinkLabel
	Friend WithEvents panImageButtons As System.Windows.Forms.Panel
	Friend WithEvents lnkDeleteImage As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddImage As System.Windows.Forms.LinkLabel
	Friend WithEvents txtFileType As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtImageFileSize As PRILAVEX.ctlTFTextBox
    Public WithEvents lblImageFileSize As System.Windows.Forms.Label
    Friend WithEvents txtImageSourceType As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkCheckForNewImages As System.Windows.Forms.LinkLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.panImageButtons = New System.Windows.Forms.Panel
		Me.lnkDeleteImage = New System.Windows.Forms.LinkLabel
		Me.lnkAddImage = New System.Windows.Forms.LinkLabel
		Me.panMain = New System.Windows.Forms.Panel
		Me.txtImageSourceType = New PRILAVEX.ctlTFTextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtImageFileSize = New PRILAVEX.ctlTFTextBox
		Me.txtFileType = New PRILAVEX.ctlTFTextBox
		Me.lblImageFileSize = New System.Windows.Forms.Label
		Me.lblImageType = New System.Windows.Forms.Label
		Me.lblImageResourceTypeLabel = New System.Windows.Forms.Label
		Me.cboImageType = New System.Windows.Forms.ComboBox
		Me.txtImageDescription = New PRILAVEX.ctlTFTextBox
		Me.lblImageDescription = New System.Windows.Forms.Label
		Me.lnkViewOrUpload = New System.Windows.Forms.LinkLabel
		Me.tflvwImages = New PRILAVEX.ctlTFListview
		Me.lnkCheckForNewImages = New System.Windows.Forms.LinkLabel
		Me.fraMain.SuspendLayout()
		Me.panImageButtons.SuspendLayout()
		Me.panMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.Controls.Add(Me.panImageButtons)
		Me.fraMain.Controls.Add(Me.panMain)
		Me.fraMain.Controls.Add(Me.tflvwImages)
		Me.fraMain.Location = New System.Drawing.Point(8, 0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(392, 288)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'panImageButtons
		'
		Me.panImageButtons.Controls.Add(Me.lnkCheckForNewImages)
		Me.panImageButtons.Controls.Add(Me.lnkDeleteImage)
		Me.panImageButtons.Controls.Add(Me.lnkAddImage)
		Me.panImageButtons.Location = New System.Drawing.Point(296, 15)
		Me.panImageButtons.Name = "panImageButtons"
		Me.panImageButtons.Size = New System.Drawing.Size(88, 73)
		Me.panImageButtons.TabIndex = 1
		'
		'lnkDeleteImage
		'
		Me.lnkDeleteImage.Location = New System.Drawing.Point(0, 24)
		Me.lnkDeleteImage.Name = "lnkDeleteImage"
		Me.lnkDeleteImage.Size = New System.Drawing.Size(88, 15)
		Me.lnkDeleteImage.TabIndex = 1
		Me.lnkDeleteImage.TabStop = True
		Me.lnkDeleteImage.Text = "Delete"
		Me.lnkDeleteImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAddImage
		'
		Me.lnkAddImage.Location = New System.Drawing.Point(0, 0)
		Me.lnkAddImage.Name = "lnkAddImage"
		Me.lnkAddImage.Size = New System.Drawing.Size(88, 15)
		Me.lnkAddImage.TabIndex = 0
		Me.lnkAddImage.TabStop = True
		Me.lnkAddImage.Text = "Add"
		Me.lnkAddImage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'panMain
		'
		Me.panMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.panMain.Controls.Add(Me.txtImageSourceType)
		Me.panMain.Controls.Add(Me.Label1)
		Me.panMain.Controls.Add(Me.txtImageFileSize)
		Me.panMain.Controls.Add(Me.txtFileType)
		Me.panMain.Controls.Add(Me.lblImageFileSize)
		Me.panMain.Controls.Add(Me.lblImageType)
		Me.panMain.Controls.Add(Me.lblImageResourceTypeLabel)
		Me.panMain.Controls.Add(Me.cboImageType)
		Me.panMain.Controls.Add(Me.txtImageDescription)
		Me.panMain.Controls.Add(Me.lblImageDescription)
		Me.panMain.Controls.Add(Me.lnkViewOrUpload)
		Me.panMain.Location = New System.Drawing.Point(8, 136)
		Me.panMain.Name = "panMain"
		Me.panMain.Size = New System.Drawing.Size(376, 144)
		Me.panMain.TabIndex = 2
		'
		'txtImageSourceType
		'
		Me.txtImageSourceType.AlwaysReadOnly = True
		Me.txtImageSourceType.AutoSize = False
		Me.txtImageSourceType.Location = New System.Drawing.Point(80, 57)
		Me.txtImageSourceType.Name = "txtImageSourceType"
		Me.txtImageSourceType.ReadOnly = True
		Me.txtImageSourceType.Size = New System.Drawing.Size(176, 19)
		Me.txtImageSourceType.TabIndex = 8
		Me.txtImageSourceType.TabStop = False
		Me.txtImageSourceType.Text = ""
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(8, 57)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(75, 16)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Image Source"
		'
		'txtImageFileSize
		'
		Me.txtImageFileSize.AlwaysReadOnly = True
		Me.txtImageFileSize.AutoSize = False
		Me.txtImageFileSize.Location = New System.Drawing.Point(200, 33)
		Me.txtImageFileSize.Name = "txtImageFileSize"
		Me.txtImageFileSize.ReadOnly = True
		Me.txtImageFileSize.Size = New System.Drawing.Size(57, 19)
		Me.txtImageFileSize.TabIndex = 6
		Me.txtImageFileSize.TabStop = False
		Me.txtImageFileSize.Text = ""
		Me.txtImageFileSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtFileType
		'
		Me.txtFileType.AlwaysReadOnly = True
		Me.txtFileType.AutoSize = False
		Me.txtFileType.Location = New System.Drawing.Point(80, 33)
		Me.txtFileType.Name = "txtFileType"
		Me.txtFileType.ReadOnly = True
		Me.txtFileType.Size = New System.Drawing.Size(57, 19)
		Me.txtFileType.TabIndex = 4
		Me.txtFileType.TabStop = False
		Me.txtFileType.Text = ""
		Me.txtFileType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblImageFileSize
		'
		Me.lblImageFileSize.AutoSize = True
		Me.lblImageFileSize.Location = New System.Drawing.Point(144, 33)
		Me.lblImageFileSize.Name = "lblImageFileSize"
		Me.lblImageFileSize.Size = New System.Drawing.Size(48, 16)
		Me.lblImageFileSize.TabIndex = 5
		Me.lblImageFileSize.Text = "File Size"
		'
		'lblImageType
		'
		Me.lblImageType.AutoSize = True
		Me.lblImageType.Location = New System.Drawing.Point(8, 8)
		Me.lblImageType.Name = "lblImageType"
		Me.lblImageType.Size = New System.Drawing.Size(64, 16)
		Me.lblImageType.TabIndex = 0
		Me.lblImageType.Text = "Image Type"
		'
		'lblImageResourceTypeLabel
		'
		Me.lblImageResourceTypeLabel.AutoSize = True
		Me.lblImageResourceTypeLabel.Location = New System.Drawing.Point(8, 33)
		Me.lblImageResourceTypeLabel.Name = "lblImageResourceTypeLabel"
		Me.lblImageResourceTypeLabel.Size = New System.Drawing.Size(51, 16)
		Me.lblImageResourceTypeLabel.TabIndex = 3
		Me.lblImageResourceTypeLabel.Text = "File Type"
		'
		'cboImageType
		'
		Me.cboImageType.BackColor = System.Drawing.SystemColors.Window
		Me.cboImageType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboImageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboImageType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboImageType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboImageType.ItemHeight = 13
		Me.cboImageType.Location = New System.Drawing.Point(80, 8)
		Me.cboImageType.Name = "cboImageType"
		Me.cboImageType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboImageType.Size = New System.Drawing.Size(240, 21)
		Me.cboImageType.TabIndex = 1
		'
		'txtImageDescription
		'
		Me.txtImageDescription.AlwaysReadOnly = False
		Me.txtImageDescription.AutoSize = False
		Me.txtImageDescription.Location = New System.Drawing.Point(80, 80)
		Me.txtImageDescription.Multiline = True
		Me.txtImageDescription.Name = "txtImageDescription"
		Me.txtImageDescription.Size = New System.Drawing.Size(288, 56)
		Me.txtImageDescription.TabIndex = 10
		Me.txtImageDescription.Text = ""
		'
		'lblImageDescription
		'
		Me.lblImageDescription.AutoSize = True
		Me.lblImageDescription.Location = New System.Drawing.Point(8, 80)
		Me.lblImageDescription.Name = "lblImageDescription"
		Me.lblImageDescription.Size = New System.Drawing.Size(61, 16)
		Me.lblImageDescription.TabIndex = 9
		Me.lblImageDescription.Text = "Description"
		Me.lblImageDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkViewOrUpload
		'
		Me.lnkViewOrUpload.AutoSize = True
		Me.lnkViewOrUpload.Location = New System.Drawing.Point(328, 10)
		Me.lnkViewOrUpload.Name = "lnkViewOrUpload"
		Me.lnkViewOrUpload.Size = New System.Drawing.Size(40, 16)
		Me.lnkViewOrUpload.TabIndex = 2
		Me.lnkViewOrUpload.TabStop = True
		Me.lnkViewOrUpload.Text = "Upload"
		Me.lnkViewOrUpload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'tflvwImages
		'
		Me.tflvwImages.CanSort = True
		Me.tflvwImages.CheckedColumnName = Nothing
		Me.tflvwImages.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwImages.FullRowSelect = True
		Me.tflvwImages.HideSelection = False
		Me.tflvwImages.Location = New System.Drawing.Point(9, 15)
		Me.tflvwImages.MultiSelect = False
		Me.tflvwImages.Name = "tflvwImages"
		Me.tflvwImages.Size = New System.Drawing.Size(287, 113)
		Me.tflvwImages.TabIndex = 0
		Me.tflvwImages.TFDefaultColumnWidths = ""
		Me.tflvwImages.View = System.Windows.Forms.View.Details
		'
		'lnkCheckForNewImages
		'
		Me.lnkCheckForNewImages.Location = New System.Drawing.Point(0, 48)
		Me.lnkCheckForNewImages.Name = "lnkCheckForNewImages"
		Me.lnkCheckForNewImages.Size = New System.Drawing.Size(88, 15)
		Me.lnkCheckForNewImages.TabIndex = 2
		Me.lnkCheckForNewImages.TabStop = True
		Me.lnkCheckForNewImages.Text = "Check For New"
		Me.lnkCheckForNewImages.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmImages
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(405, 294)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(413, 304)
		Me.Name = "frmImages"
		Me.Text = "Images"
		Me.fraMain.ResumeLayout(False)
		Me.panImageButtons.ResumeLayout(False)
		Me.panMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
