Partial Class ctlTFAuditCharge
    Inherits PRILAVEX.ctlTFGridMember

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents tfdecContractChargeAmount As ctlTFDecimal
    Friend WithEvents tfdecCarrierChargeAmount As ctlTFDecimal
    Friend WithEvents tfdecPayChargeAmount As ctlTFDecimal
    Friend WithEvents lblContractChargeAmount As System.Windows.Forms.Label
    Friend WithEvents lblCarrierChargeAmount As System.Windows.Forms.Label
    Friend WithEvents lblPayChargeAmount As System.Windows.Forms.Label
    Friend WithEvents tfdecBenchmarkChargeAmount As ctlTFDecimal
    Friend WithEvents lblBenchmarkChargeAmount As System.Windows.Forms.Label
    Friend WithEvents lblChargeDescription As System.Windows.Forms.Label
    Friend WithEvents lblChargeCode As System.Windows.Forms.Label
    Friend WithEvents txtChargeCode As ctlTFTextBox
    Friend WithEvents cboChargeDescription As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panControls = New System.Windows.Forms.Panel()
        Me.tfdecBenchmarkChargeAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecContractChargeAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecCarrierChargeAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecPayChargeAmount = New PRILAVEX.ctlTFDecimal()
        Me.txtChargeCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.cboChargeDescription = New System.Windows.Forms.ComboBox()
        Me.panHeader = New System.Windows.Forms.Panel()
        Me.lblBenchmarkChargeAmount = New System.Windows.Forms.Label()
        Me.lblContractChargeAmount = New System.Windows.Forms.Label()
        Me.lblCarrierChargeAmount = New System.Windows.Forms.Label()
        Me.lblChargeDescription = New System.Windows.Forms.Label()
        Me.lblPayChargeAmount = New System.Windows.Forms.Label()
        Me.lblChargeCode = New System.Windows.Forms.Label()
        Me.panControls.SuspendLayout()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.tfdecBenchmarkChargeAmount)
        Me.panControls.Controls.Add(Me.tfdecContractChargeAmount)
        Me.panControls.Controls.Add(Me.tfdecCarrierChargeAmount)
        Me.panControls.Controls.Add(Me.tfdecPayChargeAmount)
        Me.panControls.Controls.Add(Me.txtChargeCode)
        Me.panControls.Controls.Add(Me.lnkDelete)
        Me.panControls.Controls.Add(Me.cboChargeDescription)
        Me.panControls.Location = New System.Drawing.Point(0, 32)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(408, 32)
        Me.panControls.TabIndex = 1
        '
        'tfdecBenchmarkChargeAmount
        '
        Me.tfdecBenchmarkChargeAmount.AlwaysReadOnly = False
        Me.tfdecBenchmarkChargeAmount.ClearOnZero = False
        Me.tfdecBenchmarkChargeAmount.DecimalCharacter = "."
        Me.tfdecBenchmarkChargeAmount.Location = New System.Drawing.Point(316, 6)
        Me.tfdecBenchmarkChargeAmount.Name = "tfdecBenchmarkChargeAmount"
        Me.tfdecBenchmarkChargeAmount.NumberOfDecimals = 2
        Me.tfdecBenchmarkChargeAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecBenchmarkChargeAmount.TabIndex = 5
        Me.tfdecBenchmarkChargeAmount.Text = "0.00"
        Me.tfdecBenchmarkChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBenchmarkChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecContractChargeAmount
        '
        Me.tfdecContractChargeAmount.AlwaysReadOnly = False
        Me.tfdecContractChargeAmount.ClearOnZero = False
        Me.tfdecContractChargeAmount.DecimalCharacter = "."
        Me.tfdecContractChargeAmount.Location = New System.Drawing.Point(250, 6)
        Me.tfdecContractChargeAmount.Name = "tfdecContractChargeAmount"
        Me.tfdecContractChargeAmount.NumberOfDecimals = 2
        Me.tfdecContractChargeAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecContractChargeAmount.TabIndex = 4
        Me.tfdecContractChargeAmount.Text = "0.00"
        Me.tfdecContractChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecContractChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecCarrierChargeAmount
        '
        Me.tfdecCarrierChargeAmount.AlwaysReadOnly = False
        Me.tfdecCarrierChargeAmount.ClearOnZero = False
        Me.tfdecCarrierChargeAmount.DecimalCharacter = "."
        Me.tfdecCarrierChargeAmount.Location = New System.Drawing.Point(184, 6)
        Me.tfdecCarrierChargeAmount.Name = "tfdecCarrierChargeAmount"
        Me.tfdecCarrierChargeAmount.NumberOfDecimals = 2
        Me.tfdecCarrierChargeAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecCarrierChargeAmount.TabIndex = 3
        Me.tfdecCarrierChargeAmount.Text = "0.00"
        Me.tfdecCarrierChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCarrierChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecPayChargeAmount
        '
        Me.tfdecPayChargeAmount.AlwaysReadOnly = False
        Me.tfdecPayChargeAmount.ClearOnZero = False
        Me.tfdecPayChargeAmount.DecimalCharacter = "."
        Me.tfdecPayChargeAmount.Location = New System.Drawing.Point(119, 6)
        Me.tfdecPayChargeAmount.Name = "tfdecPayChargeAmount"
        Me.tfdecPayChargeAmount.NumberOfDecimals = 2
        Me.tfdecPayChargeAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecPayChargeAmount.TabIndex = 2
        Me.tfdecPayChargeAmount.Text = "0.00"
        Me.tfdecPayChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPayChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'txtChargeCode
        '
        Me.txtChargeCode.AlwaysReadOnly = False
        Me.txtChargeCode.Location = New System.Drawing.Point(0, 6)
        Me.txtChargeCode.Name = "txtChargeCode"
        Me.txtChargeCode.Size = New System.Drawing.Size(40, 21)
        Me.txtChargeCode.TabIndex = 0
        Me.txtChargeCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkDelete
        '
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDelete.LinkColor = System.Drawing.Color.Red
        Me.lnkDelete.Location = New System.Drawing.Point(384, 6)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(17, 16)
        Me.lnkDelete.TabIndex = 6
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "X"
        '
        'cboChargeDescription
        '
        Me.cboChargeDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeDescription.DropDownWidth = 250
        Me.cboChargeDescription.Location = New System.Drawing.Point(42, 6)
        Me.cboChargeDescription.Name = "cboChargeDescription"
        Me.cboChargeDescription.Size = New System.Drawing.Size(77, 21)
        Me.cboChargeDescription.TabIndex = 1
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.lblBenchmarkChargeAmount)
        Me.panHeader.Controls.Add(Me.lblContractChargeAmount)
        Me.panHeader.Controls.Add(Me.lblCarrierChargeAmount)
        Me.panHeader.Controls.Add(Me.lblChargeDescription)
        Me.panHeader.Controls.Add(Me.lblPayChargeAmount)
        Me.panHeader.Controls.Add(Me.lblChargeCode)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(408, 16)
        Me.panHeader.TabIndex = 0
        '
        'lblBenchmarkChargeAmount
        '
        Me.lblBenchmarkChargeAmount.AutoSize = True
        Me.lblBenchmarkChargeAmount.Location = New System.Drawing.Point(316, 0)
        Me.lblBenchmarkChargeAmount.Name = "lblBenchmarkChargeAmount"
        Me.lblBenchmarkChargeAmount.Size = New System.Drawing.Size(61, 13)
        Me.lblBenchmarkChargeAmount.TabIndex = 5
        Me.lblBenchmarkChargeAmount.Text = "Benchmark"
        '
        'lblContractChargeAmount
        '
        Me.lblContractChargeAmount.AutoSize = True
        Me.lblContractChargeAmount.Location = New System.Drawing.Point(250, 0)
        Me.lblContractChargeAmount.Name = "lblContractChargeAmount"
        Me.lblContractChargeAmount.Size = New System.Drawing.Size(47, 13)
        Me.lblContractChargeAmount.TabIndex = 4
        Me.lblContractChargeAmount.Text = "Contract"
        '
        'lblCarrierChargeAmount
        '
        Me.lblCarrierChargeAmount.Location = New System.Drawing.Point(184, 0)
        Me.lblCarrierChargeAmount.Name = "lblCarrierChargeAmount"
        Me.lblCarrierChargeAmount.Size = New System.Drawing.Size(40, 16)
        Me.lblCarrierChargeAmount.TabIndex = 3
        Me.lblCarrierChargeAmount.Text = "Carrier"
        '
        'lblChargeDescription
        '
        Me.lblChargeDescription.AutoSize = True
        Me.lblChargeDescription.Location = New System.Drawing.Point(42, 0)
        Me.lblChargeDescription.Name = "lblChargeDescription"
        Me.lblChargeDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblChargeDescription.TabIndex = 1
        Me.lblChargeDescription.Text = "Description"
        '
        'lblPayChargeAmount
        '
        Me.lblPayChargeAmount.AutoSize = True
        Me.lblPayChargeAmount.Location = New System.Drawing.Point(119, 0)
        Me.lblPayChargeAmount.Name = "lblPayChargeAmount"
        Me.lblPayChargeAmount.Size = New System.Drawing.Size(25, 13)
        Me.lblPayChargeAmount.TabIndex = 2
        Me.lblPayChargeAmount.Text = "Pay"
        '
        'lblChargeCode
        '
        Me.lblChargeCode.Location = New System.Drawing.Point(0, 0)
        Me.lblChargeCode.Name = "lblChargeCode"
        Me.lblChargeCode.Size = New System.Drawing.Size(32, 16)
        Me.lblChargeCode.TabIndex = 0
        Me.lblChargeCode.Text = "Code"
        '
        'ctlTFAuditCharge
        '
        Me.Controls.Add(Me.panControls)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "ctlTFAuditCharge"
        Me.Size = New System.Drawing.Size(408, 72)
        Me.panControls.ResumeLayout(False)
        Me.panControls.PerformLayout()
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
