<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlTFInvoiceTransactionDetail
    Inherits PRILAVEX.ctlTFGridMember

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents lblPRONumber As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents lblUnappliedAmount As System.Windows.Forms.Label
    Friend WithEvents lblAppliedAmount As System.Windows.Forms.Label
    Friend WithEvents lblGLCode As System.Windows.Forms.Label
    Friend WithEvents lblChargeAmount As System.Windows.Forms.Label
    Friend WithEvents txtPRONumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtGLCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblAmountToApply As System.Windows.Forms.Label
    Friend WithEvents tfdecBalance As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecUnappliedAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAppliedAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecChargeAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAmountToApply As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceNumber As PRILAVEX.ctlTFTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panControls = New System.Windows.Forms.Panel
        Me.tfdecAmountToApply = New PRILAVEX.ctlTFDecimal
        Me.txtGLCode = New PRILAVEX.ctlTFTextBox
        Me.txtPRONumber = New PRILAVEX.ctlTFTextBox
        Me.tfdecBalance = New PRILAVEX.ctlTFDecimal
        Me.tfdecUnappliedAmount = New PRILAVEX.ctlTFDecimal
        Me.tfdecAppliedAmount = New PRILAVEX.ctlTFDecimal
        Me.tfdecChargeAmount = New PRILAVEX.ctlTFDecimal
        Me.panHeader = New System.Windows.Forms.Panel
        Me.lblAmountToApply = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblUnappliedAmount = New System.Windows.Forms.Label
        Me.lblAppliedAmount = New System.Windows.Forms.Label
        Me.lblGLCode = New System.Windows.Forms.Label
        Me.lblChargeAmount = New System.Windows.Forms.Label
        Me.lblPRONumber = New System.Windows.Forms.Label
        Me.lblInvoiceNumber = New System.Windows.Forms.Label
        Me.txtInvoiceNumber = New PRILAVEX.ctlTFTextBox
        Me.panControls.SuspendLayout()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.txtInvoiceNumber)
        Me.panControls.Controls.Add(Me.tfdecAmountToApply)
        Me.panControls.Controls.Add(Me.txtGLCode)
        Me.panControls.Controls.Add(Me.txtPRONumber)
        Me.panControls.Controls.Add(Me.tfdecBalance)
        Me.panControls.Controls.Add(Me.tfdecUnappliedAmount)
        Me.panControls.Controls.Add(Me.tfdecAppliedAmount)
        Me.panControls.Controls.Add(Me.tfdecChargeAmount)
        Me.panControls.Location = New System.Drawing.Point(0, 32)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(680, 32)
        Me.panControls.TabIndex = 9
        '
        'tfdecAmountToApply
        '
        Me.tfdecAmountToApply.AlwaysReadOnly = False
        Me.tfdecAmountToApply.AutoSize = False
        Me.tfdecAmountToApply.ClearOnZero = False
        Me.tfdecAmountToApply.DecimalCharacter = "."
        Me.tfdecAmountToApply.Location = New System.Drawing.Point(608, 6)
        Me.tfdecAmountToApply.Name = "tfdecAmountToApply"
        Me.tfdecAmountToApply.NumberOfDecimals = 2
        Me.tfdecAmountToApply.Size = New System.Drawing.Size(64, 21)
        Me.tfdecAmountToApply.TabIndex = 17
        Me.tfdecAmountToApply.Text = "0.00"
        Me.tfdecAmountToApply.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAmountToApply.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtGLCode
        '
        Me.txtGLCode.AlwaysReadOnly = True
        Me.txtGLCode.AutoSize = False
        Me.txtGLCode.Location = New System.Drawing.Point(240, 7)
        Me.txtGLCode.Name = "txtGLCode"
        Me.txtGLCode.ReadOnly = True
        Me.txtGLCode.Size = New System.Drawing.Size(112, 21)
        Me.txtGLCode.TabIndex = 16
        Me.txtGLCode.TabStop = False
        Me.txtGLCode.Text = ""
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AlwaysReadOnly = True
        Me.txtPRONumber.AutoSize = False
        Me.txtPRONumber.Location = New System.Drawing.Point(120, 7)
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.ReadOnly = True
        Me.txtPRONumber.Size = New System.Drawing.Size(120, 21)
        Me.txtPRONumber.TabIndex = 15
        Me.txtPRONumber.TabStop = False
        Me.txtPRONumber.Text = ""
        '
        'tfdecBalance
        '
        Me.tfdecBalance.AlwaysReadOnly = True
        Me.tfdecBalance.AutoSize = False
        Me.tfdecBalance.ClearOnZero = False
        Me.tfdecBalance.DecimalCharacter = "."
        Me.tfdecBalance.Location = New System.Drawing.Point(544, 6)
        Me.tfdecBalance.Name = "tfdecBalance"
        Me.tfdecBalance.NumberOfDecimals = 2
        Me.tfdecBalance.ReadOnly = True
        Me.tfdecBalance.Size = New System.Drawing.Size(64, 21)
        Me.tfdecBalance.TabIndex = 14
        Me.tfdecBalance.TabStop = False
        Me.tfdecBalance.Text = "0.00"
        Me.tfdecBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBalance.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecUnappliedAmount
        '
        Me.tfdecUnappliedAmount.AlwaysReadOnly = True
        Me.tfdecUnappliedAmount.AutoSize = False
        Me.tfdecUnappliedAmount.ClearOnZero = False
        Me.tfdecUnappliedAmount.DecimalCharacter = "."
        Me.tfdecUnappliedAmount.Location = New System.Drawing.Point(480, 6)
        Me.tfdecUnappliedAmount.Name = "tfdecUnappliedAmount"
        Me.tfdecUnappliedAmount.NumberOfDecimals = 2
        Me.tfdecUnappliedAmount.ReadOnly = True
        Me.tfdecUnappliedAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecUnappliedAmount.TabIndex = 13
        Me.tfdecUnappliedAmount.TabStop = False
        Me.tfdecUnappliedAmount.Text = "0.00"
        Me.tfdecUnappliedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecUnappliedAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecAppliedAmount
        '
        Me.tfdecAppliedAmount.AlwaysReadOnly = True
        Me.tfdecAppliedAmount.AutoSize = False
        Me.tfdecAppliedAmount.ClearOnZero = False
        Me.tfdecAppliedAmount.DecimalCharacter = "."
        Me.tfdecAppliedAmount.Location = New System.Drawing.Point(416, 6)
        Me.tfdecAppliedAmount.Name = "tfdecAppliedAmount"
        Me.tfdecAppliedAmount.NumberOfDecimals = 2
        Me.tfdecAppliedAmount.ReadOnly = True
        Me.tfdecAppliedAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecAppliedAmount.TabIndex = 12
        Me.tfdecAppliedAmount.TabStop = False
        Me.tfdecAppliedAmount.Text = "0.00"
        Me.tfdecAppliedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAppliedAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecChargeAmount
        '
        Me.tfdecChargeAmount.AlwaysReadOnly = True
        Me.tfdecChargeAmount.AutoSize = False
        Me.tfdecChargeAmount.ClearOnZero = False
        Me.tfdecChargeAmount.DecimalCharacter = "."
        Me.tfdecChargeAmount.Location = New System.Drawing.Point(352, 6)
        Me.tfdecChargeAmount.Name = "tfdecChargeAmount"
        Me.tfdecChargeAmount.NumberOfDecimals = 2
        Me.tfdecChargeAmount.ReadOnly = True
        Me.tfdecChargeAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecChargeAmount.TabIndex = 9
        Me.tfdecChargeAmount.TabStop = False
        Me.tfdecChargeAmount.Text = "0.00"
        Me.tfdecChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.lblInvoiceNumber)
        Me.panHeader.Controls.Add(Me.lblAmountToApply)
        Me.panHeader.Controls.Add(Me.lblBalance)
        Me.panHeader.Controls.Add(Me.lblUnappliedAmount)
        Me.panHeader.Controls.Add(Me.lblAppliedAmount)
        Me.panHeader.Controls.Add(Me.lblGLCode)
        Me.panHeader.Controls.Add(Me.lblChargeAmount)
        Me.panHeader.Controls.Add(Me.lblPRONumber)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(680, 32)
        Me.panHeader.TabIndex = 8
        '
        'lblAmountToApply
        '
        Me.lblAmountToApply.Location = New System.Drawing.Point(608, 6)
        Me.lblAmountToApply.Name = "lblAmountToApply"
        Me.lblAmountToApply.Size = New System.Drawing.Size(56, 24)
        Me.lblAmountToApply.TabIndex = 6
        Me.lblAmountToApply.Text = "Amount to Apply"
        Me.lblAmountToApply.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblBalance
        '
        Me.lblBalance.Location = New System.Drawing.Point(544, 6)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(56, 24)
        Me.lblBalance.TabIndex = 5
        Me.lblBalance.Text = "Balance"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblUnappliedAmount
        '
        Me.lblUnappliedAmount.Location = New System.Drawing.Point(480, 6)
        Me.lblUnappliedAmount.Name = "lblUnappliedAmount"
        Me.lblUnappliedAmount.Size = New System.Drawing.Size(56, 24)
        Me.lblUnappliedAmount.TabIndex = 4
        Me.lblUnappliedAmount.Text = "Unapplied Amount"
        Me.lblUnappliedAmount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblAppliedAmount
        '
        Me.lblAppliedAmount.Location = New System.Drawing.Point(424, 6)
        Me.lblAppliedAmount.Name = "lblAppliedAmount"
        Me.lblAppliedAmount.Size = New System.Drawing.Size(56, 24)
        Me.lblAppliedAmount.TabIndex = 3
        Me.lblAppliedAmount.Text = "Applied Amount"
        Me.lblAppliedAmount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblGLCode
        '
        Me.lblGLCode.AutoSize = True
        Me.lblGLCode.Location = New System.Drawing.Point(232, 14)
        Me.lblGLCode.Name = "lblGLCode"
        Me.lblGLCode.Size = New System.Drawing.Size(49, 16)
        Me.lblGLCode.TabIndex = 2
        Me.lblGLCode.Text = "GL Code"
        Me.lblGLCode.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblChargeAmount
        '
        Me.lblChargeAmount.Location = New System.Drawing.Point(360, 6)
        Me.lblChargeAmount.Name = "lblChargeAmount"
        Me.lblChargeAmount.Size = New System.Drawing.Size(56, 24)
        Me.lblChargeAmount.TabIndex = 1
        Me.lblChargeAmount.Text = "Charge Amount"
        Me.lblChargeAmount.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblPRONumber
        '
        Me.lblPRONumber.Location = New System.Drawing.Point(104, 14)
        Me.lblPRONumber.Name = "lblPRONumber"
        Me.lblPRONumber.Size = New System.Drawing.Size(40, 16)
        Me.lblPRONumber.TabIndex = 0
        Me.lblPRONumber.Text = "PRO #"
        Me.lblPRONumber.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblInvoiceNumber
        '
        Me.lblInvoiceNumber.Location = New System.Drawing.Point(8, 16)
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.lblInvoiceNumber.Size = New System.Drawing.Size(64, 16)
        Me.lblInvoiceNumber.TabIndex = 7
        Me.lblInvoiceNumber.Text = "Invoice #"
        Me.lblInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtInvoiceNumber
        '
        Me.txtInvoiceNumber.AlwaysReadOnly = True
        Me.txtInvoiceNumber.AutoSize = False
        Me.txtInvoiceNumber.Location = New System.Drawing.Point(8, 6)
        Me.txtInvoiceNumber.Name = "txtInvoiceNumber"
        Me.txtInvoiceNumber.ReadOnly = True
        Me.txtInvoiceNumber.Size = New System.Drawing.Size(112, 21)
        Me.txtInvoiceNumber.TabIndex = 18
        Me.txtInvoiceNumber.TabStop = False
        Me.txtInvoiceNumber.Text = ""
        '
        'ctlTFInvoiceTransactionDetail
        '
        Me.Controls.Add(Me.panControls)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "ctlTFInvoiceTransactionDetail"
        Me.Size = New System.Drawing.Size(680, 72)
        Me.panControls.ResumeLayout(False)
        Me.panHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
