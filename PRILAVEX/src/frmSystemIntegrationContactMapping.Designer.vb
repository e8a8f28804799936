<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemIntegrationContactMapping
	Inherits PRILAVEX.frmTFBase

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.fraAddresses = New System.Windows.Forms.GroupBox()
		Me.grdMapping = New System.Windows.Forms.DataGrid()
		Me.panBottom = New System.Windows.Forms.Panel()
		Me.lnkClose = New System.Windows.Forms.LinkLabel()
		Me.fraAddresses.SuspendLayout()
		CType(Me.grdMapping, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panBottom.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraAddresses
		'
		Me.fraAddresses.Controls.Add(Me.grdMapping)
		Me.fraAddresses.Location = New System.Drawing.Point(12, 6)
		Me.fraAddresses.Name = "fraAddresses"
		Me.fraAddresses.Size = New System.Drawing.Size(701, 305)
		Me.fraAddresses.TabIndex = 2
		Me.fraAddresses.TabStop = False
		Me.fraAddresses.Text = "Addresses"
		'
		'grdMapping
		'
		Me.grdMapping.CaptionVisible = False
		Me.grdMapping.DataMember = ""
		Me.grdMapping.HeaderForeColor = System.Drawing.SystemColors.ControlText
		Me.grdMapping.Location = New System.Drawing.Point(6, 19)
		Me.grdMapping.Name = "grdMapping"
		Me.grdMapping.Size = New System.Drawing.Size(689, 280)
		Me.grdMapping.TabIndex = 0
		'
		'panBottom
		'
		Me.panBottom.Controls.Add(Me.lnkClose)
		Me.panBottom.Location = New System.Drawing.Point(12, 311)
		Me.panBottom.Name = "panBottom"
		Me.panBottom.Size = New System.Drawing.Size(701, 29)
		Me.panBottom.TabIndex = 3
		'
		'lnkClose
		'
		Me.lnkClose.AutoSize = True
		Me.lnkClose.Location = New System.Drawing.Point(662, 4)
		Me.lnkClose.Name = "lnkClose"
		Me.lnkClose.Size = New System.Drawing.Size(33, 13)
		Me.lnkClose.TabIndex = 4
		Me.lnkClose.TabStop = True
		Me.lnkClose.Text = "Close"
		'
		'frmSystemIntegrationContactMapping
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(725, 341)
		Me.Controls.Add(Me.panBottom)
		Me.Controls.Add(Me.fraAddresses)
		Me.MinimumSize = New System.Drawing.Size(731, 373)
		Me.Name = "frmSystemIntegrationContactMapping"
		Me.Text = "System Integration - Contact Mapping"
		Me.fraAddresses.ResumeLayout(False)
		CType(Me.grdMapping, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panBottom.ResumeLayout(False)
		Me.panBottom.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents fraAddresses As System.Windows.Forms.GroupBox
	Friend WithEvents grdMapping As System.Windows.Forms.DataGrid
	Friend WithEvents panBottom As System.Windows.Forms.Panel
	Friend WithEvents lnkClose As LinkLabel
End Class
