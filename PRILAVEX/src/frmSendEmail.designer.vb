<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSendEmail
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraHeader As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEmailFrom As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtEmailTo As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtEmailSubject As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtEmailBCC As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtEmailBody As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtEmailAttachment As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkSend As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTo As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAttachment1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAttachment2 As System.Windows.Forms.LinkLabel
    Friend WithEvents fraBody As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraHeader = New System.Windows.Forms.GroupBox
        Me.lnkAttachment1 = New System.Windows.Forms.LinkLabel
        Me.lnkTo = New System.Windows.Forms.LinkLabel
        Me.txtEmailAttachment = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEmailSubject = New PRILAVEX.ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmailBCC = New PRILAVEX.ctlTFTextBox
        Me.txtEmailFrom = New PRILAVEX.ctlTFTextBox
        Me.txtEmailTo = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSend = New System.Windows.Forms.LinkLabel
        Me.fraBody = New System.Windows.Forms.GroupBox
        Me.txtEmailBody = New PRILAVEX.ctlTFTextBox
        Me.lnkAttachment2 = New System.Windows.Forms.LinkLabel
        Me.fraHeader.SuspendLayout()
        Me.fraBody.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraHeader
        '
        Me.fraHeader.Controls.Add(Me.lnkAttachment2)
        Me.fraHeader.Controls.Add(Me.lnkAttachment1)
        Me.fraHeader.Controls.Add(Me.lnkTo)
        Me.fraHeader.Controls.Add(Me.txtEmailAttachment)
        Me.fraHeader.Controls.Add(Me.Label6)
        Me.fraHeader.Controls.Add(Me.Label5)
        Me.fraHeader.Controls.Add(Me.txtEmailSubject)
        Me.fraHeader.Controls.Add(Me.Label4)
        Me.fraHeader.Controls.Add(Me.txtEmailBCC)
        Me.fraHeader.Controls.Add(Me.txtEmailFrom)
        Me.fraHeader.Controls.Add(Me.txtEmailTo)
        Me.fraHeader.Controls.Add(Me.Label2)
        Me.fraHeader.Location = New System.Drawing.Point(8, 2)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Size = New System.Drawing.Size(371, 156)
        Me.fraHeader.TabIndex = 0
        Me.fraHeader.TabStop = False
        '
        'lnkAttachment1
        '
        Me.lnkAttachment1.AutoSize = True
        Me.lnkAttachment1.Location = New System.Drawing.Point(53, 134)
        Me.lnkAttachment1.Name = "lnkAttachment1"
        Me.lnkAttachment1.Size = New System.Drawing.Size(72, 13)
        Me.lnkAttachment1.TabIndex = 14
        Me.lnkAttachment1.TabStop = True
        Me.lnkAttachment1.Text = "Attachment 1"
        Me.lnkAttachment1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkAttachment1.Visible = False
        '
        'lnkTo
        '
        Me.lnkTo.Location = New System.Drawing.Point(6, 16)
        Me.lnkTo.Name = "lnkTo"
        Me.lnkTo.Size = New System.Drawing.Size(40, 16)
        Me.lnkTo.TabIndex = 13
        Me.lnkTo.TabStop = True
        Me.lnkTo.Text = "To:"
        Me.lnkTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAttachment
        '
        Me.txtEmailAttachment.AlwaysReadOnly = True
        Me.txtEmailAttachment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailAttachment.Location = New System.Drawing.Point(56, 110)
        Me.txtEmailAttachment.Name = "txtEmailAttachment"
        Me.txtEmailAttachment.ReadOnly = True
        Me.txtEmailAttachment.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailAttachment.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Files:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Subject:"
        '
        'txtEmailSubject
        '
        Me.txtEmailSubject.AlwaysReadOnly = False
        Me.txtEmailSubject.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailSubject.Location = New System.Drawing.Point(56, 86)
        Me.txtEmailSubject.Name = "txtEmailSubject"
        Me.txtEmailSubject.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailSubject.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "BCC:"
        '
        'txtEmailBCC
        '
        Me.txtEmailBCC.AlwaysReadOnly = False
        Me.txtEmailBCC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailBCC.Location = New System.Drawing.Point(56, 63)
        Me.txtEmailBCC.Name = "txtEmailBCC"
        Me.txtEmailBCC.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailBCC.TabIndex = 4
        '
        'txtEmailFrom
        '
        Me.txtEmailFrom.AlwaysReadOnly = False
        Me.txtEmailFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailFrom.Location = New System.Drawing.Point(56, 40)
        Me.txtEmailFrom.Name = "txtEmailFrom"
        Me.txtEmailFrom.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailFrom.TabIndex = 2
        '
        'txtEmailTo
        '
        Me.txtEmailTo.AlwaysReadOnly = False
        Me.txtEmailTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailTo.Location = New System.Drawing.Point(56, 17)
        Me.txtEmailTo.Name = "txtEmailTo"
        Me.txtEmailTo.Size = New System.Drawing.Size(304, 21)
        Me.txtEmailTo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "From:"
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(327, 275)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 8
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSend
        '
        Me.lnkSend.Location = New System.Drawing.Point(281, 275)
        Me.lnkSend.Name = "lnkSend"
        Me.lnkSend.Size = New System.Drawing.Size(40, 16)
        Me.lnkSend.TabIndex = 7
        Me.lnkSend.TabStop = True
        Me.lnkSend.Text = "Send"
        Me.lnkSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraBody
        '
        Me.fraBody.Controls.Add(Me.txtEmailBody)
        Me.fraBody.Location = New System.Drawing.Point(8, 203)
        Me.fraBody.Name = "fraBody"
        Me.fraBody.Size = New System.Drawing.Size(371, 69)
        Me.fraBody.TabIndex = 9
        Me.fraBody.TabStop = False
        Me.fraBody.Text = "Message"
        '
        'txtEmailBody
        '
        Me.txtEmailBody.AlwaysReadOnly = False
        Me.txtEmailBody.Location = New System.Drawing.Point(8, 17)
        Me.txtEmailBody.Multiline = True
        Me.txtEmailBody.Name = "txtEmailBody"
        Me.txtEmailBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailBody.Size = New System.Drawing.Size(351, 32)
        Me.txtEmailBody.TabIndex = 10
        '
        'lnkAttachment2
        '
        Me.lnkAttachment2.AutoSize = True
        Me.lnkAttachment2.Location = New System.Drawing.Point(131, 134)
        Me.lnkAttachment2.Name = "lnkAttachment2"
        Me.lnkAttachment2.Size = New System.Drawing.Size(72, 13)
        Me.lnkAttachment2.TabIndex = 15
        Me.lnkAttachment2.TabStop = True
        Me.lnkAttachment2.Text = "Attachment 2"
        Me.lnkAttachment2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lnkAttachment2.Visible = False
        '
        'frmSendEmail
        '
        Me.ClientSize = New System.Drawing.Size(382, 324)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSend)
        Me.Controls.Add(Me.fraBody)
        Me.Controls.Add(Me.fraHeader)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(390, 358)
        Me.Name = "frmSendEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Send E-Mail"
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.fraBody.ResumeLayout(False)
        Me.fraBody.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
