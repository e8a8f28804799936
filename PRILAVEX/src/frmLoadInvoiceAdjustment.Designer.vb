<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoiceAdjustment
	Inherits PRILAVEX.frmTFBase

	'Form overrides dispose to clean up the component list.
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

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
	Friend WithEvents fraCharge As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerReferenceNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents lblChargeCode As System.Windows.Forms.Label
    Friend WithEvents cboChargeCode As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecChargeAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtChargeComments As PRILAVEX.ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblCharge As System.Windows.Forms.Label
    Friend WithEvents lnkGetGLCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtGLCode As PRILAVEX.ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraCharge = New System.Windows.Forms.GroupBox
        Me.lnkGetGLCode = New System.Windows.Forms.LinkLabel
        Me.txtGLCode = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCustomerReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.lblChargeCode = New System.Windows.Forms.Label
        Me.cboChargeCode = New System.Windows.Forms.ComboBox
        Me.tfdecChargeAmount = New PRILAVEX.ctlTFDecimal
        Me.txtChargeComments = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblCharge = New System.Windows.Forms.Label
        Me.fraCharge.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(295, 190)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 8
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(239, 190)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 7
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraCharge
        '
        Me.fraCharge.Controls.Add(Me.lnkGetGLCode)
        Me.fraCharge.Controls.Add(Me.txtGLCode)
        Me.fraCharge.Controls.Add(Me.Label1)
        Me.fraCharge.Controls.Add(Me.txtCustomerReferenceNumber)
        Me.fraCharge.Controls.Add(Me.lblChargeCode)
        Me.fraCharge.Controls.Add(Me.cboChargeCode)
        Me.fraCharge.Controls.Add(Me.tfdecChargeAmount)
        Me.fraCharge.Controls.Add(Me.txtChargeComments)
        Me.fraCharge.Controls.Add(Me.Label5)
        Me.fraCharge.Controls.Add(Me.lblCharge)
        Me.fraCharge.Location = New System.Drawing.Point(8, 8)
        Me.fraCharge.Name = "fraCharge"
        Me.fraCharge.Size = New System.Drawing.Size(344, 178)
        Me.fraCharge.TabIndex = 0
        Me.fraCharge.TabStop = False
        Me.fraCharge.Text = "Adjustment Information"
        '
        'lnkGetGLCode
        '
        Me.lnkGetGLCode.Location = New System.Drawing.Point(8, 64)
        Me.lnkGetGLCode.Name = "lnkGetGLCode"
        Me.lnkGetGLCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetGLCode.TabIndex = 4
        Me.lnkGetGLCode.TabStop = True
        Me.lnkGetGLCode.Text = "GL Code:"
        Me.lnkGetGLCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGLCode
        '
        Me.txtGLCode.AlwaysReadOnly = False
        Me.txtGLCode.Location = New System.Drawing.Point(72, 64)
        Me.txtGLCode.Name = "txtGLCode"
        Me.txtGLCode.Size = New System.Drawing.Size(88, 20)
        Me.txtGLCode.TabIndex = 5
        Me.txtGLCode.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(168, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 135
        Me.Label1.Text = "Reference #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCustomerReferenceNumber
        '
        Me.txtCustomerReferenceNumber.AlwaysReadOnly = False
        Me.txtCustomerReferenceNumber.Location = New System.Drawing.Point(240, 40)
        Me.txtCustomerReferenceNumber.Name = "txtCustomerReferenceNumber"
        Me.txtCustomerReferenceNumber.Size = New System.Drawing.Size(96, 20)
        Me.txtCustomerReferenceNumber.TabIndex = 3
        Me.txtCustomerReferenceNumber.Text = ""
        '
        'lblChargeCode
        '
        Me.lblChargeCode.AutoSize = True
        Me.lblChargeCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblChargeCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblChargeCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChargeCode.Location = New System.Drawing.Point(8, 16)
        Me.lblChargeCode.Name = "lblChargeCode"
        Me.lblChargeCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblChargeCode.Size = New System.Drawing.Size(56, 17)
        Me.lblChargeCode.TabIndex = 133
        Me.lblChargeCode.Text = "Chg Code:"
        Me.lblChargeCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboChargeCode
        '
        Me.cboChargeCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeCode.Location = New System.Drawing.Point(72, 16)
        Me.cboChargeCode.Name = "cboChargeCode"
        Me.cboChargeCode.Size = New System.Drawing.Size(264, 21)
        Me.cboChargeCode.TabIndex = 1
        '
        'tfdecChargeAmount
        '
        Me.tfdecChargeAmount.AlwaysReadOnly = False
        Me.tfdecChargeAmount.DecimalCharacter = "."
        Me.tfdecChargeAmount.Location = New System.Drawing.Point(72, 40)
        Me.tfdecChargeAmount.Name = "tfdecChargeAmount"
        Me.tfdecChargeAmount.NumberOfDecimals = 2
        Me.tfdecChargeAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecChargeAmount.TabIndex = 2
        Me.tfdecChargeAmount.TabStop = False
        Me.tfdecChargeAmount.Text = "0.00"
        Me.tfdecChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtChargeComments
        '
        Me.txtChargeComments.AlwaysReadOnly = False
        Me.txtChargeComments.Location = New System.Drawing.Point(72, 89)
        Me.txtChargeComments.Multiline = True
        Me.txtChargeComments.Name = "txtChargeComments"
        Me.txtChargeComments.Size = New System.Drawing.Size(264, 80)
        Me.txtChargeComments.TabIndex = 6
        Me.txtChargeComments.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(61, 17)
        Me.Label5.TabIndex = 127
        Me.Label5.Text = "Comments:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCharge
        '
        Me.lblCharge.BackColor = System.Drawing.SystemColors.Control
        Me.lblCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCharge.Location = New System.Drawing.Point(8, 40)
        Me.lblCharge.Name = "lblCharge"
        Me.lblCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCharge.Size = New System.Drawing.Size(56, 14)
        Me.lblCharge.TabIndex = 123
        Me.lblCharge.Text = "Amount:"
        Me.lblCharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadInvoiceAdjustment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(360, 212)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraCharge)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(366, 222)
        Me.Name = "frmLoadInvoiceAdjustment"
        Me.Text = "Invoice Adjustment"
        Me.fraCharge.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
