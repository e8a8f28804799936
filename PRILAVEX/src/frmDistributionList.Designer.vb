<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDistributionList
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
        Me.fraMembers = New System.Windows.Forms.GroupBox
        Me.panLinks = New System.Windows.Forms.Panel
        Me.lnkDeleteRecipient = New System.Windows.Forms.LinkLabel
        Me.lnkEditRecipient = New System.Windows.Forms.LinkLabel
        Me.lnkAddManual = New System.Windows.Forms.LinkLabel
        Me.lnkAddFromSearch = New System.Windows.Forms.LinkLabel
        Me.tflvwRecipients = New PRILAVEX.ctlTFListview
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtListName = New PRILAVEX.ctlTFTextBox
        Me.fraMembers.SuspendLayout()
        Me.panLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMembers
        '
        Me.fraMembers.BackColor = System.Drawing.SystemColors.Control
        Me.fraMembers.Controls.Add(Me.panLinks)
        Me.fraMembers.Controls.Add(Me.tflvwRecipients)
        Me.fraMembers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMembers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMembers.Location = New System.Drawing.Point(6, 36)
        Me.fraMembers.Name = "fraMembers"
        Me.fraMembers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMembers.Size = New System.Drawing.Size(441, 169)
        Me.fraMembers.TabIndex = 4
        Me.fraMembers.TabStop = False
        Me.fraMembers.Text = "Recipients"
        '
        'panLinks
        '
        Me.panLinks.Controls.Add(Me.lnkDeleteRecipient)
        Me.panLinks.Controls.Add(Me.lnkEditRecipient)
        Me.panLinks.Controls.Add(Me.lnkAddManual)
        Me.panLinks.Controls.Add(Me.lnkAddFromSearch)
        Me.panLinks.Location = New System.Drawing.Point(337, 15)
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
        'tflvwRecipients
        '
        Me.tflvwRecipients.CanSort = True
        Me.tflvwRecipients.CheckedColumnName = Nothing
        Me.tflvwRecipients.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwRecipients.FullRowSelect = True
        Me.tflvwRecipients.HideSelection = False
        Me.tflvwRecipients.Location = New System.Drawing.Point(8, 15)
        Me.tflvwRecipients.MultiSelect = False
        Me.tflvwRecipients.Name = "tflvwRecipients"
        Me.tflvwRecipients.Size = New System.Drawing.Size(329, 147)
        Me.tflvwRecipients.TabIndex = 0
        Me.tflvwRecipients.TFDefaultColumnWidths = ""
        Me.tflvwRecipients.UseCompatibleStateImageBehavior = False
        Me.tflvwRecipients.View = System.Windows.Forms.View.Details
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "List Name:"
        '
        'txtListName
        '
        Me.txtListName.AlwaysReadOnly = False
        Me.txtListName.Location = New System.Drawing.Point(72, 12)
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Size = New System.Drawing.Size(271, 20)
        Me.txtListName.TabIndex = 1
        '
        'frmDistributionList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 209)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtListName)
        Me.Controls.Add(Me.fraMembers)
        Me.MinimumSize = New System.Drawing.Size(459, 243)
        Me.Name = "frmDistributionList"
        Me.Text = "Distribution List"
        Me.fraMembers.ResumeLayout(False)
        Me.panLinks.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraMembers As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwRecipients As PRILAVEX.ctlTFListview
    Friend WithEvents panLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteRecipient As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditRecipient As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddManual As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddFromSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtListName As PRILAVEX.ctlTFTextBox
End Class
