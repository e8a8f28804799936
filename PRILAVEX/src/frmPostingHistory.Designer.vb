Option Compare Text

Partial Public Class frmPostingHistory
	Inherits frmTFBase

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents tflvwPosts As ctlTFListview
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.tflvwPosts = New ctlTFListview
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.Controls.Add(Me.tflvwPosts)
		Me.fraMain.Location = New System.Drawing.Point(8, 8)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(504, 216)
		Me.fraMain.TabIndex = 1
		Me.fraMain.TabStop = False
		'
		'tflvwPosts
		'
		Me.tflvwPosts.CanSort = True
		Me.tflvwPosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwPosts.FullRowSelect = True
		Me.tflvwPosts.HideSelection = False
		Me.tflvwPosts.Location = New System.Drawing.Point(8, 16)
		Me.tflvwPosts.MultiSelect = False
		Me.tflvwPosts.Name = "tflvwPosts"
		Me.tflvwPosts.Size = New System.Drawing.Size(488, 192)
		Me.tflvwPosts.TabIndex = 0
		Me.tflvwPosts.View = System.Windows.Forms.View.Details
		'
		'frmInternetTruckstopPostingHistory
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(520, 230)
		Me.Controls.Add(Me.fraMain)
		Me.Name = "frmInternetTruckstopPostingHistory"
		Me.Text = "Posting History"
		Me.fraMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
