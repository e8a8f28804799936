Partial Class frmTextViewer
	Inherits PRILAVEX.frmTFBase

	'Form overrides dispose to clean up the component list.
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents txtMain As PRILAVEX.ctlTFTextBox
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.txtMain = New PRILAVEX.ctlTFTextBox
		Me.SuspendLayout()
		'
		'txtMain
		'
		Me.txtMain.AlwaysReadOnly = False
		Me.txtMain.Location = New System.Drawing.Point(0, 0)
		Me.txtMain.Multiline = True
		Me.txtMain.Name = "txtMain"
		Me.txtMain.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtMain.Size = New System.Drawing.Size(296, 272)
		Me.txtMain.TabIndex = 0
		Me.txtMain.Text = ""
		Me.txtMain.WordWrap = False
		'
		'frmTextViewer
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(296, 270)
		Me.Controls.Add(Me.txtMain)
		Me.Name = "frmTextViewer"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Preview"
		Me.ResumeLayout(False)

	End Sub

End Class
