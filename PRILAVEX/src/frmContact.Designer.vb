Partial Class frmContact
    Inherits PRILAVEX.frmTFBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkContactGroups = New System.Windows.Forms.LinkLabel
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagGeneral = New System.Windows.Forms.TabPage
        Me.txtContactURL = New PRILAVEX.ctlTFTextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cboPaymentTerms = New System.Windows.Forms.ComboBox
        Me.cboLoadType = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lnkParentContact = New System.Windows.Forms.LinkLabel
        Me.txtParentContactCode = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkEditPhysicalAddress = New System.Windows.Forms.LinkLabel
        Me.txtPhysicalAddress = New PRILAVEX.ctlTFTextBox
        Me.chkBillingAddressIsPhysical = New System.Windows.Forms.CheckBox
        Me.lnkEditBillingAddress = New System.Windows.Forms.LinkLabel
        Me.txtBillingAddress = New PRILAVEX.ctlTFTextBox
        Me.fraContactTypes = New System.Windows.Forms.GroupBox
        Me.chkIsBillAs = New System.Windows.Forms.CheckBox
        Me.chkIsAirline = New System.Windows.Forms.CheckBox
        Me.chkIsShipper = New System.Windows.Forms.CheckBox
        Me.chkIsConsignee = New System.Windows.Forms.CheckBox
        Me.chkIsBillTo = New System.Windows.Forms.CheckBox
        Me.chkIsAgent = New System.Windows.Forms.CheckBox
        Me.cboAirportCode = New System.Windows.Forms.ComboBox
        Me.txtCode = New PRILAVEX.ctlTFTextBox
        Me.txtName = New PRILAVEX.ctlTFTextBox
        Me.txtTaxIDNumber = New PRILAVEX.ctlTFTextBox
        Me.lblAirportCode = New System.Windows.Forms.Label
        Me.lblContactCode = New System.Windows.Forms.Label
        Me.lblContactName = New System.Windows.Forms.Label
        Me.lblTaxIDNumber = New System.Windows.Forms.Label
        Me.txtExportContactCode = New PRILAVEX.ctlTFTextBox
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTFConnector = New PRILAVEX.ctlTFTextBox
        Me.lnkTFConnector = New System.Windows.Forms.LinkLabel
        Me.lblComments = New System.Windows.Forms.Label
        Me.pagBillAs = New System.Windows.Forms.TabPage
        Me.txtFinanceCharge = New PRILAVEX.ctlTFTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtPRONumberPrefix = New PRILAVEX.ctlTFTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtNextPRONumber = New PRILAVEX.ctlTFTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lnkContactChargeGLCodes = New System.Windows.Forms.LinkLabel
        Me.cboLoadInvoiceReport = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtInvoiceRemitTo = New PRILAVEX.ctlTFTextBox
        Me.txtInvoiceHeaderText = New PRILAVEX.ctlTFTextBox
        Me.cboInvoiceReport = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pagContactPersons = New System.Windows.Forms.TabPage
        Me.fraSalesReps = New System.Windows.Forms.GroupBox
        Me.panContactSalesReps = New System.Windows.Forms.Panel
        Me.lnkDeleteSalesRep = New System.Windows.Forms.LinkLabel
        Me.lnkEditSalesRep = New System.Windows.Forms.LinkLabel
        Me.lnkAddSalesRep = New System.Windows.Forms.LinkLabel
        Me.tflvwContactSalesReps = New PRILAVEX.ctlTFListview
        Me.fraContactPeople = New System.Windows.Forms.GroupBox
        Me.lblContactPerson = New System.Windows.Forms.Label
        Me.panContactPersons = New System.Windows.Forms.Panel
        Me.lnkDeleteContactPerson = New System.Windows.Forms.LinkLabel
        Me.lnkEditContactPerson = New System.Windows.Forms.LinkLabel
        Me.lnkAddContactPerson = New System.Windows.Forms.LinkLabel
        Me.tflvwNames = New PRILAVEX.ctlTFListview
        Me.pagAddresses = New System.Windows.Forms.TabPage
        Me.picContactLogo = New System.Windows.Forms.PictureBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.lblContactLogo = New System.Windows.Forms.Label
        Me.fraContactAddresses = New System.Windows.Forms.GroupBox
        Me.panContactAddresses = New System.Windows.Forms.Panel
        Me.lnkDeleteContactAddress = New System.Windows.Forms.LinkLabel
        Me.lnkEditContactAddress = New System.Windows.Forms.LinkLabel
        Me.lnkAddContactAddress = New System.Windows.Forms.LinkLabel
        Me.tflvwContactAddresses = New PRILAVEX.ctlTFListview
        Me.pagShipping = New System.Windows.Forms.TabPage
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtPickupInstructions = New PRILAVEX.ctlTFTextBox
        Me.txtDropoffInstructions = New PRILAVEX.ctlTFTextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.lnkContactAgents = New System.Windows.Forms.LinkLabel
        Me.lnkCreditCards = New System.Windows.Forms.LinkLabel
        Me.lnkRoutingGuides = New System.Windows.Forms.LinkLabel
        Me.cboMethodOfPayment = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.fraItems = New System.Windows.Forms.GroupBox
        Me.panItems = New System.Windows.Forms.Panel
        Me.lnkEditContactItem = New System.Windows.Forms.LinkLabel
        Me.lnkDeleteContactItem = New System.Windows.Forms.LinkLabel
        Me.lnkAddContactItem = New System.Windows.Forms.LinkLabel
        Me.tflvwItems = New PRILAVEX.ctlTFListview
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtShippingSpecialInstructions = New PRILAVEX.ctlTFTextBox
        Me.timShippingTimeEnd = New PRILAVEX.ctlTFTime
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.timShippingTimeBegin = New PRILAVEX.ctlTFTime
        Me.cboDefaultFreightClass = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtDefaultCommodity = New PRILAVEX.ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pagAgent = New System.Windows.Forms.TabPage
        Me.chkIsInactive = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.panContactServices = New System.Windows.Forms.Panel
        Me.lnkDeleteContactService = New System.Windows.Forms.LinkLabel
        Me.lnkEditContactService = New System.Windows.Forms.LinkLabel
        Me.lnkAddContactService = New System.Windows.Forms.LinkLabel
        Me.Label14 = New System.Windows.Forms.Label
        Me.tflvwServices = New PRILAVEX.ctlTFListview
        Me.tfdecContingencyCargoInsuranceAmount = New PRILAVEX.ctlTFDecimal
        Me.datContingencyCargoInsuranceExpirationDate = New PRILAVEX.ctlTFDate
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSCACCode = New PRILAVEX.ctlTFTextBox
        Me.tfdecLiabilityInsuranceAmount = New PRILAVEX.ctlTFDecimal
        Me.tfdecCargoInsuranceAmount = New PRILAVEX.ctlTFDecimal
        Me.datLiabilityInsuranceExpirationDate = New PRILAVEX.ctlTFDate
        Me.lblLiabilityInsuranceExpirationDate = New System.Windows.Forms.Label
        Me.lblLiabilityInsuranceAmount = New System.Windows.Forms.Label
        Me.datCargoInsuranceExpirationDate = New PRILAVEX.ctlTFDate
        Me.lblCargoInsuranceExpirationDate = New System.Windows.Forms.Label
        Me.lblCargoInsuranceAmount = New System.Windows.Forms.Label
        Me.txtMCNumber = New PRILAVEX.ctlTFTextBox
        Me.lblMCNumber = New System.Windows.Forms.Label
        Me.tflvwEquipmentTypes = New PRILAVEX.ctlTFListview
        Me.pagNotifications = New System.Windows.Forms.TabPage
        Me.fraNotifications = New System.Windows.Forms.GroupBox
        Me.panNotifications = New System.Windows.Forms.Panel
        Me.lnkEditNotification = New System.Windows.Forms.LinkLabel
        Me.lnkDeleteNotification = New System.Windows.Forms.LinkLabel
        Me.lnkAddNotification = New System.Windows.Forms.LinkLabel
        Me.tflvwNotifications = New PRILAVEX.ctlTFListview
        Me.lnkContactEvents = New System.Windows.Forms.LinkLabel
        Me.lnkImages = New System.Windows.Forms.LinkLabel
        Me.tabMain.SuspendLayout()
        Me.pagGeneral.SuspendLayout()
        Me.fraContactTypes.SuspendLayout()
        Me.pagBillAs.SuspendLayout()
        Me.pagContactPersons.SuspendLayout()
        Me.fraSalesReps.SuspendLayout()
        Me.panContactSalesReps.SuspendLayout()
        Me.fraContactPeople.SuspendLayout()
        Me.panContactPersons.SuspendLayout()
        Me.pagAddresses.SuspendLayout()
        CType(Me.picContactLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraContactAddresses.SuspendLayout()
        Me.panContactAddresses.SuspendLayout()
        Me.pagShipping.SuspendLayout()
        Me.fraItems.SuspendLayout()
        Me.panItems.SuspendLayout()
        Me.pagAgent.SuspendLayout()
        Me.panContactServices.SuspendLayout()
        Me.pagNotifications.SuspendLayout()
        Me.fraNotifications.SuspendLayout()
        Me.panNotifications.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(365, 386)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(31, 13)
        Me.lnkSave.TabIndex = 4
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(412, 386)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 5
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkContactGroups
        '
        Me.lnkContactGroups.AutoSize = True
        Me.lnkContactGroups.Location = New System.Drawing.Point(103, 386)
        Me.lnkContactGroups.Name = "lnkContactGroups"
        Me.lnkContactGroups.Size = New System.Drawing.Size(137, 13)
        Me.lnkContactGroups.TabIndex = 2
        Me.lnkContactGroups.TabStop = True
        Me.lnkContactGroups.Text = "Contact Group Membership"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagGeneral)
        Me.tabMain.Controls.Add(Me.pagBillAs)
        Me.tabMain.Controls.Add(Me.pagContactPersons)
        Me.tabMain.Controls.Add(Me.pagAddresses)
        Me.tabMain.Controls.Add(Me.pagShipping)
        Me.tabMain.Controls.Add(Me.pagAgent)
        Me.tabMain.Controls.Add(Me.pagNotifications)
        Me.tabMain.Location = New System.Drawing.Point(11, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(440, 374)
        Me.tabMain.TabIndex = 0
        '
        'pagGeneral
        '
        Me.pagGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.pagGeneral.Controls.Add(Me.txtContactURL)
        Me.pagGeneral.Controls.Add(Me.Label24)
        Me.pagGeneral.Controls.Add(Me.cboPaymentTerms)
        Me.pagGeneral.Controls.Add(Me.cboLoadType)
        Me.pagGeneral.Controls.Add(Me.Label11)
        Me.pagGeneral.Controls.Add(Me.lnkParentContact)
        Me.pagGeneral.Controls.Add(Me.txtParentContactCode)
        Me.pagGeneral.Controls.Add(Me.Label2)
        Me.pagGeneral.Controls.Add(Me.lnkEditPhysicalAddress)
        Me.pagGeneral.Controls.Add(Me.txtPhysicalAddress)
        Me.pagGeneral.Controls.Add(Me.chkBillingAddressIsPhysical)
        Me.pagGeneral.Controls.Add(Me.lnkEditBillingAddress)
        Me.pagGeneral.Controls.Add(Me.txtBillingAddress)
        Me.pagGeneral.Controls.Add(Me.fraContactTypes)
        Me.pagGeneral.Controls.Add(Me.cboAirportCode)
        Me.pagGeneral.Controls.Add(Me.txtCode)
        Me.pagGeneral.Controls.Add(Me.txtName)
        Me.pagGeneral.Controls.Add(Me.txtTaxIDNumber)
        Me.pagGeneral.Controls.Add(Me.lblAirportCode)
        Me.pagGeneral.Controls.Add(Me.lblContactCode)
        Me.pagGeneral.Controls.Add(Me.lblContactName)
        Me.pagGeneral.Controls.Add(Me.lblTaxIDNumber)
        Me.pagGeneral.Controls.Add(Me.txtExportContactCode)
        Me.pagGeneral.Controls.Add(Me.txtComments)
        Me.pagGeneral.Controls.Add(Me.Label3)
        Me.pagGeneral.Controls.Add(Me.txtTFConnector)
        Me.pagGeneral.Controls.Add(Me.lnkTFConnector)
        Me.pagGeneral.Controls.Add(Me.lblComments)
        Me.pagGeneral.Location = New System.Drawing.Point(4, 22)
        Me.pagGeneral.Name = "pagGeneral"
        Me.pagGeneral.Size = New System.Drawing.Size(432, 348)
        Me.pagGeneral.TabIndex = 0
        Me.pagGeneral.Text = "General"
        '
        'txtContactURL
        '
        Me.txtContactURL.AcceptsReturn = True
        Me.txtContactURL.AlwaysReadOnly = False
        Me.txtContactURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactURL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactURL.Location = New System.Drawing.Point(96, 275)
        Me.txtContactURL.MaxLength = 0
        Me.txtContactURL.Name = "txtContactURL"
        Me.txtContactURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactURL.Size = New System.Drawing.Size(330, 21)
        Me.txtContactURL.TabIndex = 26
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 277)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(76, 13)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Web Site URL:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentTerms
        '
        Me.cboPaymentTerms.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentTerms.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentTerms.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentTerms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentTerms.ItemHeight = 13
        Me.cboPaymentTerms.Location = New System.Drawing.Point(304, 54)
        Me.cboPaymentTerms.Name = "cboPaymentTerms"
        Me.cboPaymentTerms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentTerms.Size = New System.Drawing.Size(121, 21)
        Me.cboPaymentTerms.TabIndex = 9
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(297, 163)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(128, 21)
        Me.cboLoadType.TabIndex = 18
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(211, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Web Load Type:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkParentContact
        '
        Me.lnkParentContact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkParentContact.Location = New System.Drawing.Point(8, 54)
        Me.lnkParentContact.Name = "lnkParentContact"
        Me.lnkParentContact.Size = New System.Drawing.Size(80, 16)
        Me.lnkParentContact.TabIndex = 6
        Me.lnkParentContact.TabStop = True
        Me.lnkParentContact.Text = "Bill To Contact:"
        '
        'txtParentContactCode
        '
        Me.txtParentContactCode.AcceptsReturn = True
        Me.txtParentContactCode.AlwaysReadOnly = False
        Me.txtParentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtParentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParentContactCode.Location = New System.Drawing.Point(96, 54)
        Me.txtParentContactCode.MaxLength = 0
        Me.txtParentContactCode.Name = "txtParentContactCode"
        Me.txtParentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParentContactCode.Size = New System.Drawing.Size(81, 21)
        Me.txtParentContactCode.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(216, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Terms (Days):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEditPhysicalAddress
        '
        Me.lnkEditPhysicalAddress.AutoSize = True
        Me.lnkEditPhysicalAddress.Location = New System.Drawing.Point(8, 75)
        Me.lnkEditPhysicalAddress.Name = "lnkEditPhysicalAddress"
        Me.lnkEditPhysicalAddress.Size = New System.Drawing.Size(87, 13)
        Me.lnkEditPhysicalAddress.TabIndex = 10
        Me.lnkEditPhysicalAddress.TabStop = True
        Me.lnkEditPhysicalAddress.Text = "Physical Address"
        '
        'txtPhysicalAddress
        '
        Me.txtPhysicalAddress.AlwaysReadOnly = True
        Me.txtPhysicalAddress.Location = New System.Drawing.Point(8, 93)
        Me.txtPhysicalAddress.Multiline = True
        Me.txtPhysicalAddress.Name = "txtPhysicalAddress"
        Me.txtPhysicalAddress.ReadOnly = True
        Me.txtPhysicalAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPhysicalAddress.Size = New System.Drawing.Size(204, 62)
        Me.txtPhysicalAddress.TabIndex = 11
        '
        'chkBillingAddressIsPhysical
        '
        Me.chkBillingAddressIsPhysical.BackColor = System.Drawing.SystemColors.Control
        Me.chkBillingAddressIsPhysical.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBillingAddressIsPhysical.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBillingAddressIsPhysical.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBillingAddressIsPhysical.Location = New System.Drawing.Point(305, 75)
        Me.chkBillingAddressIsPhysical.Name = "chkBillingAddressIsPhysical"
        Me.chkBillingAddressIsPhysical.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBillingAddressIsPhysical.Size = New System.Drawing.Size(112, 16)
        Me.chkBillingAddressIsPhysical.TabIndex = 13
        Me.chkBillingAddressIsPhysical.Text = "Same as physical"
        Me.chkBillingAddressIsPhysical.UseVisualStyleBackColor = False
        '
        'lnkEditBillingAddress
        '
        Me.lnkEditBillingAddress.AutoSize = True
        Me.lnkEditBillingAddress.Location = New System.Drawing.Point(221, 75)
        Me.lnkEditBillingAddress.Name = "lnkEditBillingAddress"
        Me.lnkEditBillingAddress.Size = New System.Drawing.Size(80, 13)
        Me.lnkEditBillingAddress.TabIndex = 12
        Me.lnkEditBillingAddress.TabStop = True
        Me.lnkEditBillingAddress.Text = "Bill To/Remit To"
        '
        'txtBillingAddress
        '
        Me.txtBillingAddress.AlwaysReadOnly = True
        Me.txtBillingAddress.Location = New System.Drawing.Point(221, 93)
        Me.txtBillingAddress.Multiline = True
        Me.txtBillingAddress.Name = "txtBillingAddress"
        Me.txtBillingAddress.ReadOnly = True
        Me.txtBillingAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBillingAddress.Size = New System.Drawing.Size(204, 62)
        Me.txtBillingAddress.TabIndex = 14
        '
        'fraContactTypes
        '
        Me.fraContactTypes.Controls.Add(Me.chkIsBillAs)
        Me.fraContactTypes.Controls.Add(Me.chkIsAirline)
        Me.fraContactTypes.Controls.Add(Me.chkIsShipper)
        Me.fraContactTypes.Controls.Add(Me.chkIsConsignee)
        Me.fraContactTypes.Controls.Add(Me.chkIsBillTo)
        Me.fraContactTypes.Controls.Add(Me.chkIsAgent)
        Me.fraContactTypes.Location = New System.Drawing.Point(8, 300)
        Me.fraContactTypes.Name = "fraContactTypes"
        Me.fraContactTypes.Size = New System.Drawing.Size(421, 45)
        Me.fraContactTypes.TabIndex = 27
        Me.fraContactTypes.TabStop = False
        Me.fraContactTypes.Text = "Contact Types"
        '
        'chkIsBillAs
        '
        Me.chkIsBillAs.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillAs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillAs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillAs.Location = New System.Drawing.Point(349, 18)
        Me.chkIsBillAs.Name = "chkIsBillAs"
        Me.chkIsBillAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillAs.Size = New System.Drawing.Size(58, 17)
        Me.chkIsBillAs.TabIndex = 5
        Me.chkIsBillAs.Text = "Bill As"
        Me.chkIsBillAs.UseVisualStyleBackColor = False
        '
        'chkIsAirline
        '
        Me.chkIsAirline.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAirline.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAirline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAirline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAirline.Location = New System.Drawing.Point(219, 18)
        Me.chkIsAirline.Name = "chkIsAirline"
        Me.chkIsAirline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAirline.Size = New System.Drawing.Size(57, 17)
        Me.chkIsAirline.TabIndex = 3
        Me.chkIsAirline.Text = "Airline"
        Me.chkIsAirline.UseVisualStyleBackColor = False
        '
        'chkIsShipper
        '
        Me.chkIsShipper.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsShipper.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsShipper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsShipper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsShipper.Location = New System.Drawing.Point(9, 18)
        Me.chkIsShipper.Name = "chkIsShipper"
        Me.chkIsShipper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsShipper.Size = New System.Drawing.Size(64, 17)
        Me.chkIsShipper.TabIndex = 0
        Me.chkIsShipper.Text = "Shipper"
        Me.chkIsShipper.UseVisualStyleBackColor = False
        '
        'chkIsConsignee
        '
        Me.chkIsConsignee.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsConsignee.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsConsignee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsConsignee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsConsignee.Location = New System.Drawing.Point(75, 18)
        Me.chkIsConsignee.Name = "chkIsConsignee"
        Me.chkIsConsignee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsConsignee.Size = New System.Drawing.Size(79, 17)
        Me.chkIsConsignee.TabIndex = 1
        Me.chkIsConsignee.Text = "Consignee"
        Me.chkIsConsignee.UseVisualStyleBackColor = False
        '
        'chkIsBillTo
        '
        Me.chkIsBillTo.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillTo.Location = New System.Drawing.Point(161, 18)
        Me.chkIsBillTo.Name = "chkIsBillTo"
        Me.chkIsBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillTo.Size = New System.Drawing.Size(57, 17)
        Me.chkIsBillTo.TabIndex = 2
        Me.chkIsBillTo.Text = "Bill To"
        Me.chkIsBillTo.UseVisualStyleBackColor = False
        '
        'chkIsAgent
        '
        Me.chkIsAgent.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAgent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAgent.Location = New System.Drawing.Point(283, 18)
        Me.chkIsAgent.Name = "chkIsAgent"
        Me.chkIsAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAgent.Size = New System.Drawing.Size(65, 17)
        Me.chkIsAgent.TabIndex = 4
        Me.chkIsAgent.Text = "Carrier"
        Me.chkIsAgent.UseVisualStyleBackColor = False
        '
        'cboAirportCode
        '
        Me.cboAirportCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboAirportCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAirportCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAirportCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAirportCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAirportCode.ItemHeight = 13
        Me.cboAirportCode.Location = New System.Drawing.Point(96, 163)
        Me.cboAirportCode.Name = "cboAirportCode"
        Me.cboAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAirportCode.Size = New System.Drawing.Size(64, 21)
        Me.cboAirportCode.TabIndex = 16
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.AlwaysReadOnly = False
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(96, 8)
        Me.txtCode.MaxLength = 20
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(81, 21)
        Me.txtCode.TabIndex = 1
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(96, 31)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(329, 21)
        Me.txtName.TabIndex = 5
        '
        'txtTaxIDNumber
        '
        Me.txtTaxIDNumber.AcceptsReturn = True
        Me.txtTaxIDNumber.AlwaysReadOnly = False
        Me.txtTaxIDNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxIDNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxIDNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxIDNumber.Location = New System.Drawing.Point(304, 8)
        Me.txtTaxIDNumber.MaxLength = 0
        Me.txtTaxIDNumber.Name = "txtTaxIDNumber"
        Me.txtTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxIDNumber.Size = New System.Drawing.Size(121, 21)
        Me.txtTaxIDNumber.TabIndex = 3
        '
        'lblAirportCode
        '
        Me.lblAirportCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblAirportCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAirportCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAirportCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAirportCode.Location = New System.Drawing.Point(8, 163)
        Me.lblAirportCode.Name = "lblAirportCode"
        Me.lblAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAirportCode.Size = New System.Drawing.Size(73, 17)
        Me.lblAirportCode.TabIndex = 15
        Me.lblAirportCode.Text = "Airport Code:"
        Me.lblAirportCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactCode
        '
        Me.lblContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCode.Location = New System.Drawing.Point(8, 8)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactCode.Size = New System.Drawing.Size(80, 17)
        Me.lblContactCode.TabIndex = 0
        Me.lblContactCode.Text = "Contact Code:"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(8, 31)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(80, 17)
        Me.lblContactName.TabIndex = 4
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaxIDNumber
        '
        Me.lblTaxIDNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxIDNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxIDNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxIDNumber.Location = New System.Drawing.Point(216, 8)
        Me.lblTaxIDNumber.Name = "lblTaxIDNumber"
        Me.lblTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxIDNumber.Size = New System.Drawing.Size(80, 17)
        Me.lblTaxIDNumber.TabIndex = 2
        Me.lblTaxIDNumber.Text = "Tax ID:"
        Me.lblTaxIDNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExportContactCode
        '
        Me.txtExportContactCode.AcceptsReturn = True
        Me.txtExportContactCode.AlwaysReadOnly = False
        Me.txtExportContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtExportContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExportContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExportContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExportContactCode.Location = New System.Drawing.Point(96, 187)
        Me.txtExportContactCode.MaxLength = 0
        Me.txtExportContactCode.Name = "txtExportContactCode"
        Me.txtExportContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExportContactCode.Size = New System.Drawing.Size(112, 21)
        Me.txtExportContactCode.TabIndex = 20
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.Location = New System.Drawing.Point(96, 210)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(330, 62)
        Me.txtComments.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Export Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTFConnector
        '
        Me.txtTFConnector.AlwaysReadOnly = True
        Me.txtTFConnector.Location = New System.Drawing.Point(296, 187)
        Me.txtTFConnector.Name = "txtTFConnector"
        Me.txtTFConnector.ReadOnly = True
        Me.txtTFConnector.Size = New System.Drawing.Size(128, 21)
        Me.txtTFConnector.TabIndex = 22
        '
        'lnkTFConnector
        '
        Me.lnkTFConnector.Location = New System.Drawing.Point(211, 187)
        Me.lnkTFConnector.Name = "lnkTFConnector"
        Me.lnkTFConnector.Size = New System.Drawing.Size(80, 16)
        Me.lnkTFConnector.TabIndex = 21
        Me.lnkTFConnector.TabStop = True
        Me.lnkTFConnector.Text = "TFConnector:"
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.BackColor = System.Drawing.SystemColors.Control
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComments.Location = New System.Drawing.Point(8, 210)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(61, 13)
        Me.lblComments.TabIndex = 23
        Me.lblComments.Text = "Comments:"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagBillAs
        '
        Me.pagBillAs.BackColor = System.Drawing.SystemColors.Control
        Me.pagBillAs.Controls.Add(Me.txtFinanceCharge)
        Me.pagBillAs.Controls.Add(Me.Label22)
        Me.pagBillAs.Controls.Add(Me.txtPRONumberPrefix)
        Me.pagBillAs.Controls.Add(Me.Label21)
        Me.pagBillAs.Controls.Add(Me.txtNextPRONumber)
        Me.pagBillAs.Controls.Add(Me.Label10)
        Me.pagBillAs.Controls.Add(Me.lnkContactChargeGLCodes)
        Me.pagBillAs.Controls.Add(Me.cboLoadInvoiceReport)
        Me.pagBillAs.Controls.Add(Me.Label20)
        Me.pagBillAs.Controls.Add(Me.txtInvoiceRemitTo)
        Me.pagBillAs.Controls.Add(Me.txtInvoiceHeaderText)
        Me.pagBillAs.Controls.Add(Me.cboInvoiceReport)
        Me.pagBillAs.Controls.Add(Me.Label9)
        Me.pagBillAs.Controls.Add(Me.Label8)
        Me.pagBillAs.Controls.Add(Me.Label7)
        Me.pagBillAs.Location = New System.Drawing.Point(4, 22)
        Me.pagBillAs.Name = "pagBillAs"
        Me.pagBillAs.Size = New System.Drawing.Size(432, 348)
        Me.pagBillAs.TabIndex = 2
        Me.pagBillAs.Text = "Bill As Details"
        '
        'txtFinanceCharge
        '
        Me.txtFinanceCharge.AlwaysReadOnly = False
        Me.txtFinanceCharge.Location = New System.Drawing.Point(120, 159)
        Me.txtFinanceCharge.Multiline = True
        Me.txtFinanceCharge.Name = "txtFinanceCharge"
        Me.txtFinanceCharge.Size = New System.Drawing.Size(312, 34)
        Me.txtFinanceCharge.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 159)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 13)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Finance Charge Text:"
        '
        'txtPRONumberPrefix
        '
        Me.txtPRONumberPrefix.AcceptsReturn = True
        Me.txtPRONumberPrefix.AlwaysReadOnly = False
        Me.txtPRONumberPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumberPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumberPrefix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumberPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumberPrefix.Location = New System.Drawing.Point(120, 221)
        Me.txtPRONumberPrefix.MaxLength = 0
        Me.txtPRONumberPrefix.Name = "txtPRONumberPrefix"
        Me.txtPRONumberPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumberPrefix.Size = New System.Drawing.Size(98, 21)
        Me.txtPRONumberPrefix.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 224)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(70, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "PRO # Prefix"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNextPRONumber
        '
        Me.txtNextPRONumber.AcceptsReturn = True
        Me.txtNextPRONumber.AlwaysReadOnly = False
        Me.txtNextPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtNextPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNextPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNextPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNextPRONumber.Location = New System.Drawing.Point(120, 197)
        Me.txtNextPRONumber.MaxLength = 0
        Me.txtNextPRONumber.Name = "txtNextPRONumber"
        Me.txtNextPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNextPRONumber.Size = New System.Drawing.Size(98, 21)
        Me.txtNextPRONumber.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 200)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Next PRO #"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkContactChargeGLCodes
        '
        Me.lnkContactChargeGLCodes.AutoSize = True
        Me.lnkContactChargeGLCodes.Location = New System.Drawing.Point(117, 260)
        Me.lnkContactChargeGLCodes.Name = "lnkContactChargeGLCodes"
        Me.lnkContactChargeGLCodes.Size = New System.Drawing.Size(128, 13)
        Me.lnkContactChargeGLCodes.TabIndex = 14
        Me.lnkContactChargeGLCodes.TabStop = True
        Me.lnkContactChargeGLCodes.Text = "Charge GL Code Mapping"
        '
        'cboLoadInvoiceReport
        '
        Me.cboLoadInvoiceReport.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadInvoiceReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadInvoiceReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadInvoiceReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadInvoiceReport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadInvoiceReport.ItemHeight = 13
        Me.cboLoadInvoiceReport.Location = New System.Drawing.Point(120, 32)
        Me.cboLoadInvoiceReport.Name = "cboLoadInvoiceReport"
        Me.cboLoadInvoiceReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadInvoiceReport.Size = New System.Drawing.Size(216, 21)
        Me.cboLoadInvoiceReport.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(92, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Freight Bill Report"
        '
        'txtInvoiceRemitTo
        '
        Me.txtInvoiceRemitTo.AlwaysReadOnly = False
        Me.txtInvoiceRemitTo.Location = New System.Drawing.Point(120, 107)
        Me.txtInvoiceRemitTo.Multiline = True
        Me.txtInvoiceRemitTo.Name = "txtInvoiceRemitTo"
        Me.txtInvoiceRemitTo.Size = New System.Drawing.Size(312, 48)
        Me.txtInvoiceRemitTo.TabIndex = 7
        '
        'txtInvoiceHeaderText
        '
        Me.txtInvoiceHeaderText.AlwaysReadOnly = False
        Me.txtInvoiceHeaderText.Location = New System.Drawing.Point(120, 56)
        Me.txtInvoiceHeaderText.Multiline = True
        Me.txtInvoiceHeaderText.Name = "txtInvoiceHeaderText"
        Me.txtInvoiceHeaderText.Size = New System.Drawing.Size(312, 48)
        Me.txtInvoiceHeaderText.TabIndex = 5
        '
        'cboInvoiceReport
        '
        Me.cboInvoiceReport.BackColor = System.Drawing.SystemColors.Window
        Me.cboInvoiceReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInvoiceReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvoiceReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInvoiceReport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInvoiceReport.ItemHeight = 13
        Me.cboInvoiceReport.Location = New System.Drawing.Point(120, 8)
        Me.cboInvoiceReport.Name = "cboInvoiceReport"
        Me.cboInvoiceReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInvoiceReport.Size = New System.Drawing.Size(216, 21)
        Me.cboInvoiceReport.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Invoice Remit To Text"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Invoice Header Text"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Invoice Report"
        '
        'pagContactPersons
        '
        Me.pagContactPersons.BackColor = System.Drawing.SystemColors.Control
        Me.pagContactPersons.Controls.Add(Me.fraSalesReps)
        Me.pagContactPersons.Controls.Add(Me.fraContactPeople)
        Me.pagContactPersons.Location = New System.Drawing.Point(4, 22)
        Me.pagContactPersons.Name = "pagContactPersons"
        Me.pagContactPersons.Size = New System.Drawing.Size(432, 348)
        Me.pagContactPersons.TabIndex = 3
        Me.pagContactPersons.Text = "Contact People/Sales Reps"
        '
        'fraSalesReps
        '
        Me.fraSalesReps.Controls.Add(Me.panContactSalesReps)
        Me.fraSalesReps.Controls.Add(Me.tflvwContactSalesReps)
        Me.fraSalesReps.Location = New System.Drawing.Point(8, 162)
        Me.fraSalesReps.Name = "fraSalesReps"
        Me.fraSalesReps.Size = New System.Drawing.Size(416, 144)
        Me.fraSalesReps.TabIndex = 1
        Me.fraSalesReps.TabStop = False
        Me.fraSalesReps.Text = "Sales Reps/Commissions"
        '
        'panContactSalesReps
        '
        Me.panContactSalesReps.Controls.Add(Me.lnkDeleteSalesRep)
        Me.panContactSalesReps.Controls.Add(Me.lnkEditSalesRep)
        Me.panContactSalesReps.Controls.Add(Me.lnkAddSalesRep)
        Me.panContactSalesReps.Location = New System.Drawing.Point(357, 16)
        Me.panContactSalesReps.Name = "panContactSalesReps"
        Me.panContactSalesReps.Size = New System.Drawing.Size(56, 80)
        Me.panContactSalesReps.TabIndex = 0
        '
        'lnkDeleteSalesRep
        '
        Me.lnkDeleteSalesRep.Location = New System.Drawing.Point(6, 56)
        Me.lnkDeleteSalesRep.Name = "lnkDeleteSalesRep"
        Me.lnkDeleteSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkDeleteSalesRep.TabIndex = 2
        Me.lnkDeleteSalesRep.TabStop = True
        Me.lnkDeleteSalesRep.Text = "Delete"
        Me.lnkDeleteSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditSalesRep
        '
        Me.lnkEditSalesRep.Location = New System.Drawing.Point(6, 32)
        Me.lnkEditSalesRep.Name = "lnkEditSalesRep"
        Me.lnkEditSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkEditSalesRep.TabIndex = 1
        Me.lnkEditSalesRep.TabStop = True
        Me.lnkEditSalesRep.Text = "Edit"
        Me.lnkEditSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddSalesRep
        '
        Me.lnkAddSalesRep.Location = New System.Drawing.Point(6, 8)
        Me.lnkAddSalesRep.Name = "lnkAddSalesRep"
        Me.lnkAddSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkAddSalesRep.TabIndex = 0
        Me.lnkAddSalesRep.TabStop = True
        Me.lnkAddSalesRep.Text = "Add"
        Me.lnkAddSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwContactSalesReps
        '
        Me.tflvwContactSalesReps.CanSort = True
        Me.tflvwContactSalesReps.CheckedColumnName = Nothing
        Me.tflvwContactSalesReps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactSalesReps.FullRowSelect = True
        Me.tflvwContactSalesReps.HideSelection = False
        Me.tflvwContactSalesReps.Location = New System.Drawing.Point(8, 16)
        Me.tflvwContactSalesReps.MultiSelect = False
        Me.tflvwContactSalesReps.Name = "tflvwContactSalesReps"
        Me.tflvwContactSalesReps.Size = New System.Drawing.Size(344, 120)
        Me.tflvwContactSalesReps.TabIndex = 0
        Me.tflvwContactSalesReps.TFDefaultColumnWidths = ""
        Me.tflvwContactSalesReps.UseCompatibleStateImageBehavior = False
        Me.tflvwContactSalesReps.View = System.Windows.Forms.View.Details
        '
        'fraContactPeople
        '
        Me.fraContactPeople.Controls.Add(Me.lblContactPerson)
        Me.fraContactPeople.Controls.Add(Me.panContactPersons)
        Me.fraContactPeople.Controls.Add(Me.tflvwNames)
        Me.fraContactPeople.Location = New System.Drawing.Point(8, 4)
        Me.fraContactPeople.Name = "fraContactPeople"
        Me.fraContactPeople.Size = New System.Drawing.Size(416, 149)
        Me.fraContactPeople.TabIndex = 0
        Me.fraContactPeople.TabStop = False
        Me.fraContactPeople.Text = "Contact People"
        '
        'lblContactPerson
        '
        Me.lblContactPerson.AutoSize = True
        Me.lblContactPerson.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactPerson.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactPerson.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactPerson.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactPerson.Location = New System.Drawing.Point(8, 128)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactPerson.Size = New System.Drawing.Size(167, 13)
        Me.lblContactPerson.TabIndex = 2
        Me.lblContactPerson.Text = "Check the default contact person"
        Me.lblContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panContactPersons
        '
        Me.panContactPersons.Controls.Add(Me.lnkDeleteContactPerson)
        Me.panContactPersons.Controls.Add(Me.lnkEditContactPerson)
        Me.panContactPersons.Controls.Add(Me.lnkAddContactPerson)
        Me.panContactPersons.Location = New System.Drawing.Point(357, 16)
        Me.panContactPersons.Name = "panContactPersons"
        Me.panContactPersons.Size = New System.Drawing.Size(56, 80)
        Me.panContactPersons.TabIndex = 1
        '
        'lnkDeleteContactPerson
        '
        Me.lnkDeleteContactPerson.Location = New System.Drawing.Point(6, 56)
        Me.lnkDeleteContactPerson.Name = "lnkDeleteContactPerson"
        Me.lnkDeleteContactPerson.Size = New System.Drawing.Size(44, 16)
        Me.lnkDeleteContactPerson.TabIndex = 2
        Me.lnkDeleteContactPerson.TabStop = True
        Me.lnkDeleteContactPerson.Text = "Delete"
        Me.lnkDeleteContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditContactPerson
        '
        Me.lnkEditContactPerson.Location = New System.Drawing.Point(6, 32)
        Me.lnkEditContactPerson.Name = "lnkEditContactPerson"
        Me.lnkEditContactPerson.Size = New System.Drawing.Size(44, 16)
        Me.lnkEditContactPerson.TabIndex = 1
        Me.lnkEditContactPerson.TabStop = True
        Me.lnkEditContactPerson.Text = "Edit"
        Me.lnkEditContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddContactPerson
        '
        Me.lnkAddContactPerson.Location = New System.Drawing.Point(6, 8)
        Me.lnkAddContactPerson.Name = "lnkAddContactPerson"
        Me.lnkAddContactPerson.Size = New System.Drawing.Size(44, 16)
        Me.lnkAddContactPerson.TabIndex = 0
        Me.lnkAddContactPerson.TabStop = True
        Me.lnkAddContactPerson.Text = "Add"
        Me.lnkAddContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwNames
        '
        Me.tflvwNames.CanSort = True
        Me.tflvwNames.CheckBoxes = True
        Me.tflvwNames.CheckedColumnName = Nothing
        Me.tflvwNames.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwNames.FullRowSelect = True
        Me.tflvwNames.HideSelection = False
        Me.tflvwNames.Location = New System.Drawing.Point(8, 16)
        Me.tflvwNames.MultiSelect = False
        Me.tflvwNames.Name = "tflvwNames"
        Me.tflvwNames.Size = New System.Drawing.Size(344, 112)
        Me.tflvwNames.TabIndex = 0
        Me.tflvwNames.TFDefaultColumnWidths = ""
        Me.tflvwNames.UseCompatibleStateImageBehavior = False
        Me.tflvwNames.View = System.Windows.Forms.View.Details
        '
        'pagAddresses
        '
        Me.pagAddresses.BackColor = System.Drawing.SystemColors.Control
        Me.pagAddresses.Controls.Add(Me.picContactLogo)
        Me.pagAddresses.Controls.Add(Me.cmdBrowse)
        Me.pagAddresses.Controls.Add(Me.lblContactLogo)
        Me.pagAddresses.Controls.Add(Me.fraContactAddresses)
        Me.pagAddresses.Location = New System.Drawing.Point(4, 22)
        Me.pagAddresses.Name = "pagAddresses"
        Me.pagAddresses.Size = New System.Drawing.Size(432, 348)
        Me.pagAddresses.TabIndex = 5
        Me.pagAddresses.Text = "Logo/Addresses"
        '
        'picContactLogo
        '
        Me.picContactLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picContactLogo.Location = New System.Drawing.Point(45, 154)
        Me.picContactLogo.Name = "picContactLogo"
        Me.picContactLogo.Size = New System.Drawing.Size(216, 152)
        Me.picContactLogo.TabIndex = 86
        Me.picContactLogo.TabStop = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(267, 154)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(65, 23)
        Me.cmdBrowse.TabIndex = 2
        Me.cmdBrowse.Text = "Browse"
        '
        'lblContactLogo
        '
        Me.lblContactLogo.AutoSize = True
        Me.lblContactLogo.Location = New System.Drawing.Point(9, 154)
        Me.lblContactLogo.Name = "lblContactLogo"
        Me.lblContactLogo.Size = New System.Drawing.Size(30, 13)
        Me.lblContactLogo.TabIndex = 1
        Me.lblContactLogo.Text = "Logo"
        '
        'fraContactAddresses
        '
        Me.fraContactAddresses.Controls.Add(Me.panContactAddresses)
        Me.fraContactAddresses.Controls.Add(Me.tflvwContactAddresses)
        Me.fraContactAddresses.Location = New System.Drawing.Point(8, 8)
        Me.fraContactAddresses.Name = "fraContactAddresses"
        Me.fraContactAddresses.Size = New System.Drawing.Size(416, 136)
        Me.fraContactAddresses.TabIndex = 0
        Me.fraContactAddresses.TabStop = False
        Me.fraContactAddresses.Text = "Additional Addresses"
        '
        'panContactAddresses
        '
        Me.panContactAddresses.Controls.Add(Me.lnkDeleteContactAddress)
        Me.panContactAddresses.Controls.Add(Me.lnkEditContactAddress)
        Me.panContactAddresses.Controls.Add(Me.lnkAddContactAddress)
        Me.panContactAddresses.Location = New System.Drawing.Point(352, 24)
        Me.panContactAddresses.Name = "panContactAddresses"
        Me.panContactAddresses.Size = New System.Drawing.Size(56, 77)
        Me.panContactAddresses.TabIndex = 1
        '
        'lnkDeleteContactAddress
        '
        Me.lnkDeleteContactAddress.Location = New System.Drawing.Point(8, 48)
        Me.lnkDeleteContactAddress.Name = "lnkDeleteContactAddress"
        Me.lnkDeleteContactAddress.Size = New System.Drawing.Size(40, 17)
        Me.lnkDeleteContactAddress.TabIndex = 2
        Me.lnkDeleteContactAddress.TabStop = True
        Me.lnkDeleteContactAddress.Text = "Delete"
        Me.lnkDeleteContactAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditContactAddress
        '
        Me.lnkEditContactAddress.Location = New System.Drawing.Point(8, 24)
        Me.lnkEditContactAddress.Name = "lnkEditContactAddress"
        Me.lnkEditContactAddress.Size = New System.Drawing.Size(40, 15)
        Me.lnkEditContactAddress.TabIndex = 1
        Me.lnkEditContactAddress.TabStop = True
        Me.lnkEditContactAddress.Text = "Edit"
        Me.lnkEditContactAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddContactAddress
        '
        Me.lnkAddContactAddress.Location = New System.Drawing.Point(8, 0)
        Me.lnkAddContactAddress.Name = "lnkAddContactAddress"
        Me.lnkAddContactAddress.Size = New System.Drawing.Size(40, 17)
        Me.lnkAddContactAddress.TabIndex = 0
        Me.lnkAddContactAddress.TabStop = True
        Me.lnkAddContactAddress.Text = "Add"
        Me.lnkAddContactAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwContactAddresses
        '
        Me.tflvwContactAddresses.CanSort = True
        Me.tflvwContactAddresses.CheckedColumnName = Nothing
        Me.tflvwContactAddresses.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactAddresses.FullRowSelect = True
        Me.tflvwContactAddresses.HideSelection = False
        Me.tflvwContactAddresses.Location = New System.Drawing.Point(8, 24)
        Me.tflvwContactAddresses.MultiSelect = False
        Me.tflvwContactAddresses.Name = "tflvwContactAddresses"
        Me.tflvwContactAddresses.Size = New System.Drawing.Size(336, 104)
        Me.tflvwContactAddresses.TabIndex = 0
        Me.tflvwContactAddresses.TFDefaultColumnWidths = ""
        Me.tflvwContactAddresses.UseCompatibleStateImageBehavior = False
        Me.tflvwContactAddresses.View = System.Windows.Forms.View.Details
        '
        'pagShipping
        '
        Me.pagShipping.BackColor = System.Drawing.SystemColors.Control
        Me.pagShipping.Controls.Add(Me.Label27)
        Me.pagShipping.Controls.Add(Me.Label26)
        Me.pagShipping.Controls.Add(Me.txtPickupInstructions)
        Me.pagShipping.Controls.Add(Me.txtDropoffInstructions)
        Me.pagShipping.Controls.Add(Me.Label25)
        Me.pagShipping.Controls.Add(Me.lnkContactAgents)
        Me.pagShipping.Controls.Add(Me.lnkCreditCards)
        Me.pagShipping.Controls.Add(Me.lnkRoutingGuides)
        Me.pagShipping.Controls.Add(Me.cboMethodOfPayment)
        Me.pagShipping.Controls.Add(Me.Label23)
        Me.pagShipping.Controls.Add(Me.fraItems)
        Me.pagShipping.Controls.Add(Me.Label17)
        Me.pagShipping.Controls.Add(Me.txtShippingSpecialInstructions)
        Me.pagShipping.Controls.Add(Me.timShippingTimeEnd)
        Me.pagShipping.Controls.Add(Me.Label15)
        Me.pagShipping.Controls.Add(Me.Label1)
        Me.pagShipping.Controls.Add(Me.timShippingTimeBegin)
        Me.pagShipping.Controls.Add(Me.cboDefaultFreightClass)
        Me.pagShipping.Controls.Add(Me.Label16)
        Me.pagShipping.Controls.Add(Me.txtDefaultCommodity)
        Me.pagShipping.Controls.Add(Me.Label4)
        Me.pagShipping.Location = New System.Drawing.Point(4, 22)
        Me.pagShipping.Name = "pagShipping"
        Me.pagShipping.Size = New System.Drawing.Size(432, 348)
        Me.pagShipping.TabIndex = 4
        Me.pagShipping.Text = "Shipping Details"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 220)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(44, 13)
        Me.Label27.TabIndex = 18
        Me.Label27.Text = "Special:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 178)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(50, 13)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Delivery:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupInstructions
        '
        Me.txtPickupInstructions.AcceptsReturn = True
        Me.txtPickupInstructions.AlwaysReadOnly = False
        Me.txtPickupInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupInstructions.Location = New System.Drawing.Point(68, 136)
        Me.txtPickupInstructions.MaxLength = 500
        Me.txtPickupInstructions.Multiline = True
        Me.txtPickupInstructions.Name = "txtPickupInstructions"
        Me.txtPickupInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPickupInstructions.Size = New System.Drawing.Size(356, 39)
        Me.txtPickupInstructions.TabIndex = 15
        '
        'txtDropoffInstructions
        '
        Me.txtDropoffInstructions.AcceptsReturn = True
        Me.txtDropoffInstructions.AlwaysReadOnly = False
        Me.txtDropoffInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffInstructions.Location = New System.Drawing.Point(68, 178)
        Me.txtDropoffInstructions.MaxLength = 500
        Me.txtDropoffInstructions.Multiline = True
        Me.txtDropoffInstructions.Name = "txtDropoffInstructions"
        Me.txtDropoffInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDropoffInstructions.Size = New System.Drawing.Size(356, 39)
        Me.txtDropoffInstructions.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 136)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "Pickup:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkContactAgents
        '
        Me.lnkContactAgents.AutoSize = True
        Me.lnkContactAgents.Location = New System.Drawing.Point(198, 65)
        Me.lnkContactAgents.Name = "lnkContactAgents"
        Me.lnkContactAgents.Size = New System.Drawing.Size(87, 13)
        Me.lnkContactAgents.TabIndex = 10
        Me.lnkContactAgents.TabStop = True
        Me.lnkContactAgents.Text = "Carrier Accounts"
        Me.lnkContactAgents.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCreditCards
        '
        Me.lnkCreditCards.AutoSize = True
        Me.lnkCreditCards.Location = New System.Drawing.Point(198, 91)
        Me.lnkCreditCards.Name = "lnkCreditCards"
        Me.lnkCreditCards.Size = New System.Drawing.Size(67, 13)
        Me.lnkCreditCards.TabIndex = 11
        Me.lnkCreditCards.TabStop = True
        Me.lnkCreditCards.Text = "Credit Cards"
        Me.lnkCreditCards.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkRoutingGuides
        '
        Me.lnkRoutingGuides.AutoSize = True
        Me.lnkRoutingGuides.Location = New System.Drawing.Point(294, 64)
        Me.lnkRoutingGuides.Name = "lnkRoutingGuides"
        Me.lnkRoutingGuides.Size = New System.Drawing.Size(73, 13)
        Me.lnkRoutingGuides.TabIndex = 12
        Me.lnkRoutingGuides.TabStop = True
        Me.lnkRoutingGuides.Text = "Routing Rules"
        Me.lnkRoutingGuides.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkRoutingGuides.Visible = False
        '
        'cboMethodOfPayment
        '
        Me.cboMethodOfPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment.Location = New System.Drawing.Point(270, 15)
        Me.cboMethodOfPayment.Name = "cboMethodOfPayment"
        Me.cboMethodOfPayment.Size = New System.Drawing.Size(106, 21)
        Me.cboMethodOfPayment.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(197, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(73, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Def. Payment"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraItems
        '
        Me.fraItems.Controls.Add(Me.panItems)
        Me.fraItems.Controls.Add(Me.tflvwItems)
        Me.fraItems.Location = New System.Drawing.Point(8, 256)
        Me.fraItems.Name = "fraItems"
        Me.fraItems.Size = New System.Drawing.Size(416, 95)
        Me.fraItems.TabIndex = 20
        Me.fraItems.TabStop = False
        Me.fraItems.Text = "Items"
        '
        'panItems
        '
        Me.panItems.Controls.Add(Me.lnkEditContactItem)
        Me.panItems.Controls.Add(Me.lnkDeleteContactItem)
        Me.panItems.Controls.Add(Me.lnkAddContactItem)
        Me.panItems.Location = New System.Drawing.Point(362, 16)
        Me.panItems.Name = "panItems"
        Me.panItems.Size = New System.Drawing.Size(50, 73)
        Me.panItems.TabIndex = 1
        '
        'lnkEditContactItem
        '
        Me.lnkEditContactItem.Location = New System.Drawing.Point(4, 25)
        Me.lnkEditContactItem.Name = "lnkEditContactItem"
        Me.lnkEditContactItem.Size = New System.Drawing.Size(44, 13)
        Me.lnkEditContactItem.TabIndex = 1
        Me.lnkEditContactItem.TabStop = True
        Me.lnkEditContactItem.Text = "Edit"
        Me.lnkEditContactItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteContactItem
        '
        Me.lnkDeleteContactItem.Location = New System.Drawing.Point(4, 45)
        Me.lnkDeleteContactItem.Name = "lnkDeleteContactItem"
        Me.lnkDeleteContactItem.Size = New System.Drawing.Size(44, 15)
        Me.lnkDeleteContactItem.TabIndex = 2
        Me.lnkDeleteContactItem.TabStop = True
        Me.lnkDeleteContactItem.Text = "Delete"
        Me.lnkDeleteContactItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddContactItem
        '
        Me.lnkAddContactItem.Location = New System.Drawing.Point(4, 5)
        Me.lnkAddContactItem.Name = "lnkAddContactItem"
        Me.lnkAddContactItem.Size = New System.Drawing.Size(44, 13)
        Me.lnkAddContactItem.TabIndex = 0
        Me.lnkAddContactItem.TabStop = True
        Me.lnkAddContactItem.Text = "Add"
        Me.lnkAddContactItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwItems
        '
        Me.tflvwItems.CanSort = True
        Me.tflvwItems.CheckBoxes = True
        Me.tflvwItems.CheckedColumnName = Nothing
        Me.tflvwItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwItems.FullRowSelect = True
        Me.tflvwItems.HideSelection = False
        Me.tflvwItems.Location = New System.Drawing.Point(8, 16)
        Me.tflvwItems.MultiSelect = False
        Me.tflvwItems.Name = "tflvwItems"
        Me.tflvwItems.Size = New System.Drawing.Size(352, 72)
        Me.tflvwItems.TabIndex = 0
        Me.tflvwItems.TFDefaultColumnWidths = ""
        Me.tflvwItems.UseCompatibleStateImageBehavior = False
        Me.tflvwItems.View = System.Windows.Forms.View.Details
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 115)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(107, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Shipping Instructions"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShippingSpecialInstructions
        '
        Me.txtShippingSpecialInstructions.AcceptsReturn = True
        Me.txtShippingSpecialInstructions.AlwaysReadOnly = False
        Me.txtShippingSpecialInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtShippingSpecialInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShippingSpecialInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShippingSpecialInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShippingSpecialInstructions.Location = New System.Drawing.Point(68, 220)
        Me.txtShippingSpecialInstructions.MaxLength = 500
        Me.txtShippingSpecialInstructions.Multiline = True
        Me.txtShippingSpecialInstructions.Name = "txtShippingSpecialInstructions"
        Me.txtShippingSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShippingSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtShippingSpecialInstructions.Size = New System.Drawing.Size(356, 39)
        Me.txtShippingSpecialInstructions.TabIndex = 19
        '
        'timShippingTimeEnd
        '
        Me.timShippingTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timShippingTimeEnd.Location = New System.Drawing.Point(120, 90)
        Me.timShippingTimeEnd.Name = "timShippingTimeEnd"
        Me.timShippingTimeEnd.ReadOnly = False
        Me.timShippingTimeEnd.Size = New System.Drawing.Size(128, 21)
        Me.timShippingTimeEnd.TabIndex = 9
        Me.timShippingTimeEnd.Value = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Shipping Time End:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Shipping Time Begin:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timShippingTimeBegin
        '
        Me.timShippingTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timShippingTimeBegin.Location = New System.Drawing.Point(120, 64)
        Me.timShippingTimeBegin.Name = "timShippingTimeBegin"
        Me.timShippingTimeBegin.ReadOnly = False
        Me.timShippingTimeBegin.Size = New System.Drawing.Size(128, 21)
        Me.timShippingTimeBegin.TabIndex = 7
        Me.timShippingTimeBegin.Value = ""
        '
        'cboDefaultFreightClass
        '
        Me.cboDefaultFreightClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultFreightClass.Location = New System.Drawing.Point(120, 16)
        Me.cboDefaultFreightClass.Name = "cboDefaultFreightClass"
        Me.cboDefaultFreightClass.Size = New System.Drawing.Size(54, 21)
        Me.cboDefaultFreightClass.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(97, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Def. Freight Class:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefaultCommodity
        '
        Me.txtDefaultCommodity.AcceptsReturn = True
        Me.txtDefaultCommodity.AlwaysReadOnly = False
        Me.txtDefaultCommodity.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultCommodity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultCommodity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultCommodity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultCommodity.Location = New System.Drawing.Point(120, 40)
        Me.txtDefaultCommodity.MaxLength = 100
        Me.txtDefaultCommodity.Name = "txtDefaultCommodity"
        Me.txtDefaultCommodity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultCommodity.Size = New System.Drawing.Size(256, 21)
        Me.txtDefaultCommodity.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Def. Commodity:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagAgent
        '
        Me.pagAgent.BackColor = System.Drawing.SystemColors.Control
        Me.pagAgent.Controls.Add(Me.chkIsInactive)
        Me.pagAgent.Controls.Add(Me.Label19)
        Me.pagAgent.Controls.Add(Me.Label18)
        Me.pagAgent.Controls.Add(Me.panContactServices)
        Me.pagAgent.Controls.Add(Me.Label14)
        Me.pagAgent.Controls.Add(Me.tflvwServices)
        Me.pagAgent.Controls.Add(Me.tfdecContingencyCargoInsuranceAmount)
        Me.pagAgent.Controls.Add(Me.datContingencyCargoInsuranceExpirationDate)
        Me.pagAgent.Controls.Add(Me.Label12)
        Me.pagAgent.Controls.Add(Me.Label13)
        Me.pagAgent.Controls.Add(Me.Label6)
        Me.pagAgent.Controls.Add(Me.Label5)
        Me.pagAgent.Controls.Add(Me.txtSCACCode)
        Me.pagAgent.Controls.Add(Me.tfdecLiabilityInsuranceAmount)
        Me.pagAgent.Controls.Add(Me.tfdecCargoInsuranceAmount)
        Me.pagAgent.Controls.Add(Me.datLiabilityInsuranceExpirationDate)
        Me.pagAgent.Controls.Add(Me.lblLiabilityInsuranceExpirationDate)
        Me.pagAgent.Controls.Add(Me.lblLiabilityInsuranceAmount)
        Me.pagAgent.Controls.Add(Me.datCargoInsuranceExpirationDate)
        Me.pagAgent.Controls.Add(Me.lblCargoInsuranceExpirationDate)
        Me.pagAgent.Controls.Add(Me.lblCargoInsuranceAmount)
        Me.pagAgent.Controls.Add(Me.txtMCNumber)
        Me.pagAgent.Controls.Add(Me.lblMCNumber)
        Me.pagAgent.Controls.Add(Me.tflvwEquipmentTypes)
        Me.pagAgent.Location = New System.Drawing.Point(4, 22)
        Me.pagAgent.Name = "pagAgent"
        Me.pagAgent.Size = New System.Drawing.Size(432, 348)
        Me.pagAgent.TabIndex = 1
        Me.pagAgent.Text = "Carrier Details"
        '
        'chkIsInactive
        '
        Me.chkIsInactive.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsInactive.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsInactive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsInactive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsInactive.Location = New System.Drawing.Point(266, 105)
        Me.chkIsInactive.Name = "chkIsInactive"
        Me.chkIsInactive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsInactive.Size = New System.Drawing.Size(126, 16)
        Me.chkIsInactive.TabIndex = 16
        Me.chkIsInactive.Text = "Inactive/Do Not Use"
        Me.chkIsInactive.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(152, 118)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 21
        Me.Label19.Text = "(Check default)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 118)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(105, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "(Check if supported)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panContactServices
        '
        Me.panContactServices.Controls.Add(Me.lnkDeleteContactService)
        Me.panContactServices.Controls.Add(Me.lnkEditContactService)
        Me.panContactServices.Controls.Add(Me.lnkAddContactService)
        Me.panContactServices.Location = New System.Drawing.Point(376, 136)
        Me.panContactServices.Name = "panContactServices"
        Me.panContactServices.Size = New System.Drawing.Size(56, 80)
        Me.panContactServices.TabIndex = 23
        '
        'lnkDeleteContactService
        '
        Me.lnkDeleteContactService.Location = New System.Drawing.Point(6, 56)
        Me.lnkDeleteContactService.Name = "lnkDeleteContactService"
        Me.lnkDeleteContactService.Size = New System.Drawing.Size(44, 16)
        Me.lnkDeleteContactService.TabIndex = 2
        Me.lnkDeleteContactService.TabStop = True
        Me.lnkDeleteContactService.Text = "Delete"
        Me.lnkDeleteContactService.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditContactService
        '
        Me.lnkEditContactService.Location = New System.Drawing.Point(6, 32)
        Me.lnkEditContactService.Name = "lnkEditContactService"
        Me.lnkEditContactService.Size = New System.Drawing.Size(44, 16)
        Me.lnkEditContactService.TabIndex = 1
        Me.lnkEditContactService.TabStop = True
        Me.lnkEditContactService.Text = "Edit"
        Me.lnkEditContactService.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddContactService
        '
        Me.lnkAddContactService.Location = New System.Drawing.Point(6, 8)
        Me.lnkAddContactService.Name = "lnkAddContactService"
        Me.lnkAddContactService.Size = New System.Drawing.Size(44, 16)
        Me.lnkAddContactService.TabIndex = 0
        Me.lnkAddContactService.TabStop = True
        Me.lnkAddContactService.Text = "Add"
        Me.lnkAddContactService.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(152, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(96, 17)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Services:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwServices
        '
        Me.tflvwServices.CanSort = True
        Me.tflvwServices.CheckBoxes = True
        Me.tflvwServices.CheckedColumnName = Nothing
        Me.tflvwServices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwServices.FullRowSelect = True
        Me.tflvwServices.HideSelection = False
        Me.tflvwServices.Location = New System.Drawing.Point(152, 136)
        Me.tflvwServices.MultiSelect = False
        Me.tflvwServices.Name = "tflvwServices"
        Me.tflvwServices.Size = New System.Drawing.Size(221, 192)
        Me.tflvwServices.TabIndex = 22
        Me.tflvwServices.TFDefaultColumnWidths = ""
        Me.tflvwServices.UseCompatibleStateImageBehavior = False
        Me.tflvwServices.View = System.Windows.Forms.View.Details
        '
        'tfdecContingencyCargoInsuranceAmount
        '
        Me.tfdecContingencyCargoInsuranceAmount.AlwaysReadOnly = False
        Me.tfdecContingencyCargoInsuranceAmount.ClearOnZero = False
        Me.tfdecContingencyCargoInsuranceAmount.DecimalCharacter = "."
        Me.tfdecContingencyCargoInsuranceAmount.Location = New System.Drawing.Point(130, 55)
        Me.tfdecContingencyCargoInsuranceAmount.Name = "tfdecContingencyCargoInsuranceAmount"
        Me.tfdecContingencyCargoInsuranceAmount.NumberOfDecimals = 2
        Me.tfdecContingencyCargoInsuranceAmount.Size = New System.Drawing.Size(72, 21)
        Me.tfdecContingencyCargoInsuranceAmount.TabIndex = 9
        Me.tfdecContingencyCargoInsuranceAmount.Text = "0.00"
        Me.tfdecContingencyCargoInsuranceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecContingencyCargoInsuranceAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'datContingencyCargoInsuranceExpirationDate
        '
        Me.datContingencyCargoInsuranceExpirationDate.DateFormat = "MM/dd/yyyy"
        Me.datContingencyCargoInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datContingencyCargoInsuranceExpirationDate.IntValue = 0
        Me.datContingencyCargoInsuranceExpirationDate.Location = New System.Drawing.Point(266, 55)
        Me.datContingencyCargoInsuranceExpirationDate.Name = "datContingencyCargoInsuranceExpirationDate"
        Me.datContingencyCargoInsuranceExpirationDate.ReadOnly = False
        Me.datContingencyCargoInsuranceExpirationDate.Size = New System.Drawing.Size(90, 21)
        Me.datContingencyCargoInsuranceExpirationDate.TabIndex = 11
        Me.datContingencyCargoInsuranceExpirationDate.Value = New Date(CType(0, Long))
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(210, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(56, 17)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Exp Date:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(121, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Contingency Insur Amt:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(96, 17)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Equipment Types:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(210, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(40, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "SCAC:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSCACCode
        '
        Me.txtSCACCode.AcceptsReturn = True
        Me.txtSCACCode.AlwaysReadOnly = False
        Me.txtSCACCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtSCACCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSCACCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSCACCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSCACCode.Location = New System.Drawing.Point(266, 8)
        Me.txtSCACCode.MaxLength = 0
        Me.txtSCACCode.Name = "txtSCACCode"
        Me.txtSCACCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSCACCode.Size = New System.Drawing.Size(88, 21)
        Me.txtSCACCode.TabIndex = 3
        '
        'tfdecLiabilityInsuranceAmount
        '
        Me.tfdecLiabilityInsuranceAmount.AlwaysReadOnly = False
        Me.tfdecLiabilityInsuranceAmount.ClearOnZero = False
        Me.tfdecLiabilityInsuranceAmount.DecimalCharacter = "."
        Me.tfdecLiabilityInsuranceAmount.Location = New System.Drawing.Point(130, 78)
        Me.tfdecLiabilityInsuranceAmount.Name = "tfdecLiabilityInsuranceAmount"
        Me.tfdecLiabilityInsuranceAmount.NumberOfDecimals = 2
        Me.tfdecLiabilityInsuranceAmount.Size = New System.Drawing.Size(72, 21)
        Me.tfdecLiabilityInsuranceAmount.TabIndex = 13
        Me.tfdecLiabilityInsuranceAmount.Text = "0.00"
        Me.tfdecLiabilityInsuranceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLiabilityInsuranceAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecCargoInsuranceAmount
        '
        Me.tfdecCargoInsuranceAmount.AlwaysReadOnly = False
        Me.tfdecCargoInsuranceAmount.ClearOnZero = False
        Me.tfdecCargoInsuranceAmount.DecimalCharacter = "."
        Me.tfdecCargoInsuranceAmount.Location = New System.Drawing.Point(130, 31)
        Me.tfdecCargoInsuranceAmount.Name = "tfdecCargoInsuranceAmount"
        Me.tfdecCargoInsuranceAmount.NumberOfDecimals = 2
        Me.tfdecCargoInsuranceAmount.Size = New System.Drawing.Size(72, 21)
        Me.tfdecCargoInsuranceAmount.TabIndex = 5
        Me.tfdecCargoInsuranceAmount.Text = "0.00"
        Me.tfdecCargoInsuranceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCargoInsuranceAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'datLiabilityInsuranceExpirationDate
        '
        Me.datLiabilityInsuranceExpirationDate.DateFormat = "MM/dd/yyyy"
        Me.datLiabilityInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datLiabilityInsuranceExpirationDate.IntValue = 0
        Me.datLiabilityInsuranceExpirationDate.Location = New System.Drawing.Point(266, 78)
        Me.datLiabilityInsuranceExpirationDate.Name = "datLiabilityInsuranceExpirationDate"
        Me.datLiabilityInsuranceExpirationDate.ReadOnly = False
        Me.datLiabilityInsuranceExpirationDate.Size = New System.Drawing.Size(90, 21)
        Me.datLiabilityInsuranceExpirationDate.TabIndex = 15
        Me.datLiabilityInsuranceExpirationDate.Value = New Date(CType(0, Long))
        '
        'lblLiabilityInsuranceExpirationDate
        '
        Me.lblLiabilityInsuranceExpirationDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblLiabilityInsuranceExpirationDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLiabilityInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiabilityInsuranceExpirationDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLiabilityInsuranceExpirationDate.Location = New System.Drawing.Point(210, 78)
        Me.lblLiabilityInsuranceExpirationDate.Name = "lblLiabilityInsuranceExpirationDate"
        Me.lblLiabilityInsuranceExpirationDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLiabilityInsuranceExpirationDate.Size = New System.Drawing.Size(56, 17)
        Me.lblLiabilityInsuranceExpirationDate.TabIndex = 14
        Me.lblLiabilityInsuranceExpirationDate.Text = "Exp Date:"
        Me.lblLiabilityInsuranceExpirationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLiabilityInsuranceAmount
        '
        Me.lblLiabilityInsuranceAmount.AutoSize = True
        Me.lblLiabilityInsuranceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblLiabilityInsuranceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLiabilityInsuranceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLiabilityInsuranceAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLiabilityInsuranceAmount.Location = New System.Drawing.Point(8, 78)
        Me.lblLiabilityInsuranceAmount.Name = "lblLiabilityInsuranceAmount"
        Me.lblLiabilityInsuranceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLiabilityInsuranceAmount.Size = New System.Drawing.Size(96, 13)
        Me.lblLiabilityInsuranceAmount.TabIndex = 12
        Me.lblLiabilityInsuranceAmount.Text = "Liability Insur Amt:"
        Me.lblLiabilityInsuranceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCargoInsuranceExpirationDate
        '
        Me.datCargoInsuranceExpirationDate.DateFormat = "MM/dd/yyyy"
        Me.datCargoInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCargoInsuranceExpirationDate.IntValue = 0
        Me.datCargoInsuranceExpirationDate.Location = New System.Drawing.Point(266, 31)
        Me.datCargoInsuranceExpirationDate.Name = "datCargoInsuranceExpirationDate"
        Me.datCargoInsuranceExpirationDate.ReadOnly = False
        Me.datCargoInsuranceExpirationDate.Size = New System.Drawing.Size(90, 21)
        Me.datCargoInsuranceExpirationDate.TabIndex = 7
        Me.datCargoInsuranceExpirationDate.Value = New Date(CType(0, Long))
        '
        'lblCargoInsuranceExpirationDate
        '
        Me.lblCargoInsuranceExpirationDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargoInsuranceExpirationDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCargoInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargoInsuranceExpirationDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCargoInsuranceExpirationDate.Location = New System.Drawing.Point(210, 31)
        Me.lblCargoInsuranceExpirationDate.Name = "lblCargoInsuranceExpirationDate"
        Me.lblCargoInsuranceExpirationDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCargoInsuranceExpirationDate.Size = New System.Drawing.Size(56, 17)
        Me.lblCargoInsuranceExpirationDate.TabIndex = 6
        Me.lblCargoInsuranceExpirationDate.Text = "Exp Date:"
        Me.lblCargoInsuranceExpirationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCargoInsuranceAmount
        '
        Me.lblCargoInsuranceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargoInsuranceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCargoInsuranceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargoInsuranceAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCargoInsuranceAmount.Location = New System.Drawing.Point(8, 31)
        Me.lblCargoInsuranceAmount.Name = "lblCargoInsuranceAmount"
        Me.lblCargoInsuranceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCargoInsuranceAmount.Size = New System.Drawing.Size(96, 17)
        Me.lblCargoInsuranceAmount.TabIndex = 4
        Me.lblCargoInsuranceAmount.Text = "Cargo Insur Amt:"
        Me.lblCargoInsuranceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMCNumber
        '
        Me.txtMCNumber.AcceptsReturn = True
        Me.txtMCNumber.AlwaysReadOnly = False
        Me.txtMCNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtMCNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMCNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMCNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMCNumber.Location = New System.Drawing.Point(130, 8)
        Me.txtMCNumber.MaxLength = 0
        Me.txtMCNumber.Name = "txtMCNumber"
        Me.txtMCNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMCNumber.Size = New System.Drawing.Size(72, 21)
        Me.txtMCNumber.TabIndex = 1
        '
        'lblMCNumber
        '
        Me.lblMCNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblMCNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMCNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMCNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMCNumber.Location = New System.Drawing.Point(8, 8)
        Me.lblMCNumber.Name = "lblMCNumber"
        Me.lblMCNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMCNumber.Size = New System.Drawing.Size(80, 17)
        Me.lblMCNumber.TabIndex = 0
        Me.lblMCNumber.Text = "MC Number:"
        Me.lblMCNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwEquipmentTypes
        '
        Me.tflvwEquipmentTypes.CanSort = True
        Me.tflvwEquipmentTypes.CheckBoxes = True
        Me.tflvwEquipmentTypes.CheckedColumnName = Nothing
        Me.tflvwEquipmentTypes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEquipmentTypes.FullRowSelect = True
        Me.tflvwEquipmentTypes.HideSelection = False
        Me.tflvwEquipmentTypes.Location = New System.Drawing.Point(8, 136)
        Me.tflvwEquipmentTypes.MultiSelect = False
        Me.tflvwEquipmentTypes.Name = "tflvwEquipmentTypes"
        Me.tflvwEquipmentTypes.Size = New System.Drawing.Size(136, 192)
        Me.tflvwEquipmentTypes.TabIndex = 19
        Me.tflvwEquipmentTypes.TFDefaultColumnWidths = ""
        Me.tflvwEquipmentTypes.UseCompatibleStateImageBehavior = False
        Me.tflvwEquipmentTypes.View = System.Windows.Forms.View.Details
        '
        'pagNotifications
        '
        Me.pagNotifications.Controls.Add(Me.fraNotifications)
        Me.pagNotifications.Location = New System.Drawing.Point(4, 22)
        Me.pagNotifications.Name = "pagNotifications"
        Me.pagNotifications.Size = New System.Drawing.Size(432, 348)
        Me.pagNotifications.TabIndex = 6
        Me.pagNotifications.Text = "Notifications"
        Me.pagNotifications.UseVisualStyleBackColor = True
        '
        'fraNotifications
        '
        Me.fraNotifications.Controls.Add(Me.panNotifications)
        Me.fraNotifications.Controls.Add(Me.tflvwNotifications)
        Me.fraNotifications.Location = New System.Drawing.Point(8, 3)
        Me.fraNotifications.Name = "fraNotifications"
        Me.fraNotifications.Size = New System.Drawing.Size(416, 342)
        Me.fraNotifications.TabIndex = 21
        Me.fraNotifications.TabStop = False
        Me.fraNotifications.Text = "Notifications"
        '
        'panNotifications
        '
        Me.panNotifications.Controls.Add(Me.lnkEditNotification)
        Me.panNotifications.Controls.Add(Me.lnkDeleteNotification)
        Me.panNotifications.Controls.Add(Me.lnkAddNotification)
        Me.panNotifications.Location = New System.Drawing.Point(362, 16)
        Me.panNotifications.Name = "panNotifications"
        Me.panNotifications.Size = New System.Drawing.Size(50, 73)
        Me.panNotifications.TabIndex = 1
        '
        'lnkEditNotification
        '
        Me.lnkEditNotification.Location = New System.Drawing.Point(4, 25)
        Me.lnkEditNotification.Name = "lnkEditNotification"
        Me.lnkEditNotification.Size = New System.Drawing.Size(44, 13)
        Me.lnkEditNotification.TabIndex = 1
        Me.lnkEditNotification.TabStop = True
        Me.lnkEditNotification.Text = "Edit"
        Me.lnkEditNotification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteNotification
        '
        Me.lnkDeleteNotification.Location = New System.Drawing.Point(4, 45)
        Me.lnkDeleteNotification.Name = "lnkDeleteNotification"
        Me.lnkDeleteNotification.Size = New System.Drawing.Size(44, 15)
        Me.lnkDeleteNotification.TabIndex = 2
        Me.lnkDeleteNotification.TabStop = True
        Me.lnkDeleteNotification.Text = "Delete"
        Me.lnkDeleteNotification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddNotification
        '
        Me.lnkAddNotification.Location = New System.Drawing.Point(4, 5)
        Me.lnkAddNotification.Name = "lnkAddNotification"
        Me.lnkAddNotification.Size = New System.Drawing.Size(44, 13)
        Me.lnkAddNotification.TabIndex = 0
        Me.lnkAddNotification.TabStop = True
        Me.lnkAddNotification.Text = "Add"
        Me.lnkAddNotification.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwNotifications
        '
        Me.tflvwNotifications.CanSort = True
        Me.tflvwNotifications.CheckedColumnName = Nothing
        Me.tflvwNotifications.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwNotifications.FullRowSelect = True
        Me.tflvwNotifications.HideSelection = False
        Me.tflvwNotifications.Location = New System.Drawing.Point(8, 16)
        Me.tflvwNotifications.MultiSelect = False
        Me.tflvwNotifications.Name = "tflvwNotifications"
        Me.tflvwNotifications.Size = New System.Drawing.Size(352, 320)
        Me.tflvwNotifications.TabIndex = 0
        Me.tflvwNotifications.TFDefaultColumnWidths = ""
        Me.tflvwNotifications.UseCompatibleStateImageBehavior = False
        Me.tflvwNotifications.View = System.Windows.Forms.View.Details
        '
        'lnkContactEvents
        '
        Me.lnkContactEvents.AutoSize = True
        Me.lnkContactEvents.Location = New System.Drawing.Point(17, 386)
        Me.lnkContactEvents.Name = "lnkContactEvents"
        Me.lnkContactEvents.Size = New System.Drawing.Size(72, 13)
        Me.lnkContactEvents.TabIndex = 1
        Me.lnkContactEvents.TabStop = True
        Me.lnkContactEvents.Text = "Notes/Events"
        '
        'lnkImages
        '
        Me.lnkImages.AutoSize = True
        Me.lnkImages.Location = New System.Drawing.Point(253, 386)
        Me.lnkImages.Name = "lnkImages"
        Me.lnkImages.Size = New System.Drawing.Size(42, 13)
        Me.lnkImages.TabIndex = 3
        Me.lnkImages.TabStop = True
        Me.lnkImages.Text = "Images"
        '
        'frmContact
        '
        Me.ClientSize = New System.Drawing.Size(456, 404)
        Me.Controls.Add(Me.lnkImages)
        Me.Controls.Add(Me.lnkContactEvents)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkContactGroups)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimumSize = New System.Drawing.Size(464, 424)
        Me.Name = "frmContact"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contact"
        Me.tabMain.ResumeLayout(False)
        Me.pagGeneral.ResumeLayout(False)
        Me.pagGeneral.PerformLayout()
        Me.fraContactTypes.ResumeLayout(False)
        Me.pagBillAs.ResumeLayout(False)
        Me.pagBillAs.PerformLayout()
        Me.pagContactPersons.ResumeLayout(False)
        Me.fraSalesReps.ResumeLayout(False)
        Me.panContactSalesReps.ResumeLayout(False)
        Me.fraContactPeople.ResumeLayout(False)
        Me.fraContactPeople.PerformLayout()
        Me.panContactPersons.ResumeLayout(False)
        Me.pagAddresses.ResumeLayout(False)
        Me.pagAddresses.PerformLayout()
        CType(Me.picContactLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraContactAddresses.ResumeLayout(False)
        Me.panContactAddresses.ResumeLayout(False)
        Me.pagShipping.ResumeLayout(False)
        Me.pagShipping.PerformLayout()
        Me.fraItems.ResumeLayout(False)
        Me.panItems.ResumeLayout(False)
        Me.pagAgent.ResumeLayout(False)
        Me.pagAgent.PerformLayout()
        Me.panContactServices.ResumeLayout(False)
        Me.pagNotifications.ResumeLayout(False)
        Me.fraNotifications.ResumeLayout(False)
        Me.panNotifications.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
