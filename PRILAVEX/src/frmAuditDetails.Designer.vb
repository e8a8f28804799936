Partial Class frmAuditDetails
#Region "Windows Form Designer generated code "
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
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lnkPerformAudit = New System.Windows.Forms.LinkLabel()
        Me.fraContract = New System.Windows.Forms.GroupBox()
        Me.txtContractRateProfileDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtContractTariff = New PRILAVEX.ctlTFTextBox()
        Me.lblContractAmount = New System.Windows.Forms.Label()
        Me.lblContractRebate = New System.Windows.Forms.Label()
        Me.lblContractMinimumCharge = New System.Windows.Forms.Label()
        Me.lblContractDiscount = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraBenchmark = New System.Windows.Forms.GroupBox()
        Me.txtBenchmarkRateProfileDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBenchmarkTariff = New PRILAVEX.ctlTFTextBox()
        Me.lblBenchmarkAmount = New System.Windows.Forms.Label()
        Me.lblBenchmarkRebate = New System.Windows.Forms.Label()
        Me.lblBenchmarkMinimumCharge = New System.Windows.Forms.Label()
        Me.lblBenchmarkDiscount = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.fraSummary = New System.Windows.Forms.GroupBox()
        Me.lblCarrierAmountMinusRebate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPayAmountMinusRebate = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDifferenceFromCarrier = New System.Windows.Forms.Label()
        Me.lblBenchmarkSavings = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblDifferenceFromContract = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cboContractDifferenceReason = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblCarrierAmount = New System.Windows.Forms.Label()
        Me.lblCarrierRebate = New System.Windows.Forms.Label()
        Me.lblCarrierDiscount = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblPayAmount = New System.Windows.Forms.Label()
        Me.lblPayRebate = New System.Windows.Forms.Label()
        Me.lblPayDiscount = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tabCharges = New System.Windows.Forms.TabControl()
        Me.pagCharges = New System.Windows.Forms.TabPage()
        Me.panAuditCharges = New PRILAVEX.ctlTFGridPanel()
        Me.pagAdjustments = New System.Windows.Forms.TabPage()
        Me.panAdjustments = New PRILAVEX.ctlTFGridPanel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkShortPay20 = New System.Windows.Forms.LinkLabel()
        Me.lnkCreateAdjustments = New System.Windows.Forms.LinkLabel()
        Me.fraCustomer = New System.Windows.Forms.GroupBox()
        Me.tfdecAuditFee = New PRILAVEX.ctlTFDecimal()
        Me.tfdecCustomerAmount = New PRILAVEX.ctlTFDecimal()
        Me.txtAuditProfileBillingMethod = New PRILAVEX.ctlTFTextBox()
        Me.txtCustomerRateProfileDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCustomerTariff = New PRILAVEX.ctlTFTextBox()
        Me.lnkCalculateCustomerAmount = New System.Windows.Forms.LinkLabel()
        Me.lblCustomerAmount = New System.Windows.Forms.Label()
        Me.lblAuditFee = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.fraContract.SuspendLayout()
        Me.fraBenchmark.SuspendLayout()
        Me.fraSummary.SuspendLayout()
        Me.tabCharges.SuspendLayout()
        Me.pagCharges.SuspendLayout()
        Me.pagAdjustments.SuspendLayout()
        Me.fraCustomer.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkPerformAudit
        '
        Me.lnkPerformAudit.AutoSize = True
        Me.lnkPerformAudit.Location = New System.Drawing.Point(5, 412)
        Me.lnkPerformAudit.Name = "lnkPerformAudit"
        Me.lnkPerformAudit.Size = New System.Drawing.Size(70, 13)
        Me.lnkPerformAudit.TabIndex = 5
        Me.lnkPerformAudit.TabStop = True
        Me.lnkPerformAudit.Text = "Perform Audit"
        '
        'fraContract
        '
        Me.fraContract.Controls.Add(Me.txtContractRateProfileDescription)
        Me.fraContract.Controls.Add(Me.Label17)
        Me.fraContract.Controls.Add(Me.txtContractTariff)
        Me.fraContract.Controls.Add(Me.lblContractAmount)
        Me.fraContract.Controls.Add(Me.lblContractRebate)
        Me.fraContract.Controls.Add(Me.lblContractMinimumCharge)
        Me.fraContract.Controls.Add(Me.lblContractDiscount)
        Me.fraContract.Controls.Add(Me.Label7)
        Me.fraContract.Controls.Add(Me.Label6)
        Me.fraContract.Controls.Add(Me.Label5)
        Me.fraContract.Controls.Add(Me.Label4)
        Me.fraContract.Controls.Add(Me.Label3)
        Me.fraContract.Location = New System.Drawing.Point(8, 150)
        Me.fraContract.Name = "fraContract"
        Me.fraContract.Size = New System.Drawing.Size(375, 105)
        Me.fraContract.TabIndex = 1
        Me.fraContract.TabStop = False
        Me.fraContract.Text = "Contract Pricing"
        '
        'txtContractRateProfileDescription
        '
        Me.txtContractRateProfileDescription.AlwaysReadOnly = True
        Me.txtContractRateProfileDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractRateProfileDescription.Location = New System.Drawing.Point(71, 18)
        Me.txtContractRateProfileDescription.Name = "txtContractRateProfileDescription"
        Me.txtContractRateProfileDescription.ReadOnly = True
        Me.txtContractRateProfileDescription.Size = New System.Drawing.Size(297, 20)
        Me.txtContractRateProfileDescription.TabIndex = 1
        Me.txtContractRateProfileDescription.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Profile:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContractTariff
        '
        Me.txtContractTariff.AlwaysReadOnly = True
        Me.txtContractTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractTariff.Location = New System.Drawing.Point(71, 42)
        Me.txtContractTariff.Name = "txtContractTariff"
        Me.txtContractTariff.ReadOnly = True
        Me.txtContractTariff.Size = New System.Drawing.Size(297, 20)
        Me.txtContractTariff.TabIndex = 3
        Me.txtContractTariff.TabStop = False
        '
        'lblContractAmount
        '
        Me.lblContractAmount.AutoSize = True
        Me.lblContractAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblContractAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblContractAmount.Location = New System.Drawing.Point(72, 84)
        Me.lblContractAmount.Name = "lblContractAmount"
        Me.lblContractAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractAmount.Size = New System.Drawing.Size(52, 13)
        Me.lblContractAmount.TabIndex = 11
        Me.lblContractAmount.Text = "$514.00"
        Me.lblContractAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContractRebate
        '
        Me.lblContractRebate.AutoSize = True
        Me.lblContractRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblContractRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractRebate.Location = New System.Drawing.Point(305, 65)
        Me.lblContractRebate.Name = "lblContractRebate"
        Me.lblContractRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblContractRebate.TabIndex = 9
        Me.lblContractRebate.Text = "0%"
        Me.lblContractRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContractMinimumCharge
        '
        Me.lblContractMinimumCharge.AutoSize = True
        Me.lblContractMinimumCharge.BackColor = System.Drawing.SystemColors.Control
        Me.lblContractMinimumCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractMinimumCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractMinimumCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractMinimumCharge.Location = New System.Drawing.Point(72, 65)
        Me.lblContractMinimumCharge.Name = "lblContractMinimumCharge"
        Me.lblContractMinimumCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractMinimumCharge.Size = New System.Drawing.Size(41, 13)
        Me.lblContractMinimumCharge.TabIndex = 5
        Me.lblContractMinimumCharge.Text = "$55.00"
        Me.lblContractMinimumCharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContractDiscount
        '
        Me.lblContractDiscount.AutoSize = True
        Me.lblContractDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblContractDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContractDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContractDiscount.Location = New System.Drawing.Point(183, 65)
        Me.lblContractDiscount.Name = "lblContractDiscount"
        Me.lblContractDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContractDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblContractDiscount.TabIndex = 7
        Me.lblContractDiscount.Text = "70%"
        Me.lblContractDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Total:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(251, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Rebate:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Minimum:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(129, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Discount:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Rate Base:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraBenchmark
        '
        Me.fraBenchmark.Controls.Add(Me.txtBenchmarkRateProfileDescription)
        Me.fraBenchmark.Controls.Add(Me.Label23)
        Me.fraBenchmark.Controls.Add(Me.txtBenchmarkTariff)
        Me.fraBenchmark.Controls.Add(Me.lblBenchmarkAmount)
        Me.fraBenchmark.Controls.Add(Me.lblBenchmarkRebate)
        Me.fraBenchmark.Controls.Add(Me.lblBenchmarkMinimumCharge)
        Me.fraBenchmark.Controls.Add(Me.lblBenchmarkDiscount)
        Me.fraBenchmark.Controls.Add(Me.Label18)
        Me.fraBenchmark.Controls.Add(Me.Label19)
        Me.fraBenchmark.Controls.Add(Me.Label20)
        Me.fraBenchmark.Controls.Add(Me.Label21)
        Me.fraBenchmark.Controls.Add(Me.Label22)
        Me.fraBenchmark.Location = New System.Drawing.Point(387, 150)
        Me.fraBenchmark.Name = "fraBenchmark"
        Me.fraBenchmark.Size = New System.Drawing.Size(375, 105)
        Me.fraBenchmark.TabIndex = 2
        Me.fraBenchmark.TabStop = False
        Me.fraBenchmark.Text = "Benchmark Pricing"
        '
        'txtBenchmarkRateProfileDescription
        '
        Me.txtBenchmarkRateProfileDescription.AlwaysReadOnly = True
        Me.txtBenchmarkRateProfileDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBenchmarkRateProfileDescription.Location = New System.Drawing.Point(72, 18)
        Me.txtBenchmarkRateProfileDescription.Name = "txtBenchmarkRateProfileDescription"
        Me.txtBenchmarkRateProfileDescription.ReadOnly = True
        Me.txtBenchmarkRateProfileDescription.Size = New System.Drawing.Size(297, 20)
        Me.txtBenchmarkRateProfileDescription.TabIndex = 1
        Me.txtBenchmarkRateProfileDescription.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(7, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(41, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Profile:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBenchmarkTariff
        '
        Me.txtBenchmarkTariff.AlwaysReadOnly = True
        Me.txtBenchmarkTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBenchmarkTariff.Location = New System.Drawing.Point(72, 42)
        Me.txtBenchmarkTariff.Name = "txtBenchmarkTariff"
        Me.txtBenchmarkTariff.ReadOnly = True
        Me.txtBenchmarkTariff.Size = New System.Drawing.Size(297, 20)
        Me.txtBenchmarkTariff.TabIndex = 3
        Me.txtBenchmarkTariff.TabStop = False
        '
        'lblBenchmarkAmount
        '
        Me.lblBenchmarkAmount.AutoSize = True
        Me.lblBenchmarkAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBenchmarkAmount.Location = New System.Drawing.Point(72, 84)
        Me.lblBenchmarkAmount.Name = "lblBenchmarkAmount"
        Me.lblBenchmarkAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkAmount.Size = New System.Drawing.Size(52, 13)
        Me.lblBenchmarkAmount.TabIndex = 11
        Me.lblBenchmarkAmount.Text = "$514.00"
        Me.lblBenchmarkAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenchmarkRebate
        '
        Me.lblBenchmarkRebate.AutoSize = True
        Me.lblBenchmarkRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBenchmarkRebate.Location = New System.Drawing.Point(305, 65)
        Me.lblBenchmarkRebate.Name = "lblBenchmarkRebate"
        Me.lblBenchmarkRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblBenchmarkRebate.TabIndex = 9
        Me.lblBenchmarkRebate.Text = "0%"
        Me.lblBenchmarkRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenchmarkMinimumCharge
        '
        Me.lblBenchmarkMinimumCharge.AutoSize = True
        Me.lblBenchmarkMinimumCharge.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkMinimumCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkMinimumCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkMinimumCharge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBenchmarkMinimumCharge.Location = New System.Drawing.Point(72, 65)
        Me.lblBenchmarkMinimumCharge.Name = "lblBenchmarkMinimumCharge"
        Me.lblBenchmarkMinimumCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkMinimumCharge.Size = New System.Drawing.Size(41, 13)
        Me.lblBenchmarkMinimumCharge.TabIndex = 5
        Me.lblBenchmarkMinimumCharge.Text = "$55.00"
        Me.lblBenchmarkMinimumCharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenchmarkDiscount
        '
        Me.lblBenchmarkDiscount.AutoSize = True
        Me.lblBenchmarkDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBenchmarkDiscount.Location = New System.Drawing.Point(183, 65)
        Me.lblBenchmarkDiscount.Name = "lblBenchmarkDiscount"
        Me.lblBenchmarkDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblBenchmarkDiscount.TabIndex = 7
        Me.lblBenchmarkDiscount.Text = "70%"
        Me.lblBenchmarkDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Total:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(251, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Rebate:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 65)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Minimum:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(129, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(52, 13)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Discount:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(60, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Rate Base:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSummary
        '
        Me.fraSummary.Controls.Add(Me.lblCarrierAmountMinusRebate)
        Me.fraSummary.Controls.Add(Me.Label2)
        Me.fraSummary.Controls.Add(Me.lblPayAmountMinusRebate)
        Me.fraSummary.Controls.Add(Me.Label9)
        Me.fraSummary.Controls.Add(Me.lblDifferenceFromCarrier)
        Me.fraSummary.Controls.Add(Me.lblBenchmarkSavings)
        Me.fraSummary.Controls.Add(Me.Label40)
        Me.fraSummary.Controls.Add(Me.Label38)
        Me.fraSummary.Controls.Add(Me.lblDifferenceFromContract)
        Me.fraSummary.Controls.Add(Me.Label36)
        Me.fraSummary.Controls.Add(Me.cboContractDifferenceReason)
        Me.fraSummary.Controls.Add(Me.Label34)
        Me.fraSummary.Controls.Add(Me.lblCarrierAmount)
        Me.fraSummary.Controls.Add(Me.lblCarrierRebate)
        Me.fraSummary.Controls.Add(Me.lblCarrierDiscount)
        Me.fraSummary.Controls.Add(Me.Label28)
        Me.fraSummary.Controls.Add(Me.Label32)
        Me.fraSummary.Controls.Add(Me.Label33)
        Me.fraSummary.Controls.Add(Me.lblPayAmount)
        Me.fraSummary.Controls.Add(Me.lblPayRebate)
        Me.fraSummary.Controls.Add(Me.lblPayDiscount)
        Me.fraSummary.Controls.Add(Me.Label29)
        Me.fraSummary.Controls.Add(Me.Label30)
        Me.fraSummary.Controls.Add(Me.Label31)
        Me.fraSummary.Location = New System.Drawing.Point(387, 260)
        Me.fraSummary.Name = "fraSummary"
        Me.fraSummary.Size = New System.Drawing.Size(375, 149)
        Me.fraSummary.TabIndex = 4
        Me.fraSummary.TabStop = False
        Me.fraSummary.Text = "Audit Summary"
        '
        'lblCarrierAmountMinusRebate
        '
        Me.lblCarrierAmountMinusRebate.AutoSize = True
        Me.lblCarrierAmountMinusRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierAmountMinusRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierAmountMinusRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierAmountMinusRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierAmountMinusRebate.Location = New System.Drawing.Point(275, 48)
        Me.lblCarrierAmountMinusRebate.Name = "lblCarrierAmountMinusRebate"
        Me.lblCarrierAmountMinusRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierAmountMinusRebate.Size = New System.Drawing.Size(47, 13)
        Me.lblCarrierAmountMinusRebate.TabIndex = 11
        Me.lblCarrierAmountMinusRebate.Text = "$600.00"
        Me.lblCarrierAmountMinusRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(165, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(109, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Carrier Total (-Reb.):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayAmountMinusRebate
        '
        Me.lblPayAmountMinusRebate.AutoSize = True
        Me.lblPayAmountMinusRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayAmountMinusRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayAmountMinusRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayAmountMinusRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayAmountMinusRebate.Location = New System.Drawing.Point(101, 48)
        Me.lblPayAmountMinusRebate.Name = "lblPayAmountMinusRebate"
        Me.lblPayAmountMinusRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayAmountMinusRebate.Size = New System.Drawing.Size(47, 13)
        Me.lblPayAmountMinusRebate.TabIndex = 9
        Me.lblPayAmountMinusRebate.Text = "$600.00"
        Me.lblPayAmountMinusRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Pay Total (-Reb.):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDifferenceFromCarrier
        '
        Me.lblDifferenceFromCarrier.AutoSize = True
        Me.lblDifferenceFromCarrier.BackColor = System.Drawing.SystemColors.Control
        Me.lblDifferenceFromCarrier.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDifferenceFromCarrier.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifferenceFromCarrier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDifferenceFromCarrier.Location = New System.Drawing.Point(140, 107)
        Me.lblDifferenceFromCarrier.Name = "lblDifferenceFromCarrier"
        Me.lblDifferenceFromCarrier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDifferenceFromCarrier.Size = New System.Drawing.Size(47, 13)
        Me.lblDifferenceFromCarrier.TabIndex = 19
        Me.lblDifferenceFromCarrier.Text = "$600.00"
        Me.lblDifferenceFromCarrier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenchmarkSavings
        '
        Me.lblBenchmarkSavings.AutoSize = True
        Me.lblBenchmarkSavings.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkSavings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkSavings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkSavings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBenchmarkSavings.Location = New System.Drawing.Point(140, 125)
        Me.lblBenchmarkSavings.Name = "lblBenchmarkSavings"
        Me.lblBenchmarkSavings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkSavings.Size = New System.Drawing.Size(47, 13)
        Me.lblBenchmarkSavings.TabIndex = 21
        Me.lblBenchmarkSavings.Text = "$600.00"
        Me.lblBenchmarkSavings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 125)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(103, 13)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Benchmark Savings:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(8, 107)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(122, 13)
        Me.Label38.TabIndex = 18
        Me.Label38.Text = "Difference from Carrier:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDifferenceFromContract
        '
        Me.lblDifferenceFromContract.AutoSize = True
        Me.lblDifferenceFromContract.BackColor = System.Drawing.SystemColors.Control
        Me.lblDifferenceFromContract.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDifferenceFromContract.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifferenceFromContract.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDifferenceFromContract.Location = New System.Drawing.Point(140, 90)
        Me.lblDifferenceFromContract.Name = "lblDifferenceFromContract"
        Me.lblDifferenceFromContract.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDifferenceFromContract.Size = New System.Drawing.Size(47, 13)
        Me.lblDifferenceFromContract.TabIndex = 17
        Me.lblDifferenceFromContract.Text = "$600.00"
        Me.lblDifferenceFromContract.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 90)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(131, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Difference from Contract:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContractDifferenceReason
        '
        Me.cboContractDifferenceReason.BackColor = System.Drawing.SystemColors.Window
        Me.cboContractDifferenceReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContractDifferenceReason.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContractDifferenceReason.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContractDifferenceReason.ItemHeight = 13
        Me.cboContractDifferenceReason.Location = New System.Drawing.Point(216, 111)
        Me.cboContractDifferenceReason.Name = "cboContractDifferenceReason"
        Me.cboContractDifferenceReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContractDifferenceReason.Size = New System.Drawing.Size(144, 21)
        Me.cboContractDifferenceReason.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(216, 93)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(155, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Reason for diff. from contract:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierAmount
        '
        Me.lblCarrierAmount.AutoSize = True
        Me.lblCarrierAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCarrierAmount.Location = New System.Drawing.Point(275, 64)
        Me.lblCarrierAmount.Name = "lblCarrierAmount"
        Me.lblCarrierAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierAmount.Size = New System.Drawing.Size(52, 13)
        Me.lblCarrierAmount.TabIndex = 15
        Me.lblCarrierAmount.Text = "$600.00"
        Me.lblCarrierAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierRebate
        '
        Me.lblCarrierRebate.AutoSize = True
        Me.lblCarrierRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierRebate.Location = New System.Drawing.Point(275, 32)
        Me.lblCarrierRebate.Name = "lblCarrierRebate"
        Me.lblCarrierRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblCarrierRebate.TabIndex = 7
        Me.lblCarrierRebate.Text = "0%"
        Me.lblCarrierRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierDiscount
        '
        Me.lblCarrierDiscount.AutoSize = True
        Me.lblCarrierDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierDiscount.Location = New System.Drawing.Point(275, 15)
        Me.lblCarrierDiscount.Name = "lblCarrierDiscount"
        Me.lblCarrierDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblCarrierDiscount.TabIndex = 3
        Me.lblCarrierDiscount.Text = "70%"
        Me.lblCarrierDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(165, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "Carrier Total:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(165, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(82, 13)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Carrier Rebate:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(165, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(88, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Carrier Discount:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayAmount
        '
        Me.lblPayAmount.AutoSize = True
        Me.lblPayAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayAmount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPayAmount.Location = New System.Drawing.Point(101, 64)
        Me.lblPayAmount.Name = "lblPayAmount"
        Me.lblPayAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayAmount.Size = New System.Drawing.Size(52, 13)
        Me.lblPayAmount.TabIndex = 13
        Me.lblPayAmount.Text = "$600.00"
        Me.lblPayAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayRebate
        '
        Me.lblPayRebate.AutoSize = True
        Me.lblPayRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayRebate.Location = New System.Drawing.Point(101, 32)
        Me.lblPayRebate.Name = "lblPayRebate"
        Me.lblPayRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblPayRebate.TabIndex = 5
        Me.lblPayRebate.Text = "0%"
        Me.lblPayRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayDiscount
        '
        Me.lblPayDiscount.AutoSize = True
        Me.lblPayDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayDiscount.Location = New System.Drawing.Point(101, 15)
        Me.lblPayDiscount.Name = "lblPayDiscount"
        Me.lblPayDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblPayDiscount.TabIndex = 1
        Me.lblPayDiscount.Text = "70%"
        Me.lblPayDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Pay Total:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Pay Rebate:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(73, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Pay Discount:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabCharges
        '
        Me.tabCharges.Controls.Add(Me.pagCharges)
        Me.tabCharges.Controls.Add(Me.pagAdjustments)
        Me.tabCharges.Location = New System.Drawing.Point(8, 8)
        Me.tabCharges.Name = "tabCharges"
        Me.tabCharges.SelectedIndex = 0
        Me.tabCharges.Size = New System.Drawing.Size(754, 136)
        Me.tabCharges.TabIndex = 0
        '
        'pagCharges
        '
        Me.pagCharges.Controls.Add(Me.panAuditCharges)
        Me.pagCharges.Location = New System.Drawing.Point(4, 22)
        Me.pagCharges.Name = "pagCharges"
        Me.pagCharges.Size = New System.Drawing.Size(746, 110)
        Me.pagCharges.TabIndex = 0
        Me.pagCharges.Text = "Charges"
        '
        'panAuditCharges
        '
        Me.panAuditCharges.AutoScroll = True
        Me.panAuditCharges.GridMemberType = Nothing
        Me.panAuditCharges.HeaderRowDisplay = PRILAVEX.ctlTFGridPanel.tfHeaderRowDisplay.NoHeader
        Me.panAuditCharges.IsReadOnly = False
        Me.panAuditCharges.IsUS = True
        Me.panAuditCharges.LoadInvoiceIsReadOnly = False
        Me.panAuditCharges.Location = New System.Drawing.Point(0, 0)
        Me.panAuditCharges.Name = "panAuditCharges"
        Me.panAuditCharges.RowPadding = 0
        Me.panAuditCharges.Size = New System.Drawing.Size(200, 100)
        Me.panAuditCharges.SystemOfMeasurement = "English"
        Me.panAuditCharges.TabIndex = 0
        '
        'pagAdjustments
        '
        Me.pagAdjustments.Controls.Add(Me.panAdjustments)
        Me.pagAdjustments.Location = New System.Drawing.Point(4, 22)
        Me.pagAdjustments.Name = "pagAdjustments"
        Me.pagAdjustments.Size = New System.Drawing.Size(746, 110)
        Me.pagAdjustments.TabIndex = 1
        Me.pagAdjustments.Text = "Adjustments"
        '
        'panAdjustments
        '
        Me.panAdjustments.GridMemberType = Nothing
        Me.panAdjustments.HeaderRowDisplay = PRILAVEX.ctlTFGridPanel.tfHeaderRowDisplay.NoHeader
        Me.panAdjustments.IsReadOnly = False
        Me.panAdjustments.IsUS = True
        Me.panAdjustments.LoadInvoiceIsReadOnly = False
        Me.panAdjustments.Location = New System.Drawing.Point(0, 0)
        Me.panAdjustments.Name = "panAdjustments"
        Me.panAdjustments.RowPadding = 0
        Me.panAdjustments.Size = New System.Drawing.Size(200, 100)
        Me.panAdjustments.SystemOfMeasurement = "English"
        Me.panAdjustments.TabIndex = 0
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(680, 412)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 8
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(720, 412)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 9
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkShortPay20
        '
        Me.lnkShortPay20.AutoSize = True
        Me.lnkShortPay20.Location = New System.Drawing.Point(85, 412)
        Me.lnkShortPay20.Name = "lnkShortPay20"
        Me.lnkShortPay20.Size = New System.Drawing.Size(76, 13)
        Me.lnkShortPay20.TabIndex = 6
        Me.lnkShortPay20.TabStop = True
        Me.lnkShortPay20.Text = "Short-Pay 20%"
        '
        'lnkCreateAdjustments
        '
        Me.lnkCreateAdjustments.AutoSize = True
        Me.lnkCreateAdjustments.Location = New System.Drawing.Point(169, 412)
        Me.lnkCreateAdjustments.Name = "lnkCreateAdjustments"
        Me.lnkCreateAdjustments.Size = New System.Drawing.Size(98, 13)
        Me.lnkCreateAdjustments.TabIndex = 7
        Me.lnkCreateAdjustments.TabStop = True
        Me.lnkCreateAdjustments.Text = "Create Adjustments"
        '
        'fraCustomer
        '
        Me.fraCustomer.Controls.Add(Me.tfdecAuditFee)
        Me.fraCustomer.Controls.Add(Me.tfdecCustomerAmount)
        Me.fraCustomer.Controls.Add(Me.txtAuditProfileBillingMethod)
        Me.fraCustomer.Controls.Add(Me.txtCustomerRateProfileDescription)
        Me.fraCustomer.Controls.Add(Me.Label24)
        Me.fraCustomer.Controls.Add(Me.txtCustomerTariff)
        Me.fraCustomer.Controls.Add(Me.lnkCalculateCustomerAmount)
        Me.fraCustomer.Controls.Add(Me.lblCustomerAmount)
        Me.fraCustomer.Controls.Add(Me.lblAuditFee)
        Me.fraCustomer.Controls.Add(Me.Label14)
        Me.fraCustomer.Controls.Add(Me.Label16)
        Me.fraCustomer.Location = New System.Drawing.Point(7, 260)
        Me.fraCustomer.Name = "fraCustomer"
        Me.fraCustomer.Size = New System.Drawing.Size(375, 149)
        Me.fraCustomer.TabIndex = 3
        Me.fraCustomer.TabStop = False
        Me.fraCustomer.Text = "Customer Charges"
        '
        'tfdecAuditFee
        '
        Me.tfdecAuditFee.AlwaysReadOnly = False
        Me.tfdecAuditFee.ClearOnZero = False
        Me.tfdecAuditFee.DecimalCharacter = "."
        Me.tfdecAuditFee.Location = New System.Drawing.Point(71, 115)
        Me.tfdecAuditFee.Name = "tfdecAuditFee"
        Me.tfdecAuditFee.NumberOfDecimals = 2
        Me.tfdecAuditFee.Size = New System.Drawing.Size(80, 20)
        Me.tfdecAuditFee.TabIndex = 10
        Me.tfdecAuditFee.TabStop = False
        Me.tfdecAuditFee.Text = "0.00"
        Me.tfdecAuditFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditFee.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecCustomerAmount
        '
        Me.tfdecCustomerAmount.AlwaysReadOnly = False
        Me.tfdecCustomerAmount.ClearOnZero = False
        Me.tfdecCustomerAmount.DecimalCharacter = "."
        Me.tfdecCustomerAmount.Location = New System.Drawing.Point(71, 91)
        Me.tfdecCustomerAmount.Name = "tfdecCustomerAmount"
        Me.tfdecCustomerAmount.NumberOfDecimals = 2
        Me.tfdecCustomerAmount.Size = New System.Drawing.Size(80, 20)
        Me.tfdecCustomerAmount.TabIndex = 7
        Me.tfdecCustomerAmount.Text = "0.00"
        Me.tfdecCustomerAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCustomerAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'txtAuditProfileBillingMethod
        '
        Me.txtAuditProfileBillingMethod.AlwaysReadOnly = True
        Me.txtAuditProfileBillingMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAuditProfileBillingMethod.Location = New System.Drawing.Point(71, 67)
        Me.txtAuditProfileBillingMethod.Name = "txtAuditProfileBillingMethod"
        Me.txtAuditProfileBillingMethod.ReadOnly = True
        Me.txtAuditProfileBillingMethod.Size = New System.Drawing.Size(297, 20)
        Me.txtAuditProfileBillingMethod.TabIndex = 5
        Me.txtAuditProfileBillingMethod.TabStop = False
        '
        'txtCustomerRateProfileDescription
        '
        Me.txtCustomerRateProfileDescription.AlwaysReadOnly = True
        Me.txtCustomerRateProfileDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomerRateProfileDescription.Location = New System.Drawing.Point(71, 18)
        Me.txtCustomerRateProfileDescription.Name = "txtCustomerRateProfileDescription"
        Me.txtCustomerRateProfileDescription.ReadOnly = True
        Me.txtCustomerRateProfileDescription.Size = New System.Drawing.Size(297, 20)
        Me.txtCustomerRateProfileDescription.TabIndex = 1
        Me.txtCustomerRateProfileDescription.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Profile:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCustomerTariff
        '
        Me.txtCustomerTariff.AlwaysReadOnly = True
        Me.txtCustomerTariff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomerTariff.Location = New System.Drawing.Point(71, 43)
        Me.txtCustomerTariff.Name = "txtCustomerTariff"
        Me.txtCustomerTariff.ReadOnly = True
        Me.txtCustomerTariff.Size = New System.Drawing.Size(297, 20)
        Me.txtCustomerTariff.TabIndex = 3
        Me.txtCustomerTariff.TabStop = False
        '
        'lnkCalculateCustomerAmount
        '
        Me.lnkCalculateCustomerAmount.AutoSize = True
        Me.lnkCalculateCustomerAmount.Location = New System.Drawing.Point(152, 94)
        Me.lnkCalculateCustomerAmount.Name = "lnkCalculateCustomerAmount"
        Me.lnkCalculateCustomerAmount.Size = New System.Drawing.Size(68, 13)
        Me.lnkCalculateCustomerAmount.TabIndex = 8
        Me.lnkCalculateCustomerAmount.Text = "Re-Calculate"
        '
        'lblCustomerAmount
        '
        Me.lblCustomerAmount.AutoSize = True
        Me.lblCustomerAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerAmount.Location = New System.Drawing.Point(8, 92)
        Me.lblCustomerAmount.Name = "lblCustomerAmount"
        Me.lblCustomerAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerAmount.Size = New System.Drawing.Size(50, 13)
        Me.lblCustomerAmount.TabIndex = 6
        Me.lblCustomerAmount.Text = "Bill Total:"
        Me.lblCustomerAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAuditFee
        '
        Me.lblAuditFee.AutoSize = True
        Me.lblAuditFee.BackColor = System.Drawing.SystemColors.Control
        Me.lblAuditFee.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuditFee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuditFee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuditFee.Location = New System.Drawing.Point(8, 117)
        Me.lblAuditFee.Name = "lblAuditFee"
        Me.lblAuditFee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuditFee.Size = New System.Drawing.Size(50, 13)
        Me.lblAuditFee.TabIndex = 9
        Me.lblAuditFee.Text = "Txn Fee:"
        Me.lblAuditFee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 67)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(56, 13)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Fee Type:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Rate Base:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAuditDetails
        '
        Me.AcceptButton = Me.lnkOk
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(768, 433)
        Me.Controls.Add(Me.fraCustomer)
        Me.Controls.Add(Me.lnkCreateAdjustments)
        Me.Controls.Add(Me.lnkShortPay20)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkPerformAudit)
        Me.Controls.Add(Me.tabCharges)
        Me.Controls.Add(Me.fraSummary)
        Me.Controls.Add(Me.fraBenchmark)
        Me.Controls.Add(Me.fraContract)
        Me.MinimumSize = New System.Drawing.Size(784, 471)
        Me.Name = "frmAuditDetails"
        Me.Text = "Audit Details"
        Me.fraContract.ResumeLayout(False)
        Me.fraContract.PerformLayout()
        Me.fraBenchmark.ResumeLayout(False)
        Me.fraBenchmark.PerformLayout()
        Me.fraSummary.ResumeLayout(False)
        Me.fraSummary.PerformLayout()
        Me.tabCharges.ResumeLayout(False)
        Me.pagCharges.ResumeLayout(False)
        Me.pagAdjustments.ResumeLayout(False)
        Me.fraCustomer.ResumeLayout(False)
        Me.fraCustomer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
    Friend WithEvents tabCharges As System.Windows.Forms.TabControl
    Friend WithEvents pagCharges As System.Windows.Forms.TabPage
    Public WithEvents lblContractAmount As System.Windows.Forms.Label
    Public WithEvents lblContractRebate As System.Windows.Forms.Label
    Public WithEvents lblContractDiscount As System.Windows.Forms.Label
    Public WithEvents lblBenchmarkAmount As System.Windows.Forms.Label
    Public WithEvents lblBenchmarkRebate As System.Windows.Forms.Label
    Public WithEvents lblBenchmarkDiscount As System.Windows.Forms.Label
    Public WithEvents lblCarrierAmount As System.Windows.Forms.Label
    Public WithEvents lblCarrierRebate As System.Windows.Forms.Label
    Public WithEvents lblCarrierDiscount As System.Windows.Forms.Label
    Public WithEvents lblPayAmount As System.Windows.Forms.Label
    Public WithEvents lblPayRebate As System.Windows.Forms.Label
    Public WithEvents lblPayDiscount As System.Windows.Forms.Label
    Public WithEvents lblBenchmarkSavings As System.Windows.Forms.Label
    Public WithEvents lblDifferenceFromContract As System.Windows.Forms.Label
    Public WithEvents lblDifferenceFromCarrier As System.Windows.Forms.Label
    Friend WithEvents panAuditCharges As ctlTFGridPanel
    Friend WithEvents lnkPerformAudit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents panAdjustments As ctlTFGridPanel
    Public WithEvents cboContractDifferenceReason As System.Windows.Forms.ComboBox
    Public WithEvents lblContractMinimumCharge As System.Windows.Forms.Label
    Public WithEvents lblBenchmarkMinimumCharge As System.Windows.Forms.Label
    Friend WithEvents txtContractTariff As ctlTFTextBox
    Friend WithEvents txtBenchmarkTariff As ctlTFTextBox
    Friend WithEvents fraContract As System.Windows.Forms.GroupBox
    Friend WithEvents fraBenchmark As System.Windows.Forms.GroupBox
    Friend WithEvents fraSummary As System.Windows.Forms.GroupBox
    Friend WithEvents lnkShortPay20 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreateAdjustments As System.Windows.Forms.LinkLabel
    Public WithEvents lblCarrierAmountMinusRebate As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblPayAmountMinusRebate As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtContractRateProfileDescription As ctlTFTextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBenchmarkRateProfileDescription As ctlTFTextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents fraCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustomerRateProfileDescription As ctlTFTextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerTariff As ctlTFTextBox
    Friend WithEvents lnkCalculateCustomerAmount As System.Windows.Forms.LinkLabel
    Public WithEvents lblCustomerAmount As System.Windows.Forms.Label
    Public WithEvents lblAuditFee As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAuditProfileBillingMethod As ctlTFTextBox
    Friend WithEvents tfdecAuditFee As ctlTFDecimal
    Friend WithEvents tfdecCustomerAmount As ctlTFDecimal
    Friend WithEvents pagAdjustments As System.Windows.Forms.TabPage
End Class
