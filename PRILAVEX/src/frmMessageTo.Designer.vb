Partial Class frmMessageTo
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tflvwContacts As PRILAVEX.ctlTFListview
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtTo As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraMessageRecipients As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.txtContactCode = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tflvwContacts = New PRILAVEX.ctlTFListview
        Me.fraMessageRecipients = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTo = New PRILAVEX.ctlTFTextBox
        Me.fraMessageRecipients.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(304, 328)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 5
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(273, 328)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(41, 16)
        Me.lnkOk.TabIndex = 4
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtContactCode
        '
        Me.txtContactCode.AlwaysReadOnly = False
        Me.txtContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactCode.Location = New System.Drawing.Point(192, 8)
        Me.txtContactCode.Name = "txtContactCode"
        Me.txtContactCode.Size = New System.Drawing.Size(72, 21)
        Me.txtContactCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(185, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Type contact code or select from list:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwContacts
        '
        Me.tflvwContacts.CanSort = True
        Me.tflvwContacts.CheckedColumnName = Nothing
        Me.tflvwContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContacts.FullRowSelect = True
        Me.tflvwContacts.HideSelection = False
        Me.tflvwContacts.Location = New System.Drawing.Point(16, 32)
        Me.tflvwContacts.MultiSelect = False
        Me.tflvwContacts.Name = "tflvwContacts"
        Me.tflvwContacts.Size = New System.Drawing.Size(344, 232)
        Me.tflvwContacts.TabIndex = 2
        Me.tflvwContacts.TFDefaultColumnWidths = ""
        Me.tflvwContacts.UseCompatibleStateImageBehavior = False
        Me.tflvwContacts.View = System.Windows.Forms.View.Details
        '
        'fraMessageRecipients
        '
        Me.fraMessageRecipients.Controls.Add(Me.Label2)
        Me.fraMessageRecipients.Controls.Add(Me.txtTo)
        Me.fraMessageRecipients.Location = New System.Drawing.Point(16, 272)
        Me.fraMessageRecipients.Name = "fraMessageRecipients"
        Me.fraMessageRecipients.Size = New System.Drawing.Size(344, 48)
        Me.fraMessageRecipients.TabIndex = 3
        Me.fraMessageRecipients.TabStop = False
        Me.fraMessageRecipients.Text = "Message Recipients"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTo
        '
        Me.txtTo.AlwaysReadOnly = False
        Me.txtTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTo.Location = New System.Drawing.Point(32, 16)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(304, 21)
        Me.txtTo.TabIndex = 1
        '
        'frmMessageTo
        '
        Me.ClientSize = New System.Drawing.Size(368, 350)
        Me.Controls.Add(Me.fraMessageRecipients)
        Me.Controls.Add(Me.tflvwContacts)
        Me.Controls.Add(Me.txtContactCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.MinimumSize = New System.Drawing.Size(376, 384)
        Me.Name = "frmMessageTo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Recipients"
        Me.fraMessageRecipients.ResumeLayout(False)
        Me.fraMessageRecipients.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
