Partial Class ctlTFInvoiceItem
    Inherits PRILAVEX.ctlTFGridMember

    'Control overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents tfdecPieces As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtItemDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents cboFreightClass As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecWeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblPieces As System.Windows.Forms.Label
    Friend WithEvents lblFreightClass As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents tfdecContractFAK As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecBenchmarkFAK As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblContractFAK As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents tfdecHeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecWidth As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecLength As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblPallets As System.Windows.Forms.Label
    Friend WithEvents lblPackageType As System.Windows.Forms.Label
    Friend WithEvents tfdecPallets As PRILAVEX.ctlTFDecimal
    Friend WithEvents cboPackageType As System.Windows.Forms.ComboBox
    Friend WithEvents lblBenchmarkFAK As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.panHeader = New System.Windows.Forms.Panel
        Me.lblPallets = New System.Windows.Forms.Label
        Me.lblPackageType = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.lblWidth = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblBenchmarkFAK = New System.Windows.Forms.Label
        Me.lblContractFAK = New System.Windows.Forms.Label
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblFreightClass = New System.Windows.Forms.Label
        Me.lblPieces = New System.Windows.Forms.Label
        Me.lblItemDescription = New System.Windows.Forms.Label
        Me.panControls = New System.Windows.Forms.Panel
        Me.tfdecPallets = New PRILAVEX.ctlTFDecimal
        Me.cboPackageType = New System.Windows.Forms.ComboBox
        Me.tfdecHeight = New PRILAVEX.ctlTFDecimal
        Me.tfdecWidth = New PRILAVEX.ctlTFDecimal
        Me.tfdecLength = New PRILAVEX.ctlTFDecimal
        Me.tfdecBenchmarkFAK = New PRILAVEX.ctlTFDecimal
        Me.tfdecContractFAK = New PRILAVEX.ctlTFDecimal
        Me.tfdecPieces = New PRILAVEX.ctlTFDecimal
        Me.tfdecWeight = New PRILAVEX.ctlTFDecimal
        Me.txtItemDescription = New PRILAVEX.ctlTFTextBox
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.cboFreightClass = New System.Windows.Forms.ComboBox
        Me.panHeader.SuspendLayout()
        Me.panControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.lblPallets)
        Me.panHeader.Controls.Add(Me.lblPackageType)
        Me.panHeader.Controls.Add(Me.lblHeight)
        Me.panHeader.Controls.Add(Me.lblWidth)
        Me.panHeader.Controls.Add(Me.lblLength)
        Me.panHeader.Controls.Add(Me.lblBenchmarkFAK)
        Me.panHeader.Controls.Add(Me.lblContractFAK)
        Me.panHeader.Controls.Add(Me.lblWeight)
        Me.panHeader.Controls.Add(Me.lblFreightClass)
        Me.panHeader.Controls.Add(Me.lblPieces)
        Me.panHeader.Controls.Add(Me.lblItemDescription)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(580, 17)
        Me.panHeader.TabIndex = 0
        '
        'lblPallets
        '
        Me.lblPallets.Location = New System.Drawing.Point(328, 0)
        Me.lblPallets.Name = "lblPallets"
        Me.lblPallets.Size = New System.Drawing.Size(32, 16)
        Me.lblPallets.TabIndex = 5
        Me.lblPallets.Text = "Pkgs"
        '
        'lblPackageType
        '
        Me.lblPackageType.AutoSize = True
        Me.lblPackageType.Location = New System.Drawing.Point(256, 0)
        Me.lblPackageType.Name = "lblPackageType"
        Me.lblPackageType.Size = New System.Drawing.Size(53, 13)
        Me.lblPackageType.TabIndex = 4
        Me.lblPackageType.Text = "Pkg Type"
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(530, 1)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(24, 13)
        Me.lblHeight.TabIndex = 10
        Me.lblHeight.Text = "Hgt"
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(493, 1)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(26, 13)
        Me.lblWidth.TabIndex = 9
        Me.lblWidth.Text = "Wid"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(454, 1)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(25, 13)
        Me.lblLength.TabIndex = 8
        Me.lblLength.Text = "Len"
        '
        'lblBenchmarkFAK
        '
        Me.lblBenchmarkFAK.AutoSize = True
        Me.lblBenchmarkFAK.Location = New System.Drawing.Point(201, 0)
        Me.lblBenchmarkFAK.Name = "lblBenchmarkFAK"
        Me.lblBenchmarkFAK.Size = New System.Drawing.Size(49, 13)
        Me.lblBenchmarkFAK.TabIndex = 3
        Me.lblBenchmarkFAK.Text = "Ben FAK"
        '
        'lblContractFAK
        '
        Me.lblContractFAK.AutoSize = True
        Me.lblContractFAK.Location = New System.Drawing.Point(145, 0)
        Me.lblContractFAK.Name = "lblContractFAK"
        Me.lblContractFAK.Size = New System.Drawing.Size(49, 13)
        Me.lblContractFAK.TabIndex = 2
        Me.lblContractFAK.Text = "Con FAK"
        '
        'lblWeight
        '
        Me.lblWeight.AutoSize = True
        Me.lblWeight.Location = New System.Drawing.Point(404, 0)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(41, 13)
        Me.lblWeight.TabIndex = 7
        Me.lblWeight.Text = "Weight"
        '
        'lblFreightClass
        '
        Me.lblFreightClass.Location = New System.Drawing.Point(91, 0)
        Me.lblFreightClass.Name = "lblFreightClass"
        Me.lblFreightClass.Size = New System.Drawing.Size(40, 16)
        Me.lblFreightClass.TabIndex = 1
        Me.lblFreightClass.Text = "Class"
        '
        'lblPieces
        '
        Me.lblPieces.Location = New System.Drawing.Point(363, 0)
        Me.lblPieces.Name = "lblPieces"
        Me.lblPieces.Size = New System.Drawing.Size(32, 16)
        Me.lblPieces.TabIndex = 6
        Me.lblPieces.Text = "Pcs"
        '
        'lblItemDescription
        '
        Me.lblItemDescription.Location = New System.Drawing.Point(4, 0)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(32, 16)
        Me.lblItemDescription.TabIndex = 0
        Me.lblItemDescription.Text = "Desc"
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.tfdecPallets)
        Me.panControls.Controls.Add(Me.cboPackageType)
        Me.panControls.Controls.Add(Me.tfdecHeight)
        Me.panControls.Controls.Add(Me.tfdecWidth)
        Me.panControls.Controls.Add(Me.tfdecLength)
        Me.panControls.Controls.Add(Me.tfdecBenchmarkFAK)
        Me.panControls.Controls.Add(Me.tfdecContractFAK)
        Me.panControls.Controls.Add(Me.tfdecPieces)
        Me.panControls.Controls.Add(Me.tfdecWeight)
        Me.panControls.Controls.Add(Me.txtItemDescription)
        Me.panControls.Controls.Add(Me.lnkDelete)
        Me.panControls.Controls.Add(Me.cboFreightClass)
        Me.panControls.Location = New System.Drawing.Point(0, 48)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(580, 34)
        Me.panControls.TabIndex = 1
        '
        'tfdecPallets
        '
        Me.tfdecPallets.AlwaysReadOnly = False
        Me.tfdecPallets.ClearOnZero = False
        Me.tfdecPallets.DecimalCharacter = "."
        Me.tfdecPallets.Location = New System.Drawing.Point(332, 6)
        Me.tfdecPallets.Name = "tfdecPallets"
        Me.tfdecPallets.NumberOfDecimals = 0
        Me.tfdecPallets.Size = New System.Drawing.Size(30, 20)
        Me.tfdecPallets.TabIndex = 5
        Me.tfdecPallets.Text = "0"
        Me.tfdecPallets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPallets.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboPackageType
        '
        Me.cboPackageType.Location = New System.Drawing.Point(257, 5)
        Me.cboPackageType.Name = "cboPackageType"
        Me.cboPackageType.Size = New System.Drawing.Size(72, 21)
        Me.cboPackageType.TabIndex = 4
        '
        'tfdecHeight
        '
        Me.tfdecHeight.AlwaysReadOnly = False
        Me.tfdecHeight.ClearOnZero = False
        Me.tfdecHeight.DecimalCharacter = "."
        Me.tfdecHeight.Location = New System.Drawing.Point(526, 6)
        Me.tfdecHeight.Name = "tfdecHeight"
        Me.tfdecHeight.NumberOfDecimals = 1
        Me.tfdecHeight.Size = New System.Drawing.Size(36, 20)
        Me.tfdecHeight.TabIndex = 10
        Me.tfdecHeight.Text = "0.0"
        Me.tfdecHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecHeight.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecWidth
        '
        Me.tfdecWidth.AlwaysReadOnly = False
        Me.tfdecWidth.ClearOnZero = False
        Me.tfdecWidth.DecimalCharacter = "."
        Me.tfdecWidth.Location = New System.Drawing.Point(489, 6)
        Me.tfdecWidth.Name = "tfdecWidth"
        Me.tfdecWidth.NumberOfDecimals = 1
        Me.tfdecWidth.Size = New System.Drawing.Size(36, 20)
        Me.tfdecWidth.TabIndex = 9
        Me.tfdecWidth.Text = "0.0"
        Me.tfdecWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecWidth.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecLength
        '
        Me.tfdecLength.AlwaysReadOnly = False
        Me.tfdecLength.ClearOnZero = False
        Me.tfdecLength.DecimalCharacter = "."
        Me.tfdecLength.Location = New System.Drawing.Point(452, 6)
        Me.tfdecLength.Name = "tfdecLength"
        Me.tfdecLength.NumberOfDecimals = 1
        Me.tfdecLength.Size = New System.Drawing.Size(36, 20)
        Me.tfdecLength.TabIndex = 8
        Me.tfdecLength.Text = "0.0"
        Me.tfdecLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecBenchmarkFAK
        '
        Me.tfdecBenchmarkFAK.AlwaysReadOnly = True
        Me.tfdecBenchmarkFAK.ClearOnZero = False
        Me.tfdecBenchmarkFAK.DecimalCharacter = "."
        Me.tfdecBenchmarkFAK.Location = New System.Drawing.Point(201, 6)
        Me.tfdecBenchmarkFAK.Name = "tfdecBenchmarkFAK"
        Me.tfdecBenchmarkFAK.NumberOfDecimals = 1
        Me.tfdecBenchmarkFAK.ReadOnly = True
        Me.tfdecBenchmarkFAK.Size = New System.Drawing.Size(54, 20)
        Me.tfdecBenchmarkFAK.TabIndex = 3
        Me.tfdecBenchmarkFAK.TabStop = False
        Me.tfdecBenchmarkFAK.Text = "0.0"
        Me.tfdecBenchmarkFAK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBenchmarkFAK.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecContractFAK
        '
        Me.tfdecContractFAK.AlwaysReadOnly = True
        Me.tfdecContractFAK.ClearOnZero = False
        Me.tfdecContractFAK.DecimalCharacter = "."
        Me.tfdecContractFAK.Location = New System.Drawing.Point(145, 6)
        Me.tfdecContractFAK.Name = "tfdecContractFAK"
        Me.tfdecContractFAK.NumberOfDecimals = 1
        Me.tfdecContractFAK.ReadOnly = True
        Me.tfdecContractFAK.Size = New System.Drawing.Size(54, 20)
        Me.tfdecContractFAK.TabIndex = 2
        Me.tfdecContractFAK.TabStop = False
        Me.tfdecContractFAK.Text = "0.0"
        Me.tfdecContractFAK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecContractFAK.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecPieces
        '
        Me.tfdecPieces.AlwaysReadOnly = False
        Me.tfdecPieces.ClearOnZero = False
        Me.tfdecPieces.DecimalCharacter = "."
        Me.tfdecPieces.Location = New System.Drawing.Point(364, 6)
        Me.tfdecPieces.Name = "tfdecPieces"
        Me.tfdecPieces.NumberOfDecimals = 0
        Me.tfdecPieces.Size = New System.Drawing.Size(30, 20)
        Me.tfdecPieces.TabIndex = 6
        Me.tfdecPieces.Text = "0"
        Me.tfdecPieces.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPieces.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecWeight
        '
        Me.tfdecWeight.AlwaysReadOnly = False
        Me.tfdecWeight.ClearOnZero = False
        Me.tfdecWeight.DecimalCharacter = "."
        Me.tfdecWeight.Location = New System.Drawing.Point(395, 6)
        Me.tfdecWeight.Name = "tfdecWeight"
        Me.tfdecWeight.NumberOfDecimals = 1
        Me.tfdecWeight.Size = New System.Drawing.Size(55, 20)
        Me.tfdecWeight.TabIndex = 7
        Me.tfdecWeight.Text = "0.0"
        Me.tfdecWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecWeight.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'txtItemDescription
        '
        Me.txtItemDescription.AlwaysReadOnly = False
        Me.txtItemDescription.Location = New System.Drawing.Point(4, 6)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(84, 20)
        Me.txtItemDescription.TabIndex = 0
        '
        'lnkDelete
        '
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDelete.LinkColor = System.Drawing.Color.Red
        Me.lnkDelete.Location = New System.Drawing.Point(563, 6)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(17, 16)
        Me.lnkDelete.TabIndex = 11
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "X"
        '
        'cboFreightClass
        '
        Me.cboFreightClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreightClass.Location = New System.Drawing.Point(91, 6)
        Me.cboFreightClass.Name = "cboFreightClass"
        Me.cboFreightClass.Size = New System.Drawing.Size(54, 21)
        Me.cboFreightClass.TabIndex = 1
        '
        'ctlTFInvoiceItem
        '
        Me.Controls.Add(Me.panControls)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "ctlTFInvoiceItem"
        Me.Size = New System.Drawing.Size(581, 88)
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.panControls.ResumeLayout(False)
        Me.panControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
