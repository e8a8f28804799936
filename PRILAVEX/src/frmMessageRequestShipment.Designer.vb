<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageRequestShipment
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		InitializeForm()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents fraCarriers As System.Windows.Forms.GroupBox
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkSend As System.Windows.Forms.LinkLabel
	Friend WithEvents tvwCarriers As System.Windows.Forms.TreeView
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lnkTo As System.Windows.Forms.LinkLabel
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.fraCarriers = New System.Windows.Forms.GroupBox
		Me.tvwCarriers = New System.Windows.Forms.TreeView
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtTo = New System.Windows.Forms.TextBox
		Me.txtNote = New System.Windows.Forms.TextBox
		Me.lnkTo = New System.Windows.Forms.LinkLabel
		Me.txtFrom = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.lnkCancel = New System.Windows.Forms.LinkLabel
		Me.lnkSend = New System.Windows.Forms.LinkLabel
		Me.fraCarriers.SuspendLayout()
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraCarriers
		'
		Me.fraCarriers.Controls.Add(Me.tvwCarriers)
		Me.fraCarriers.Location = New System.Drawing.Point(8, 112)
		Me.fraCarriers.Name = "fraCarriers"
		Me.fraCarriers.Size = New System.Drawing.Size(496, 176)
		Me.fraCarriers.TabIndex = 106
		Me.fraCarriers.TabStop = False
		Me.fraCarriers.Text = "Selected carriers and stops for Connect!"
		'
		'tvwCarriers
		'
		Me.tvwCarriers.ImageIndex = -1
		Me.tvwCarriers.Location = New System.Drawing.Point(8, 16)
		Me.tvwCarriers.Name = "tvwCarriers"
		Me.tvwCarriers.SelectedImageIndex = -1
		Me.tvwCarriers.Size = New System.Drawing.Size(480, 144)
		Me.tvwCarriers.TabIndex = 0
		'
		'fraMain
		'
		Me.fraMain.Controls.Add(Me.Label2)
		Me.fraMain.Controls.Add(Me.txtTo)
		Me.fraMain.Controls.Add(Me.txtNote)
		Me.fraMain.Controls.Add(Me.lnkTo)
		Me.fraMain.Controls.Add(Me.txtFrom)
		Me.fraMain.Controls.Add(Me.Label1)
		Me.fraMain.Location = New System.Drawing.Point(8, 8)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(496, 96)
		Me.fraMain.TabIndex = 105
		Me.fraMain.TabStop = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 66)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(32, 17)
		Me.Label2.TabIndex = 109
		Me.Label2.Text = "Note:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtTo
		'
		Me.txtTo.Location = New System.Drawing.Point(64, 42)
		Me.txtTo.Name = "txtTo"
		Me.txtTo.ReadOnly = True
		Me.txtTo.Size = New System.Drawing.Size(424, 20)
		Me.txtTo.TabIndex = 108
		Me.txtTo.Text = ""
		'
		'txtNote
		'
		Me.txtNote.Location = New System.Drawing.Point(64, 66)
		Me.txtNote.Name = "txtNote"
		Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtNote.Size = New System.Drawing.Size(424, 20)
		Me.txtNote.TabIndex = 107
		Me.txtNote.Text = ""
		'
		'lnkTo
		'
		Me.lnkTo.AutoSize = True
		Me.lnkTo.Location = New System.Drawing.Point(8, 42)
		Me.lnkTo.Name = "lnkTo"
		Me.lnkTo.Size = New System.Drawing.Size(21, 16)
		Me.lnkTo.TabIndex = 106
		Me.lnkTo.TabStop = True
		Me.lnkTo.Text = "To:"
		'
		'txtFrom
		'
		Me.txtFrom.Location = New System.Drawing.Point(64, 18)
		Me.txtFrom.Name = "txtFrom"
		Me.txtFrom.ReadOnly = True
		Me.txtFrom.Size = New System.Drawing.Size(424, 20)
		Me.txtFrom.TabIndex = 105
		Me.txtFrom.TabStop = False
		Me.txtFrom.Text = ""
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(34, 17)
		Me.Label1.TabIndex = 104
		Me.Label1.Text = "From:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkCancel
		'
		Me.lnkCancel.AutoSize = True
		Me.lnkCancel.Location = New System.Drawing.Point(456, 288)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
		Me.lnkCancel.TabIndex = 104
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		'
		'lnkSend
		'
		Me.lnkSend.AutoSize = True
		Me.lnkSend.Location = New System.Drawing.Point(416, 288)
		Me.lnkSend.Name = "lnkSend"
		Me.lnkSend.Size = New System.Drawing.Size(31, 16)
		Me.lnkSend.TabIndex = 103
		Me.lnkSend.TabStop = True
		Me.lnkSend.Text = "Send"
		'
		'frmMessageRequestShipment
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(512, 310)
		Me.Controls.Add(Me.fraCarriers)
		Me.Controls.Add(Me.fraMain)
		Me.Controls.Add(Me.lnkCancel)
		Me.Controls.Add(Me.lnkSend)
		Me.MinimumSize = New System.Drawing.Size(520, 312)
		Me.Name = "frmMessageRequestShipment"
		Me.Text = "Request Shipment"
		Me.fraCarriers.ResumeLayout(false)
		Me.fraMain.ResumeLayout(false)
		Me.ResumeLayout(false)

End Sub
#End Region 
End Class
