Partial Class frmRateProfile
    Inherits frmTFBase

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCustomerRestrictions = New System.Windows.Forms.LinkLabel
        Me.fraCustomerProfileType = New System.Windows.Forms.GroupBox
        Me.tfdecMinimumShipmentFreightChargeLimit = New PRILAVEX.ctlTFDecimal
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboMinimumShipmentCustomerPricingMethod = New System.Windows.Forms.ComboBox
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor = New PRILAVEX.ctlTFDecimal
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.tfdecMaximumMarkup = New PRILAVEX.ctlTFDecimal
        Me.Label9 = New System.Windows.Forms.Label
        Me.tfdecMinimumCharge = New PRILAVEX.ctlTFDecimal
        Me.Label8 = New System.Windows.Forms.Label
        Me.tfdecMinimumMarkup = New PRILAVEX.ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkCustomerPricing = New System.Windows.Forms.LinkLabel
        Me.optIndirect = New System.Windows.Forms.RadioButton
        Me.optDirect = New System.Windows.Forms.RadioButton
        Me.cboCustomerPricingMethod = New System.Windows.Forms.ComboBox
        Me.tfdecCustomerPricingMethodFactor = New PRILAVEX.ctlTFDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkCarrierRestrictions = New System.Windows.Forms.LinkLabel
        Me.lnkRateProfileDetails = New System.Windows.Forms.LinkLabel
        Me.lnkCopyRateProfile = New System.Windows.Forms.LinkLabel
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.optClient = New System.Windows.Forms.RadioButton
        Me.chkIsBlanketPricing = New System.Windows.Forms.CheckBox
        Me.chkHasFAKs = New System.Windows.Forms.CheckBox
        Me.lnkSpecificPricingProfile = New System.Windows.Forms.LinkLabel
        Me.txtSpecificPricingProfile = New PRILAVEX.ctlTFTextBox
        Me.optBenchmark = New System.Windows.Forms.RadioButton
        Me.lnkWhatsThisSpecificPricing = New System.Windows.Forms.LinkLabel
        Me.chkIsGlobal = New System.Windows.Forms.CheckBox
        Me.cboFuelSurchargeAverageType = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.optCustomer = New System.Windows.Forms.RadioButton
        Me.optCarrier = New System.Windows.Forms.RadioButton
        Me.lblCustomers = New System.Windows.Forms.Label
        Me.cboContactService = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.panCustomers = New System.Windows.Forms.Panel
        Me.lnkEditCustomer = New System.Windows.Forms.LinkLabel
        Me.lnkDeleteCustomer = New System.Windows.Forms.LinkLabel
        Me.lnkAddCustomer = New System.Windows.Forms.LinkLabel
        Me.tflvwCustomers = New PRILAVEX.ctlTFListview
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.datValidToDate = New PRILAVEX.ctlTFDate
        Me.datValidFromDate = New PRILAVEX.ctlTFDate
        Me.lblValidFromDate = New System.Windows.Forms.Label
        Me.lblValidToDate = New System.Windows.Forms.Label
        Me.txtRateProfileDescription = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.txtTermsAndConditions = New PRILAVEX.ctlTFTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.fraCustomerProfileType.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.panCustomers.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCustomerRestrictions
        '
        Me.lnkCustomerRestrictions.AutoSize = True
        Me.lnkCustomerRestrictions.Location = New System.Drawing.Point(101, 502)
        Me.lnkCustomerRestrictions.Name = "lnkCustomerRestrictions"
        Me.lnkCustomerRestrictions.Size = New System.Drawing.Size(149, 13)
        Me.lnkCustomerRestrictions.TabIndex = 25
        Me.lnkCustomerRestrictions.TabStop = True
        Me.lnkCustomerRestrictions.Text = "Included/Excluded Customers"
        Me.lnkCustomerRestrictions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraCustomerProfileType
        '
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecMinimumShipmentFreightChargeLimit)
        Me.fraCustomerProfileType.Controls.Add(Me.Label10)
        Me.fraCustomerProfileType.Controls.Add(Me.cboMinimumShipmentCustomerPricingMethod)
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecMinimumShipmentCustomerPricingMethodFactor)
        Me.fraCustomerProfileType.Controls.Add(Me.Label11)
        Me.fraCustomerProfileType.Controls.Add(Me.Label12)
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecMaximumMarkup)
        Me.fraCustomerProfileType.Controls.Add(Me.Label9)
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecMinimumCharge)
        Me.fraCustomerProfileType.Controls.Add(Me.Label8)
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecMinimumMarkup)
        Me.fraCustomerProfileType.Controls.Add(Me.Label7)
        Me.fraCustomerProfileType.Controls.Add(Me.lnkCustomerPricing)
        Me.fraCustomerProfileType.Controls.Add(Me.optIndirect)
        Me.fraCustomerProfileType.Controls.Add(Me.optDirect)
        Me.fraCustomerProfileType.Controls.Add(Me.cboCustomerPricingMethod)
        Me.fraCustomerProfileType.Controls.Add(Me.tfdecCustomerPricingMethodFactor)
        Me.fraCustomerProfileType.Controls.Add(Me.Label4)
        Me.fraCustomerProfileType.Controls.Add(Me.Label2)
        Me.fraCustomerProfileType.Location = New System.Drawing.Point(6, 320)
        Me.fraCustomerProfileType.Name = "fraCustomerProfileType"
        Me.fraCustomerProfileType.Size = New System.Drawing.Size(466, 178)
        Me.fraCustomerProfileType.TabIndex = 1
        Me.fraCustomerProfileType.TabStop = False
        Me.fraCustomerProfileType.Text = "Customer Profile Type"
        '
        'tfdecMinimumShipmentFreightChargeLimit
        '
        Me.tfdecMinimumShipmentFreightChargeLimit.AlwaysReadOnly = False
        Me.tfdecMinimumShipmentFreightChargeLimit.ClearOnZero = False
        Me.tfdecMinimumShipmentFreightChargeLimit.DecimalCharacter = "."
        Me.tfdecMinimumShipmentFreightChargeLimit.Location = New System.Drawing.Point(358, 152)
        Me.tfdecMinimumShipmentFreightChargeLimit.Name = "tfdecMinimumShipmentFreightChargeLimit"
        Me.tfdecMinimumShipmentFreightChargeLimit.NumberOfDecimals = 2
        Me.tfdecMinimumShipmentFreightChargeLimit.Size = New System.Drawing.Size(64, 21)
        Me.tfdecMinimumShipmentFreightChargeLimit.TabIndex = 18
        Me.tfdecMinimumShipmentFreightChargeLimit.Text = "0.00"
        Me.tfdecMinimumShipmentFreightChargeLimit.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(237, 152)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(115, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Mini Carrier Rate Limit:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMinimumShipmentCustomerPricingMethod
        '
        Me.cboMinimumShipmentCustomerPricingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinimumShipmentCustomerPricingMethod.Location = New System.Drawing.Point(152, 128)
        Me.cboMinimumShipmentCustomerPricingMethod.Name = "cboMinimumShipmentCustomerPricingMethod"
        Me.cboMinimumShipmentCustomerPricingMethod.Size = New System.Drawing.Size(272, 21)
        Me.cboMinimumShipmentCustomerPricingMethod.TabIndex = 14
        '
        'tfdecMinimumShipmentCustomerPricingMethodFactor
        '
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.AlwaysReadOnly = False
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.ClearOnZero = False
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.DecimalCharacter = "."
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Location = New System.Drawing.Point(152, 152)
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Name = "tfdecMinimumShipmentCustomerPricingMethodFactor"
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.NumberOfDecimals = 3
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Size = New System.Drawing.Size(64, 21)
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.TabIndex = 16
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Text = "0.000"
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value = New Decimal(New Integer() {0, 0, 0, 196608})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(32, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Mini Pricing Factor:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(32, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Mini Pricing Method:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMaximumMarkup
        '
        Me.tfdecMaximumMarkup.AlwaysReadOnly = False
        Me.tfdecMaximumMarkup.ClearOnZero = False
        Me.tfdecMaximumMarkup.DecimalCharacter = "."
        Me.tfdecMaximumMarkup.Location = New System.Drawing.Point(282, 15)
        Me.tfdecMaximumMarkup.Name = "tfdecMaximumMarkup"
        Me.tfdecMaximumMarkup.NumberOfDecimals = 2
        Me.tfdecMaximumMarkup.Size = New System.Drawing.Size(64, 21)
        Me.tfdecMaximumMarkup.TabIndex = 3
        Me.tfdecMaximumMarkup.Text = "0.00"
        Me.tfdecMaximumMarkup.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(185, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(93, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Maximum Markup:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMinimumCharge
        '
        Me.tfdecMinimumCharge.AlwaysReadOnly = False
        Me.tfdecMinimumCharge.ClearOnZero = False
        Me.tfdecMinimumCharge.DecimalCharacter = "."
        Me.tfdecMinimumCharge.Location = New System.Drawing.Point(358, 103)
        Me.tfdecMinimumCharge.Name = "tfdecMinimumCharge"
        Me.tfdecMinimumCharge.NumberOfDecimals = 2
        Me.tfdecMinimumCharge.Size = New System.Drawing.Size(64, 21)
        Me.tfdecMinimumCharge.TabIndex = 12
        Me.tfdecMinimumCharge.Text = "0.00"
        Me.tfdecMinimumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(237, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(106, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Min. Freight Charge:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMinimumMarkup
        '
        Me.tfdecMinimumMarkup.AlwaysReadOnly = False
        Me.tfdecMinimumMarkup.ClearOnZero = False
        Me.tfdecMinimumMarkup.DecimalCharacter = "."
        Me.tfdecMinimumMarkup.Location = New System.Drawing.Point(98, 15)
        Me.tfdecMinimumMarkup.Name = "tfdecMinimumMarkup"
        Me.tfdecMinimumMarkup.NumberOfDecimals = 2
        Me.tfdecMinimumMarkup.Size = New System.Drawing.Size(64, 21)
        Me.tfdecMinimumMarkup.TabIndex = 1
        Me.tfdecMinimumMarkup.Text = "0.00"
        Me.tfdecMinimumMarkup.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Minimum Markup:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCustomerPricing
        '
        Me.lnkCustomerPricing.AutoSize = True
        Me.lnkCustomerPricing.Location = New System.Drawing.Point(313, 58)
        Me.lnkCustomerPricing.Name = "lnkCustomerPricing"
        Me.lnkCustomerPricing.Size = New System.Drawing.Size(111, 13)
        Me.lnkCustomerPricing.TabIndex = 6
        Me.lnkCustomerPricing.TabStop = True
        Me.lnkCustomerPricing.Text = "Profile-Specific Pricing"
        Me.lnkCustomerPricing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optIndirect
        '
        Me.optIndirect.Location = New System.Drawing.Point(8, 58)
        Me.optIndirect.Name = "optIndirect"
        Me.optIndirect.Size = New System.Drawing.Size(352, 16)
        Me.optIndirect.TabIndex = 5
        Me.optIndirect.Text = "Indirect (adjust carrier rates to calculate customer rates)"
        '
        'optDirect
        '
        Me.optDirect.Checked = True
        Me.optDirect.Location = New System.Drawing.Point(8, 39)
        Me.optDirect.Name = "optDirect"
        Me.optDirect.Size = New System.Drawing.Size(368, 18)
        Me.optDirect.TabIndex = 4
        Me.optDirect.TabStop = True
        Me.optDirect.Text = "Direct (calculated directly from published rate bases)"
        '
        'cboCustomerPricingMethod
        '
        Me.cboCustomerPricingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomerPricingMethod.Location = New System.Drawing.Point(152, 79)
        Me.cboCustomerPricingMethod.Name = "cboCustomerPricingMethod"
        Me.cboCustomerPricingMethod.Size = New System.Drawing.Size(272, 21)
        Me.cboCustomerPricingMethod.TabIndex = 8
        '
        'tfdecCustomerPricingMethodFactor
        '
        Me.tfdecCustomerPricingMethodFactor.AlwaysReadOnly = False
        Me.tfdecCustomerPricingMethodFactor.ClearOnZero = False
        Me.tfdecCustomerPricingMethodFactor.DecimalCharacter = "."
        Me.tfdecCustomerPricingMethodFactor.Location = New System.Drawing.Point(152, 103)
        Me.tfdecCustomerPricingMethodFactor.Name = "tfdecCustomerPricingMethodFactor"
        Me.tfdecCustomerPricingMethodFactor.NumberOfDecimals = 3
        Me.tfdecCustomerPricingMethodFactor.Size = New System.Drawing.Size(64, 21)
        Me.tfdecCustomerPricingMethodFactor.TabIndex = 10
        Me.tfdecCustomerPricingMethodFactor.Text = "0.000"
        Me.tfdecCustomerPricingMethodFactor.Value = New Decimal(New Integer() {0, 0, 0, 196608})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(32, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Default Pricing Factor:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Default Pricing Method:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCarrierRestrictions
        '
        Me.lnkCarrierRestrictions.AutoSize = True
        Me.lnkCarrierRestrictions.Location = New System.Drawing.Point(264, 502)
        Me.lnkCarrierRestrictions.Name = "lnkCarrierRestrictions"
        Me.lnkCarrierRestrictions.Size = New System.Drawing.Size(99, 13)
        Me.lnkCarrierRestrictions.TabIndex = 3
        Me.lnkCarrierRestrictions.TabStop = True
        Me.lnkCarrierRestrictions.Text = "Carrier Restrictions"
        Me.lnkCarrierRestrictions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkRateProfileDetails
        '
        Me.lnkRateProfileDetails.AutoSize = True
        Me.lnkRateProfileDetails.Location = New System.Drawing.Point(360, 502)
        Me.lnkRateProfileDetails.Name = "lnkRateProfileDetails"
        Me.lnkRateProfileDetails.Size = New System.Drawing.Size(105, 13)
        Me.lnkRateProfileDetails.TabIndex = 4
        Me.lnkRateProfileDetails.TabStop = True
        Me.lnkRateProfileDetails.Text = "Pricing && FAK Details"
        Me.lnkRateProfileDetails.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCopyRateProfile
        '
        Me.lnkCopyRateProfile.AutoSize = True
        Me.lnkCopyRateProfile.Location = New System.Drawing.Point(8, 502)
        Me.lnkCopyRateProfile.Name = "lnkCopyRateProfile"
        Me.lnkCopyRateProfile.Size = New System.Drawing.Size(91, 13)
        Me.lnkCopyRateProfile.TabIndex = 2
        Me.lnkCopyRateProfile.TabStop = True
        Me.lnkCopyRateProfile.Text = "Copy Rate Profile"
        Me.lnkCopyRateProfile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.txtTermsAndConditions)
        Me.fraMain.Controls.Add(Me.optClient)
        Me.fraMain.Controls.Add(Me.chkIsBlanketPricing)
        Me.fraMain.Controls.Add(Me.chkHasFAKs)
        Me.fraMain.Controls.Add(Me.lnkSpecificPricingProfile)
        Me.fraMain.Controls.Add(Me.txtSpecificPricingProfile)
        Me.fraMain.Controls.Add(Me.optBenchmark)
        Me.fraMain.Controls.Add(Me.lnkWhatsThisSpecificPricing)
        Me.fraMain.Controls.Add(Me.chkIsGlobal)
        Me.fraMain.Controls.Add(Me.cboFuelSurchargeAverageType)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.optCustomer)
        Me.fraMain.Controls.Add(Me.optCarrier)
        Me.fraMain.Controls.Add(Me.lblCustomers)
        Me.fraMain.Controls.Add(Me.cboContactService)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.panCustomers)
        Me.fraMain.Controls.Add(Me.tflvwCustomers)
        Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.datValidToDate)
        Me.fraMain.Controls.Add(Me.datValidFromDate)
        Me.fraMain.Controls.Add(Me.lblValidFromDate)
        Me.fraMain.Controls.Add(Me.lblValidToDate)
        Me.fraMain.Controls.Add(Me.txtRateProfileDescription)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtAgentCode)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.Location = New System.Drawing.Point(6, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(466, 318)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'optClient
        '
        Me.optClient.Location = New System.Drawing.Point(235, 25)
        Me.optClient.Name = "optClient"
        Me.optClient.Size = New System.Drawing.Size(132, 21)
        Me.optClient.TabIndex = 4
        Me.optClient.Text = "Client Pricing"
        '
        'chkIsBlanketPricing
        '
        Me.chkIsBlanketPricing.AutoSize = True
        Me.chkIsBlanketPricing.Location = New System.Drawing.Point(84, 168)
        Me.chkIsBlanketPricing.Name = "chkIsBlanketPricing"
        Me.chkIsBlanketPricing.Size = New System.Drawing.Size(95, 17)
        Me.chkIsBlanketPricing.TabIndex = 18
        Me.chkIsBlanketPricing.Text = "Blanket Pricing"
        '
        'chkHasFAKs
        '
        Me.chkHasFAKs.AutoSize = True
        Me.chkHasFAKs.Location = New System.Drawing.Point(189, 168)
        Me.chkHasFAKs.Name = "chkHasFAKs"
        Me.chkHasFAKs.Size = New System.Drawing.Size(71, 17)
        Me.chkHasFAKs.TabIndex = 19
        Me.chkHasFAKs.Text = "Has FAKs"
        '
        'lnkSpecificPricingProfile
        '
        Me.lnkSpecificPricingProfile.AutoSize = True
        Me.lnkSpecificPricingProfile.Location = New System.Drawing.Point(8, 292)
        Me.lnkSpecificPricingProfile.Name = "lnkSpecificPricingProfile"
        Me.lnkSpecificPricingProfile.Size = New System.Drawing.Size(71, 13)
        Me.lnkSpecificPricingProfile.TabIndex = 25
        Me.lnkSpecificPricingProfile.TabStop = True
        Me.lnkSpecificPricingProfile.Text = "Cust. Pricing:"
        Me.lnkSpecificPricingProfile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpecificPricingProfile
        '
        Me.txtSpecificPricingProfile.AlwaysReadOnly = True
        Me.txtSpecificPricingProfile.Location = New System.Drawing.Point(84, 290)
        Me.txtSpecificPricingProfile.Name = "txtSpecificPricingProfile"
        Me.txtSpecificPricingProfile.ReadOnly = True
        Me.txtSpecificPricingProfile.Size = New System.Drawing.Size(324, 21)
        Me.txtSpecificPricingProfile.TabIndex = 26
        Me.txtSpecificPricingProfile.TabStop = False
        '
        'optBenchmark
        '
        Me.optBenchmark.Location = New System.Drawing.Point(235, 8)
        Me.optBenchmark.Name = "optBenchmark"
        Me.optBenchmark.Size = New System.Drawing.Size(132, 21)
        Me.optBenchmark.TabIndex = 3
        Me.optBenchmark.Text = "Benchmark Only"
        '
        'lnkWhatsThisSpecificPricing
        '
        Me.lnkWhatsThisSpecificPricing.AutoSize = True
        Me.lnkWhatsThisSpecificPricing.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkWhatsThisSpecificPricing.Location = New System.Drawing.Point(409, 292)
        Me.lnkWhatsThisSpecificPricing.Name = "lnkWhatsThisSpecificPricing"
        Me.lnkWhatsThisSpecificPricing.Size = New System.Drawing.Size(49, 10)
        Me.lnkWhatsThisSpecificPricing.TabIndex = 27
        Me.lnkWhatsThisSpecificPricing.TabStop = True
        Me.lnkWhatsThisSpecificPricing.Text = "What's this?"
        Me.lnkWhatsThisSpecificPricing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsGlobal
        '
        Me.chkIsGlobal.AutoSize = True
        Me.chkIsGlobal.Location = New System.Drawing.Point(270, 168)
        Me.chkIsGlobal.Name = "chkIsGlobal"
        Me.chkIsGlobal.Size = New System.Drawing.Size(128, 17)
        Me.chkIsGlobal.TabIndex = 20
        Me.chkIsGlobal.Text = "Global/Default Pricing"
        '
        'cboFuelSurchargeAverageType
        '
        Me.cboFuelSurchargeAverageType.BackColor = System.Drawing.SystemColors.Window
        Me.cboFuelSurchargeAverageType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFuelSurchargeAverageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuelSurchargeAverageType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuelSurchargeAverageType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFuelSurchargeAverageType.Location = New System.Drawing.Point(84, 144)
        Me.cboFuelSurchargeAverageType.Name = "cboFuelSurchargeAverageType"
        Me.cboFuelSurchargeAverageType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFuelSurchargeAverageType.Size = New System.Drawing.Size(252, 21)
        Me.cboFuelSurchargeAverageType.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Fuel Calc.:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Profile Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optCustomer
        '
        Me.optCustomer.Location = New System.Drawing.Point(84, 25)
        Me.optCustomer.Name = "optCustomer"
        Me.optCustomer.Size = New System.Drawing.Size(132, 21)
        Me.optCustomer.TabIndex = 2
        Me.optCustomer.Text = "Customer Pricing"
        '
        'optCarrier
        '
        Me.optCarrier.Checked = True
        Me.optCarrier.Location = New System.Drawing.Point(84, 8)
        Me.optCarrier.Name = "optCarrier"
        Me.optCarrier.Size = New System.Drawing.Size(148, 21)
        Me.optCarrier.TabIndex = 1
        Me.optCarrier.TabStop = True
        Me.optCarrier.Text = "Carrier Tarriff/Rates"
        '
        'lblCustomers
        '
        Me.lblCustomers.AutoSize = True
        Me.lblCustomers.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomers.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomers.Location = New System.Drawing.Point(8, 228)
        Me.lblCustomers.Name = "lblCustomers"
        Me.lblCustomers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomers.Size = New System.Drawing.Size(38, 13)
        Me.lblCustomers.TabIndex = 22
        Me.lblCustomers.Text = "Bill To:"
        Me.lblCustomers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContactService
        '
        Me.cboContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactService.Location = New System.Drawing.Point(84, 72)
        Me.cboContactService.Name = "cboContactService"
        Me.cboContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactService.Size = New System.Drawing.Size(324, 21)
        Me.cboContactService.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Service:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panCustomers
        '
        Me.panCustomers.Controls.Add(Me.lnkEditCustomer)
        Me.panCustomers.Controls.Add(Me.lnkDeleteCustomer)
        Me.panCustomers.Controls.Add(Me.lnkAddCustomer)
        Me.panCustomers.Location = New System.Drawing.Point(408, 228)
        Me.panCustomers.Name = "panCustomers"
        Me.panCustomers.Size = New System.Drawing.Size(48, 59)
        Me.panCustomers.TabIndex = 24
        '
        'lnkEditCustomer
        '
        Me.lnkEditCustomer.Location = New System.Drawing.Point(0, 19)
        Me.lnkEditCustomer.Name = "lnkEditCustomer"
        Me.lnkEditCustomer.Size = New System.Drawing.Size(48, 15)
        Me.lnkEditCustomer.TabIndex = 1
        Me.lnkEditCustomer.TabStop = True
        Me.lnkEditCustomer.Text = "Edit"
        Me.lnkEditCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteCustomer
        '
        Me.lnkDeleteCustomer.Location = New System.Drawing.Point(0, 38)
        Me.lnkDeleteCustomer.Name = "lnkDeleteCustomer"
        Me.lnkDeleteCustomer.Size = New System.Drawing.Size(48, 15)
        Me.lnkDeleteCustomer.TabIndex = 2
        Me.lnkDeleteCustomer.TabStop = True
        Me.lnkDeleteCustomer.Text = "Delete"
        Me.lnkDeleteCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCustomer
        '
        Me.lnkAddCustomer.Location = New System.Drawing.Point(0, 0)
        Me.lnkAddCustomer.Name = "lnkAddCustomer"
        Me.lnkAddCustomer.Size = New System.Drawing.Size(48, 15)
        Me.lnkAddCustomer.TabIndex = 0
        Me.lnkAddCustomer.TabStop = True
        Me.lnkAddCustomer.Text = "Add"
        Me.lnkAddCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwCustomers
        '
        Me.tflvwCustomers.CanSort = True
        Me.tflvwCustomers.CheckedColumnName = Nothing
        Me.tflvwCustomers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCustomers.FullRowSelect = True
        Me.tflvwCustomers.HideSelection = False
        Me.tflvwCustomers.Location = New System.Drawing.Point(84, 230)
        Me.tflvwCustomers.MultiSelect = False
        Me.tflvwCustomers.Name = "tflvwCustomers"
        Me.tflvwCustomers.Size = New System.Drawing.Size(324, 57)
        Me.tflvwCustomers.TabIndex = 23
        Me.tflvwCustomers.TFDefaultColumnWidths = ""
        Me.tflvwCustomers.UseCompatibleStateImageBehavior = False
        Me.tflvwCustomers.View = System.Windows.Forms.View.Details
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 48)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 5
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(152, 48)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(256, 21)
        Me.txtAgentName.TabIndex = 7
        Me.txtAgentName.TabStop = False
        '
        'datValidToDate
        '
        Me.datValidToDate.DateFormat = "MM/dd/yyyy"
        Me.datValidToDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValidToDate.IntValue = 0
        Me.datValidToDate.Location = New System.Drawing.Point(246, 120)
        Me.datValidToDate.Name = "datValidToDate"
        Me.datValidToDate.ReadOnly = False
        Me.datValidToDate.Size = New System.Drawing.Size(90, 21)
        Me.datValidToDate.TabIndex = 15
        Me.datValidToDate.Value = New Date(0)
        '
        'datValidFromDate
        '
        Me.datValidFromDate.DateFormat = "MM/dd/yyyy"
        Me.datValidFromDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValidFromDate.IntValue = 0
        Me.datValidFromDate.Location = New System.Drawing.Point(84, 120)
        Me.datValidFromDate.Name = "datValidFromDate"
        Me.datValidFromDate.ReadOnly = False
        Me.datValidFromDate.Size = New System.Drawing.Size(90, 21)
        Me.datValidFromDate.TabIndex = 13
        Me.datValidFromDate.Value = New Date(0)
        '
        'lblValidFromDate
        '
        Me.lblValidFromDate.AutoSize = True
        Me.lblValidFromDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidFromDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidFromDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidFromDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidFromDate.Location = New System.Drawing.Point(8, 120)
        Me.lblValidFromDate.Name = "lblValidFromDate"
        Me.lblValidFromDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidFromDate.Size = New System.Drawing.Size(60, 13)
        Me.lblValidFromDate.TabIndex = 12
        Me.lblValidFromDate.Text = "Valid From:"
        Me.lblValidFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValidToDate
        '
        Me.lblValidToDate.AutoSize = True
        Me.lblValidToDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidToDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidToDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidToDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidToDate.Location = New System.Drawing.Point(185, 120)
        Me.lblValidToDate.Name = "lblValidToDate"
        Me.lblValidToDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidToDate.Size = New System.Drawing.Size(48, 13)
        Me.lblValidToDate.TabIndex = 14
        Me.lblValidToDate.Text = "Valid To:"
        Me.lblValidToDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRateProfileDescription
        '
        Me.txtRateProfileDescription.AcceptsReturn = True
        Me.txtRateProfileDescription.AlwaysReadOnly = False
        Me.txtRateProfileDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtRateProfileDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateProfileDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateProfileDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateProfileDescription.Location = New System.Drawing.Point(84, 96)
        Me.txtRateProfileDescription.MaxLength = 0
        Me.txtRateProfileDescription.Name = "txtRateProfileDescription"
        Me.txtRateProfileDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateProfileDescription.Size = New System.Drawing.Size(324, 21)
        Me.txtRateProfileDescription.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(84, 48)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentCode.TabIndex = 6
        '
        'txtTermsAndConditions
        '
        Me.txtTermsAndConditions.AcceptsReturn = True
        Me.txtTermsAndConditions.AlwaysReadOnly = False
        Me.txtTermsAndConditions.BackColor = System.Drawing.SystemColors.Window
        Me.txtTermsAndConditions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTermsAndConditions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTermsAndConditions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTermsAndConditions.Location = New System.Drawing.Point(84, 188)
        Me.txtTermsAndConditions.MaxLength = 0
        Me.txtTermsAndConditions.Multiline = True
        Me.txtTermsAndConditions.Name = "txtTermsAndConditions"
        Me.txtTermsAndConditions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTermsAndConditions.Size = New System.Drawing.Size(324, 37)
        Me.txtTermsAndConditions.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "FAK/Terms:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRateProfile
        '
        Me.ClientSize = New System.Drawing.Size(482, 522)
        Me.Controls.Add(Me.lnkCustomerRestrictions)
        Me.Controls.Add(Me.fraCustomerProfileType)
        Me.Controls.Add(Me.lnkCarrierRestrictions)
        Me.Controls.Add(Me.lnkRateProfileDetails)
        Me.Controls.Add(Me.lnkCopyRateProfile)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(490, 460)
        Me.Name = "frmRateProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rate Profile"
        Me.fraCustomerProfileType.ResumeLayout(False)
        Me.fraCustomerProfileType.PerformLayout()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.panCustomers.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblValidFromDate As System.Windows.Forms.Label
    Public WithEvents lblValidToDate As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Friend WithEvents datValidToDate As PRILAVEX.ctlTFDate
    Friend WithEvents datValidFromDate As PRILAVEX.ctlTFDate
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtRateProfileDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents panCustomers As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteCustomer As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddCustomer As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwCustomers As PRILAVEX.ctlTFListview
    Public WithEvents cboContactService As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkCopyRateProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRateProfileDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents optCarrier As System.Windows.Forms.RadioButton
    Friend WithEvents optCustomer As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblCustomers As System.Windows.Forms.Label
    Friend WithEvents fraCustomerProfileType As System.Windows.Forms.GroupBox
    Friend WithEvents optIndirect As System.Windows.Forms.RadioButton
    Friend WithEvents optDirect As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecCustomerPricingMethodFactor As PRILAVEX.ctlTFDecimal
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCustomerPricingMethod As System.Windows.Forms.ComboBox
    Friend WithEvents lnkCustomerPricing As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCarrierRestrictions As System.Windows.Forms.LinkLabel
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboFuelSurchargeAverageType As System.Windows.Forms.ComboBox
    Friend WithEvents chkIsGlobal As System.Windows.Forms.CheckBox
    Friend WithEvents optBenchmark As System.Windows.Forms.RadioButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecMinimumMarkup As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecMinimumCharge As PRILAVEX.ctlTFDecimal
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkCustomerRestrictions As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecMaximumMarkup As PRILAVEX.ctlTFDecimal
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lnkEditCustomer As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSpecificPricingProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSpecificPricingProfile As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkIsBlanketPricing As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasFAKs As System.Windows.Forms.CheckBox
    Friend WithEvents optClient As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecMinimumShipmentFreightChargeLimit As PRILAVEX.ctlTFDecimal
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMinimumShipmentCustomerPricingMethod As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecMinimumShipmentCustomerPricingMethodFactor As PRILAVEX.ctlTFDecimal
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents txtTermsAndConditions As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkWhatsThisSpecificPricing As System.Windows.Forms.LinkLabel
End Class
