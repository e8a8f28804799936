<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactGroupMembership
	Inherits PRILAVEX.frmTFBase

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents tflvwMain As ctlTFListview
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.lnkCancel = New System.Windows.Forms.LinkLabel()
		Me.lnkOk = New System.Windows.Forms.LinkLabel()
		Me.tflvwMain = New PRILAVEX.ctlTFListview()
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.lnkCancel)
		Me.fraMain.Controls.Add(Me.lnkOk)
		Me.fraMain.Controls.Add(Me.tflvwMain)
		Me.fraMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 8)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(385, 184)
		Me.fraMain.TabIndex = 1
		Me.fraMain.TabStop = False
		Me.fraMain.Text = "Membership"
		'
		'lnkCancel
		'
		Me.lnkCancel.Location = New System.Drawing.Point(336, 40)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(40, 15)
		Me.lnkCancel.TabIndex = 9
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkOk
		'
		Me.lnkOk.Location = New System.Drawing.Point(336, 16)
		Me.lnkOk.Name = "lnkOk"
		Me.lnkOk.Size = New System.Drawing.Size(40, 15)
		Me.lnkOk.TabIndex = 8
		Me.lnkOk.TabStop = True
		Me.lnkOk.Text = "Ok"
		Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tflvwMain
		'
		Me.tflvwMain.CanSort = True
		Me.tflvwMain.CheckBoxes = True
		Me.tflvwMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwMain.FullRowSelect = True
		Me.tflvwMain.HideSelection = False
		Me.tflvwMain.Location = New System.Drawing.Point(8, 16)
		Me.tflvwMain.MultiSelect = False
		Me.tflvwMain.Name = "tflvwMain"
		Me.tflvwMain.Size = New System.Drawing.Size(320, 160)
		Me.tflvwMain.TabIndex = 6
		Me.tflvwMain.View = System.Windows.Forms.View.Details
		'
		'frmContactGroupMembership
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(400, 198)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(408, 232)
		Me.Name = "frmContactGroupMembership"
		Me.Text = "Contact Group Membership"
		Me.fraMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
