Partial Class frmRateProfileDetails
    Inherits PRILAVEX.frmTFBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabPricing = New System.Windows.Forms.TabPage()
        Me.fraPricing = New System.Windows.Forms.GroupBox()
        Me.tfdecMaximumPallets = New PRILAVEX.ctlTFDecimal()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.tfdecMinimumPallets = New PRILAVEX.ctlTFDecimal()
        Me.tfdecMaximumUnitWeight = New PRILAVEX.ctlTFDecimal()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.tfdecMinimumUnitWeight = New PRILAVEX.ctlTFDecimal()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lnkGetRateBase = New System.Windows.Forms.LinkLabel()
        Me.txtRateBaseDescription = New PRILAVEX.ctlTFTextBox()
        Me.optWeb = New System.Windows.Forms.RadioButton()
        Me.optRateBase = New System.Windows.Forms.RadioButton()
        Me.lnkGetContactAgentAccount = New System.Windows.Forms.LinkLabel()
        Me.txtContactAgentAccountDescription = New PRILAVEX.ctlTFTextBox()
        Me.tfdecMaximumCube = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tfdecMinimumCube = New PRILAVEX.ctlTFDecimal()
        Me.fraPricingDetails = New System.Windows.Forms.GroupBox()
        Me.panSimpleDiscount = New System.Windows.Forms.Panel()
        Me.tfdecMaximumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.tfdecMinimumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tfdecDiscount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecRebate = New PRILAVEX.ctlTFDecimal()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.panPricingDiscounts = New System.Windows.Forms.Panel()
        Me.lnkDeletePricingDiscount = New System.Windows.Forms.LinkLabel()
        Me.lnkEditPricingDiscount = New System.Windows.Forms.LinkLabel()
        Me.lnkAddPricingDiscount = New System.Windows.Forms.LinkLabel()
        Me.tflvwPricingDiscounts = New PRILAVEX.ctlTFListview()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboDiscountType = New System.Windows.Forms.ComboBox()
        Me.tfdecMaximumFreightClass = New PRILAVEX.ctlTFDecimal()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tfdecMinimumFreightClass = New PRILAVEX.ctlTFDecimal()
        Me.tfdecMaximumDensity = New PRILAVEX.ctlTFDecimal()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tfdecMinimumDensity = New PRILAVEX.ctlTFDecimal()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdecMaximumLength = New PRILAVEX.ctlTFDecimal()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tfdecMinimumLength = New PRILAVEX.ctlTFDecimal()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.tfdecMaximumWeight = New PRILAVEX.ctlTFDecimal()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.panPricingFilters = New System.Windows.Forms.Panel()
        Me.lnkDeletePricingFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkEditPricingFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddPricingFilter = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfdecMinimumWeight = New PRILAVEX.ctlTFDecimal()
        Me.tflvwPricingFilters = New PRILAVEX.ctlTFListview()
        Me.cboIntrastateOrInterstate_Pricing = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboDirectOrIndirect_Pricing = New System.Windows.Forms.ComboBox()
        Me.cboMethodOfPayment_Pricing = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tflvwPricing = New PRILAVEX.ctlTFListview()
        Me.tabFAK = New System.Windows.Forms.TabPage()
        Me.fraFAK = New System.Windows.Forms.GroupBox()
        Me.panFAKFilters = New System.Windows.Forms.Panel()
        Me.lnkDeleteFAKFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkEditFAKFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddFAKFilter = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfdecNegotiatedFreightClass = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecFreightClassTo = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfdecFreightClassFrom = New PRILAVEX.ctlTFDecimal()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tflvwFAKFilters = New PRILAVEX.ctlTFListview()
        Me.cboIntrastateOrInterstate_FAK = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboDirectOrIndirect_FAK = New System.Windows.Forms.ComboBox()
        Me.cboMethodOfPayment_FAK = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tflvwFAK = New PRILAVEX.ctlTFListview()
        Me.tabFuel = New System.Windows.Forms.TabPage()
        Me.fraFuelSurcharge = New System.Windows.Forms.GroupBox()
        Me.cboFuelSurchargePricingMethod = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblFuelSurchargeAverageType = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.tfdecFuelSurchargePricingMethodFactor = New PRILAVEX.ctlTFDecimal()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tfdecFuelSurchargeAverageAmountTo = New PRILAVEX.ctlTFDecimal()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tfdecFuelSurchargeAverageAmountFrom = New PRILAVEX.ctlTFDecimal()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.tflvwFuelSurcharge = New PRILAVEX.ctlTFListview()
        Me.tabAccessorials = New System.Windows.Forms.TabPage()
        Me.fraAccessorial = New System.Windows.Forms.GroupBox()
        Me.tfdecApplyWhenRangeTo = New PRILAVEX.ctlTFDecimal()
        Me.lblApplyWhenRangeTo = New System.Windows.Forms.Label()
        Me.tfdecApplyWhenRangeFrom = New PRILAVEX.ctlTFDecimal()
        Me.lblApplyWhenRangeFrom = New System.Windows.Forms.Label()
        Me.tfdecAccessorialMaximumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tfdecAccessorialMinimumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboApplyWhen = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblChargeType = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboCharge = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboRateType = New System.Windows.Forms.ComboBox()
        Me.tfdecRate = New PRILAVEX.ctlTFDecimal()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tflvwAccessorial = New PRILAVEX.ctlTFListview()
        Me.tabMain.SuspendLayout()
        Me.tabPricing.SuspendLayout()
        Me.fraPricing.SuspendLayout()
        Me.fraPricingDetails.SuspendLayout()
        Me.panSimpleDiscount.SuspendLayout()
        Me.panPricingDiscounts.SuspendLayout()
        Me.panPricingFilters.SuspendLayout()
        Me.tabFAK.SuspendLayout()
        Me.fraFAK.SuspendLayout()
        Me.panFAKFilters.SuspendLayout()
        Me.tabFuel.SuspendLayout()
        Me.fraFuelSurcharge.SuspendLayout()
        Me.tabAccessorials.SuspendLayout()
        Me.fraAccessorial.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabPricing)
        Me.tabMain.Controls.Add(Me.tabFAK)
        Me.tabMain.Controls.Add(Me.tabFuel)
        Me.tabMain.Controls.Add(Me.tabAccessorials)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(914, 539)
        Me.tabMain.TabIndex = 0
        '
        'tabPricing
        '
        Me.tabPricing.Controls.Add(Me.fraPricing)
        Me.tabPricing.Controls.Add(Me.tflvwPricing)
        Me.tabPricing.Location = New System.Drawing.Point(4, 22)
        Me.tabPricing.Name = "tabPricing"
        Me.tabPricing.Size = New System.Drawing.Size(906, 513)
        Me.tabPricing.TabIndex = 0
        Me.tabPricing.Text = "Pricing"
        '
        'fraPricing
        '
        Me.fraPricing.Controls.Add(Me.tfdecMaximumPallets)
        Me.fraPricing.Controls.Add(Me.Label40)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumPallets)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumUnitWeight)
        Me.fraPricing.Controls.Add(Me.Label38)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumUnitWeight)
        Me.fraPricing.Controls.Add(Me.Label37)
        Me.fraPricing.Controls.Add(Me.lnkGetRateBase)
        Me.fraPricing.Controls.Add(Me.txtRateBaseDescription)
        Me.fraPricing.Controls.Add(Me.optWeb)
        Me.fraPricing.Controls.Add(Me.optRateBase)
        Me.fraPricing.Controls.Add(Me.lnkGetContactAgentAccount)
        Me.fraPricing.Controls.Add(Me.txtContactAgentAccountDescription)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumCube)
        Me.fraPricing.Controls.Add(Me.Label5)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumCube)
        Me.fraPricing.Controls.Add(Me.fraPricingDetails)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumFreightClass)
        Me.fraPricing.Controls.Add(Me.Label36)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumFreightClass)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumDensity)
        Me.fraPricing.Controls.Add(Me.Label35)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumDensity)
        Me.fraPricing.Controls.Add(Me.Label4)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumLength)
        Me.fraPricing.Controls.Add(Me.Label21)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumLength)
        Me.fraPricing.Controls.Add(Me.Label34)
        Me.fraPricing.Controls.Add(Me.tfdecMaximumWeight)
        Me.fraPricing.Controls.Add(Me.Label22)
        Me.fraPricing.Controls.Add(Me.panPricingFilters)
        Me.fraPricing.Controls.Add(Me.Label16)
        Me.fraPricing.Controls.Add(Me.Label12)
        Me.fraPricing.Controls.Add(Me.tfdecMinimumWeight)
        Me.fraPricing.Controls.Add(Me.tflvwPricingFilters)
        Me.fraPricing.Controls.Add(Me.cboIntrastateOrInterstate_Pricing)
        Me.fraPricing.Controls.Add(Me.Label8)
        Me.fraPricing.Controls.Add(Me.cboDirectOrIndirect_Pricing)
        Me.fraPricing.Controls.Add(Me.cboMethodOfPayment_Pricing)
        Me.fraPricing.Controls.Add(Me.Label14)
        Me.fraPricing.Controls.Add(Me.Label15)
        Me.fraPricing.Location = New System.Drawing.Point(8, 218)
        Me.fraPricing.Name = "fraPricing"
        Me.fraPricing.Size = New System.Drawing.Size(877, 291)
        Me.fraPricing.TabIndex = 1
        Me.fraPricing.TabStop = False
        '
        'tfdecMaximumPallets
        '
        Me.tfdecMaximumPallets.AlwaysReadOnly = False
        Me.tfdecMaximumPallets.ClearOnZero = False
        Me.tfdecMaximumPallets.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumPallets.Location = New System.Drawing.Point(144, 266)
        Me.tfdecMaximumPallets.Name = "tfdecMaximumPallets"
        Me.tfdecMaximumPallets.NumberOfDecimals = 0
        Me.tfdecMaximumPallets.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumPallets.TabIndex = 29
        Me.tfdecMaximumPallets.Text = "0"
        Me.tfdecMaximumPallets.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 266)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 13)
        Me.Label40.TabIndex = 27
        Me.Label40.Text = "Pallets:"
        '
        'tfdecMinimumPallets
        '
        Me.tfdecMinimumPallets.AlwaysReadOnly = False
        Me.tfdecMinimumPallets.ClearOnZero = False
        Me.tfdecMinimumPallets.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumPallets.Location = New System.Drawing.Point(77, 266)
        Me.tfdecMinimumPallets.Name = "tfdecMinimumPallets"
        Me.tfdecMinimumPallets.NumberOfDecimals = 0
        Me.tfdecMinimumPallets.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumPallets.TabIndex = 28
        Me.tfdecMinimumPallets.Text = "0"
        Me.tfdecMinimumPallets.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecMaximumUnitWeight
        '
        Me.tfdecMaximumUnitWeight.AlwaysReadOnly = False
        Me.tfdecMaximumUnitWeight.ClearOnZero = False
        Me.tfdecMaximumUnitWeight.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumUnitWeight.Location = New System.Drawing.Point(144, 244)
        Me.tfdecMaximumUnitWeight.Name = "tfdecMaximumUnitWeight"
        Me.tfdecMaximumUnitWeight.NumberOfDecimals = 2
        Me.tfdecMaximumUnitWeight.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumUnitWeight.TabIndex = 26
        Me.tfdecMaximumUnitWeight.Text = "0.00"
        Me.tfdecMaximumUnitWeight.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 244)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(46, 13)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Unit Wt:"
        '
        'tfdecMinimumUnitWeight
        '
        Me.tfdecMinimumUnitWeight.AlwaysReadOnly = False
        Me.tfdecMinimumUnitWeight.ClearOnZero = False
        Me.tfdecMinimumUnitWeight.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumUnitWeight.Location = New System.Drawing.Point(77, 244)
        Me.tfdecMinimumUnitWeight.Name = "tfdecMinimumUnitWeight"
        Me.tfdecMinimumUnitWeight.NumberOfDecimals = 2
        Me.tfdecMinimumUnitWeight.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumUnitWeight.TabIndex = 25
        Me.tfdecMinimumUnitWeight.Text = "0.00"
        Me.tfdecMinimumUnitWeight.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(454, 253)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 13)
        Me.Label37.TabIndex = 36
        Me.Label37.Text = "Rate:"
        '
        'lnkGetRateBase
        '
        Me.lnkGetRateBase.AutoSize = True
        Me.lnkGetRateBase.Location = New System.Drawing.Point(623, 251)
        Me.lnkGetRateBase.Name = "lnkGetRateBase"
        Me.lnkGetRateBase.Size = New System.Drawing.Size(60, 13)
        Me.lnkGetRateBase.TabIndex = 39
        Me.lnkGetRateBase.TabStop = True
        Me.lnkGetRateBase.Text = "Rate Base:"
        '
        'txtRateBaseDescription
        '
        Me.txtRateBaseDescription.AlwaysReadOnly = True
        Me.txtRateBaseDescription.Location = New System.Drawing.Point(688, 250)
        Me.txtRateBaseDescription.Name = "txtRateBaseDescription"
        Me.txtRateBaseDescription.ReadOnly = True
        Me.txtRateBaseDescription.Size = New System.Drawing.Size(120, 20)
        Me.txtRateBaseDescription.TabIndex = 40
        '
        'optWeb
        '
        Me.optWeb.AutoSize = True
        Me.optWeb.Location = New System.Drawing.Point(492, 251)
        Me.optWeb.Name = "optWeb"
        Me.optWeb.Size = New System.Drawing.Size(48, 17)
        Me.optWeb.TabIndex = 37
        Me.optWeb.TabStop = True
        Me.optWeb.Text = "Web"
        Me.optWeb.UseVisualStyleBackColor = True
        '
        'optRateBase
        '
        Me.optRateBase.AutoSize = True
        Me.optRateBase.Location = New System.Drawing.Point(541, 251)
        Me.optRateBase.Name = "optRateBase"
        Me.optRateBase.Size = New System.Drawing.Size(75, 17)
        Me.optRateBase.TabIndex = 38
        Me.optRateBase.TabStop = True
        Me.optRateBase.Text = "Rate Base"
        Me.optRateBase.UseVisualStyleBackColor = True
        '
        'lnkGetContactAgentAccount
        '
        Me.lnkGetContactAgentAccount.AutoSize = True
        Me.lnkGetContactAgentAccount.Location = New System.Drawing.Point(224, 251)
        Me.lnkGetContactAgentAccount.Name = "lnkGetContactAgentAccount"
        Me.lnkGetContactAgentAccount.Size = New System.Drawing.Size(65, 13)
        Me.lnkGetContactAgentAccount.TabIndex = 34
        Me.lnkGetContactAgentAccount.TabStop = True
        Me.lnkGetContactAgentAccount.Text = "Carrier Acct:"
        '
        'txtContactAgentAccountDescription
        '
        Me.txtContactAgentAccountDescription.AlwaysReadOnly = True
        Me.txtContactAgentAccountDescription.Location = New System.Drawing.Point(296, 250)
        Me.txtContactAgentAccountDescription.Name = "txtContactAgentAccountDescription"
        Me.txtContactAgentAccountDescription.ReadOnly = True
        Me.txtContactAgentAccountDescription.Size = New System.Drawing.Size(152, 20)
        Me.txtContactAgentAccountDescription.TabIndex = 35
        '
        'tfdecMaximumCube
        '
        Me.tfdecMaximumCube.AlwaysReadOnly = False
        Me.tfdecMaximumCube.ClearOnZero = False
        Me.tfdecMaximumCube.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumCube.Location = New System.Drawing.Point(144, 198)
        Me.tfdecMaximumCube.Name = "tfdecMaximumCube"
        Me.tfdecMaximumCube.NumberOfDecimals = 2
        Me.tfdecMaximumCube.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumCube.TabIndex = 20
        Me.tfdecMaximumCube.Text = "0.00"
        Me.tfdecMaximumCube.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Cube:"
        '
        'tfdecMinimumCube
        '
        Me.tfdecMinimumCube.AlwaysReadOnly = False
        Me.tfdecMinimumCube.ClearOnZero = False
        Me.tfdecMinimumCube.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumCube.Location = New System.Drawing.Point(77, 198)
        Me.tfdecMinimumCube.Name = "tfdecMinimumCube"
        Me.tfdecMinimumCube.NumberOfDecimals = 2
        Me.tfdecMinimumCube.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumCube.TabIndex = 19
        Me.tfdecMinimumCube.Text = "0.00"
        Me.tfdecMinimumCube.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'fraPricingDetails
        '
        Me.fraPricingDetails.Controls.Add(Me.panSimpleDiscount)
        Me.fraPricingDetails.Controls.Add(Me.panPricingDiscounts)
        Me.fraPricingDetails.Controls.Add(Me.tflvwPricingDiscounts)
        Me.fraPricingDetails.Controls.Add(Me.Label1)
        Me.fraPricingDetails.Controls.Add(Me.cboDiscountType)
        Me.fraPricingDetails.Location = New System.Drawing.Point(224, 137)
        Me.fraPricingDetails.Name = "fraPricingDetails"
        Me.fraPricingDetails.Size = New System.Drawing.Size(368, 102)
        Me.fraPricingDetails.TabIndex = 33
        Me.fraPricingDetails.TabStop = False
        Me.fraPricingDetails.Text = "Discount/Min Details"
        '
        'panSimpleDiscount
        '
        Me.panSimpleDiscount.Controls.Add(Me.tfdecMaximumCharge)
        Me.panSimpleDiscount.Controls.Add(Me.Label41)
        Me.panSimpleDiscount.Controls.Add(Me.tfdecMinimumCharge)
        Me.panSimpleDiscount.Controls.Add(Me.Label9)
        Me.panSimpleDiscount.Controls.Add(Me.Label2)
        Me.panSimpleDiscount.Controls.Add(Me.Label10)
        Me.panSimpleDiscount.Controls.Add(Me.tfdecDiscount)
        Me.panSimpleDiscount.Controls.Add(Me.tfdecRebate)
        Me.panSimpleDiscount.Controls.Add(Me.Label11)
        Me.panSimpleDiscount.Controls.Add(Me.Label20)
        Me.panSimpleDiscount.Location = New System.Drawing.Point(136, 12)
        Me.panSimpleDiscount.Name = "panSimpleDiscount"
        Me.panSimpleDiscount.Size = New System.Drawing.Size(176, 84)
        Me.panSimpleDiscount.TabIndex = 6
        '
        'tfdecMaximumCharge
        '
        Me.tfdecMaximumCharge.AlwaysReadOnly = False
        Me.tfdecMaximumCharge.ClearOnZero = False
        Me.tfdecMaximumCharge.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumCharge.Location = New System.Drawing.Point(92, 62)
        Me.tfdecMaximumCharge.Name = "tfdecMaximumCharge"
        Me.tfdecMaximumCharge.NumberOfDecimals = 2
        Me.tfdecMaximumCharge.Size = New System.Drawing.Size(48, 20)
        Me.tfdecMaximumCharge.TabIndex = 9
        Me.tfdecMaximumCharge.Text = "0.00"
        Me.tfdecMaximumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(1, 62)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(91, 13)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Maximum Charge:"
        '
        'tfdecMinimumCharge
        '
        Me.tfdecMinimumCharge.AlwaysReadOnly = False
        Me.tfdecMinimumCharge.ClearOnZero = False
        Me.tfdecMinimumCharge.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumCharge.Location = New System.Drawing.Point(92, 41)
        Me.tfdecMinimumCharge.Name = "tfdecMinimumCharge"
        Me.tfdecMinimumCharge.NumberOfDecimals = 2
        Me.tfdecMinimumCharge.Size = New System.Drawing.Size(48, 20)
        Me.tfdecMinimumCharge.TabIndex = 5
        Me.tfdecMinimumCharge.Text = "0.00"
        Me.tfdecMinimumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Minimum Charge:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(140, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(140, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "%"
        '
        'tfdecDiscount
        '
        Me.tfdecDiscount.AlwaysReadOnly = False
        Me.tfdecDiscount.ClearOnZero = False
        Me.tfdecDiscount.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecDiscount.Location = New System.Drawing.Point(92, 0)
        Me.tfdecDiscount.Name = "tfdecDiscount"
        Me.tfdecDiscount.NumberOfDecimals = 2
        Me.tfdecDiscount.Size = New System.Drawing.Size(48, 20)
        Me.tfdecDiscount.TabIndex = 1
        Me.tfdecDiscount.Text = "0.00"
        Me.tfdecDiscount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecRebate
        '
        Me.tfdecRebate.AlwaysReadOnly = False
        Me.tfdecRebate.ClearOnZero = False
        Me.tfdecRebate.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecRebate.Location = New System.Drawing.Point(92, 20)
        Me.tfdecRebate.Name = "tfdecRebate"
        Me.tfdecRebate.NumberOfDecimals = 2
        Me.tfdecRebate.Size = New System.Drawing.Size(48, 20)
        Me.tfdecRebate.TabIndex = 3
        Me.tfdecRebate.Text = "0.00"
        Me.tfdecRebate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(1, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Discount:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(1, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Rebate:"
        '
        'panPricingDiscounts
        '
        Me.panPricingDiscounts.Controls.Add(Me.lnkDeletePricingDiscount)
        Me.panPricingDiscounts.Controls.Add(Me.lnkEditPricingDiscount)
        Me.panPricingDiscounts.Controls.Add(Me.lnkAddPricingDiscount)
        Me.panPricingDiscounts.Location = New System.Drawing.Point(315, 12)
        Me.panPricingDiscounts.Name = "panPricingDiscounts"
        Me.panPricingDiscounts.Size = New System.Drawing.Size(49, 72)
        Me.panPricingDiscounts.TabIndex = 3
        '
        'lnkDeletePricingDiscount
        '
        Me.lnkDeletePricingDiscount.AutoSize = True
        Me.lnkDeletePricingDiscount.Location = New System.Drawing.Point(6, 52)
        Me.lnkDeletePricingDiscount.Name = "lnkDeletePricingDiscount"
        Me.lnkDeletePricingDiscount.Size = New System.Drawing.Size(38, 13)
        Me.lnkDeletePricingDiscount.TabIndex = 2
        Me.lnkDeletePricingDiscount.TabStop = True
        Me.lnkDeletePricingDiscount.Text = "Delete"
        Me.lnkDeletePricingDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditPricingDiscount
        '
        Me.lnkEditPricingDiscount.AutoSize = True
        Me.lnkEditPricingDiscount.Location = New System.Drawing.Point(12, 28)
        Me.lnkEditPricingDiscount.Name = "lnkEditPricingDiscount"
        Me.lnkEditPricingDiscount.Size = New System.Drawing.Size(25, 13)
        Me.lnkEditPricingDiscount.TabIndex = 1
        Me.lnkEditPricingDiscount.TabStop = True
        Me.lnkEditPricingDiscount.Text = "Edit"
        Me.lnkEditPricingDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddPricingDiscount
        '
        Me.lnkAddPricingDiscount.AutoSize = True
        Me.lnkAddPricingDiscount.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddPricingDiscount.Name = "lnkAddPricingDiscount"
        Me.lnkAddPricingDiscount.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddPricingDiscount.TabIndex = 0
        Me.lnkAddPricingDiscount.TabStop = True
        Me.lnkAddPricingDiscount.Text = "Add"
        Me.lnkAddPricingDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwPricingDiscounts
        '
        Me.tflvwPricingDiscounts.CanSort = True
        Me.tflvwPricingDiscounts.CheckedColumnName = Nothing
        Me.tflvwPricingDiscounts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPricingDiscounts.FullRowSelect = True
        Me.tflvwPricingDiscounts.HideSelection = False
        Me.tflvwPricingDiscounts.Location = New System.Drawing.Point(136, 12)
        Me.tflvwPricingDiscounts.MultiSelect = False
        Me.tflvwPricingDiscounts.Name = "tflvwPricingDiscounts"
        Me.tflvwPricingDiscounts.Size = New System.Drawing.Size(177, 85)
        Me.tflvwPricingDiscounts.TabIndex = 2
        Me.tflvwPricingDiscounts.TFDefaultColumnWidths = ""
        Me.tflvwPricingDiscounts.UseCompatibleStateImageBehavior = False
        Me.tflvwPricingDiscounts.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Discount Type:"
        '
        'cboDiscountType
        '
        Me.cboDiscountType.BackColor = System.Drawing.SystemColors.Window
        Me.cboDiscountType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDiscountType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDiscountType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDiscountType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDiscountType.Location = New System.Drawing.Point(7, 42)
        Me.cboDiscountType.Name = "cboDiscountType"
        Me.cboDiscountType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDiscountType.Size = New System.Drawing.Size(120, 21)
        Me.cboDiscountType.TabIndex = 1
        '
        'tfdecMaximumFreightClass
        '
        Me.tfdecMaximumFreightClass.AlwaysReadOnly = False
        Me.tfdecMaximumFreightClass.ClearOnZero = False
        Me.tfdecMaximumFreightClass.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumFreightClass.Location = New System.Drawing.Point(144, 220)
        Me.tfdecMaximumFreightClass.Name = "tfdecMaximumFreightClass"
        Me.tfdecMaximumFreightClass.NumberOfDecimals = 1
        Me.tfdecMaximumFreightClass.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumFreightClass.TabIndex = 23
        Me.tfdecMaximumFreightClass.Text = "0.0"
        Me.tfdecMaximumFreightClass.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 220)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(35, 13)
        Me.Label36.TabIndex = 21
        Me.Label36.Text = "Class:"
        '
        'tfdecMinimumFreightClass
        '
        Me.tfdecMinimumFreightClass.AlwaysReadOnly = False
        Me.tfdecMinimumFreightClass.ClearOnZero = False
        Me.tfdecMinimumFreightClass.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumFreightClass.Location = New System.Drawing.Point(77, 220)
        Me.tfdecMinimumFreightClass.Name = "tfdecMinimumFreightClass"
        Me.tfdecMinimumFreightClass.NumberOfDecimals = 1
        Me.tfdecMinimumFreightClass.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumFreightClass.TabIndex = 22
        Me.tfdecMinimumFreightClass.Text = "0.0"
        Me.tfdecMinimumFreightClass.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecMaximumDensity
        '
        Me.tfdecMaximumDensity.AlwaysReadOnly = False
        Me.tfdecMaximumDensity.ClearOnZero = False
        Me.tfdecMaximumDensity.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumDensity.Location = New System.Drawing.Point(144, 176)
        Me.tfdecMaximumDensity.Name = "tfdecMaximumDensity"
        Me.tfdecMaximumDensity.NumberOfDecimals = 2
        Me.tfdecMaximumDensity.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumDensity.TabIndex = 17
        Me.tfdecMaximumDensity.Text = "0.00"
        Me.tfdecMaximumDensity.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 176)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(45, 13)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Density:"
        '
        'tfdecMinimumDensity
        '
        Me.tfdecMinimumDensity.AlwaysReadOnly = False
        Me.tfdecMinimumDensity.ClearOnZero = False
        Me.tfdecMinimumDensity.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumDensity.Location = New System.Drawing.Point(77, 176)
        Me.tfdecMinimumDensity.Name = "tfdecMinimumDensity"
        Me.tfdecMinimumDensity.NumberOfDecimals = 2
        Me.tfdecMinimumDensity.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumDensity.TabIndex = 16
        Me.tfdecMinimumDensity.Text = "0.00"
        Me.tfdecMinimumDensity.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(142, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Max"
        '
        'tfdecMaximumLength
        '
        Me.tfdecMaximumLength.AlwaysReadOnly = False
        Me.tfdecMaximumLength.ClearOnZero = False
        Me.tfdecMaximumLength.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumLength.Location = New System.Drawing.Point(144, 153)
        Me.tfdecMaximumLength.Name = "tfdecMaximumLength"
        Me.tfdecMaximumLength.NumberOfDecimals = 1
        Me.tfdecMaximumLength.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumLength.TabIndex = 14
        Me.tfdecMaximumLength.Text = "0.0"
        Me.tfdecMaximumLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 153)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Length:"
        '
        'tfdecMinimumLength
        '
        Me.tfdecMinimumLength.AlwaysReadOnly = False
        Me.tfdecMinimumLength.ClearOnZero = False
        Me.tfdecMinimumLength.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumLength.Location = New System.Drawing.Point(77, 153)
        Me.tfdecMinimumLength.Name = "tfdecMinimumLength"
        Me.tfdecMinimumLength.NumberOfDecimals = 1
        Me.tfdecMinimumLength.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumLength.TabIndex = 13
        Me.tfdecMinimumLength.Text = "0.0"
        Me.tfdecMinimumLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 131)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(44, 13)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "Weight:"
        '
        'tfdecMaximumWeight
        '
        Me.tfdecMaximumWeight.AlwaysReadOnly = False
        Me.tfdecMaximumWeight.ClearOnZero = False
        Me.tfdecMaximumWeight.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMaximumWeight.Location = New System.Drawing.Point(144, 131)
        Me.tfdecMaximumWeight.Name = "tfdecMaximumWeight"
        Me.tfdecMaximumWeight.NumberOfDecimals = 0
        Me.tfdecMaximumWeight.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMaximumWeight.TabIndex = 11
        Me.tfdecMaximumWeight.Text = "0"
        Me.tfdecMaximumWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(77, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Min"
        '
        'panPricingFilters
        '
        Me.panPricingFilters.Controls.Add(Me.lnkDeletePricingFilter)
        Me.panPricingFilters.Controls.Add(Me.lnkEditPricingFilter)
        Me.panPricingFilters.Controls.Add(Me.lnkAddPricingFilter)
        Me.panPricingFilters.Location = New System.Drawing.Point(537, 37)
        Me.panPricingFilters.Name = "panPricingFilters"
        Me.panPricingFilters.Size = New System.Drawing.Size(49, 72)
        Me.panPricingFilters.TabIndex = 32
        '
        'lnkDeletePricingFilter
        '
        Me.lnkDeletePricingFilter.AutoSize = True
        Me.lnkDeletePricingFilter.Location = New System.Drawing.Point(6, 52)
        Me.lnkDeletePricingFilter.Name = "lnkDeletePricingFilter"
        Me.lnkDeletePricingFilter.Size = New System.Drawing.Size(38, 13)
        Me.lnkDeletePricingFilter.TabIndex = 2
        Me.lnkDeletePricingFilter.TabStop = True
        Me.lnkDeletePricingFilter.Text = "Delete"
        Me.lnkDeletePricingFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditPricingFilter
        '
        Me.lnkEditPricingFilter.AutoSize = True
        Me.lnkEditPricingFilter.Location = New System.Drawing.Point(12, 28)
        Me.lnkEditPricingFilter.Name = "lnkEditPricingFilter"
        Me.lnkEditPricingFilter.Size = New System.Drawing.Size(25, 13)
        Me.lnkEditPricingFilter.TabIndex = 1
        Me.lnkEditPricingFilter.TabStop = True
        Me.lnkEditPricingFilter.Text = "Edit"
        Me.lnkEditPricingFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddPricingFilter
        '
        Me.lnkAddPricingFilter.AutoSize = True
        Me.lnkAddPricingFilter.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddPricingFilter.Name = "lnkAddPricingFilter"
        Me.lnkAddPricingFilter.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddPricingFilter.TabIndex = 0
        Me.lnkAddPricingFilter.TabStop = True
        Me.lnkAddPricingFilter.Text = "Add"
        Me.lnkAddPricingFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(224, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Additional Shipment Filters"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Shipment Parameters"
        '
        'tfdecMinimumWeight
        '
        Me.tfdecMinimumWeight.AlwaysReadOnly = False
        Me.tfdecMinimumWeight.ClearOnZero = False
        Me.tfdecMinimumWeight.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecMinimumWeight.Location = New System.Drawing.Point(77, 130)
        Me.tfdecMinimumWeight.Name = "tfdecMinimumWeight"
        Me.tfdecMinimumWeight.NumberOfDecimals = 0
        Me.tfdecMinimumWeight.Size = New System.Drawing.Size(60, 20)
        Me.tfdecMinimumWeight.TabIndex = 10
        Me.tfdecMinimumWeight.Text = "0"
        Me.tfdecMinimumWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tflvwPricingFilters
        '
        Me.tflvwPricingFilters.CanSort = True
        Me.tflvwPricingFilters.CheckedColumnName = Nothing
        Me.tflvwPricingFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPricingFilters.FullRowSelect = True
        Me.tflvwPricingFilters.HideSelection = False
        Me.tflvwPricingFilters.Location = New System.Drawing.Point(224, 37)
        Me.tflvwPricingFilters.MultiSelect = False
        Me.tflvwPricingFilters.Name = "tflvwPricingFilters"
        Me.tflvwPricingFilters.Size = New System.Drawing.Size(307, 98)
        Me.tflvwPricingFilters.TabIndex = 31
        Me.tflvwPricingFilters.TFDefaultColumnWidths = ""
        Me.tflvwPricingFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwPricingFilters.View = System.Windows.Forms.View.Details
        '
        'cboIntrastateOrInterstate_Pricing
        '
        Me.cboIntrastateOrInterstate_Pricing.BackColor = System.Drawing.SystemColors.Window
        Me.cboIntrastateOrInterstate_Pricing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboIntrastateOrInterstate_Pricing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIntrastateOrInterstate_Pricing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIntrastateOrInterstate_Pricing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboIntrastateOrInterstate_Pricing.Location = New System.Drawing.Point(120, 85)
        Me.cboIntrastateOrInterstate_Pricing.Name = "cboIntrastateOrInterstate_Pricing"
        Me.cboIntrastateOrInterstate_Pricing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboIntrastateOrInterstate_Pricing.Size = New System.Drawing.Size(96, 21)
        Me.cboIntrastateOrInterstate_Pricing.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Intrastate/Interstate:"
        '
        'cboDirectOrIndirect_Pricing
        '
        Me.cboDirectOrIndirect_Pricing.BackColor = System.Drawing.SystemColors.Window
        Me.cboDirectOrIndirect_Pricing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDirectOrIndirect_Pricing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDirectOrIndirect_Pricing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDirectOrIndirect_Pricing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDirectOrIndirect_Pricing.Location = New System.Drawing.Point(120, 37)
        Me.cboDirectOrIndirect_Pricing.Name = "cboDirectOrIndirect_Pricing"
        Me.cboDirectOrIndirect_Pricing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDirectOrIndirect_Pricing.Size = New System.Drawing.Size(96, 21)
        Me.cboDirectOrIndirect_Pricing.TabIndex = 2
        '
        'cboMethodOfPayment_Pricing
        '
        Me.cboMethodOfPayment_Pricing.BackColor = System.Drawing.SystemColors.Window
        Me.cboMethodOfPayment_Pricing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMethodOfPayment_Pricing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment_Pricing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodOfPayment_Pricing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMethodOfPayment_Pricing.Location = New System.Drawing.Point(120, 61)
        Me.cboMethodOfPayment_Pricing.Name = "cboMethodOfPayment_Pricing"
        Me.cboMethodOfPayment_Pricing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMethodOfPayment_Pricing.Size = New System.Drawing.Size(96, 21)
        Me.cboMethodOfPayment_Pricing.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Method of Payment:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Direct/Indirect:"
        '
        'tflvwPricing
        '
        Me.tflvwPricing.CanSort = True
        Me.tflvwPricing.CheckedColumnName = Nothing
        Me.tflvwPricing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPricing.FullRowSelect = True
        Me.tflvwPricing.HideSelection = False
        Me.tflvwPricing.Location = New System.Drawing.Point(8, 8)
        Me.tflvwPricing.MultiSelect = False
        Me.tflvwPricing.Name = "tflvwPricing"
        Me.tflvwPricing.Size = New System.Drawing.Size(596, 209)
        Me.tflvwPricing.TabIndex = 0
        Me.tflvwPricing.TFDefaultColumnWidths = ""
        Me.tflvwPricing.UseCompatibleStateImageBehavior = False
        Me.tflvwPricing.View = System.Windows.Forms.View.Details
        '
        'tabFAK
        '
        Me.tabFAK.Controls.Add(Me.fraFAK)
        Me.tabFAK.Controls.Add(Me.tflvwFAK)
        Me.tabFAK.Location = New System.Drawing.Point(4, 22)
        Me.tabFAK.Name = "tabFAK"
        Me.tabFAK.Size = New System.Drawing.Size(906, 513)
        Me.tabFAK.TabIndex = 1
        Me.tabFAK.Text = "FAK"
        '
        'fraFAK
        '
        Me.fraFAK.Controls.Add(Me.panFAKFilters)
        Me.fraFAK.Controls.Add(Me.Label7)
        Me.fraFAK.Controls.Add(Me.tfdecNegotiatedFreightClass)
        Me.fraFAK.Controls.Add(Me.Label6)
        Me.fraFAK.Controls.Add(Me.tfdecFreightClassTo)
        Me.fraFAK.Controls.Add(Me.Label3)
        Me.fraFAK.Controls.Add(Me.tfdecFreightClassFrom)
        Me.fraFAK.Controls.Add(Me.Label17)
        Me.fraFAK.Controls.Add(Me.Label18)
        Me.fraFAK.Controls.Add(Me.Label19)
        Me.fraFAK.Controls.Add(Me.tflvwFAKFilters)
        Me.fraFAK.Controls.Add(Me.cboIntrastateOrInterstate_FAK)
        Me.fraFAK.Controls.Add(Me.Label26)
        Me.fraFAK.Controls.Add(Me.cboDirectOrIndirect_FAK)
        Me.fraFAK.Controls.Add(Me.cboMethodOfPayment_FAK)
        Me.fraFAK.Controls.Add(Me.Label28)
        Me.fraFAK.Controls.Add(Me.Label29)
        Me.fraFAK.Location = New System.Drawing.Point(8, 252)
        Me.fraFAK.Name = "fraFAK"
        Me.fraFAK.Size = New System.Drawing.Size(552, 187)
        Me.fraFAK.TabIndex = 21
        Me.fraFAK.TabStop = False
        '
        'panFAKFilters
        '
        Me.panFAKFilters.Controls.Add(Me.lnkDeleteFAKFilter)
        Me.panFAKFilters.Controls.Add(Me.lnkEditFAKFilter)
        Me.panFAKFilters.Controls.Add(Me.lnkAddFAKFilter)
        Me.panFAKFilters.Location = New System.Drawing.Point(480, 40)
        Me.panFAKFilters.Name = "panFAKFilters"
        Me.panFAKFilters.Size = New System.Drawing.Size(49, 72)
        Me.panFAKFilters.TabIndex = 30
        '
        'lnkDeleteFAKFilter
        '
        Me.lnkDeleteFAKFilter.AutoSize = True
        Me.lnkDeleteFAKFilter.Location = New System.Drawing.Point(6, 52)
        Me.lnkDeleteFAKFilter.Name = "lnkDeleteFAKFilter"
        Me.lnkDeleteFAKFilter.Size = New System.Drawing.Size(38, 13)
        Me.lnkDeleteFAKFilter.TabIndex = 33
        Me.lnkDeleteFAKFilter.TabStop = True
        Me.lnkDeleteFAKFilter.Text = "Delete"
        Me.lnkDeleteFAKFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditFAKFilter
        '
        Me.lnkEditFAKFilter.AutoSize = True
        Me.lnkEditFAKFilter.Location = New System.Drawing.Point(12, 28)
        Me.lnkEditFAKFilter.Name = "lnkEditFAKFilter"
        Me.lnkEditFAKFilter.Size = New System.Drawing.Size(25, 13)
        Me.lnkEditFAKFilter.TabIndex = 32
        Me.lnkEditFAKFilter.TabStop = True
        Me.lnkEditFAKFilter.Text = "Edit"
        Me.lnkEditFAKFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddFAKFilter
        '
        Me.lnkAddFAKFilter.AutoSize = True
        Me.lnkAddFAKFilter.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddFAKFilter.Name = "lnkAddFAKFilter"
        Me.lnkAddFAKFilter.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddFAKFilter.TabIndex = 31
        Me.lnkAddFAKFilter.TabStop = True
        Me.lnkAddFAKFilter.Text = "Add"
        Me.lnkAddFAKFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(264, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 104
        Me.Label7.Text = "= FAK:"
        '
        'tfdecNegotiatedFreightClass
        '
        Me.tfdecNegotiatedFreightClass.AlwaysReadOnly = False
        Me.tfdecNegotiatedFreightClass.ClearOnZero = False
        Me.tfdecNegotiatedFreightClass.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecNegotiatedFreightClass.Location = New System.Drawing.Point(312, 160)
        Me.tfdecNegotiatedFreightClass.Name = "tfdecNegotiatedFreightClass"
        Me.tfdecNegotiatedFreightClass.NumberOfDecimals = 2
        Me.tfdecNegotiatedFreightClass.Size = New System.Drawing.Size(56, 20)
        Me.tfdecNegotiatedFreightClass.TabIndex = 36
        Me.tfdecNegotiatedFreightClass.Text = "0.00"
        Me.tfdecNegotiatedFreightClass.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(144, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 103
        Me.Label6.Text = "To Class:"
        '
        'tfdecFreightClassTo
        '
        Me.tfdecFreightClassTo.AlwaysReadOnly = False
        Me.tfdecFreightClassTo.ClearOnZero = False
        Me.tfdecFreightClassTo.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecFreightClassTo.Location = New System.Drawing.Point(200, 160)
        Me.tfdecFreightClassTo.Name = "tfdecFreightClassTo"
        Me.tfdecFreightClassTo.NumberOfDecimals = 2
        Me.tfdecFreightClassTo.Size = New System.Drawing.Size(56, 20)
        Me.tfdecFreightClassTo.TabIndex = 35
        Me.tfdecFreightClassTo.Text = "0.00"
        Me.tfdecFreightClassTo.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "From Class:"
        '
        'tfdecFreightClassFrom
        '
        Me.tfdecFreightClassFrom.AlwaysReadOnly = False
        Me.tfdecFreightClassFrom.ClearOnZero = False
        Me.tfdecFreightClassFrom.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecFreightClassFrom.Location = New System.Drawing.Point(80, 160)
        Me.tfdecFreightClassFrom.Name = "tfdecFreightClassFrom"
        Me.tfdecFreightClassFrom.NumberOfDecimals = 2
        Me.tfdecFreightClassFrom.Size = New System.Drawing.Size(56, 20)
        Me.tfdecFreightClassFrom.TabIndex = 34
        Me.tfdecFreightClassFrom.Text = "0.00"
        Me.tfdecFreightClassFrom.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(216, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 13)
        Me.Label17.TabIndex = 99
        Me.Label17.Text = "Additional Shipment Filters"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 13)
        Me.Label18.TabIndex = 98
        Me.Label18.Text = "Shipment Parameters"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 136)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 97
        Me.Label19.Text = "FAK Details"
        '
        'tflvwFAKFilters
        '
        Me.tflvwFAKFilters.CanSort = True
        Me.tflvwFAKFilters.CheckedColumnName = Nothing
        Me.tflvwFAKFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFAKFilters.FullRowSelect = True
        Me.tflvwFAKFilters.HideSelection = False
        Me.tflvwFAKFilters.Location = New System.Drawing.Point(216, 40)
        Me.tflvwFAKFilters.MultiSelect = False
        Me.tflvwFAKFilters.Name = "tflvwFAKFilters"
        Me.tflvwFAKFilters.Size = New System.Drawing.Size(256, 91)
        Me.tflvwFAKFilters.TabIndex = 29
        Me.tflvwFAKFilters.TFDefaultColumnWidths = ""
        Me.tflvwFAKFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwFAKFilters.View = System.Windows.Forms.View.Details
        '
        'cboIntrastateOrInterstate_FAK
        '
        Me.cboIntrastateOrInterstate_FAK.BackColor = System.Drawing.SystemColors.Window
        Me.cboIntrastateOrInterstate_FAK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboIntrastateOrInterstate_FAK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIntrastateOrInterstate_FAK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIntrastateOrInterstate_FAK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboIntrastateOrInterstate_FAK.Location = New System.Drawing.Point(120, 88)
        Me.cboIntrastateOrInterstate_FAK.Name = "cboIntrastateOrInterstate_FAK"
        Me.cboIntrastateOrInterstate_FAK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboIntrastateOrInterstate_FAK.Size = New System.Drawing.Size(88, 21)
        Me.cboIntrastateOrInterstate_FAK.TabIndex = 28
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "Intrastate/Interstate:"
        '
        'cboDirectOrIndirect_FAK
        '
        Me.cboDirectOrIndirect_FAK.BackColor = System.Drawing.SystemColors.Window
        Me.cboDirectOrIndirect_FAK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDirectOrIndirect_FAK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDirectOrIndirect_FAK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDirectOrIndirect_FAK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDirectOrIndirect_FAK.Location = New System.Drawing.Point(120, 40)
        Me.cboDirectOrIndirect_FAK.Name = "cboDirectOrIndirect_FAK"
        Me.cboDirectOrIndirect_FAK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDirectOrIndirect_FAK.Size = New System.Drawing.Size(88, 21)
        Me.cboDirectOrIndirect_FAK.TabIndex = 25
        '
        'cboMethodOfPayment_FAK
        '
        Me.cboMethodOfPayment_FAK.BackColor = System.Drawing.SystemColors.Window
        Me.cboMethodOfPayment_FAK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMethodOfPayment_FAK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment_FAK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodOfPayment_FAK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMethodOfPayment_FAK.Location = New System.Drawing.Point(120, 64)
        Me.cboMethodOfPayment_FAK.Name = "cboMethodOfPayment_FAK"
        Me.cboMethodOfPayment_FAK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMethodOfPayment_FAK.Size = New System.Drawing.Size(88, 21)
        Me.cboMethodOfPayment_FAK.TabIndex = 26
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 13)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = "Method of Payment:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 13)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "Direct/Indirect:"
        '
        'tflvwFAK
        '
        Me.tflvwFAK.CanSort = True
        Me.tflvwFAK.CheckedColumnName = Nothing
        Me.tflvwFAK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFAK.FullRowSelect = True
        Me.tflvwFAK.HideSelection = False
        Me.tflvwFAK.Location = New System.Drawing.Point(8, 8)
        Me.tflvwFAK.MultiSelect = False
        Me.tflvwFAK.Name = "tflvwFAK"
        Me.tflvwFAK.Size = New System.Drawing.Size(552, 240)
        Me.tflvwFAK.TabIndex = 24
        Me.tflvwFAK.TFDefaultColumnWidths = ""
        Me.tflvwFAK.UseCompatibleStateImageBehavior = False
        Me.tflvwFAK.View = System.Windows.Forms.View.Details
        '
        'tabFuel
        '
        Me.tabFuel.Controls.Add(Me.fraFuelSurcharge)
        Me.tabFuel.Controls.Add(Me.tflvwFuelSurcharge)
        Me.tabFuel.Location = New System.Drawing.Point(4, 22)
        Me.tabFuel.Name = "tabFuel"
        Me.tabFuel.Size = New System.Drawing.Size(906, 513)
        Me.tabFuel.TabIndex = 2
        Me.tabFuel.Text = "Fuel Surcharge"
        '
        'fraFuelSurcharge
        '
        Me.fraFuelSurcharge.Controls.Add(Me.cboFuelSurchargePricingMethod)
        Me.fraFuelSurcharge.Controls.Add(Me.Label33)
        Me.fraFuelSurcharge.Controls.Add(Me.lblFuelSurchargeAverageType)
        Me.fraFuelSurcharge.Controls.Add(Me.Label32)
        Me.fraFuelSurcharge.Controls.Add(Me.tfdecFuelSurchargePricingMethodFactor)
        Me.fraFuelSurcharge.Controls.Add(Me.Label24)
        Me.fraFuelSurcharge.Controls.Add(Me.tfdecFuelSurchargeAverageAmountTo)
        Me.fraFuelSurcharge.Controls.Add(Me.Label25)
        Me.fraFuelSurcharge.Controls.Add(Me.tfdecFuelSurchargeAverageAmountFrom)
        Me.fraFuelSurcharge.Controls.Add(Me.Label31)
        Me.fraFuelSurcharge.Location = New System.Drawing.Point(8, 328)
        Me.fraFuelSurcharge.Name = "fraFuelSurcharge"
        Me.fraFuelSurcharge.Size = New System.Drawing.Size(552, 114)
        Me.fraFuelSurcharge.TabIndex = 1
        Me.fraFuelSurcharge.TabStop = False
        '
        'cboFuelSurchargePricingMethod
        '
        Me.cboFuelSurchargePricingMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cboFuelSurchargePricingMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFuelSurchargePricingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuelSurchargePricingMethod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuelSurchargePricingMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFuelSurchargePricingMethod.Location = New System.Drawing.Point(229, 88)
        Me.cboFuelSurchargePricingMethod.Name = "cboFuelSurchargePricingMethod"
        Me.cboFuelSurchargePricingMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFuelSurchargePricingMethod.Size = New System.Drawing.Size(169, 21)
        Me.cboFuelSurchargePricingMethod.TabIndex = 9
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(16, 88)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(92, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Fuel Surcharge is:"
        '
        'lblFuelSurchargeAverageType
        '
        Me.lblFuelSurchargeAverageType.AutoSize = True
        Me.lblFuelSurchargeAverageType.Location = New System.Drawing.Point(224, 40)
        Me.lblFuelSurchargeAverageType.Name = "lblFuelSurchargeAverageType"
        Me.lblFuelSurchargeAverageType.Size = New System.Drawing.Size(174, 13)
        Me.lblFuelSurchargeAverageType.TabIndex = 2
        Me.lblFuelSurchargeAverageType.Text = "Average type description goes here"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(200, 13)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "Average Type Used by This Rate Profile:"
        '
        'tfdecFuelSurchargePricingMethodFactor
        '
        Me.tfdecFuelSurchargePricingMethodFactor.AlwaysReadOnly = False
        Me.tfdecFuelSurchargePricingMethodFactor.ClearOnZero = False
        Me.tfdecFuelSurchargePricingMethodFactor.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecFuelSurchargePricingMethodFactor.Location = New System.Drawing.Point(160, 88)
        Me.tfdecFuelSurchargePricingMethodFactor.Name = "tfdecFuelSurchargePricingMethodFactor"
        Me.tfdecFuelSurchargePricingMethodFactor.NumberOfDecimals = 4
        Me.tfdecFuelSurchargePricingMethodFactor.Size = New System.Drawing.Size(56, 20)
        Me.tfdecFuelSurchargePricingMethodFactor.TabIndex = 8
        Me.tfdecFuelSurchargePricingMethodFactor.Text = "0.0000"
        Me.tfdecFuelSurchargePricingMethodFactor.Value = New Decimal(New Integer() {0, 0, 0, 262144})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(226, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "and"
        '
        'tfdecFuelSurchargeAverageAmountTo
        '
        Me.tfdecFuelSurchargeAverageAmountTo.AlwaysReadOnly = False
        Me.tfdecFuelSurchargeAverageAmountTo.ClearOnZero = False
        Me.tfdecFuelSurchargeAverageAmountTo.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecFuelSurchargeAverageAmountTo.Location = New System.Drawing.Point(259, 64)
        Me.tfdecFuelSurchargeAverageAmountTo.Name = "tfdecFuelSurchargeAverageAmountTo"
        Me.tfdecFuelSurchargeAverageAmountTo.NumberOfDecimals = 4
        Me.tfdecFuelSurchargeAverageAmountTo.Size = New System.Drawing.Size(56, 20)
        Me.tfdecFuelSurchargeAverageAmountTo.TabIndex = 6
        Me.tfdecFuelSurchargeAverageAmountTo.Text = "0.0000"
        Me.tfdecFuelSurchargeAverageAmountTo.Value = New Decimal(New Integer() {0, 0, 0, 262144})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(137, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "When Average is Between:"
        '
        'tfdecFuelSurchargeAverageAmountFrom
        '
        Me.tfdecFuelSurchargeAverageAmountFrom.AlwaysReadOnly = False
        Me.tfdecFuelSurchargeAverageAmountFrom.ClearOnZero = False
        Me.tfdecFuelSurchargeAverageAmountFrom.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecFuelSurchargeAverageAmountFrom.Location = New System.Drawing.Point(160, 64)
        Me.tfdecFuelSurchargeAverageAmountFrom.Name = "tfdecFuelSurchargeAverageAmountFrom"
        Me.tfdecFuelSurchargeAverageAmountFrom.NumberOfDecimals = 4
        Me.tfdecFuelSurchargeAverageAmountFrom.Size = New System.Drawing.Size(56, 20)
        Me.tfdecFuelSurchargeAverageAmountFrom.TabIndex = 4
        Me.tfdecFuelSurchargeAverageAmountFrom.Text = "0.0000"
        Me.tfdecFuelSurchargeAverageAmountFrom.Value = New Decimal(New Integer() {0, 0, 0, 262144})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(169, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Fuel Surcharge Calculation Details"
        '
        'tflvwFuelSurcharge
        '
        Me.tflvwFuelSurcharge.CanSort = True
        Me.tflvwFuelSurcharge.CheckedColumnName = Nothing
        Me.tflvwFuelSurcharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFuelSurcharge.FullRowSelect = True
        Me.tflvwFuelSurcharge.HideSelection = False
        Me.tflvwFuelSurcharge.Location = New System.Drawing.Point(8, 8)
        Me.tflvwFuelSurcharge.MultiSelect = False
        Me.tflvwFuelSurcharge.Name = "tflvwFuelSurcharge"
        Me.tflvwFuelSurcharge.Size = New System.Drawing.Size(552, 320)
        Me.tflvwFuelSurcharge.TabIndex = 0
        Me.tflvwFuelSurcharge.TFDefaultColumnWidths = ""
        Me.tflvwFuelSurcharge.UseCompatibleStateImageBehavior = False
        Me.tflvwFuelSurcharge.View = System.Windows.Forms.View.Details
        '
        'tabAccessorials
        '
        Me.tabAccessorials.Controls.Add(Me.fraAccessorial)
        Me.tabAccessorials.Controls.Add(Me.tflvwAccessorial)
        Me.tabAccessorials.Location = New System.Drawing.Point(4, 22)
        Me.tabAccessorials.Name = "tabAccessorials"
        Me.tabAccessorials.Size = New System.Drawing.Size(906, 513)
        Me.tabAccessorials.TabIndex = 3
        Me.tabAccessorials.Text = "Accessorials"
        '
        'fraAccessorial
        '
        Me.fraAccessorial.Controls.Add(Me.tfdecApplyWhenRangeTo)
        Me.fraAccessorial.Controls.Add(Me.lblApplyWhenRangeTo)
        Me.fraAccessorial.Controls.Add(Me.tfdecApplyWhenRangeFrom)
        Me.fraAccessorial.Controls.Add(Me.lblApplyWhenRangeFrom)
        Me.fraAccessorial.Controls.Add(Me.tfdecAccessorialMaximumCharge)
        Me.fraAccessorial.Controls.Add(Me.Label27)
        Me.fraAccessorial.Controls.Add(Me.tfdecAccessorialMinimumCharge)
        Me.fraAccessorial.Controls.Add(Me.Label23)
        Me.fraAccessorial.Controls.Add(Me.cboApplyWhen)
        Me.fraAccessorial.Controls.Add(Me.Label13)
        Me.fraAccessorial.Controls.Add(Me.lblChargeType)
        Me.fraAccessorial.Controls.Add(Me.Label30)
        Me.fraAccessorial.Controls.Add(Me.Label43)
        Me.fraAccessorial.Controls.Add(Me.cboCharge)
        Me.fraAccessorial.Controls.Add(Me.Label42)
        Me.fraAccessorial.Controls.Add(Me.cboRateType)
        Me.fraAccessorial.Controls.Add(Me.tfdecRate)
        Me.fraAccessorial.Controls.Add(Me.lblPRODate)
        Me.fraAccessorial.Controls.Add(Me.Label39)
        Me.fraAccessorial.Location = New System.Drawing.Point(8, 304)
        Me.fraAccessorial.Name = "fraAccessorial"
        Me.fraAccessorial.Size = New System.Drawing.Size(552, 153)
        Me.fraAccessorial.TabIndex = 1
        Me.fraAccessorial.TabStop = False
        '
        'tfdecApplyWhenRangeTo
        '
        Me.tfdecApplyWhenRangeTo.AlwaysReadOnly = False
        Me.tfdecApplyWhenRangeTo.ClearOnZero = False
        Me.tfdecApplyWhenRangeTo.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecApplyWhenRangeTo.Location = New System.Drawing.Point(454, 111)
        Me.tfdecApplyWhenRangeTo.Name = "tfdecApplyWhenRangeTo"
        Me.tfdecApplyWhenRangeTo.NumberOfDecimals = 2
        Me.tfdecApplyWhenRangeTo.Size = New System.Drawing.Size(56, 20)
        Me.tfdecApplyWhenRangeTo.TabIndex = 18
        Me.tfdecApplyWhenRangeTo.Text = "0.00"
        Me.tfdecApplyWhenRangeTo.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblApplyWhenRangeTo
        '
        Me.lblApplyWhenRangeTo.AutoSize = True
        Me.lblApplyWhenRangeTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblApplyWhenRangeTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblApplyWhenRangeTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplyWhenRangeTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblApplyWhenRangeTo.Location = New System.Drawing.Point(422, 111)
        Me.lblApplyWhenRangeTo.Name = "lblApplyWhenRangeTo"
        Me.lblApplyWhenRangeTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblApplyWhenRangeTo.Size = New System.Drawing.Size(23, 13)
        Me.lblApplyWhenRangeTo.TabIndex = 17
        Me.lblApplyWhenRangeTo.Text = "To:"
        Me.lblApplyWhenRangeTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecApplyWhenRangeFrom
        '
        Me.tfdecApplyWhenRangeFrom.AlwaysReadOnly = False
        Me.tfdecApplyWhenRangeFrom.ClearOnZero = False
        Me.tfdecApplyWhenRangeFrom.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecApplyWhenRangeFrom.Location = New System.Drawing.Point(362, 111)
        Me.tfdecApplyWhenRangeFrom.Name = "tfdecApplyWhenRangeFrom"
        Me.tfdecApplyWhenRangeFrom.NumberOfDecimals = 2
        Me.tfdecApplyWhenRangeFrom.Size = New System.Drawing.Size(56, 20)
        Me.tfdecApplyWhenRangeFrom.TabIndex = 16
        Me.tfdecApplyWhenRangeFrom.Text = "0.00"
        Me.tfdecApplyWhenRangeFrom.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblApplyWhenRangeFrom
        '
        Me.lblApplyWhenRangeFrom.AutoSize = True
        Me.lblApplyWhenRangeFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblApplyWhenRangeFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblApplyWhenRangeFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplyWhenRangeFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblApplyWhenRangeFrom.Location = New System.Drawing.Point(329, 111)
        Me.lblApplyWhenRangeFrom.Name = "lblApplyWhenRangeFrom"
        Me.lblApplyWhenRangeFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblApplyWhenRangeFrom.Size = New System.Drawing.Size(35, 13)
        Me.lblApplyWhenRangeFrom.TabIndex = 15
        Me.lblApplyWhenRangeFrom.Text = "From:"
        Me.lblApplyWhenRangeFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAccessorialMaximumCharge
        '
        Me.tfdecAccessorialMaximumCharge.AlwaysReadOnly = False
        Me.tfdecAccessorialMaximumCharge.ClearOnZero = False
        Me.tfdecAccessorialMaximumCharge.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecAccessorialMaximumCharge.Location = New System.Drawing.Point(454, 87)
        Me.tfdecAccessorialMaximumCharge.Name = "tfdecAccessorialMaximumCharge"
        Me.tfdecAccessorialMaximumCharge.NumberOfDecimals = 2
        Me.tfdecAccessorialMaximumCharge.Size = New System.Drawing.Size(56, 20)
        Me.tfdecAccessorialMaximumCharge.TabIndex = 12
        Me.tfdecAccessorialMaximumCharge.Text = "0.00"
        Me.tfdecAccessorialMaximumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(422, 87)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "Max:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAccessorialMinimumCharge
        '
        Me.tfdecAccessorialMinimumCharge.AlwaysReadOnly = False
        Me.tfdecAccessorialMinimumCharge.ClearOnZero = False
        Me.tfdecAccessorialMinimumCharge.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecAccessorialMinimumCharge.Location = New System.Drawing.Point(362, 87)
        Me.tfdecAccessorialMinimumCharge.Name = "tfdecAccessorialMinimumCharge"
        Me.tfdecAccessorialMinimumCharge.NumberOfDecimals = 2
        Me.tfdecAccessorialMinimumCharge.Size = New System.Drawing.Size(56, 20)
        Me.tfdecAccessorialMinimumCharge.TabIndex = 10
        Me.tfdecAccessorialMinimumCharge.Text = "0.00"
        Me.tfdecAccessorialMinimumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(329, 87)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "Min:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboApplyWhen
        '
        Me.cboApplyWhen.BackColor = System.Drawing.SystemColors.Window
        Me.cboApplyWhen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboApplyWhen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplyWhen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboApplyWhen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboApplyWhen.ItemHeight = 13
        Me.cboApplyWhen.Location = New System.Drawing.Point(100, 111)
        Me.cboApplyWhen.Name = "cboApplyWhen"
        Me.cboApplyWhen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboApplyWhen.Size = New System.Drawing.Size(223, 21)
        Me.cboApplyWhen.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(24, 111)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Apply When:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblChargeType
        '
        Me.lblChargeType.AutoSize = True
        Me.lblChargeType.BackColor = System.Drawing.SystemColors.Control
        Me.lblChargeType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblChargeType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChargeType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblChargeType.Location = New System.Drawing.Point(100, 65)
        Me.lblChargeType.Name = "lblChargeType"
        Me.lblChargeType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblChargeType.Size = New System.Drawing.Size(118, 13)
        Me.lblChargeType.TabIndex = 4
        Me.lblChargeType.Text = "Charge type goes here"
        Me.lblChargeType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(24, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(73, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Charge Type:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(24, 87)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(61, 13)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Rate Type:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCharge
        '
        Me.cboCharge.BackColor = System.Drawing.SystemColors.Window
        Me.cboCharge.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCharge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCharge.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCharge.Location = New System.Drawing.Point(100, 39)
        Me.cboCharge.Name = "cboCharge"
        Me.cboCharge.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCharge.Size = New System.Drawing.Size(316, 21)
        Me.cboCharge.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(24, 39)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(74, 13)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Charge Code:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRateType
        '
        Me.cboRateType.BackColor = System.Drawing.SystemColors.Window
        Me.cboRateType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRateType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRateType.ItemHeight = 13
        Me.cboRateType.Location = New System.Drawing.Point(100, 87)
        Me.cboRateType.Name = "cboRateType"
        Me.cboRateType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRateType.Size = New System.Drawing.Size(128, 21)
        Me.cboRateType.TabIndex = 6
        '
        'tfdecRate
        '
        Me.tfdecRate.AlwaysReadOnly = False
        Me.tfdecRate.ClearOnZero = False
        Me.tfdecRate.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecRate.Location = New System.Drawing.Point(268, 87)
        Me.tfdecRate.Name = "tfdecRate"
        Me.tfdecRate.NumberOfDecimals = 2
        Me.tfdecRate.Size = New System.Drawing.Size(56, 20)
        Me.tfdecRate.TabIndex = 8
        Me.tfdecRate.Text = "0.00"
        Me.tfdecRate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = True
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(232, 87)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(34, 13)
        Me.lblPRODate.TabIndex = 7
        Me.lblPRODate.Text = "Rate:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(8, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(93, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Rating Information"
        '
        'tflvwAccessorial
        '
        Me.tflvwAccessorial.CanSort = True
        Me.tflvwAccessorial.CheckedColumnName = Nothing
        Me.tflvwAccessorial.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAccessorial.FullRowSelect = True
        Me.tflvwAccessorial.HideSelection = False
        Me.tflvwAccessorial.Location = New System.Drawing.Point(8, 7)
        Me.tflvwAccessorial.MultiSelect = False
        Me.tflvwAccessorial.Name = "tflvwAccessorial"
        Me.tflvwAccessorial.Size = New System.Drawing.Size(552, 297)
        Me.tflvwAccessorial.TabIndex = 0
        Me.tflvwAccessorial.TFDefaultColumnWidths = ""
        Me.tflvwAccessorial.UseCompatibleStateImageBehavior = False
        Me.tflvwAccessorial.View = System.Windows.Forms.View.Details
        '
        'frmRateProfileDetails
        '
        Me.ClientSize = New System.Drawing.Size(934, 550)
        Me.Controls.Add(Me.tabMain)
        Me.MinimumSize = New System.Drawing.Size(636, 520)
        Me.Name = "frmRateProfileDetails"
        Me.Text = "Rate Base Profile"
        Me.tabMain.ResumeLayout(False)
        Me.tabPricing.ResumeLayout(False)
        Me.fraPricing.ResumeLayout(False)
        Me.fraPricing.PerformLayout()
        Me.fraPricingDetails.ResumeLayout(False)
        Me.fraPricingDetails.PerformLayout()
        Me.panSimpleDiscount.ResumeLayout(False)
        Me.panSimpleDiscount.PerformLayout()
        Me.panPricingDiscounts.ResumeLayout(False)
        Me.panPricingDiscounts.PerformLayout()
        Me.panPricingFilters.ResumeLayout(False)
        Me.panPricingFilters.PerformLayout()
        Me.tabFAK.ResumeLayout(False)
        Me.fraFAK.ResumeLayout(False)
        Me.fraFAK.PerformLayout()
        Me.panFAKFilters.ResumeLayout(False)
        Me.panFAKFilters.PerformLayout()
        Me.tabFuel.ResumeLayout(False)
        Me.fraFuelSurcharge.ResumeLayout(False)
        Me.fraFuelSurcharge.PerformLayout()
        Me.tabAccessorials.ResumeLayout(False)
        Me.fraAccessorial.ResumeLayout(False)
        Me.fraAccessorial.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
