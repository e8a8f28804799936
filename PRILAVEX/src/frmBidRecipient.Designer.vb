<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBidRecipient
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
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraDataEntry = New System.Windows.Forms.GroupBox
        Me.cboService = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tfphoFax = New PRILAVEX.ctlTFPhoneNumber
        Me.Label2 = New System.Windows.Forms.Label
        Me.tfphoPhone = New PRILAVEX.ctlTFPhoneNumber
        Me.lblRecipientFax = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetRecipientCode = New System.Windows.Forms.LinkLabel
        Me.txtCode = New PRILAVEX.ctlTFTextBox
        Me.cboDeliveryMethod = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmail = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fraDataEntry.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(291, 190)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(264, 190)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraDataEntry
        '
        Me.fraDataEntry.Controls.Add(Me.cboService)
        Me.fraDataEntry.Controls.Add(Me.Label5)
        Me.fraDataEntry.Controls.Add(Me.tfphoFax)
        Me.fraDataEntry.Controls.Add(Me.Label2)
        Me.fraDataEntry.Controls.Add(Me.tfphoPhone)
        Me.fraDataEntry.Controls.Add(Me.lblRecipientFax)
        Me.fraDataEntry.Controls.Add(Me.Label1)
        Me.fraDataEntry.Controls.Add(Me.txtName)
        Me.fraDataEntry.Controls.Add(Me.lnkGetRecipientCode)
        Me.fraDataEntry.Controls.Add(Me.txtCode)
        Me.fraDataEntry.Controls.Add(Me.cboDeliveryMethod)
        Me.fraDataEntry.Controls.Add(Me.Label4)
        Me.fraDataEntry.Controls.Add(Me.txtEmail)
        Me.fraDataEntry.Controls.Add(Me.Label3)
        Me.fraDataEntry.Location = New System.Drawing.Point(7, 0)
        Me.fraDataEntry.Name = "fraDataEntry"
        Me.fraDataEntry.Size = New System.Drawing.Size(324, 184)
        Me.fraDataEntry.TabIndex = 0
        Me.fraDataEntry.TabStop = False
        '
        'cboService
        '
        Me.cboService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboService.FormattingEnabled = True
        Me.cboService.Location = New System.Drawing.Point(74, 58)
        Me.cboService.Name = "cboService"
        Me.cboService.Size = New System.Drawing.Size(241, 21)
        Me.cboService.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Service:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoFax
        '
        Me.tfphoFax.AcceptsReturn = True
        Me.tfphoFax.AlwaysReadOnly = False
        Me.tfphoFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoFax.Country = Nothing
        Me.tfphoFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoFax.Location = New System.Drawing.Point(74, 156)
        Me.tfphoFax.MaxLength = 0
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoFax.Size = New System.Drawing.Size(241, 21)
        Me.tfphoFax.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Fax:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoPhone
        '
        Me.tfphoPhone.AcceptsReturn = True
        Me.tfphoPhone.AlwaysReadOnly = False
        Me.tfphoPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoPhone.Country = Nothing
        Me.tfphoPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoPhone.Location = New System.Drawing.Point(74, 131)
        Me.tfphoPhone.MaxLength = 0
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoPhone.Size = New System.Drawing.Size(241, 21)
        Me.tfphoPhone.TabIndex = 11
        '
        'lblRecipientFax
        '
        Me.lblRecipientFax.AutoSize = True
        Me.lblRecipientFax.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecipientFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecipientFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecipientFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecipientFax.Location = New System.Drawing.Point(7, 131)
        Me.lblRecipientFax.Name = "lblRecipientFax"
        Me.lblRecipientFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecipientFax.Size = New System.Drawing.Size(41, 13)
        Me.lblRecipientFax.TabIndex = 10
        Me.lblRecipientFax.Text = "Phone:"
        Me.lblRecipientFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(74, 82)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(241, 21)
        Me.txtName.TabIndex = 7
        '
        'lnkGetRecipientCode
        '
        Me.lnkGetRecipientCode.Location = New System.Drawing.Point(7, 34)
        Me.lnkGetRecipientCode.Name = "lnkGetRecipientCode"
        Me.lnkGetRecipientCode.Size = New System.Drawing.Size(61, 16)
        Me.lnkGetRecipientCode.TabIndex = 2
        Me.lnkGetRecipientCode.TabStop = True
        Me.lnkGetRecipientCode.Text = "Recipient:"
        Me.lnkGetRecipientCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.AlwaysReadOnly = False
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(74, 34)
        Me.txtCode.MaxLength = 0
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(64, 21)
        Me.txtCode.TabIndex = 3
        '
        'cboDeliveryMethod
        '
        Me.cboDeliveryMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeliveryMethod.FormattingEnabled = True
        Me.cboDeliveryMethod.Location = New System.Drawing.Point(74, 11)
        Me.cboDeliveryMethod.Name = "cboDeliveryMethod"
        Me.cboDeliveryMethod.Size = New System.Drawing.Size(110, 21)
        Me.cboDeliveryMethod.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Deliver Via:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.AlwaysReadOnly = False
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(74, 106)
        Me.txtEmail.MaxLength = 0
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(241, 21)
        Me.txtEmail.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Email:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBidRecipient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(339, 210)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraDataEntry)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBidRecipient"
        Me.Text = "Recipient"
        Me.fraDataEntry.ResumeLayout(False)
        Me.fraDataEntry.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraDataEntry As System.Windows.Forms.GroupBox
    Public WithEvents lblRecipientFax As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtName As ctlTFTextBox
    Friend WithEvents lnkGetRecipientCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtCode As ctlTFTextBox
    Friend WithEvents cboDeliveryMethod As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtEmail As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label

    Public Sub New(ByVal bIsDistributionList As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mbIsDistributionList = bIsDistributionList
        InitializeForm()
    End Sub
    Friend WithEvents cboService As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents tfphoFax As ctlTFPhoneNumber
End Class
