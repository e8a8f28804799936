<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrailer
#Region "Windows Form Designer generated code "
	Inherits PRILAVEX.frmTFBase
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
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtTrailerNumber As PRILAVEX.ctlTFTextBox
	Friend WithEvents txtTrailerDescription As PRILAVEX.ctlTFTextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtComments = New PRILAVEX.ctlTFTextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.txtTrailerDescription = New PRILAVEX.ctlTFTextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtTrailerNumber = New PRILAVEX.ctlTFTextBox
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.txtComments, Me.Label5, Me.txtTrailerDescription, Me.Label1, Me.txtTrailerNumber})
		Me.fraMain.Location = New System.Drawing.Point(8, 0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(480, 136)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(8, 64)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(62, 13)
		Me.Label7.TabIndex = 13
		Me.Label7.Text = "Comments:"
		'
		'txtComments
		'
		Me.txtComments.Location = New System.Drawing.Point(97, 64)
		Me.txtComments.Multiline = True
		Me.txtComments.Name = "txtComments"
		Me.txtComments.Size = New System.Drawing.Size(375, 64)
		Me.txtComments.TabIndex = 3
		Me.txtComments.Text = ""
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(8, 40)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(64, 13)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "Description:"
		'
		'txtTrailerDescription
		'
		Me.txtTrailerDescription.Location = New System.Drawing.Point(96, 40)
		Me.txtTrailerDescription.Name = "txtTrailerDescription"
		Me.txtTrailerDescription.Size = New System.Drawing.Size(376, 20)
		Me.txtTrailerDescription.TabIndex = 2
		Me.txtTrailerDescription.Text = ""
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(83, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Trailer Number:"
		'
		'txtTrailerNumber
		'
		Me.txtTrailerNumber.Location = New System.Drawing.Point(96, 16)
		Me.txtTrailerNumber.Name = "txtTrailerNumber"
		Me.txtTrailerNumber.Size = New System.Drawing.Size(144, 20)
		Me.txtTrailerNumber.TabIndex = 1
		Me.txtTrailerNumber.Text = ""
		'
		'frmTrailer
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(496, 142)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.fraMain})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTrailer"
		Me.Text = "Trailer Information"
		Me.fraMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
