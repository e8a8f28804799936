<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlTFBidRecipients
	Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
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
		Me.tflvwRecipients = New ctlTFListview
		Me.panLinks = New System.Windows.Forms.Panel
		Me.lnkDeleteRecipient = New System.Windows.Forms.LinkLabel
		Me.lnkEditRecipient = New System.Windows.Forms.LinkLabel
		Me.lnkAddManual = New System.Windows.Forms.LinkLabel
		Me.lnkAddFromSearch = New System.Windows.Forms.LinkLabel
		Me.panLinks.SuspendLayout()
		Me.SuspendLayout()
		'
		'tflvwRecipients
		'
		Me.tflvwRecipients.CanSort = True
		Me.tflvwRecipients.CheckedColumnName = Nothing
		Me.tflvwRecipients.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwRecipients.FullRowSelect = True
		Me.tflvwRecipients.HideSelection = False
		Me.tflvwRecipients.Location = New System.Drawing.Point(3, 7)
		Me.tflvwRecipients.MultiSelect = False
		Me.tflvwRecipients.Name = "tflvwRecipients"
		Me.tflvwRecipients.Size = New System.Drawing.Size(332, 122)
		Me.tflvwRecipients.TabIndex = 0
		Me.tflvwRecipients.TFDefaultColumnWidths = ""
		Me.tflvwRecipients.UseCompatibleStateImageBehavior = False
		Me.tflvwRecipients.View = System.Windows.Forms.View.Details
		'
		'panLinks
		'
		Me.panLinks.Controls.Add(Me.lnkDeleteRecipient)
		Me.panLinks.Controls.Add(Me.lnkEditRecipient)
		Me.panLinks.Controls.Add(Me.lnkAddManual)
		Me.panLinks.Controls.Add(Me.lnkAddFromSearch)
		Me.panLinks.Location = New System.Drawing.Point(341, 7)
		Me.panLinks.Name = "panLinks"
		Me.panLinks.Size = New System.Drawing.Size(100, 122)
		Me.panLinks.TabIndex = 1
		'
		'lnkDeleteRecipient
		'
		Me.lnkDeleteRecipient.Location = New System.Drawing.Point(2, 83)
		Me.lnkDeleteRecipient.Name = "lnkDeleteRecipient"
		Me.lnkDeleteRecipient.Size = New System.Drawing.Size(95, 13)
		Me.lnkDeleteRecipient.TabIndex = 3
		Me.lnkDeleteRecipient.TabStop = True
		Me.lnkDeleteRecipient.Text = "Delete Recipient"
		Me.lnkDeleteRecipient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkEditRecipient
		'
		Me.lnkEditRecipient.Location = New System.Drawing.Point(2, 60)
		Me.lnkEditRecipient.Name = "lnkEditRecipient"
		Me.lnkEditRecipient.Size = New System.Drawing.Size(95, 13)
		Me.lnkEditRecipient.TabIndex = 2
		Me.lnkEditRecipient.TabStop = True
		Me.lnkEditRecipient.Text = "Edit Recipient"
		Me.lnkEditRecipient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAddManual
		'
		Me.lnkAddManual.Location = New System.Drawing.Point(2, 37)
		Me.lnkAddManual.Name = "lnkAddManual"
		Me.lnkAddManual.Size = New System.Drawing.Size(95, 13)
		Me.lnkAddManual.TabIndex = 1
		Me.lnkAddManual.TabStop = True
		Me.lnkAddManual.Text = "Add Manual"
		Me.lnkAddManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAddFromSearch
		'
		Me.lnkAddFromSearch.Location = New System.Drawing.Point(2, 14)
		Me.lnkAddFromSearch.Name = "lnkAddFromSearch"
		Me.lnkAddFromSearch.Size = New System.Drawing.Size(95, 13)
		Me.lnkAddFromSearch.TabIndex = 0
		Me.lnkAddFromSearch.TabStop = True
		Me.lnkAddFromSearch.Text = "Add From Search"
		Me.lnkAddFromSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'ctlTFBidRecipients
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.Controls.Add(Me.tflvwRecipients)
		Me.Controls.Add(Me.panLinks)
		Me.Name = "ctlTFBidRecipients"
		Me.Size = New System.Drawing.Size(450, 136)
		Me.panLinks.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents tflvwRecipients As ctlTFListview
	Friend WithEvents panLinks As System.Windows.Forms.Panel
	Friend WithEvents lnkDeleteRecipient As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkEditRecipient As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddManual As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddFromSearch As System.Windows.Forms.LinkLabel

End Class
