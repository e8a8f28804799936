Partial Class frmQuote
    Inherits PRILAVEX.frmTFBase

        <System.Diagnostics.DebuggerStepThrough()> _
		Private Sub InitializeComponent()
			Me.tabMain = New System.Windows.Forms.TabControl()
			Me.pagOrder = New System.Windows.Forms.TabPage()
			Me.fraBillTo = New System.Windows.Forms.GroupBox()
			Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
			Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox()
			Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox()
			Me.tfcouBillToCountry = New PRILAVEX.ctlTFCountry()
			Me.txtBillToZip = New PRILAVEX.ctlTFTextBox()
			Me.txtBillToState = New PRILAVEX.ctlTFTextBox()
			Me.txtBillToCity = New PRILAVEX.ctlTFTextBox()
			Me.txtBillToStreet = New PRILAVEX.ctlTFTextBox()
			Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
			Me.Label24 = New System.Windows.Forms.Label()
			Me.Label25 = New System.Windows.Forms.Label()
			Me.Label26 = New System.Windows.Forms.Label()
			Me.Label27 = New System.Windows.Forms.Label()
			Me.Label28 = New System.Windows.Forms.Label()
			Me.lnkGetBillToZipCode = New System.Windows.Forms.LinkLabel()
			Me.fraGeneral = New System.Windows.Forms.GroupBox()
			Me.lnkAssign = New System.Windows.Forms.LinkLabel()
			Me.txtAssignedToUser = New PRILAVEX.ctlTFTextBox()
			Me.Label11 = New System.Windows.Forms.Label()
			Me.txtOrderContactPersonEmail = New PRILAVEX.ctlTFTextBox()
			Me.cboLoadType = New System.Windows.Forms.ComboBox()
			Me.lblLoadType = New System.Windows.Forms.Label()
			Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox()
			Me.Label22 = New System.Windows.Forms.Label()
			Me.tfphoOrderContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
			Me.Label16 = New System.Windows.Forms.Label()
			Me.txtOrderContactPersonName = New PRILAVEX.ctlTFTextBox()
			Me.lnkOrderedByContact = New System.Windows.Forms.LinkLabel()
			Me.tfdecCustomerOrderID = New PRILAVEX.ctlTFDecimal()
			Me.cboMOP = New System.Windows.Forms.ComboBox()
			Me.Label8 = New System.Windows.Forms.Label()
			Me.Label21 = New System.Windows.Forms.Label()
			Me.tfphoOrderContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
			Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox()
			Me.Label12 = New System.Windows.Forms.Label()
			Me.txtOrderContactCode = New PRILAVEX.ctlTFTextBox()
			Me.txtOrderContactName = New PRILAVEX.ctlTFTextBox()
			Me.lnkOrderedBy = New System.Windows.Forms.LinkLabel()
			Me.Label19 = New System.Windows.Forms.Label()
			Me.fraConsignee = New System.Windows.Forms.GroupBox()
			Me.Label31 = New System.Windows.Forms.Label()
			Me.txtDropoffInstructions = New PRILAVEX.ctlTFTextBox()
			Me.Label17 = New System.Windows.Forms.Label()
			Me.txtConsigneeContactPersonEmail = New PRILAVEX.ctlTFTextBox()
			Me.tfphoConsigneeContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
			Me.Label20 = New System.Windows.Forms.Label()
			Me.txtConsigneeContactPersonName = New PRILAVEX.ctlTFTextBox()
			Me.lnkConsigneeContactPersonName = New System.Windows.Forms.LinkLabel()
			Me.Label34 = New System.Windows.Forms.Label()
			Me.tfphoConsigneeContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
			Me.tfcouConsigneeCountry = New PRILAVEX.ctlTFCountry()
			Me.txtConsigneeZip = New PRILAVEX.ctlTFTextBox()
			Me.txtConsigneeState = New PRILAVEX.ctlTFTextBox()
			Me.txtConsigneeCity = New PRILAVEX.ctlTFTextBox()
			Me.txtConsigneeStreet = New PRILAVEX.ctlTFTextBox()
			Me.txtConsigneeName = New PRILAVEX.ctlTFTextBox()
			Me.Label2 = New System.Windows.Forms.Label()
			Me.Label3 = New System.Windows.Forms.Label()
			Me.Label4 = New System.Windows.Forms.Label()
			Me.Label5 = New System.Windows.Forms.Label()
			Me.Label6 = New System.Windows.Forms.Label()
			Me.lnkGetConsigneeZipCode = New System.Windows.Forms.LinkLabel()
			Me.txtConsigneeContactName = New PRILAVEX.ctlTFTextBox()
			Me.lnkGetConsigneeContactCode = New System.Windows.Forms.LinkLabel()
			Me.txtConsigneeContactCode = New PRILAVEX.ctlTFTextBox()
			Me.fraShipper = New System.Windows.Forms.GroupBox()
			Me.Label23 = New System.Windows.Forms.Label()
			Me.txtPickupInstructions = New PRILAVEX.ctlTFTextBox()
			Me.Label15 = New System.Windows.Forms.Label()
			Me.txtShipperContactPersonEmail = New PRILAVEX.ctlTFTextBox()
			Me.tfphoShipperContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
			Me.Label18 = New System.Windows.Forms.Label()
			Me.txtShipperContactPersonName = New PRILAVEX.ctlTFTextBox()
			Me.lnkShipperContactPersonName = New System.Windows.Forms.LinkLabel()
			Me.Label32 = New System.Windows.Forms.Label()
			Me.tfphoShipperContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
			Me.tfcouShipperCountry = New PRILAVEX.ctlTFCountry()
			Me.txtShipperZip = New PRILAVEX.ctlTFTextBox()
			Me.txtShipperState = New PRILAVEX.ctlTFTextBox()
			Me.txtShipperCity = New PRILAVEX.ctlTFTextBox()
			Me.txtShipperStreet = New PRILAVEX.ctlTFTextBox()
			Me.txtShipperName = New PRILAVEX.ctlTFTextBox()
			Me.Label1 = New System.Windows.Forms.Label()
			Me.lblContactName = New System.Windows.Forms.Label()
			Me.lblAddress1 = New System.Windows.Forms.Label()
			Me.lblCity = New System.Windows.Forms.Label()
			Me.lblState = New System.Windows.Forms.Label()
			Me.lnkGetShipperZipCode = New System.Windows.Forms.LinkLabel()
			Me.txtShipperContactName = New PRILAVEX.ctlTFTextBox()
			Me.lnkGetShipperContactCode = New System.Windows.Forms.LinkLabel()
			Me.txtShipperContactCode = New PRILAVEX.ctlTFTextBox()
			Me.pagDetails = New System.Windows.Forms.TabPage()
			Me.fraAccessorials = New System.Windows.Forms.GroupBox()
			Me.chkPSH = New System.Windows.Forms.CheckBox()
			Me.chkAPP = New System.Windows.Forms.CheckBox()
			Me.chkTSD = New System.Windows.Forms.CheckBox()
			Me.chkTSP = New System.Windows.Forms.CheckBox()
			Me.chkLAD = New System.Windows.Forms.CheckBox()
			Me.chkLAP = New System.Windows.Forms.CheckBox()
			Me.chkCSD = New System.Windows.Forms.CheckBox()
			Me.chkCSP = New System.Windows.Forms.CheckBox()
			Me.chkRES = New System.Windows.Forms.CheckBox()
			Me.chkREP = New System.Windows.Forms.CheckBox()
			Me.chkIDL = New System.Windows.Forms.CheckBox()
			Me.chkIPU = New System.Windows.Forms.CheckBox()
			Me.chkLFT = New System.Windows.Forms.CheckBox()
			Me.chkLGP = New System.Windows.Forms.CheckBox()
			Me.chkHAZ = New System.Windows.Forms.CheckBox()
			Me.chkAPT = New System.Windows.Forms.CheckBox()
			Me.chkAPD = New System.Windows.Forms.CheckBox()
			Me.fraSpecialInstructions = New System.Windows.Forms.GroupBox()
			Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox()
			Me.fraPickupDropoff = New System.Windows.Forms.GroupBox()
			Me.tfdecCODAmount = New PRILAVEX.ctlTFDecimal()
			Me.Label38 = New System.Windows.Forms.Label()
			Me.optExport = New System.Windows.Forms.RadioButton()
			Me.optImport = New System.Windows.Forms.RadioButton()
			Me.optDomestic = New System.Windows.Forms.RadioButton()
			Me.Label37 = New System.Windows.Forms.Label()
			Me.tfdecFreightValue = New PRILAVEX.ctlTFDecimal()
			Me.Label36 = New System.Windows.Forms.Label()
			Me.cboRequestedServiceMode = New System.Windows.Forms.ComboBox()
			Me.Label33 = New System.Windows.Forms.Label()
			Me.timDropoffRequestedTimeEnd = New PRILAVEX.ctlTFTime()
			Me.timPickupRequestedTimeEnd = New PRILAVEX.ctlTFTime()
			Me.tfdecTotalLength = New PRILAVEX.ctlTFDecimal()
			Me.lblTotalLength = New System.Windows.Forms.Label()
			Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
			Me.Label30 = New System.Windows.Forms.Label()
			Me.lnkCalculateMileage = New System.Windows.Forms.LinkLabel()
			Me.tfdecMileage = New PRILAVEX.ctlTFDecimal()
			Me.timPickupRequestedTimeBegin = New PRILAVEX.ctlTFTime()
			Me.timDropoffRequestedTimeBegin = New PRILAVEX.ctlTFTime()
			Me.datDropoffRequestedDate = New PRILAVEX.ctlTFDate()
			Me.Label13 = New System.Windows.Forms.Label()
			Me.datPickupRequestedDate = New PRILAVEX.ctlTFDate()
			Me.Label10 = New System.Windows.Forms.Label()
			Me.Label9 = New System.Windows.Forms.Label()
			Me.Label7 = New System.Windows.Forms.Label()
			Me.fraItems = New System.Windows.Forms.GroupBox()
			Me.panTotals = New System.Windows.Forms.Panel()
			Me.lblTotalCubeData = New System.Windows.Forms.Label()
			Me.lblTotalCube = New System.Windows.Forms.Label()
			Me.lblTotalDimWeightData = New System.Windows.Forms.Label()
			Me.lblTotalDimWeight = New System.Windows.Forms.Label()
			Me.lblTotalPalletsData = New System.Windows.Forms.Label()
			Me.lblTotalPallets = New System.Windows.Forms.Label()
			Me.lblTotalPiecesData = New System.Windows.Forms.Label()
			Me.lblTotalActualWeightData = New System.Windows.Forms.Label()
			Me.lblTotalActualWeight = New System.Windows.Forms.Label()
			Me.lblTotalPieces = New System.Windows.Forms.Label()
			Me.dgvItems = New System.Windows.Forms.DataGridView()
			Me.pagRating = New System.Windows.Forms.TabPage()
			Me.fraQuoteInfoCarrierQuote = New System.Windows.Forms.GroupBox()
			Me.panCostAgent = New System.Windows.Forms.Panel()
			Me.txtCostAgentContactName = New PRILAVEX.ctlTFTextBox()
			Me.lblCostAgentContactServiceDescription = New System.Windows.Forms.Label()
			Me.lblCostAgentAmount = New System.Windows.Forms.Label()
			Me.txtCostAgentContactServiceDescription = New PRILAVEX.ctlTFTextBox()
			Me.Label14 = New System.Windows.Forms.Label()
			Me.txtTotalCostAmount = New PRILAVEX.ctlTFTextBox()
			Me.fraQuoteInfoCustomerQuote = New System.Windows.Forms.GroupBox()
			Me.panChargeAgent = New System.Windows.Forms.Panel()
			Me.lnkAutoRate = New System.Windows.Forms.LinkLabel()
			Me.lnkGetBillAsCarrierContactCode = New System.Windows.Forms.LinkLabel()
			Me.cboChargeAgentContactServiceDescription = New System.Windows.Forms.ComboBox()
			Me.lblChargeAgentContactServiceDescription = New System.Windows.Forms.Label()
			Me.txtChargeAgentContactName = New PRILAVEX.ctlTFTextBox()
			Me.lblTotalChargeAmount = New System.Windows.Forms.Label()
			Me.txtTotalChargeAmount = New PRILAVEX.ctlTFTextBox()
			Me.grdCharges = New System.Windows.Forms.DataGrid()
			Me.fraQuoteInfoRateNotes = New System.Windows.Forms.GroupBox()
			Me.tftimFollowUpTime = New PRILAVEX.ctlTFTime()
			Me.cboCustomerOrderStatus = New System.Windows.Forms.ComboBox()
			Me.lblOrderStatus = New System.Windows.Forms.Label()
			Me.txtCustomerOrderStatusDescription = New PRILAVEX.ctlTFTextBox()
			Me.datRateExpirationDate = New PRILAVEX.ctlTFDate()
			Me.lblRateExpirationDate = New System.Windows.Forms.Label()
			Me.lnkCreateFollowUpEmail = New System.Windows.Forms.LinkLabel()
			Me.txtFollowUpNotes = New PRILAVEX.ctlTFTextBox()
			Me.Label35 = New System.Windows.Forms.Label()
			Me.lblFollowUpNotes = New System.Windows.Forms.Label()
			Me.datFollowUpDate = New PRILAVEX.ctlTFDate()
			Me.Label29 = New System.Windows.Forms.Label()
			Me.txtRateComments = New PRILAVEX.ctlTFTextBox()
			Me.lnkEvents = New System.Windows.Forms.LinkLabel()
			Me.lnkBids = New System.Windows.Forms.LinkLabel()
			Me.lnkCreateNewLoad = New System.Windows.Forms.LinkLabel()
			Me.lnkAddToExistingLoad = New System.Windows.Forms.LinkLabel()
			Me.lnkCancelOrder = New System.Windows.Forms.LinkLabel()
			Me.lnkAccessLoad = New System.Windows.Forms.LinkLabel()
			Me.lnkRoute = New System.Windows.Forms.LinkLabel()
			Me.lnkMatchContacts = New System.Windows.Forms.LinkLabel()
			Me.lnkCopyQuote = New System.Windows.Forms.LinkLabel()
			Me.lnkImages = New System.Windows.Forms.LinkLabel()
			Me.chkMNC = New System.Windows.Forms.CheckBox()
			Me.tabMain.SuspendLayout()
			Me.pagOrder.SuspendLayout()
			Me.fraBillTo.SuspendLayout()
			Me.fraGeneral.SuspendLayout()
			Me.fraConsignee.SuspendLayout()
			Me.fraShipper.SuspendLayout()
			Me.pagDetails.SuspendLayout()
			Me.fraAccessorials.SuspendLayout()
			Me.fraSpecialInstructions.SuspendLayout()
			Me.fraPickupDropoff.SuspendLayout()
			Me.fraItems.SuspendLayout()
			Me.panTotals.SuspendLayout()
			CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.pagRating.SuspendLayout()
			Me.fraQuoteInfoCarrierQuote.SuspendLayout()
			Me.panCostAgent.SuspendLayout()
			Me.fraQuoteInfoCustomerQuote.SuspendLayout()
			Me.panChargeAgent.SuspendLayout()
			CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).BeginInit()
			Me.fraQuoteInfoRateNotes.SuspendLayout()
			Me.SuspendLayout()
			'
			'tabMain
			'
			Me.tabMain.Controls.Add(Me.pagOrder)
			Me.tabMain.Controls.Add(Me.pagDetails)
			Me.tabMain.Controls.Add(Me.pagRating)
			Me.tabMain.Location = New System.Drawing.Point(4, 8)
			Me.tabMain.Name = "tabMain"
			Me.tabMain.SelectedIndex = 0
			Me.tabMain.Size = New System.Drawing.Size(814, 483)
			Me.tabMain.TabIndex = 0
			'
			'pagOrder
			'
			Me.pagOrder.Controls.Add(Me.fraBillTo)
			Me.pagOrder.Controls.Add(Me.fraGeneral)
			Me.pagOrder.Controls.Add(Me.fraConsignee)
			Me.pagOrder.Controls.Add(Me.fraShipper)
			Me.pagOrder.Location = New System.Drawing.Point(4, 22)
			Me.pagOrder.Name = "pagOrder"
			Me.pagOrder.Size = New System.Drawing.Size(806, 457)
			Me.pagOrder.TabIndex = 0
			Me.pagOrder.Text = "General Info"
			'
			'fraBillTo
			'
			Me.fraBillTo.BackColor = System.Drawing.SystemColors.Control
			Me.fraBillTo.Controls.Add(Me.lnkGetBillToCode)
			Me.fraBillTo.Controls.Add(Me.txtBillToContactName)
			Me.fraBillTo.Controls.Add(Me.txtBillToContactCode)
			Me.fraBillTo.Controls.Add(Me.tfcouBillToCountry)
			Me.fraBillTo.Controls.Add(Me.txtBillToZip)
			Me.fraBillTo.Controls.Add(Me.txtBillToState)
			Me.fraBillTo.Controls.Add(Me.txtBillToCity)
			Me.fraBillTo.Controls.Add(Me.txtBillToStreet)
			Me.fraBillTo.Controls.Add(Me.txtBillToName)
			Me.fraBillTo.Controls.Add(Me.Label24)
			Me.fraBillTo.Controls.Add(Me.Label25)
			Me.fraBillTo.Controls.Add(Me.Label26)
			Me.fraBillTo.Controls.Add(Me.Label27)
			Me.fraBillTo.Controls.Add(Me.Label28)
			Me.fraBillTo.Controls.Add(Me.lnkGetBillToZipCode)
			Me.fraBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.fraBillTo.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraBillTo.Location = New System.Drawing.Point(355, 8)
			Me.fraBillTo.Name = "fraBillTo"
			Me.fraBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.fraBillTo.Size = New System.Drawing.Size(350, 175)
			Me.fraBillTo.TabIndex = 1
			Me.fraBillTo.TabStop = False
			Me.fraBillTo.Text = "Bill To"
			'
			'lnkGetBillToCode
			'
			Me.lnkGetBillToCode.AutoSize = True
			Me.lnkGetBillToCode.Location = New System.Drawing.Point(6, 15)
			Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
			Me.lnkGetBillToCode.Size = New System.Drawing.Size(38, 13)
			Me.lnkGetBillToCode.TabIndex = 0
			Me.lnkGetBillToCode.TabStop = True
			Me.lnkGetBillToCode.Text = "Bill To:"
			'
			'txtBillToContactName
			'
			Me.txtBillToContactName.AlwaysReadOnly = True
			Me.txtBillToContactName.Location = New System.Drawing.Point(155, 15)
			Me.txtBillToContactName.Name = "txtBillToContactName"
			Me.txtBillToContactName.ReadOnly = True
			Me.txtBillToContactName.Size = New System.Drawing.Size(187, 21)
			Me.txtBillToContactName.TabIndex = 2
			Me.txtBillToContactName.TabStop = False
			'
			'txtBillToContactCode
			'
			Me.txtBillToContactCode.AcceptsReturn = True
			Me.txtBillToContactCode.AlwaysReadOnly = False
			Me.txtBillToContactCode.BackColor = System.Drawing.SystemColors.Window
			Me.txtBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtBillToContactCode.Location = New System.Drawing.Point(86, 15)
			Me.txtBillToContactCode.MaxLength = 0
			Me.txtBillToContactCode.Name = "txtBillToContactCode"
			Me.txtBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtBillToContactCode.Size = New System.Drawing.Size(65, 21)
			Me.txtBillToContactCode.TabIndex = 1
			'
			'tfcouBillToCountry
			'
			Me.tfcouBillToCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.tfcouBillToCountry.DropDownWidth = 150
			Me.tfcouBillToCountry.Location = New System.Drawing.Point(246, 101)
			Me.tfcouBillToCountry.Name = "tfcouBillToCountry"
			Me.tfcouBillToCountry.Size = New System.Drawing.Size(96, 21)
			Me.tfcouBillToCountry.TabIndex = 10
			Me.tfcouBillToCountry.Value = ""
			'
			'txtBillToZip
			'
			Me.txtBillToZip.AlwaysReadOnly = False
			Me.txtBillToZip.Location = New System.Drawing.Point(86, 101)
			Me.txtBillToZip.Name = "txtBillToZip"
			Me.txtBillToZip.Size = New System.Drawing.Size(96, 21)
			Me.txtBillToZip.TabIndex = 8
			'
			'txtBillToState
			'
			Me.txtBillToState.AlwaysReadOnly = False
			Me.txtBillToState.Location = New System.Drawing.Point(246, 123)
			Me.txtBillToState.Name = "txtBillToState"
			Me.txtBillToState.Size = New System.Drawing.Size(96, 21)
			Me.txtBillToState.TabIndex = 14
			'
			'txtBillToCity
			'
			Me.txtBillToCity.AlwaysReadOnly = False
			Me.txtBillToCity.Location = New System.Drawing.Point(86, 123)
			Me.txtBillToCity.Name = "txtBillToCity"
			Me.txtBillToCity.Size = New System.Drawing.Size(96, 21)
			Me.txtBillToCity.TabIndex = 12
			'
			'txtBillToStreet
			'
			Me.txtBillToStreet.AlwaysReadOnly = False
			Me.txtBillToStreet.Location = New System.Drawing.Point(86, 60)
			Me.txtBillToStreet.Multiline = True
			Me.txtBillToStreet.Name = "txtBillToStreet"
			Me.txtBillToStreet.Size = New System.Drawing.Size(256, 38)
			Me.txtBillToStreet.TabIndex = 6
			'
			'txtBillToName
			'
			Me.txtBillToName.AlwaysReadOnly = False
			Me.txtBillToName.Location = New System.Drawing.Point(86, 37)
			Me.txtBillToName.Name = "txtBillToName"
			Me.txtBillToName.Size = New System.Drawing.Size(256, 21)
			Me.txtBillToName.TabIndex = 4
			'
			'Label24
			'
			Me.Label24.BackColor = System.Drawing.SystemColors.Control
			Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label24.Location = New System.Drawing.Point(195, 101)
			Me.Label24.Name = "Label24"
			Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label24.Size = New System.Drawing.Size(48, 15)
			Me.Label24.TabIndex = 9
			Me.Label24.Text = "Country:"
			Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label25
			'
			Me.Label25.BackColor = System.Drawing.SystemColors.Control
			Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label25.Location = New System.Drawing.Point(6, 37)
			Me.Label25.Name = "Label25"
			Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label25.Size = New System.Drawing.Size(48, 16)
			Me.Label25.TabIndex = 3
			Me.Label25.Text = "Name:"
			Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label26
			'
			Me.Label26.BackColor = System.Drawing.SystemColors.Control
			Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label26.Location = New System.Drawing.Point(6, 60)
			Me.Label26.Name = "Label26"
			Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label26.Size = New System.Drawing.Size(48, 16)
			Me.Label26.TabIndex = 5
			Me.Label26.Text = "Street:"
			Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label27
			'
			Me.Label27.BackColor = System.Drawing.SystemColors.Control
			Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label27.Location = New System.Drawing.Point(6, 123)
			Me.Label27.Name = "Label27"
			Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label27.Size = New System.Drawing.Size(48, 16)
			Me.Label27.TabIndex = 11
			Me.Label27.Text = "City:"
			Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label28
			'
			Me.Label28.AutoSize = True
			Me.Label28.BackColor = System.Drawing.SystemColors.Control
			Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label28.Location = New System.Drawing.Point(195, 123)
			Me.Label28.Name = "Label28"
			Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label28.Size = New System.Drawing.Size(55, 13)
			Me.Label28.TabIndex = 13
			Me.Label28.Text = "St/Locale:"
			Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkGetBillToZipCode
			'
			Me.lnkGetBillToZipCode.AutoSize = True
			Me.lnkGetBillToZipCode.BackColor = System.Drawing.SystemColors.Control
			Me.lnkGetBillToZipCode.Cursor = System.Windows.Forms.Cursors.Default
			Me.lnkGetBillToZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lnkGetBillToZipCode.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lnkGetBillToZipCode.Location = New System.Drawing.Point(6, 101)
			Me.lnkGetBillToZipCode.Name = "lnkGetBillToZipCode"
			Me.lnkGetBillToZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lnkGetBillToZipCode.Size = New System.Drawing.Size(50, 13)
			Me.lnkGetBillToZipCode.TabIndex = 7
			Me.lnkGetBillToZipCode.TabStop = True
			Me.lnkGetBillToZipCode.Text = "Zip/Post:"
			Me.lnkGetBillToZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'fraGeneral
			'
			Me.fraGeneral.Controls.Add(Me.lnkAssign)
			Me.fraGeneral.Controls.Add(Me.txtAssignedToUser)
			Me.fraGeneral.Controls.Add(Me.Label11)
			Me.fraGeneral.Controls.Add(Me.txtOrderContactPersonEmail)
			Me.fraGeneral.Controls.Add(Me.cboLoadType)
			Me.fraGeneral.Controls.Add(Me.lblLoadType)
			Me.fraGeneral.Controls.Add(Me.txtReferenceNumber)
			Me.fraGeneral.Controls.Add(Me.Label22)
			Me.fraGeneral.Controls.Add(Me.tfphoOrderContactPersonFax)
			Me.fraGeneral.Controls.Add(Me.Label16)
			Me.fraGeneral.Controls.Add(Me.txtOrderContactPersonName)
			Me.fraGeneral.Controls.Add(Me.lnkOrderedByContact)
			Me.fraGeneral.Controls.Add(Me.tfdecCustomerOrderID)
			Me.fraGeneral.Controls.Add(Me.cboMOP)
			Me.fraGeneral.Controls.Add(Me.Label8)
			Me.fraGeneral.Controls.Add(Me.Label21)
			Me.fraGeneral.Controls.Add(Me.tfphoOrderContactPersonPhone)
			Me.fraGeneral.Controls.Add(Me.txtOrderNumber)
			Me.fraGeneral.Controls.Add(Me.Label12)
			Me.fraGeneral.Controls.Add(Me.txtOrderContactCode)
			Me.fraGeneral.Controls.Add(Me.txtOrderContactName)
			Me.fraGeneral.Controls.Add(Me.lnkOrderedBy)
			Me.fraGeneral.Controls.Add(Me.Label19)
			Me.fraGeneral.Location = New System.Drawing.Point(5, 8)
			Me.fraGeneral.Name = "fraGeneral"
			Me.fraGeneral.Size = New System.Drawing.Size(350, 175)
			Me.fraGeneral.TabIndex = 0
			Me.fraGeneral.TabStop = False
			Me.fraGeneral.Text = "General"
			'
			'lnkAssign
			'
			Me.lnkAssign.AutoSize = True
			Me.lnkAssign.Location = New System.Drawing.Point(154, 16)
			Me.lnkAssign.Name = "lnkAssign"
			Me.lnkAssign.Size = New System.Drawing.Size(69, 13)
			Me.lnkAssign.TabIndex = 2
			Me.lnkAssign.TabStop = True
			Me.lnkAssign.Text = "Assigned To:"
			'
			'txtAssignedToUser
			'
			Me.txtAssignedToUser.AlwaysReadOnly = True
			Me.txtAssignedToUser.Location = New System.Drawing.Point(228, 15)
			Me.txtAssignedToUser.Name = "txtAssignedToUser"
			Me.txtAssignedToUser.ReadOnly = True
			Me.txtAssignedToUser.Size = New System.Drawing.Size(113, 20)
			Me.txtAssignedToUser.TabIndex = 3
			Me.txtAssignedToUser.TabStop = False
			'
			'Label11
			'
			Me.Label11.AutoSize = True
			Me.Label11.BackColor = System.Drawing.SystemColors.Control
			Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label11.Location = New System.Drawing.Point(6, 103)
			Me.Label11.Name = "Label11"
			Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label11.Size = New System.Drawing.Size(39, 13)
			Me.Label11.TabIndex = 13
			Me.Label11.Text = "E-mail:"
			Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtOrderContactPersonEmail
			'
			Me.txtOrderContactPersonEmail.AcceptsReturn = True
			Me.txtOrderContactPersonEmail.AlwaysReadOnly = False
			Me.txtOrderContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
			Me.txtOrderContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtOrderContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtOrderContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOrderContactPersonEmail.Location = New System.Drawing.Point(86, 103)
			Me.txtOrderContactPersonEmail.MaxLength = 0
			Me.txtOrderContactPersonEmail.Name = "txtOrderContactPersonEmail"
			Me.txtOrderContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtOrderContactPersonEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			Me.txtOrderContactPersonEmail.Size = New System.Drawing.Size(255, 21)
			Me.txtOrderContactPersonEmail.TabIndex = 14
			'
			'cboLoadType
			'
			Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
			Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboLoadType.Location = New System.Drawing.Point(86, 148)
			Me.cboLoadType.Name = "cboLoadType"
			Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboLoadType.Size = New System.Drawing.Size(101, 21)
			Me.cboLoadType.TabIndex = 20
			'
			'lblLoadType
			'
			Me.lblLoadType.AutoSize = True
			Me.lblLoadType.BackColor = System.Drawing.SystemColors.Control
			Me.lblLoadType.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblLoadType.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblLoadType.Location = New System.Drawing.Point(6, 148)
			Me.lblLoadType.Name = "lblLoadType"
			Me.lblLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblLoadType.Size = New System.Drawing.Size(61, 13)
			Me.lblLoadType.TabIndex = 19
			Me.lblLoadType.Text = "Load Type:"
			Me.lblLoadType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtReferenceNumber
			'
			Me.txtReferenceNumber.AlwaysReadOnly = False
			Me.txtReferenceNumber.Location = New System.Drawing.Point(240, 127)
			Me.txtReferenceNumber.Name = "txtReferenceNumber"
			Me.txtReferenceNumber.Size = New System.Drawing.Size(101, 20)
			Me.txtReferenceNumber.TabIndex = 18
			'
			'Label22
			'
			Me.Label22.AutoSize = True
			Me.Label22.BackColor = System.Drawing.SystemColors.Control
			Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label22.Location = New System.Drawing.Point(196, 127)
			Me.Label22.Name = "Label22"
			Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label22.Size = New System.Drawing.Size(39, 13)
			Me.Label22.TabIndex = 17
			Me.Label22.Text = "Ref #:"
			Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'tfphoOrderContactPersonFax
			'
			Me.tfphoOrderContactPersonFax.AlwaysReadOnly = False
			Me.tfphoOrderContactPersonFax.Country = Nothing
			Me.tfphoOrderContactPersonFax.Location = New System.Drawing.Point(240, 81)
			Me.tfphoOrderContactPersonFax.Name = "tfphoOrderContactPersonFax"
			Me.tfphoOrderContactPersonFax.Size = New System.Drawing.Size(101, 20)
			Me.tfphoOrderContactPersonFax.TabIndex = 12
			'
			'Label16
			'
			Me.Label16.AutoSize = True
			Me.Label16.BackColor = System.Drawing.SystemColors.Control
			Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label16.Location = New System.Drawing.Point(196, 81)
			Me.Label16.Name = "Label16"
			Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label16.Size = New System.Drawing.Size(29, 13)
			Me.Label16.TabIndex = 11
			Me.Label16.Text = "Fax:"
			Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtOrderContactPersonName
			'
			Me.txtOrderContactPersonName.AlwaysReadOnly = False
			Me.txtOrderContactPersonName.Location = New System.Drawing.Point(86, 59)
			Me.txtOrderContactPersonName.Name = "txtOrderContactPersonName"
			Me.txtOrderContactPersonName.Size = New System.Drawing.Size(255, 20)
			Me.txtOrderContactPersonName.TabIndex = 8
			'
			'lnkOrderedByContact
			'
			Me.lnkOrderedByContact.AutoSize = True
			Me.lnkOrderedByContact.Location = New System.Drawing.Point(6, 59)
			Me.lnkOrderedByContact.Name = "lnkOrderedByContact"
			Me.lnkOrderedByContact.Size = New System.Drawing.Size(71, 13)
			Me.lnkOrderedByContact.TabIndex = 7
			Me.lnkOrderedByContact.TabStop = True
			Me.lnkOrderedByContact.Text = "Contact Pers:"
			Me.lnkOrderedByContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'tfdecCustomerOrderID
			'
			Me.tfdecCustomerOrderID.AlwaysReadOnly = True
			Me.tfdecCustomerOrderID.ClearOnZero = True
			Me.tfdecCustomerOrderID.DecimalCharacter = "."
			Me.tfdecCustomerOrderID.Location = New System.Drawing.Point(86, 15)
			Me.tfdecCustomerOrderID.Name = "tfdecCustomerOrderID"
			Me.tfdecCustomerOrderID.NumberOfDecimals = 0
			Me.tfdecCustomerOrderID.ReadOnly = True
			Me.tfdecCustomerOrderID.Size = New System.Drawing.Size(65, 20)
			Me.tfdecCustomerOrderID.TabIndex = 1
			Me.tfdecCustomerOrderID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.tfdecCustomerOrderID.Value = New Decimal(New Integer() {0, 0, 0, 0})
			'
			'cboMOP
			'
			Me.cboMOP.BackColor = System.Drawing.SystemColors.Window
			Me.cboMOP.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboMOP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboMOP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboMOP.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboMOP.Location = New System.Drawing.Point(240, 148)
			Me.cboMOP.Name = "cboMOP"
			Me.cboMOP.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboMOP.Size = New System.Drawing.Size(102, 21)
			Me.cboMOP.TabIndex = 22
			'
			'Label8
			'
			Me.Label8.AutoSize = True
			Me.Label8.BackColor = System.Drawing.SystemColors.Control
			Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label8.Location = New System.Drawing.Point(196, 148)
			Me.Label8.Name = "Label8"
			Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label8.Size = New System.Drawing.Size(35, 13)
			Me.Label8.TabIndex = 21
			Me.Label8.Text = "Pymt:"
			Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label21
			'
			Me.Label21.AutoSize = True
			Me.Label21.BackColor = System.Drawing.SystemColors.Control
			Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label21.Location = New System.Drawing.Point(6, 81)
			Me.Label21.Name = "Label21"
			Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label21.Size = New System.Drawing.Size(41, 13)
			Me.Label21.TabIndex = 9
			Me.Label21.Text = "Phone:"
			Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'tfphoOrderContactPersonPhone
			'
			Me.tfphoOrderContactPersonPhone.AlwaysReadOnly = False
			Me.tfphoOrderContactPersonPhone.Country = Nothing
			Me.tfphoOrderContactPersonPhone.Location = New System.Drawing.Point(86, 81)
			Me.tfphoOrderContactPersonPhone.Name = "tfphoOrderContactPersonPhone"
			Me.tfphoOrderContactPersonPhone.Size = New System.Drawing.Size(102, 20)
			Me.tfphoOrderContactPersonPhone.TabIndex = 10
			'
			'txtOrderNumber
			'
			Me.txtOrderNumber.AlwaysReadOnly = False
			Me.txtOrderNumber.Location = New System.Drawing.Point(86, 127)
			Me.txtOrderNumber.Name = "txtOrderNumber"
			Me.txtOrderNumber.Size = New System.Drawing.Size(101, 20)
			Me.txtOrderNumber.TabIndex = 16
			'
			'Label12
			'
			Me.Label12.BackColor = System.Drawing.SystemColors.Control
			Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label12.Location = New System.Drawing.Point(6, 127)
			Me.Label12.Name = "Label12"
			Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label12.Size = New System.Drawing.Size(48, 15)
			Me.Label12.TabIndex = 15
			Me.Label12.Text = "Order #:"
			Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtOrderContactCode
			'
			Me.txtOrderContactCode.AcceptsReturn = True
			Me.txtOrderContactCode.AlwaysReadOnly = False
			Me.txtOrderContactCode.BackColor = System.Drawing.SystemColors.Window
			Me.txtOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtOrderContactCode.Location = New System.Drawing.Point(86, 37)
			Me.txtOrderContactCode.MaxLength = 0
			Me.txtOrderContactCode.Name = "txtOrderContactCode"
			Me.txtOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtOrderContactCode.Size = New System.Drawing.Size(64, 21)
			Me.txtOrderContactCode.TabIndex = 5
			'
			'txtOrderContactName
			'
			Me.txtOrderContactName.AlwaysReadOnly = True
			Me.txtOrderContactName.Location = New System.Drawing.Point(155, 37)
			Me.txtOrderContactName.Name = "txtOrderContactName"
			Me.txtOrderContactName.ReadOnly = True
			Me.txtOrderContactName.Size = New System.Drawing.Size(186, 20)
			Me.txtOrderContactName.TabIndex = 6
			Me.txtOrderContactName.TabStop = False
			'
			'lnkOrderedBy
			'
			Me.lnkOrderedBy.AutoSize = True
			Me.lnkOrderedBy.Location = New System.Drawing.Point(6, 37)
			Me.lnkOrderedBy.Name = "lnkOrderedBy"
			Me.lnkOrderedBy.Size = New System.Drawing.Size(77, 13)
			Me.lnkOrderedBy.TabIndex = 4
			Me.lnkOrderedBy.TabStop = True
			Me.lnkOrderedBy.Text = "Requested By:"
			'
			'Label19
			'
			Me.Label19.Location = New System.Drawing.Point(6, 14)
			Me.Label19.Name = "Label19"
			Me.Label19.Size = New System.Drawing.Size(56, 15)
			Me.Label19.TabIndex = 0
			Me.Label19.Text = "Quote ID:"
			Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'fraConsignee
			'
			Me.fraConsignee.BackColor = System.Drawing.SystemColors.Control
			Me.fraConsignee.Controls.Add(Me.Label31)
			Me.fraConsignee.Controls.Add(Me.txtDropoffInstructions)
			Me.fraConsignee.Controls.Add(Me.Label17)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeContactPersonEmail)
			Me.fraConsignee.Controls.Add(Me.tfphoConsigneeContactPersonFax)
			Me.fraConsignee.Controls.Add(Me.Label20)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeContactPersonName)
			Me.fraConsignee.Controls.Add(Me.lnkConsigneeContactPersonName)
			Me.fraConsignee.Controls.Add(Me.Label34)
			Me.fraConsignee.Controls.Add(Me.tfphoConsigneeContactPersonPhone)
			Me.fraConsignee.Controls.Add(Me.tfcouConsigneeCountry)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeZip)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeState)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeCity)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeStreet)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeName)
			Me.fraConsignee.Controls.Add(Me.Label2)
			Me.fraConsignee.Controls.Add(Me.Label3)
			Me.fraConsignee.Controls.Add(Me.Label4)
			Me.fraConsignee.Controls.Add(Me.Label5)
			Me.fraConsignee.Controls.Add(Me.Label6)
			Me.fraConsignee.Controls.Add(Me.lnkGetConsigneeZipCode)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeContactName)
			Me.fraConsignee.Controls.Add(Me.lnkGetConsigneeContactCode)
			Me.fraConsignee.Controls.Add(Me.txtConsigneeContactCode)
			Me.fraConsignee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.fraConsignee.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraConsignee.Location = New System.Drawing.Point(355, 183)
			Me.fraConsignee.Name = "fraConsignee"
			Me.fraConsignee.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.fraConsignee.Size = New System.Drawing.Size(350, 266)
			Me.fraConsignee.TabIndex = 3
			Me.fraConsignee.TabStop = False
			Me.fraConsignee.Text = "Consignee"
			'
			'Label31
			'
			Me.Label31.AutoSize = True
			Me.Label31.BackColor = System.Drawing.SystemColors.Control
			Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label31.Location = New System.Drawing.Point(6, 214)
			Me.Label31.Name = "Label31"
			Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label31.Size = New System.Drawing.Size(68, 13)
			Me.Label31.TabIndex = 23
			Me.Label31.Text = "Instructions:"
			Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtDropoffInstructions
			'
			Me.txtDropoffInstructions.AlwaysReadOnly = False
			Me.txtDropoffInstructions.Location = New System.Drawing.Point(86, 217)
			Me.txtDropoffInstructions.Multiline = True
			Me.txtDropoffInstructions.Name = "txtDropoffInstructions"
			Me.txtDropoffInstructions.Size = New System.Drawing.Size(254, 43)
			Me.txtDropoffInstructions.TabIndex = 24
			Me.txtDropoffInstructions.TabStop = False
			'
			'Label17
			'
			Me.Label17.AutoSize = True
			Me.Label17.BackColor = System.Drawing.SystemColors.Control
			Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label17.Location = New System.Drawing.Point(6, 192)
			Me.Label17.Name = "Label17"
			Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label17.Size = New System.Drawing.Size(39, 13)
			Me.Label17.TabIndex = 21
			Me.Label17.Text = "E-mail:"
			Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtConsigneeContactPersonEmail
			'
			Me.txtConsigneeContactPersonEmail.AcceptsReturn = True
			Me.txtConsigneeContactPersonEmail.AlwaysReadOnly = False
			Me.txtConsigneeContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
			Me.txtConsigneeContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtConsigneeContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtConsigneeContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtConsigneeContactPersonEmail.Location = New System.Drawing.Point(86, 192)
			Me.txtConsigneeContactPersonEmail.MaxLength = 0
			Me.txtConsigneeContactPersonEmail.Name = "txtConsigneeContactPersonEmail"
			Me.txtConsigneeContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtConsigneeContactPersonEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			Me.txtConsigneeContactPersonEmail.Size = New System.Drawing.Size(256, 21)
			Me.txtConsigneeContactPersonEmail.TabIndex = 22
			'
			'tfphoConsigneeContactPersonFax
			'
			Me.tfphoConsigneeContactPersonFax.AlwaysReadOnly = False
			Me.tfphoConsigneeContactPersonFax.Country = Nothing
			Me.tfphoConsigneeContactPersonFax.Location = New System.Drawing.Point(246, 169)
			Me.tfphoConsigneeContactPersonFax.Name = "tfphoConsigneeContactPersonFax"
			Me.tfphoConsigneeContactPersonFax.Size = New System.Drawing.Size(96, 21)
			Me.tfphoConsigneeContactPersonFax.TabIndex = 20
			'
			'Label20
			'
			Me.Label20.AutoSize = True
			Me.Label20.BackColor = System.Drawing.SystemColors.Control
			Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label20.Location = New System.Drawing.Point(191, 169)
			Me.Label20.Name = "Label20"
			Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label20.Size = New System.Drawing.Size(29, 13)
			Me.Label20.TabIndex = 19
			Me.Label20.Text = "Fax:"
			Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtConsigneeContactPersonName
			'
			Me.txtConsigneeContactPersonName.AlwaysReadOnly = False
			Me.txtConsigneeContactPersonName.Location = New System.Drawing.Point(86, 145)
			Me.txtConsigneeContactPersonName.Name = "txtConsigneeContactPersonName"
			Me.txtConsigneeContactPersonName.Size = New System.Drawing.Size(256, 21)
			Me.txtConsigneeContactPersonName.TabIndex = 16
			'
			'lnkConsigneeContactPersonName
			'
			Me.lnkConsigneeContactPersonName.AutoSize = True
			Me.lnkConsigneeContactPersonName.Location = New System.Drawing.Point(6, 145)
			Me.lnkConsigneeContactPersonName.Name = "lnkConsigneeContactPersonName"
			Me.lnkConsigneeContactPersonName.Size = New System.Drawing.Size(73, 13)
			Me.lnkConsigneeContactPersonName.TabIndex = 15
			Me.lnkConsigneeContactPersonName.TabStop = True
			Me.lnkConsigneeContactPersonName.Text = "Contact Pers:"
			'
			'Label34
			'
			Me.Label34.AutoSize = True
			Me.Label34.BackColor = System.Drawing.SystemColors.Control
			Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label34.Location = New System.Drawing.Point(6, 168)
			Me.Label34.Name = "Label34"
			Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label34.Size = New System.Drawing.Size(41, 13)
			Me.Label34.TabIndex = 17
			Me.Label34.Text = "Phone:"
			Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'tfphoConsigneeContactPersonPhone
			'
			Me.tfphoConsigneeContactPersonPhone.AlwaysReadOnly = False
			Me.tfphoConsigneeContactPersonPhone.Country = Nothing
			Me.tfphoConsigneeContactPersonPhone.Location = New System.Drawing.Point(86, 168)
			Me.tfphoConsigneeContactPersonPhone.Name = "tfphoConsigneeContactPersonPhone"
			Me.tfphoConsigneeContactPersonPhone.Size = New System.Drawing.Size(96, 21)
			Me.tfphoConsigneeContactPersonPhone.TabIndex = 18
			'
			'tfcouConsigneeCountry
			'
			Me.tfcouConsigneeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.tfcouConsigneeCountry.DropDownWidth = 150
			Me.tfcouConsigneeCountry.Location = New System.Drawing.Point(246, 98)
			Me.tfcouConsigneeCountry.Name = "tfcouConsigneeCountry"
			Me.tfcouConsigneeCountry.Size = New System.Drawing.Size(96, 21)
			Me.tfcouConsigneeCountry.TabIndex = 10
			Me.tfcouConsigneeCountry.Value = ""
			'
			'txtConsigneeZip
			'
			Me.txtConsigneeZip.AlwaysReadOnly = False
			Me.txtConsigneeZip.Location = New System.Drawing.Point(86, 99)
			Me.txtConsigneeZip.Name = "txtConsigneeZip"
			Me.txtConsigneeZip.Size = New System.Drawing.Size(96, 21)
			Me.txtConsigneeZip.TabIndex = 8
			'
			'txtConsigneeState
			'
			Me.txtConsigneeState.AlwaysReadOnly = False
			Me.txtConsigneeState.Location = New System.Drawing.Point(246, 122)
			Me.txtConsigneeState.Name = "txtConsigneeState"
			Me.txtConsigneeState.Size = New System.Drawing.Size(96, 21)
			Me.txtConsigneeState.TabIndex = 14
			'
			'txtConsigneeCity
			'
			Me.txtConsigneeCity.AlwaysReadOnly = False
			Me.txtConsigneeCity.Location = New System.Drawing.Point(86, 122)
			Me.txtConsigneeCity.Name = "txtConsigneeCity"
			Me.txtConsigneeCity.Size = New System.Drawing.Size(96, 21)
			Me.txtConsigneeCity.TabIndex = 12
			'
			'txtConsigneeStreet
			'
			Me.txtConsigneeStreet.AlwaysReadOnly = False
			Me.txtConsigneeStreet.Location = New System.Drawing.Point(86, 59)
			Me.txtConsigneeStreet.Multiline = True
			Me.txtConsigneeStreet.Name = "txtConsigneeStreet"
			Me.txtConsigneeStreet.Size = New System.Drawing.Size(256, 38)
			Me.txtConsigneeStreet.TabIndex = 6
			'
			'txtConsigneeName
			'
			Me.txtConsigneeName.AlwaysReadOnly = False
			Me.txtConsigneeName.Location = New System.Drawing.Point(86, 36)
			Me.txtConsigneeName.Name = "txtConsigneeName"
			Me.txtConsigneeName.Size = New System.Drawing.Size(256, 21)
			Me.txtConsigneeName.TabIndex = 4
			'
			'Label2
			'
			Me.Label2.BackColor = System.Drawing.SystemColors.Control
			Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label2.Location = New System.Drawing.Point(191, 99)
			Me.Label2.Name = "Label2"
			Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label2.Size = New System.Drawing.Size(48, 16)
			Me.Label2.TabIndex = 9
			Me.Label2.Text = "Country:"
			Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label3
			'
			Me.Label3.BackColor = System.Drawing.SystemColors.Control
			Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label3.Location = New System.Drawing.Point(6, 35)
			Me.Label3.Name = "Label3"
			Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label3.Size = New System.Drawing.Size(48, 16)
			Me.Label3.TabIndex = 3
			Me.Label3.Text = "Name:"
			Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label4
			'
			Me.Label4.BackColor = System.Drawing.SystemColors.Control
			Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label4.Location = New System.Drawing.Point(6, 59)
			Me.Label4.Name = "Label4"
			Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label4.Size = New System.Drawing.Size(48, 16)
			Me.Label4.TabIndex = 5
			Me.Label4.Text = "Street:"
			Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label5
			'
			Me.Label5.BackColor = System.Drawing.SystemColors.Control
			Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label5.Location = New System.Drawing.Point(6, 120)
			Me.Label5.Name = "Label5"
			Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label5.Size = New System.Drawing.Size(48, 16)
			Me.Label5.TabIndex = 11
			Me.Label5.Text = "City:"
			Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label6
			'
			Me.Label6.AutoSize = True
			Me.Label6.BackColor = System.Drawing.SystemColors.Control
			Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label6.Location = New System.Drawing.Point(191, 120)
			Me.Label6.Name = "Label6"
			Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label6.Size = New System.Drawing.Size(55, 13)
			Me.Label6.TabIndex = 13
			Me.Label6.Text = "St/Locale:"
			Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkGetConsigneeZipCode
			'
			Me.lnkGetConsigneeZipCode.AutoSize = True
			Me.lnkGetConsigneeZipCode.BackColor = System.Drawing.SystemColors.Control
			Me.lnkGetConsigneeZipCode.Cursor = System.Windows.Forms.Cursors.Default
			Me.lnkGetConsigneeZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lnkGetConsigneeZipCode.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lnkGetConsigneeZipCode.Location = New System.Drawing.Point(6, 99)
			Me.lnkGetConsigneeZipCode.Name = "lnkGetConsigneeZipCode"
			Me.lnkGetConsigneeZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lnkGetConsigneeZipCode.Size = New System.Drawing.Size(50, 13)
			Me.lnkGetConsigneeZipCode.TabIndex = 7
			Me.lnkGetConsigneeZipCode.TabStop = True
			Me.lnkGetConsigneeZipCode.Text = "Zip/Post:"
			Me.lnkGetConsigneeZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtConsigneeContactName
			'
			Me.txtConsigneeContactName.AlwaysReadOnly = True
			Me.txtConsigneeContactName.Location = New System.Drawing.Point(155, 13)
			Me.txtConsigneeContactName.Name = "txtConsigneeContactName"
			Me.txtConsigneeContactName.ReadOnly = True
			Me.txtConsigneeContactName.Size = New System.Drawing.Size(187, 21)
			Me.txtConsigneeContactName.TabIndex = 2
			Me.txtConsigneeContactName.TabStop = False
			'
			'lnkGetConsigneeContactCode
			'
			Me.lnkGetConsigneeContactCode.Location = New System.Drawing.Point(6, 13)
			Me.lnkGetConsigneeContactCode.Name = "lnkGetConsigneeContactCode"
			Me.lnkGetConsigneeContactCode.Size = New System.Drawing.Size(64, 15)
			Me.lnkGetConsigneeContactCode.TabIndex = 0
			Me.lnkGetConsigneeContactCode.TabStop = True
			Me.lnkGetConsigneeContactCode.Text = "Consignee:"
			'
			'txtConsigneeContactCode
			'
			Me.txtConsigneeContactCode.AcceptsReturn = True
			Me.txtConsigneeContactCode.AlwaysReadOnly = False
			Me.txtConsigneeContactCode.BackColor = System.Drawing.SystemColors.Window
			Me.txtConsigneeContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtConsigneeContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtConsigneeContactCode.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtConsigneeContactCode.Location = New System.Drawing.Point(86, 13)
			Me.txtConsigneeContactCode.MaxLength = 0
			Me.txtConsigneeContactCode.Name = "txtConsigneeContactCode"
			Me.txtConsigneeContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtConsigneeContactCode.Size = New System.Drawing.Size(64, 21)
			Me.txtConsigneeContactCode.TabIndex = 1
			'
			'fraShipper
			'
			Me.fraShipper.BackColor = System.Drawing.SystemColors.Control
			Me.fraShipper.Controls.Add(Me.Label23)
			Me.fraShipper.Controls.Add(Me.txtPickupInstructions)
			Me.fraShipper.Controls.Add(Me.Label15)
			Me.fraShipper.Controls.Add(Me.txtShipperContactPersonEmail)
			Me.fraShipper.Controls.Add(Me.tfphoShipperContactPersonFax)
			Me.fraShipper.Controls.Add(Me.Label18)
			Me.fraShipper.Controls.Add(Me.txtShipperContactPersonName)
			Me.fraShipper.Controls.Add(Me.lnkShipperContactPersonName)
			Me.fraShipper.Controls.Add(Me.Label32)
			Me.fraShipper.Controls.Add(Me.tfphoShipperContactPersonPhone)
			Me.fraShipper.Controls.Add(Me.tfcouShipperCountry)
			Me.fraShipper.Controls.Add(Me.txtShipperZip)
			Me.fraShipper.Controls.Add(Me.txtShipperState)
			Me.fraShipper.Controls.Add(Me.txtShipperCity)
			Me.fraShipper.Controls.Add(Me.txtShipperStreet)
			Me.fraShipper.Controls.Add(Me.txtShipperName)
			Me.fraShipper.Controls.Add(Me.Label1)
			Me.fraShipper.Controls.Add(Me.lblContactName)
			Me.fraShipper.Controls.Add(Me.lblAddress1)
			Me.fraShipper.Controls.Add(Me.lblCity)
			Me.fraShipper.Controls.Add(Me.lblState)
			Me.fraShipper.Controls.Add(Me.lnkGetShipperZipCode)
			Me.fraShipper.Controls.Add(Me.txtShipperContactName)
			Me.fraShipper.Controls.Add(Me.lnkGetShipperContactCode)
			Me.fraShipper.Controls.Add(Me.txtShipperContactCode)
			Me.fraShipper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.fraShipper.ForeColor = System.Drawing.SystemColors.ControlText
			Me.fraShipper.Location = New System.Drawing.Point(5, 183)
			Me.fraShipper.Name = "fraShipper"
			Me.fraShipper.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.fraShipper.Size = New System.Drawing.Size(350, 266)
			Me.fraShipper.TabIndex = 2
			Me.fraShipper.TabStop = False
			Me.fraShipper.Text = "Shipper"
			'
			'Label23
			'
			Me.Label23.AutoSize = True
			Me.Label23.BackColor = System.Drawing.SystemColors.Control
			Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label23.Location = New System.Drawing.Point(6, 217)
			Me.Label23.Name = "Label23"
			Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label23.Size = New System.Drawing.Size(68, 13)
			Me.Label23.TabIndex = 23
			Me.Label23.Text = "Instructions:"
			Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtPickupInstructions
			'
			Me.txtPickupInstructions.AlwaysReadOnly = False
			Me.txtPickupInstructions.Location = New System.Drawing.Point(86, 217)
			Me.txtPickupInstructions.Multiline = True
			Me.txtPickupInstructions.Name = "txtPickupInstructions"
			Me.txtPickupInstructions.Size = New System.Drawing.Size(254, 43)
			Me.txtPickupInstructions.TabIndex = 24
			Me.txtPickupInstructions.TabStop = False
			'
			'Label15
			'
			Me.Label15.AutoSize = True
			Me.Label15.BackColor = System.Drawing.SystemColors.Control
			Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label15.Location = New System.Drawing.Point(6, 192)
			Me.Label15.Name = "Label15"
			Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label15.Size = New System.Drawing.Size(39, 13)
			Me.Label15.TabIndex = 21
			Me.Label15.Text = "E-mail:"
			Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtShipperContactPersonEmail
			'
			Me.txtShipperContactPersonEmail.AcceptsReturn = True
			Me.txtShipperContactPersonEmail.AlwaysReadOnly = False
			Me.txtShipperContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
			Me.txtShipperContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtShipperContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtShipperContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtShipperContactPersonEmail.Location = New System.Drawing.Point(86, 192)
			Me.txtShipperContactPersonEmail.MaxLength = 0
			Me.txtShipperContactPersonEmail.Name = "txtShipperContactPersonEmail"
			Me.txtShipperContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtShipperContactPersonEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
			Me.txtShipperContactPersonEmail.Size = New System.Drawing.Size(254, 21)
			Me.txtShipperContactPersonEmail.TabIndex = 22
			'
			'tfphoShipperContactPersonFax
			'
			Me.tfphoShipperContactPersonFax.AlwaysReadOnly = False
			Me.tfphoShipperContactPersonFax.Country = Nothing
			Me.tfphoShipperContactPersonFax.Location = New System.Drawing.Point(245, 168)
			Me.tfphoShipperContactPersonFax.Name = "tfphoShipperContactPersonFax"
			Me.tfphoShipperContactPersonFax.Size = New System.Drawing.Size(95, 21)
			Me.tfphoShipperContactPersonFax.TabIndex = 20
			'
			'Label18
			'
			Me.Label18.AutoSize = True
			Me.Label18.BackColor = System.Drawing.SystemColors.Control
			Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label18.Location = New System.Drawing.Point(188, 168)
			Me.Label18.Name = "Label18"
			Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label18.Size = New System.Drawing.Size(29, 13)
			Me.Label18.TabIndex = 19
			Me.Label18.Text = "Fax:"
			Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtShipperContactPersonName
			'
			Me.txtShipperContactPersonName.AlwaysReadOnly = False
			Me.txtShipperContactPersonName.Location = New System.Drawing.Point(86, 145)
			Me.txtShipperContactPersonName.Name = "txtShipperContactPersonName"
			Me.txtShipperContactPersonName.Size = New System.Drawing.Size(255, 21)
			Me.txtShipperContactPersonName.TabIndex = 16
			'
			'lnkShipperContactPersonName
			'
			Me.lnkShipperContactPersonName.AutoSize = True
			Me.lnkShipperContactPersonName.Location = New System.Drawing.Point(6, 148)
			Me.lnkShipperContactPersonName.Name = "lnkShipperContactPersonName"
			Me.lnkShipperContactPersonName.Size = New System.Drawing.Size(73, 13)
			Me.lnkShipperContactPersonName.TabIndex = 15
			Me.lnkShipperContactPersonName.TabStop = True
			Me.lnkShipperContactPersonName.Text = "Contact Pers:"
			'
			'Label32
			'
			Me.Label32.AutoSize = True
			Me.Label32.BackColor = System.Drawing.SystemColors.Control
			Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label32.Location = New System.Drawing.Point(6, 168)
			Me.Label32.Name = "Label32"
			Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label32.Size = New System.Drawing.Size(41, 13)
			Me.Label32.TabIndex = 17
			Me.Label32.Text = "Phone:"
			Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'tfphoShipperContactPersonPhone
			'
			Me.tfphoShipperContactPersonPhone.AlwaysReadOnly = False
			Me.tfphoShipperContactPersonPhone.Country = Nothing
			Me.tfphoShipperContactPersonPhone.Location = New System.Drawing.Point(86, 168)
			Me.tfphoShipperContactPersonPhone.Name = "tfphoShipperContactPersonPhone"
			Me.tfphoShipperContactPersonPhone.Size = New System.Drawing.Size(96, 21)
			Me.tfphoShipperContactPersonPhone.TabIndex = 18
			'
			'tfcouShipperCountry
			'
			Me.tfcouShipperCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.tfcouShipperCountry.DropDownWidth = 150
			Me.tfcouShipperCountry.Location = New System.Drawing.Point(245, 98)
			Me.tfcouShipperCountry.Name = "tfcouShipperCountry"
			Me.tfcouShipperCountry.Size = New System.Drawing.Size(96, 21)
			Me.tfcouShipperCountry.TabIndex = 10
			Me.tfcouShipperCountry.Value = ""
			'
			'txtShipperZip
			'
			Me.txtShipperZip.AlwaysReadOnly = False
			Me.txtShipperZip.Location = New System.Drawing.Point(86, 98)
			Me.txtShipperZip.Name = "txtShipperZip"
			Me.txtShipperZip.Size = New System.Drawing.Size(95, 21)
			Me.txtShipperZip.TabIndex = 8
			'
			'txtShipperState
			'
			Me.txtShipperState.AlwaysReadOnly = False
			Me.txtShipperState.Location = New System.Drawing.Point(245, 122)
			Me.txtShipperState.Name = "txtShipperState"
			Me.txtShipperState.Size = New System.Drawing.Size(95, 21)
			Me.txtShipperState.TabIndex = 14
			'
			'txtShipperCity
			'
			Me.txtShipperCity.AlwaysReadOnly = False
			Me.txtShipperCity.Location = New System.Drawing.Point(86, 122)
			Me.txtShipperCity.Name = "txtShipperCity"
			Me.txtShipperCity.Size = New System.Drawing.Size(96, 21)
			Me.txtShipperCity.TabIndex = 12
			'
			'txtShipperStreet
			'
			Me.txtShipperStreet.AlwaysReadOnly = False
			Me.txtShipperStreet.Location = New System.Drawing.Point(86, 59)
			Me.txtShipperStreet.Multiline = True
			Me.txtShipperStreet.Name = "txtShipperStreet"
			Me.txtShipperStreet.Size = New System.Drawing.Size(255, 38)
			Me.txtShipperStreet.TabIndex = 6
			'
			'txtShipperName
			'
			Me.txtShipperName.AlwaysReadOnly = False
			Me.txtShipperName.Location = New System.Drawing.Point(86, 36)
			Me.txtShipperName.Name = "txtShipperName"
			Me.txtShipperName.Size = New System.Drawing.Size(255, 21)
			Me.txtShipperName.TabIndex = 4
			'
			'Label1
			'
			Me.Label1.BackColor = System.Drawing.SystemColors.Control
			Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label1.Location = New System.Drawing.Point(188, 98)
			Me.Label1.Name = "Label1"
			Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label1.Size = New System.Drawing.Size(48, 16)
			Me.Label1.TabIndex = 9
			Me.Label1.Text = "Country:"
			Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblContactName
			'
			Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
			Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblContactName.Location = New System.Drawing.Point(6, 36)
			Me.lblContactName.Name = "lblContactName"
			Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblContactName.Size = New System.Drawing.Size(48, 16)
			Me.lblContactName.TabIndex = 3
			Me.lblContactName.Text = "Name:"
			Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblAddress1
			'
			Me.lblAddress1.BackColor = System.Drawing.SystemColors.Control
			Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblAddress1.Location = New System.Drawing.Point(6, 59)
			Me.lblAddress1.Name = "lblAddress1"
			Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblAddress1.Size = New System.Drawing.Size(48, 16)
			Me.lblAddress1.TabIndex = 5
			Me.lblAddress1.Text = "Street:"
			Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblCity
			'
			Me.lblCity.BackColor = System.Drawing.SystemColors.Control
			Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblCity.Location = New System.Drawing.Point(6, 122)
			Me.lblCity.Name = "lblCity"
			Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblCity.Size = New System.Drawing.Size(48, 16)
			Me.lblCity.TabIndex = 11
			Me.lblCity.Text = "City:"
			Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblState
			'
			Me.lblState.AutoSize = True
			Me.lblState.BackColor = System.Drawing.SystemColors.Control
			Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblState.Location = New System.Drawing.Point(188, 122)
			Me.lblState.Name = "lblState"
			Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblState.Size = New System.Drawing.Size(55, 13)
			Me.lblState.TabIndex = 13
			Me.lblState.Text = "St/Locale:"
			Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkGetShipperZipCode
			'
			Me.lnkGetShipperZipCode.AutoSize = True
			Me.lnkGetShipperZipCode.BackColor = System.Drawing.SystemColors.Control
			Me.lnkGetShipperZipCode.Cursor = System.Windows.Forms.Cursors.Default
			Me.lnkGetShipperZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lnkGetShipperZipCode.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lnkGetShipperZipCode.Location = New System.Drawing.Point(6, 98)
			Me.lnkGetShipperZipCode.Name = "lnkGetShipperZipCode"
			Me.lnkGetShipperZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lnkGetShipperZipCode.Size = New System.Drawing.Size(50, 13)
			Me.lnkGetShipperZipCode.TabIndex = 7
			Me.lnkGetShipperZipCode.TabStop = True
			Me.lnkGetShipperZipCode.Text = "Zip/Post:"
			Me.lnkGetShipperZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtShipperContactName
			'
			Me.txtShipperContactName.AlwaysReadOnly = True
			Me.txtShipperContactName.Location = New System.Drawing.Point(155, 14)
			Me.txtShipperContactName.Name = "txtShipperContactName"
			Me.txtShipperContactName.ReadOnly = True
			Me.txtShipperContactName.Size = New System.Drawing.Size(186, 21)
			Me.txtShipperContactName.TabIndex = 2
			Me.txtShipperContactName.TabStop = False
			'
			'lnkGetShipperContactCode
			'
			Me.lnkGetShipperContactCode.Location = New System.Drawing.Point(6, 14)
			Me.lnkGetShipperContactCode.Name = "lnkGetShipperContactCode"
			Me.lnkGetShipperContactCode.Size = New System.Drawing.Size(64, 15)
			Me.lnkGetShipperContactCode.TabIndex = 0
			Me.lnkGetShipperContactCode.TabStop = True
			Me.lnkGetShipperContactCode.Text = "Shipper:"
			'
			'txtShipperContactCode
			'
			Me.txtShipperContactCode.AcceptsReturn = True
			Me.txtShipperContactCode.AlwaysReadOnly = False
			Me.txtShipperContactCode.BackColor = System.Drawing.SystemColors.Window
			Me.txtShipperContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
			Me.txtShipperContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.txtShipperContactCode.ForeColor = System.Drawing.SystemColors.WindowText
			Me.txtShipperContactCode.Location = New System.Drawing.Point(86, 14)
			Me.txtShipperContactCode.MaxLength = 0
			Me.txtShipperContactCode.Name = "txtShipperContactCode"
			Me.txtShipperContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.txtShipperContactCode.Size = New System.Drawing.Size(64, 21)
			Me.txtShipperContactCode.TabIndex = 1
			'
			'pagDetails
			'
			Me.pagDetails.Controls.Add(Me.fraAccessorials)
			Me.pagDetails.Controls.Add(Me.fraSpecialInstructions)
			Me.pagDetails.Controls.Add(Me.fraPickupDropoff)
			Me.pagDetails.Controls.Add(Me.fraItems)
			Me.pagDetails.Location = New System.Drawing.Point(4, 22)
			Me.pagDetails.Name = "pagDetails"
			Me.pagDetails.Size = New System.Drawing.Size(806, 457)
			Me.pagDetails.TabIndex = 1
			Me.pagDetails.Text = "Pickup/Delivery/Items"
			'
			'fraAccessorials
			'
			Me.fraAccessorials.Controls.Add(Me.chkMNC)
			Me.fraAccessorials.Controls.Add(Me.chkPSH)
			Me.fraAccessorials.Controls.Add(Me.chkAPP)
			Me.fraAccessorials.Controls.Add(Me.chkTSD)
			Me.fraAccessorials.Controls.Add(Me.chkTSP)
			Me.fraAccessorials.Controls.Add(Me.chkLAD)
			Me.fraAccessorials.Controls.Add(Me.chkLAP)
			Me.fraAccessorials.Controls.Add(Me.chkCSD)
			Me.fraAccessorials.Controls.Add(Me.chkCSP)
			Me.fraAccessorials.Controls.Add(Me.chkRES)
			Me.fraAccessorials.Controls.Add(Me.chkREP)
			Me.fraAccessorials.Controls.Add(Me.chkIDL)
			Me.fraAccessorials.Controls.Add(Me.chkIPU)
			Me.fraAccessorials.Controls.Add(Me.chkLFT)
			Me.fraAccessorials.Controls.Add(Me.chkLGP)
			Me.fraAccessorials.Controls.Add(Me.chkHAZ)
			Me.fraAccessorials.Controls.Add(Me.chkAPT)
			Me.fraAccessorials.Controls.Add(Me.chkAPD)
			Me.fraAccessorials.Location = New System.Drawing.Point(8, 120)
			Me.fraAccessorials.Name = "fraAccessorials"
			Me.fraAccessorials.Size = New System.Drawing.Size(790, 75)
			Me.fraAccessorials.TabIndex = 1
			Me.fraAccessorials.TabStop = False
			Me.fraAccessorials.Text = "Accessorials"
			'
			'chkPSH
			'
			Me.chkPSH.AutoSize = True
			Me.chkPSH.Location = New System.Drawing.Point(11, 56)
			Me.chkPSH.Name = "chkPSH"
			Me.chkPSH.Size = New System.Drawing.Size(129, 17)
			Me.chkPSH.TabIndex = 16
			Me.chkPSH.Text = "Protect From Freezing"
			'
			'chkAPP
			'
			Me.chkAPP.AutoSize = True
			Me.chkAPP.Location = New System.Drawing.Point(702, 15)
			Me.chkAPP.Name = "chkAPP"
			Me.chkAPP.Size = New System.Drawing.Size(92, 17)
			Me.chkAPP.TabIndex = 14
			Me.chkAPP.Text = "Airport Pickup"
			'
			'chkTSD
			'
			Me.chkTSD.AutoSize = True
			Me.chkTSD.Location = New System.Drawing.Point(580, 35)
			Me.chkTSD.Name = "chkTSD"
			Me.chkTSD.Size = New System.Drawing.Size(111, 17)
			Me.chkTSD.TabIndex = 13
			Me.chkTSD.Text = "Trade Show Deliv"
			'
			'chkTSP
			'
			Me.chkTSP.AutoSize = True
			Me.chkTSP.Location = New System.Drawing.Point(579, 15)
			Me.chkTSP.Name = "chkTSP"
			Me.chkTSP.Size = New System.Drawing.Size(120, 17)
			Me.chkTSP.TabIndex = 12
			Me.chkTSP.Text = "Trade Show Pickup"
			'
			'chkLAD
			'
			Me.chkLAD.AutoSize = True
			Me.chkLAD.Location = New System.Drawing.Point(375, 35)
			Me.chkLAD.Name = "chkLAD"
			Me.chkLAD.Size = New System.Drawing.Size(90, 17)
			Me.chkLAD.TabIndex = 9
			Me.chkLAD.Text = "Ltd Acc Deliv"
			'
			'chkLAP
			'
			Me.chkLAP.AutoSize = True
			Me.chkLAP.Location = New System.Drawing.Point(375, 15)
			Me.chkLAP.Name = "chkLAP"
			Me.chkLAP.Size = New System.Drawing.Size(99, 17)
			Me.chkLAP.TabIndex = 8
			Me.chkLAP.Text = "Ltd Acc Pickup"
			'
			'chkCSD
			'
			Me.chkCSD.AutoSize = True
			Me.chkCSD.Location = New System.Drawing.Point(478, 35)
			Me.chkCSD.Name = "chkCSD"
			Me.chkCSD.Size = New System.Drawing.Size(92, 17)
			Me.chkCSD.TabIndex = 11
			Me.chkCSD.Text = "Cstr Site Deliv"
			'
			'chkCSP
			'
			Me.chkCSP.AutoSize = True
			Me.chkCSP.Location = New System.Drawing.Point(477, 15)
			Me.chkCSP.Name = "chkCSP"
			Me.chkCSP.Size = New System.Drawing.Size(101, 17)
			Me.chkCSP.TabIndex = 10
			Me.chkCSP.Text = "Cstr Site Pickup"
			'
			'chkRES
			'
			Me.chkRES.AutoSize = True
			Me.chkRES.Location = New System.Drawing.Point(290, 35)
			Me.chkRES.Name = "chkRES"
			Me.chkRES.Size = New System.Drawing.Size(74, 17)
			Me.chkRES.TabIndex = 7
			Me.chkRES.Text = "Resi Deliv"
			'
			'chkREP
			'
			Me.chkREP.AutoSize = True
			Me.chkREP.Location = New System.Drawing.Point(290, 15)
			Me.chkREP.Name = "chkREP"
			Me.chkREP.Size = New System.Drawing.Size(83, 17)
			Me.chkREP.TabIndex = 6
			Me.chkREP.Text = "Resi Pickup"
			'
			'chkIDL
			'
			Me.chkIDL.AutoSize = True
			Me.chkIDL.Location = New System.Drawing.Point(95, 35)
			Me.chkIDL.Name = "chkIDL"
			Me.chkIDL.Size = New System.Drawing.Size(81, 17)
			Me.chkIDL.TabIndex = 3
			Me.chkIDL.Text = "Inside Deliv"
			'
			'chkIPU
			'
			Me.chkIPU.AutoSize = True
			Me.chkIPU.Location = New System.Drawing.Point(95, 15)
			Me.chkIPU.Name = "chkIPU"
			Me.chkIPU.Size = New System.Drawing.Size(90, 17)
			Me.chkIPU.TabIndex = 2
			Me.chkIPU.Text = "Inside Pickup"
			'
			'chkLFT
			'
			Me.chkLFT.AutoSize = True
			Me.chkLFT.Location = New System.Drawing.Point(188, 35)
			Me.chkLFT.Name = "chkLFT"
			Me.chkLFT.Size = New System.Drawing.Size(93, 17)
			Me.chkLFT.TabIndex = 5
			Me.chkLFT.Text = "Lift Gate Deliv"
			'
			'chkLGP
			'
			Me.chkLGP.AutoSize = True
			Me.chkLGP.Location = New System.Drawing.Point(188, 15)
			Me.chkLGP.Name = "chkLGP"
			Me.chkLGP.Size = New System.Drawing.Size(102, 17)
			Me.chkLGP.TabIndex = 4
			Me.chkLGP.Text = "Lift Gate Pickup"
			'
			'chkHAZ
			'
			Me.chkHAZ.AutoSize = True
			Me.chkHAZ.Location = New System.Drawing.Point(702, 35)
			Me.chkHAZ.Name = "chkHAZ"
			Me.chkHAZ.Size = New System.Drawing.Size(68, 17)
			Me.chkHAZ.TabIndex = 15
			Me.chkHAZ.Text = "Haz Matl"
			'
			'chkAPT
			'
			Me.chkAPT.AutoSize = True
			Me.chkAPT.Location = New System.Drawing.Point(11, 15)
			Me.chkAPT.Name = "chkAPT"
			Me.chkAPT.Size = New System.Drawing.Size(84, 17)
			Me.chkAPT.TabIndex = 0
			Me.chkAPT.Text = "Appt Pickup"
			'
			'chkAPD
			'
			Me.chkAPD.AutoSize = True
			Me.chkAPD.Location = New System.Drawing.Point(11, 35)
			Me.chkAPD.Name = "chkAPD"
			Me.chkAPD.Size = New System.Drawing.Size(75, 17)
			Me.chkAPD.TabIndex = 1
			Me.chkAPD.Text = "Appt Deliv"
			'
			'fraSpecialInstructions
			'
			Me.fraSpecialInstructions.Controls.Add(Me.txtSpecialInstructions)
			Me.fraSpecialInstructions.Location = New System.Drawing.Point(8, 372)
			Me.fraSpecialInstructions.Name = "fraSpecialInstructions"
			Me.fraSpecialInstructions.Size = New System.Drawing.Size(688, 80)
			Me.fraSpecialInstructions.TabIndex = 3
			Me.fraSpecialInstructions.TabStop = False
			Me.fraSpecialInstructions.Text = "Other Special Instructions"
			'
			'txtSpecialInstructions
			'
			Me.txtSpecialInstructions.AlwaysReadOnly = False
			Me.txtSpecialInstructions.Location = New System.Drawing.Point(8, 17)
			Me.txtSpecialInstructions.Multiline = True
			Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
			Me.txtSpecialInstructions.Size = New System.Drawing.Size(673, 58)
			Me.txtSpecialInstructions.TabIndex = 0
			'
			'fraPickupDropoff
			'
			Me.fraPickupDropoff.Controls.Add(Me.tfdecCODAmount)
			Me.fraPickupDropoff.Controls.Add(Me.Label38)
			Me.fraPickupDropoff.Controls.Add(Me.optExport)
			Me.fraPickupDropoff.Controls.Add(Me.optImport)
			Me.fraPickupDropoff.Controls.Add(Me.optDomestic)
			Me.fraPickupDropoff.Controls.Add(Me.Label37)
			Me.fraPickupDropoff.Controls.Add(Me.tfdecFreightValue)
			Me.fraPickupDropoff.Controls.Add(Me.Label36)
			Me.fraPickupDropoff.Controls.Add(Me.cboRequestedServiceMode)
			Me.fraPickupDropoff.Controls.Add(Me.Label33)
			Me.fraPickupDropoff.Controls.Add(Me.timDropoffRequestedTimeEnd)
			Me.fraPickupDropoff.Controls.Add(Me.timPickupRequestedTimeEnd)
			Me.fraPickupDropoff.Controls.Add(Me.tfdecTotalLength)
			Me.fraPickupDropoff.Controls.Add(Me.lblTotalLength)
			Me.fraPickupDropoff.Controls.Add(Me.cboEquipmentType)
			Me.fraPickupDropoff.Controls.Add(Me.Label30)
			Me.fraPickupDropoff.Controls.Add(Me.lnkCalculateMileage)
			Me.fraPickupDropoff.Controls.Add(Me.tfdecMileage)
			Me.fraPickupDropoff.Controls.Add(Me.timPickupRequestedTimeBegin)
			Me.fraPickupDropoff.Controls.Add(Me.timDropoffRequestedTimeBegin)
			Me.fraPickupDropoff.Controls.Add(Me.datDropoffRequestedDate)
			Me.fraPickupDropoff.Controls.Add(Me.Label13)
			Me.fraPickupDropoff.Controls.Add(Me.datPickupRequestedDate)
			Me.fraPickupDropoff.Controls.Add(Me.Label10)
			Me.fraPickupDropoff.Controls.Add(Me.Label9)
			Me.fraPickupDropoff.Controls.Add(Me.Label7)
			Me.fraPickupDropoff.Location = New System.Drawing.Point(8, 8)
			Me.fraPickupDropoff.Name = "fraPickupDropoff"
			Me.fraPickupDropoff.Size = New System.Drawing.Size(790, 111)
			Me.fraPickupDropoff.TabIndex = 0
			Me.fraPickupDropoff.TabStop = False
			Me.fraPickupDropoff.Text = "Pickup / Delivery"
			'
			'tfdecCODAmount
			'
			Me.tfdecCODAmount.AlwaysReadOnly = False
			Me.tfdecCODAmount.ClearOnZero = False
			Me.tfdecCODAmount.DecimalCharacter = "."
			Me.tfdecCODAmount.Location = New System.Drawing.Point(591, 84)
			Me.tfdecCODAmount.Name = "tfdecCODAmount"
			Me.tfdecCODAmount.NumberOfDecimals = 2
			Me.tfdecCODAmount.Size = New System.Drawing.Size(67, 20)
			Me.tfdecCODAmount.TabIndex = 25
			Me.tfdecCODAmount.Text = "0.00"
			Me.tfdecCODAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.tfdecCODAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
			'
			'Label38
			'
			Me.Label38.AutoSize = True
			Me.Label38.BackColor = System.Drawing.SystemColors.Control
			Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label38.Location = New System.Drawing.Point(512, 87)
			Me.Label38.Name = "Label38"
			Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label38.Size = New System.Drawing.Size(73, 13)
			Me.Label38.TabIndex = 24
			Me.Label38.Text = "COD Amount:"
			Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'optExport
			'
			Me.optExport.AutoSize = True
			Me.optExport.Location = New System.Drawing.Point(249, 15)
			Me.optExport.Name = "optExport"
			Me.optExport.Size = New System.Drawing.Size(55, 17)
			Me.optExport.TabIndex = 4
			Me.optExport.Text = "Export"
			Me.optExport.UseVisualStyleBackColor = True
			'
			'optImport
			'
			Me.optImport.AutoSize = True
			Me.optImport.Location = New System.Drawing.Point(175, 15)
			Me.optImport.Name = "optImport"
			Me.optImport.Size = New System.Drawing.Size(54, 17)
			Me.optImport.TabIndex = 3
			Me.optImport.Text = "Import"
			Me.optImport.UseVisualStyleBackColor = True
			'
			'optDomestic
			'
			Me.optDomestic.AutoSize = True
			Me.optDomestic.Location = New System.Drawing.Point(90, 15)
			Me.optDomestic.Name = "optDomestic"
			Me.optDomestic.Size = New System.Drawing.Size(69, 17)
			Me.optDomestic.TabIndex = 2
			Me.optDomestic.Text = "Domestic"
			Me.optDomestic.UseVisualStyleBackColor = True
			'
			'Label37
			'
			Me.Label37.AutoSize = True
			Me.Label37.BackColor = System.Drawing.SystemColors.Control
			Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label37.Location = New System.Drawing.Point(7, 15)
			Me.Label37.Name = "Label37"
			Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label37.Size = New System.Drawing.Size(77, 13)
			Me.Label37.TabIndex = 1
			Me.Label37.Text = "Type of Move:"
			'
			'tfdecFreightValue
			'
			Me.tfdecFreightValue.AlwaysReadOnly = False
			Me.tfdecFreightValue.ClearOnZero = False
			Me.tfdecFreightValue.DecimalCharacter = "."
			Me.tfdecFreightValue.Location = New System.Drawing.Point(439, 84)
			Me.tfdecFreightValue.Name = "tfdecFreightValue"
			Me.tfdecFreightValue.NumberOfDecimals = 2
			Me.tfdecFreightValue.Size = New System.Drawing.Size(67, 20)
			Me.tfdecFreightValue.TabIndex = 0
			Me.tfdecFreightValue.Text = "0.00"
			Me.tfdecFreightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.tfdecFreightValue.Value = New Decimal(New Integer() {0, 0, 0, 131072})
			'
			'Label36
			'
			Me.Label36.AutoSize = True
			Me.Label36.BackColor = System.Drawing.SystemColors.Control
			Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label36.Location = New System.Drawing.Point(338, 87)
			Me.Label36.Name = "Label36"
			Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label36.Size = New System.Drawing.Size(74, 13)
			Me.Label36.TabIndex = 23
			Me.Label36.Text = "Freight Value:"
			Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'cboRequestedServiceMode
			'
			Me.cboRequestedServiceMode.BackColor = System.Drawing.SystemColors.Window
			Me.cboRequestedServiceMode.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboRequestedServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboRequestedServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboRequestedServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboRequestedServiceMode.Location = New System.Drawing.Point(439, 38)
			Me.cboRequestedServiceMode.Name = "cboRequestedServiceMode"
			Me.cboRequestedServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboRequestedServiceMode.Size = New System.Drawing.Size(131, 21)
			Me.cboRequestedServiceMode.TabIndex = 11
			'
			'Label33
			'
			Me.Label33.AutoSize = True
			Me.Label33.BackColor = System.Drawing.SystemColors.Control
			Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label33.Location = New System.Drawing.Point(338, 38)
			Me.Label33.Name = "Label33"
			Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label33.Size = New System.Drawing.Size(92, 13)
			Me.Label33.TabIndex = 21
			Me.Label33.Text = "Requested Mode:"
			Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'timDropoffRequestedTimeEnd
			'
			Me.timDropoffRequestedTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.timDropoffRequestedTimeEnd.Location = New System.Drawing.Point(264, 62)
			Me.timDropoffRequestedTimeEnd.Name = "timDropoffRequestedTimeEnd"
			Me.timDropoffRequestedTimeEnd.ReadOnly = False
			Me.timDropoffRequestedTimeEnd.Size = New System.Drawing.Size(68, 21)
			Me.timDropoffRequestedTimeEnd.TabIndex = 15
			Me.timDropoffRequestedTimeEnd.Value = ""
			'
			'timPickupRequestedTimeEnd
			'
			Me.timPickupRequestedTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.timPickupRequestedTimeEnd.Location = New System.Drawing.Point(264, 38)
			Me.timPickupRequestedTimeEnd.Name = "timPickupRequestedTimeEnd"
			Me.timPickupRequestedTimeEnd.ReadOnly = False
			Me.timPickupRequestedTimeEnd.Size = New System.Drawing.Size(68, 20)
			Me.timPickupRequestedTimeEnd.TabIndex = 9
			Me.timPickupRequestedTimeEnd.Value = ""
			'
			'tfdecTotalLength
			'
			Me.tfdecTotalLength.AlwaysReadOnly = False
			Me.tfdecTotalLength.ClearOnZero = False
			Me.tfdecTotalLength.DecimalCharacter = "."
			Me.tfdecTotalLength.Location = New System.Drawing.Point(265, 87)
			Me.tfdecTotalLength.Name = "tfdecTotalLength"
			Me.tfdecTotalLength.NumberOfDecimals = 1
			Me.tfdecTotalLength.Size = New System.Drawing.Size(54, 20)
			Me.tfdecTotalLength.TabIndex = 20
			Me.tfdecTotalLength.Text = "0.0"
			Me.tfdecTotalLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.tfdecTotalLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
			'
			'lblTotalLength
			'
			Me.lblTotalLength.AutoSize = True
			Me.lblTotalLength.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalLength.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalLength.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalLength.Location = New System.Drawing.Point(177, 87)
			Me.lblTotalLength.Name = "lblTotalLength"
			Me.lblTotalLength.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalLength.Size = New System.Drawing.Size(90, 13)
			Me.lblTotalLength.TabIndex = 19
			Me.lblTotalLength.Text = "Total Length (ft):"
			Me.lblTotalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'cboEquipmentType
			'
			Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
			Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboEquipmentType.Location = New System.Drawing.Point(439, 62)
			Me.cboEquipmentType.Name = "cboEquipmentType"
			Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboEquipmentType.Size = New System.Drawing.Size(256, 21)
			Me.cboEquipmentType.TabIndex = 18
			'
			'Label30
			'
			Me.Label30.AutoSize = True
			Me.Label30.BackColor = System.Drawing.SystemColors.Control
			Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label30.Location = New System.Drawing.Point(338, 62)
			Me.Label30.Name = "Label30"
			Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label30.Size = New System.Drawing.Size(88, 13)
			Me.Label30.TabIndex = 22
			Me.Label30.Text = "Equipment Type:"
			Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkCalculateMileage
			'
			Me.lnkCalculateMileage.AutoSize = True
			Me.lnkCalculateMileage.Location = New System.Drawing.Point(7, 87)
			Me.lnkCalculateMileage.Name = "lnkCalculateMileage"
			Me.lnkCalculateMileage.Size = New System.Drawing.Size(76, 13)
			Me.lnkCalculateMileage.TabIndex = 17
			Me.lnkCalculateMileage.TabStop = True
			Me.lnkCalculateMileage.Text = "Distance (Km):"
			Me.lnkCalculateMileage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
			'
			'tfdecMileage
			'
			Me.tfdecMileage.AlwaysReadOnly = False
			Me.tfdecMileage.ClearOnZero = False
			Me.tfdecMileage.DecimalCharacter = "."
			Me.tfdecMileage.Location = New System.Drawing.Point(87, 86)
			Me.tfdecMileage.Name = "tfdecMileage"
			Me.tfdecMileage.NumberOfDecimals = 1
			Me.tfdecMileage.Size = New System.Drawing.Size(71, 20)
			Me.tfdecMileage.TabIndex = 18
			Me.tfdecMileage.Text = "0.0"
			Me.tfdecMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
			Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
			'
			'timPickupRequestedTimeBegin
			'
			Me.timPickupRequestedTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.timPickupRequestedTimeBegin.Location = New System.Drawing.Point(182, 38)
			Me.timPickupRequestedTimeBegin.Name = "timPickupRequestedTimeBegin"
			Me.timPickupRequestedTimeBegin.ReadOnly = False
			Me.timPickupRequestedTimeBegin.Size = New System.Drawing.Size(68, 20)
			Me.timPickupRequestedTimeBegin.TabIndex = 7
			Me.timPickupRequestedTimeBegin.Value = ""
			'
			'timDropoffRequestedTimeBegin
			'
			Me.timDropoffRequestedTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.timDropoffRequestedTimeBegin.Location = New System.Drawing.Point(182, 62)
			Me.timDropoffRequestedTimeBegin.Name = "timDropoffRequestedTimeBegin"
			Me.timDropoffRequestedTimeBegin.ReadOnly = False
			Me.timDropoffRequestedTimeBegin.Size = New System.Drawing.Size(68, 21)
			Me.timDropoffRequestedTimeBegin.TabIndex = 13
			Me.timDropoffRequestedTimeBegin.Value = ""
			'
			'datDropoffRequestedDate
			'
			Me.datDropoffRequestedDate.DateFormat = "MM/dd/yyyy"
			Me.datDropoffRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.datDropoffRequestedDate.IntValue = CType(20030102, Object)
			Me.datDropoffRequestedDate.Location = New System.Drawing.Point(88, 62)
			Me.datDropoffRequestedDate.Name = "datDropoffRequestedDate"
			Me.datDropoffRequestedDate.ReadOnly = False
			Me.datDropoffRequestedDate.Size = New System.Drawing.Size(90, 21)
			Me.datDropoffRequestedDate.TabIndex = 12
			Me.datDropoffRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
			'
			'Label13
			'
			Me.Label13.AutoSize = True
			Me.Label13.BackColor = System.Drawing.SystemColors.Control
			Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label13.Location = New System.Drawing.Point(8, 62)
			Me.Label13.Name = "Label13"
			Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label13.Size = New System.Drawing.Size(76, 13)
			Me.Label13.TabIndex = 11
			Me.Label13.Text = "Delivery Date:"
			Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'datPickupRequestedDate
			'
			Me.datPickupRequestedDate.DateFormat = "MM/dd/yyyy"
			Me.datPickupRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.datPickupRequestedDate.IntValue = CType(20030102, Object)
			Me.datPickupRequestedDate.Location = New System.Drawing.Point(88, 38)
			Me.datPickupRequestedDate.Name = "datPickupRequestedDate"
			Me.datPickupRequestedDate.ReadOnly = False
			Me.datPickupRequestedDate.Size = New System.Drawing.Size(90, 21)
			Me.datPickupRequestedDate.TabIndex = 6
			Me.datPickupRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
			'
			'Label10
			'
			Me.Label10.AutoSize = True
			Me.Label10.BackColor = System.Drawing.SystemColors.Control
			Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label10.Location = New System.Drawing.Point(8, 38)
			Me.Label10.Name = "Label10"
			Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label10.Size = New System.Drawing.Size(67, 13)
			Me.Label10.TabIndex = 5
			Me.Label10.Text = "Pickup Date:"
			Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'Label9
			'
			Me.Label9.AutoSize = True
			Me.Label9.Location = New System.Drawing.Point(248, 67)
			Me.Label9.Name = "Label9"
			Me.Label9.Size = New System.Drawing.Size(16, 13)
			Me.Label9.TabIndex = 14
			Me.Label9.Text = "to"
			'
			'Label7
			'
			Me.Label7.AutoSize = True
			Me.Label7.Location = New System.Drawing.Point(248, 42)
			Me.Label7.Name = "Label7"
			Me.Label7.Size = New System.Drawing.Size(16, 13)
			Me.Label7.TabIndex = 8
			Me.Label7.Text = "to"
			'
			'fraItems
			'
			Me.fraItems.Controls.Add(Me.panTotals)
			Me.fraItems.Controls.Add(Me.dgvItems)
			Me.fraItems.Location = New System.Drawing.Point(8, 201)
			Me.fraItems.Name = "fraItems"
			Me.fraItems.Size = New System.Drawing.Size(688, 166)
			Me.fraItems.TabIndex = 2
			Me.fraItems.TabStop = False
			Me.fraItems.Text = "Item Information"
			'
			'panTotals
			'
			Me.panTotals.Controls.Add(Me.lblTotalCubeData)
			Me.panTotals.Controls.Add(Me.lblTotalCube)
			Me.panTotals.Controls.Add(Me.lblTotalDimWeightData)
			Me.panTotals.Controls.Add(Me.lblTotalDimWeight)
			Me.panTotals.Controls.Add(Me.lblTotalPalletsData)
			Me.panTotals.Controls.Add(Me.lblTotalPallets)
			Me.panTotals.Controls.Add(Me.lblTotalPiecesData)
			Me.panTotals.Controls.Add(Me.lblTotalActualWeightData)
			Me.panTotals.Controls.Add(Me.lblTotalActualWeight)
			Me.panTotals.Controls.Add(Me.lblTotalPieces)
			Me.panTotals.Location = New System.Drawing.Point(8, 132)
			Me.panTotals.Name = "panTotals"
			Me.panTotals.Size = New System.Drawing.Size(544, 24)
			Me.panTotals.TabIndex = 1
			'
			'lblTotalCubeData
			'
			Me.lblTotalCubeData.AutoSize = True
			Me.lblTotalCubeData.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalCubeData.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalCubeData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalCubeData.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalCubeData.Location = New System.Drawing.Point(465, 4)
			Me.lblTotalCubeData.Name = "lblTotalCubeData"
			Me.lblTotalCubeData.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalCubeData.Size = New System.Drawing.Size(23, 13)
			Me.lblTotalCubeData.TabIndex = 9
			Me.lblTotalCubeData.Text = "0.0"
			Me.lblTotalCubeData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lblTotalCube
			'
			Me.lblTotalCube.AutoSize = True
			Me.lblTotalCube.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalCube.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalCube.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalCube.Location = New System.Drawing.Point(417, 4)
			Me.lblTotalCube.Name = "lblTotalCube"
			Me.lblTotalCube.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalCube.Size = New System.Drawing.Size(36, 13)
			Me.lblTotalCube.TabIndex = 8
			Me.lblTotalCube.Text = "Cube:"
			Me.lblTotalCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblTotalDimWeightData
			'
			Me.lblTotalDimWeightData.AutoSize = True
			Me.lblTotalDimWeightData.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalDimWeightData.Location = New System.Drawing.Point(385, 4)
			Me.lblTotalDimWeightData.Name = "lblTotalDimWeightData"
			Me.lblTotalDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalDimWeightData.Size = New System.Drawing.Size(23, 13)
			Me.lblTotalDimWeightData.TabIndex = 7
			Me.lblTotalDimWeightData.Text = "0.0"
			Me.lblTotalDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lblTotalDimWeight
			'
			Me.lblTotalDimWeight.AutoSize = True
			Me.lblTotalDimWeight.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalDimWeight.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalDimWeight.Location = New System.Drawing.Point(313, 4)
			Me.lblTotalDimWeight.Name = "lblTotalDimWeight"
			Me.lblTotalDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalDimWeight.Size = New System.Drawing.Size(65, 13)
			Me.lblTotalDimWeight.TabIndex = 6
			Me.lblTotalDimWeight.Text = "Dim Weight:"
			Me.lblTotalDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblTotalPalletsData
			'
			Me.lblTotalPalletsData.AutoSize = True
			Me.lblTotalPalletsData.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalPalletsData.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalPalletsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalPalletsData.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalPalletsData.Location = New System.Drawing.Point(81, 4)
			Me.lblTotalPalletsData.Name = "lblTotalPalletsData"
			Me.lblTotalPalletsData.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalPalletsData.Size = New System.Drawing.Size(23, 13)
			Me.lblTotalPalletsData.TabIndex = 1
			Me.lblTotalPalletsData.Text = "0.0"
			Me.lblTotalPalletsData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lblTotalPallets
			'
			Me.lblTotalPallets.AutoSize = True
			Me.lblTotalPallets.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalPallets.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalPallets.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalPallets.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.lblTotalPallets.Location = New System.Drawing.Point(0, 4)
			Me.lblTotalPallets.Name = "lblTotalPallets"
			Me.lblTotalPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalPallets.Size = New System.Drawing.Size(79, 13)
			Me.lblTotalPallets.TabIndex = 0
			Me.lblTotalPallets.Text = "Handling Units:"
			Me.lblTotalPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblTotalPiecesData
			'
			Me.lblTotalPiecesData.AutoSize = True
			Me.lblTotalPiecesData.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalPiecesData.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalPiecesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalPiecesData.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalPiecesData.Location = New System.Drawing.Point(169, 4)
			Me.lblTotalPiecesData.Name = "lblTotalPiecesData"
			Me.lblTotalPiecesData.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalPiecesData.Size = New System.Drawing.Size(23, 13)
			Me.lblTotalPiecesData.TabIndex = 3
			Me.lblTotalPiecesData.Text = "0.0"
			Me.lblTotalPiecesData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lblTotalActualWeightData
			'
			Me.lblTotalActualWeightData.AutoSize = True
			Me.lblTotalActualWeightData.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalActualWeightData.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalActualWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalActualWeightData.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalActualWeightData.Location = New System.Drawing.Point(289, 4)
			Me.lblTotalActualWeightData.Name = "lblTotalActualWeightData"
			Me.lblTotalActualWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalActualWeightData.Size = New System.Drawing.Size(23, 13)
			Me.lblTotalActualWeightData.TabIndex = 5
			Me.lblTotalActualWeightData.Text = "0.0"
			Me.lblTotalActualWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lblTotalActualWeight
			'
			Me.lblTotalActualWeight.AutoSize = True
			Me.lblTotalActualWeight.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalActualWeight.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalActualWeight.Location = New System.Drawing.Point(201, 4)
			Me.lblTotalActualWeight.Name = "lblTotalActualWeight"
			Me.lblTotalActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalActualWeight.Size = New System.Drawing.Size(78, 13)
			Me.lblTotalActualWeight.TabIndex = 4
			Me.lblTotalActualWeight.Text = "Actual Weight:"
			Me.lblTotalActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblTotalPieces
			'
			Me.lblTotalPieces.AutoSize = True
			Me.lblTotalPieces.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalPieces.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalPieces.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalPieces.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
			Me.lblTotalPieces.Location = New System.Drawing.Point(121, 4)
			Me.lblTotalPieces.Name = "lblTotalPieces"
			Me.lblTotalPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalPieces.Size = New System.Drawing.Size(41, 13)
			Me.lblTotalPieces.TabIndex = 2
			Me.lblTotalPieces.Text = "Pieces:"
			Me.lblTotalPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'dgvItems
			'
			Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
			Me.dgvItems.EnableHeadersVisualStyles = False
			Me.dgvItems.Location = New System.Drawing.Point(9, 13)
			Me.dgvItems.Name = "dgvItems"
			Me.dgvItems.RowHeadersWidth = 35
			Me.dgvItems.Size = New System.Drawing.Size(672, 113)
			Me.dgvItems.TabIndex = 0
			'
			'pagRating
			'
			Me.pagRating.Controls.Add(Me.fraQuoteInfoCarrierQuote)
			Me.pagRating.Controls.Add(Me.fraQuoteInfoCustomerQuote)
			Me.pagRating.Controls.Add(Me.fraQuoteInfoRateNotes)
			Me.pagRating.Location = New System.Drawing.Point(4, 22)
			Me.pagRating.Name = "pagRating"
			Me.pagRating.Size = New System.Drawing.Size(806, 457)
			Me.pagRating.TabIndex = 2
			Me.pagRating.Text = "Rate & Follow-Up"
			'
			'fraQuoteInfoCarrierQuote
			'
			Me.fraQuoteInfoCarrierQuote.Controls.Add(Me.panCostAgent)
			Me.fraQuoteInfoCarrierQuote.Location = New System.Drawing.Point(8, 172)
			Me.fraQuoteInfoCarrierQuote.Name = "fraQuoteInfoCarrierQuote"
			Me.fraQuoteInfoCarrierQuote.Size = New System.Drawing.Size(688, 61)
			Me.fraQuoteInfoCarrierQuote.TabIndex = 1
			Me.fraQuoteInfoCarrierQuote.TabStop = False
			Me.fraQuoteInfoCarrierQuote.Text = "Carrier Quote"
			'
			'panCostAgent
			'
			Me.panCostAgent.Controls.Add(Me.txtCostAgentContactName)
			Me.panCostAgent.Controls.Add(Me.lblCostAgentContactServiceDescription)
			Me.panCostAgent.Controls.Add(Me.lblCostAgentAmount)
			Me.panCostAgent.Controls.Add(Me.txtCostAgentContactServiceDescription)
			Me.panCostAgent.Controls.Add(Me.Label14)
			Me.panCostAgent.Controls.Add(Me.txtTotalCostAmount)
			Me.panCostAgent.Location = New System.Drawing.Point(8, 18)
			Me.panCostAgent.Name = "panCostAgent"
			Me.panCostAgent.Size = New System.Drawing.Size(672, 32)
			Me.panCostAgent.TabIndex = 0
			'
			'txtCostAgentContactName
			'
			Me.txtCostAgentContactName.AlwaysReadOnly = True
			Me.txtCostAgentContactName.Location = New System.Drawing.Point(102, 8)
			Me.txtCostAgentContactName.Name = "txtCostAgentContactName"
			Me.txtCostAgentContactName.ReadOnly = True
			Me.txtCostAgentContactName.Size = New System.Drawing.Size(164, 20)
			Me.txtCostAgentContactName.TabIndex = 1
			Me.txtCostAgentContactName.TabStop = False
			'
			'lblCostAgentContactServiceDescription
			'
			Me.lblCostAgentContactServiceDescription.AutoSize = True
			Me.lblCostAgentContactServiceDescription.BackColor = System.Drawing.SystemColors.Control
			Me.lblCostAgentContactServiceDescription.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblCostAgentContactServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblCostAgentContactServiceDescription.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblCostAgentContactServiceDescription.Location = New System.Drawing.Point(274, 8)
			Me.lblCostAgentContactServiceDescription.Name = "lblCostAgentContactServiceDescription"
			Me.lblCostAgentContactServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblCostAgentContactServiceDescription.Size = New System.Drawing.Size(46, 13)
			Me.lblCostAgentContactServiceDescription.TabIndex = 2
			Me.lblCostAgentContactServiceDescription.Text = "Service:"
			Me.lblCostAgentContactServiceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblCostAgentAmount
			'
			Me.lblCostAgentAmount.AutoSize = True
			Me.lblCostAgentAmount.BackColor = System.Drawing.SystemColors.Control
			Me.lblCostAgentAmount.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblCostAgentAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblCostAgentAmount.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblCostAgentAmount.Location = New System.Drawing.Point(476, 8)
			Me.lblCostAgentAmount.Name = "lblCostAgentAmount"
			Me.lblCostAgentAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblCostAgentAmount.Size = New System.Drawing.Size(48, 13)
			Me.lblCostAgentAmount.TabIndex = 7
			Me.lblCostAgentAmount.Text = "Amount:"
			Me.lblCostAgentAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtCostAgentContactServiceDescription
			'
			Me.txtCostAgentContactServiceDescription.AlwaysReadOnly = True
			Me.txtCostAgentContactServiceDescription.Location = New System.Drawing.Point(322, 8)
			Me.txtCostAgentContactServiceDescription.Name = "txtCostAgentContactServiceDescription"
			Me.txtCostAgentContactServiceDescription.ReadOnly = True
			Me.txtCostAgentContactServiceDescription.Size = New System.Drawing.Size(144, 20)
			Me.txtCostAgentContactServiceDescription.TabIndex = 3
			Me.txtCostAgentContactServiceDescription.TabStop = False
			'
			'Label14
			'
			Me.Label14.AutoSize = True
			Me.Label14.BackColor = System.Drawing.SystemColors.Control
			Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label14.Location = New System.Drawing.Point(8, 8)
			Me.Label14.Name = "Label14"
			Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label14.Size = New System.Drawing.Size(92, 13)
			Me.Label14.TabIndex = 0
			Me.Label14.Text = "Accepted Carrier:"
			Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtTotalCostAmount
			'
			Me.txtTotalCostAmount.AlwaysReadOnly = True
			Me.txtTotalCostAmount.Location = New System.Drawing.Point(524, 8)
			Me.txtTotalCostAmount.Name = "txtTotalCostAmount"
			Me.txtTotalCostAmount.ReadOnly = True
			Me.txtTotalCostAmount.Size = New System.Drawing.Size(72, 20)
			Me.txtTotalCostAmount.TabIndex = 5
			Me.txtTotalCostAmount.TabStop = False
			'
			'fraQuoteInfoCustomerQuote
			'
			Me.fraQuoteInfoCustomerQuote.Controls.Add(Me.panChargeAgent)
			Me.fraQuoteInfoCustomerQuote.Controls.Add(Me.grdCharges)
			Me.fraQuoteInfoCustomerQuote.Location = New System.Drawing.Point(8, 3)
			Me.fraQuoteInfoCustomerQuote.Name = "fraQuoteInfoCustomerQuote"
			Me.fraQuoteInfoCustomerQuote.Size = New System.Drawing.Size(688, 157)
			Me.fraQuoteInfoCustomerQuote.TabIndex = 0
			Me.fraQuoteInfoCustomerQuote.TabStop = False
			Me.fraQuoteInfoCustomerQuote.Text = "Customer Quote"
			'
			'panChargeAgent
			'
			Me.panChargeAgent.Controls.Add(Me.lnkAutoRate)
			Me.panChargeAgent.Controls.Add(Me.lnkGetBillAsCarrierContactCode)
			Me.panChargeAgent.Controls.Add(Me.cboChargeAgentContactServiceDescription)
			Me.panChargeAgent.Controls.Add(Me.lblChargeAgentContactServiceDescription)
			Me.panChargeAgent.Controls.Add(Me.txtChargeAgentContactName)
			Me.panChargeAgent.Controls.Add(Me.lblTotalChargeAmount)
			Me.panChargeAgent.Controls.Add(Me.txtTotalChargeAmount)
			Me.panChargeAgent.Location = New System.Drawing.Point(8, 120)
			Me.panChargeAgent.Name = "panChargeAgent"
			Me.panChargeAgent.Size = New System.Drawing.Size(672, 32)
			Me.panChargeAgent.TabIndex = 1
			'
			'lnkAutoRate
			'
			Me.lnkAutoRate.AutoSize = True
			Me.lnkAutoRate.Location = New System.Drawing.Point(607, 8)
			Me.lnkAutoRate.Name = "lnkAutoRate"
			Me.lnkAutoRate.Size = New System.Drawing.Size(55, 13)
			Me.lnkAutoRate.TabIndex = 6
			Me.lnkAutoRate.TabStop = True
			Me.lnkAutoRate.Text = "Auto-Rate"
			'
			'lnkGetBillAsCarrierContactCode
			'
			Me.lnkGetBillAsCarrierContactCode.AutoSize = True
			Me.lnkGetBillAsCarrierContactCode.Location = New System.Drawing.Point(8, 8)
			Me.lnkGetBillAsCarrierContactCode.Name = "lnkGetBillAsCarrierContactCode"
			Me.lnkGetBillAsCarrierContactCode.Size = New System.Drawing.Size(71, 13)
			Me.lnkGetBillAsCarrierContactCode.TabIndex = 0
			Me.lnkGetBillAsCarrierContactCode.TabStop = True
			Me.lnkGetBillAsCarrierContactCode.Text = "Bill As Carrier:"
			'
			'cboChargeAgentContactServiceDescription
			'
			Me.cboChargeAgentContactServiceDescription.BackColor = System.Drawing.SystemColors.Window
			Me.cboChargeAgentContactServiceDescription.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboChargeAgentContactServiceDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboChargeAgentContactServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboChargeAgentContactServiceDescription.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboChargeAgentContactServiceDescription.Location = New System.Drawing.Point(322, 8)
			Me.cboChargeAgentContactServiceDescription.Name = "cboChargeAgentContactServiceDescription"
			Me.cboChargeAgentContactServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboChargeAgentContactServiceDescription.Size = New System.Drawing.Size(144, 21)
			Me.cboChargeAgentContactServiceDescription.TabIndex = 3
			'
			'lblChargeAgentContactServiceDescription
			'
			Me.lblChargeAgentContactServiceDescription.AutoSize = True
			Me.lblChargeAgentContactServiceDescription.BackColor = System.Drawing.SystemColors.Control
			Me.lblChargeAgentContactServiceDescription.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblChargeAgentContactServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblChargeAgentContactServiceDescription.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblChargeAgentContactServiceDescription.Location = New System.Drawing.Point(274, 8)
			Me.lblChargeAgentContactServiceDescription.Name = "lblChargeAgentContactServiceDescription"
			Me.lblChargeAgentContactServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblChargeAgentContactServiceDescription.Size = New System.Drawing.Size(46, 13)
			Me.lblChargeAgentContactServiceDescription.TabIndex = 2
			Me.lblChargeAgentContactServiceDescription.Text = "Service:"
			Me.lblChargeAgentContactServiceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtChargeAgentContactName
			'
			Me.txtChargeAgentContactName.AlwaysReadOnly = True
			Me.txtChargeAgentContactName.Location = New System.Drawing.Point(102, 8)
			Me.txtChargeAgentContactName.Name = "txtChargeAgentContactName"
			Me.txtChargeAgentContactName.ReadOnly = True
			Me.txtChargeAgentContactName.Size = New System.Drawing.Size(165, 20)
			Me.txtChargeAgentContactName.TabIndex = 1
			Me.txtChargeAgentContactName.TabStop = False
			'
			'lblTotalChargeAmount
			'
			Me.lblTotalChargeAmount.AutoSize = True
			Me.lblTotalChargeAmount.BackColor = System.Drawing.SystemColors.Control
			Me.lblTotalChargeAmount.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblTotalChargeAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblTotalChargeAmount.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblTotalChargeAmount.Location = New System.Drawing.Point(476, 8)
			Me.lblTotalChargeAmount.Name = "lblTotalChargeAmount"
			Me.lblTotalChargeAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblTotalChargeAmount.Size = New System.Drawing.Size(48, 13)
			Me.lblTotalChargeAmount.TabIndex = 4
			Me.lblTotalChargeAmount.Text = "Amount:"
			Me.lblTotalChargeAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtTotalChargeAmount
			'
			Me.txtTotalChargeAmount.AlwaysReadOnly = True
			Me.txtTotalChargeAmount.Location = New System.Drawing.Point(524, 8)
			Me.txtTotalChargeAmount.Name = "txtTotalChargeAmount"
			Me.txtTotalChargeAmount.ReadOnly = True
			Me.txtTotalChargeAmount.Size = New System.Drawing.Size(72, 20)
			Me.txtTotalChargeAmount.TabIndex = 5
			Me.txtTotalChargeAmount.TabStop = False
			'
			'grdCharges
			'
			Me.grdCharges.CaptionVisible = False
			Me.grdCharges.DataMember = ""
			Me.grdCharges.HeaderForeColor = System.Drawing.SystemColors.ControlText
			Me.grdCharges.Location = New System.Drawing.Point(8, 16)
			Me.grdCharges.Name = "grdCharges"
			Me.grdCharges.Size = New System.Drawing.Size(672, 104)
			Me.grdCharges.TabIndex = 0
			'
			'fraQuoteInfoRateNotes
			'
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.tftimFollowUpTime)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.cboCustomerOrderStatus)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.lblOrderStatus)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.txtCustomerOrderStatusDescription)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.datRateExpirationDate)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.lblRateExpirationDate)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.lnkCreateFollowUpEmail)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.txtFollowUpNotes)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.Label35)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.lblFollowUpNotes)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.datFollowUpDate)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.Label29)
			Me.fraQuoteInfoRateNotes.Controls.Add(Me.txtRateComments)
			Me.fraQuoteInfoRateNotes.Location = New System.Drawing.Point(8, 256)
			Me.fraQuoteInfoRateNotes.Name = "fraQuoteInfoRateNotes"
			Me.fraQuoteInfoRateNotes.Size = New System.Drawing.Size(688, 146)
			Me.fraQuoteInfoRateNotes.TabIndex = 2
			Me.fraQuoteInfoRateNotes.TabStop = False
			'
			'tftimFollowUpTime
			'
			Me.tftimFollowUpTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.tftimFollowUpTime.Location = New System.Drawing.Point(393, 37)
			Me.tftimFollowUpTime.Name = "tftimFollowUpTime"
			Me.tftimFollowUpTime.ReadOnly = False
			Me.tftimFollowUpTime.Size = New System.Drawing.Size(73, 19)
			Me.tftimFollowUpTime.TabIndex = 9
			Me.tftimFollowUpTime.Value = ""
			'
			'cboCustomerOrderStatus
			'
			Me.cboCustomerOrderStatus.BackColor = System.Drawing.SystemColors.Window
			Me.cboCustomerOrderStatus.Cursor = System.Windows.Forms.Cursors.Default
			Me.cboCustomerOrderStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
			Me.cboCustomerOrderStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.cboCustomerOrderStatus.ForeColor = System.Drawing.SystemColors.WindowText
			Me.cboCustomerOrderStatus.Location = New System.Drawing.Point(89, 11)
			Me.cboCustomerOrderStatus.Name = "cboCustomerOrderStatus"
			Me.cboCustomerOrderStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.cboCustomerOrderStatus.Size = New System.Drawing.Size(82, 21)
			Me.cboCustomerOrderStatus.TabIndex = 2
			'
			'lblOrderStatus
			'
			Me.lblOrderStatus.AutoSize = True
			Me.lblOrderStatus.BackColor = System.Drawing.SystemColors.Control
			Me.lblOrderStatus.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblOrderStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblOrderStatus.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblOrderStatus.Location = New System.Drawing.Point(8, 13)
			Me.lblOrderStatus.Name = "lblOrderStatus"
			Me.lblOrderStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblOrderStatus.Size = New System.Drawing.Size(75, 13)
			Me.lblOrderStatus.TabIndex = 0
			Me.lblOrderStatus.Text = "Quote Status:"
			Me.lblOrderStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtCustomerOrderStatusDescription
			'
			Me.txtCustomerOrderStatusDescription.AlwaysReadOnly = True
			Me.txtCustomerOrderStatusDescription.Location = New System.Drawing.Point(87, 13)
			Me.txtCustomerOrderStatusDescription.Name = "txtCustomerOrderStatusDescription"
			Me.txtCustomerOrderStatusDescription.ReadOnly = True
			Me.txtCustomerOrderStatusDescription.Size = New System.Drawing.Size(82, 20)
			Me.txtCustomerOrderStatusDescription.TabIndex = 1
			Me.txtCustomerOrderStatusDescription.TabStop = False
			'
			'datRateExpirationDate
			'
			Me.datRateExpirationDate.DateFormat = "MM/dd/yyyy"
			Me.datRateExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.datRateExpirationDate.IntValue = CType(20030102, Object)
			Me.datRateExpirationDate.Location = New System.Drawing.Point(588, 37)
			Me.datRateExpirationDate.Name = "datRateExpirationDate"
			Me.datRateExpirationDate.ReadOnly = False
			Me.datRateExpirationDate.Size = New System.Drawing.Size(90, 21)
			Me.datRateExpirationDate.TabIndex = 11
			Me.datRateExpirationDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
			'
			'lblRateExpirationDate
			'
			Me.lblRateExpirationDate.AutoSize = True
			Me.lblRateExpirationDate.BackColor = System.Drawing.SystemColors.Control
			Me.lblRateExpirationDate.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblRateExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblRateExpirationDate.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblRateExpirationDate.Location = New System.Drawing.Point(514, 37)
			Me.lblRateExpirationDate.Name = "lblRateExpirationDate"
			Me.lblRateExpirationDate.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblRateExpirationDate.Size = New System.Drawing.Size(72, 13)
			Me.lblRateExpirationDate.TabIndex = 10
			Me.lblRateExpirationDate.Text = "Rate Expires:"
			Me.lblRateExpirationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkCreateFollowUpEmail
			'
			Me.lnkCreateFollowUpEmail.AutoSize = True
			Me.lnkCreateFollowUpEmail.Location = New System.Drawing.Point(96, 40)
			Me.lnkCreateFollowUpEmail.Name = "lnkCreateFollowUpEmail"
			Me.lnkCreateFollowUpEmail.Size = New System.Drawing.Size(99, 13)
			Me.lnkCreateFollowUpEmail.TabIndex = 4
			Me.lnkCreateFollowUpEmail.TabStop = True
			Me.lnkCreateFollowUpEmail.Text = "Create E-mail Script"
			'
			'txtFollowUpNotes
			'
			Me.txtFollowUpNotes.AlwaysReadOnly = False
			Me.txtFollowUpNotes.Location = New System.Drawing.Point(298, 14)
			Me.txtFollowUpNotes.MaxLength = 100
			Me.txtFollowUpNotes.Name = "txtFollowUpNotes"
			Me.txtFollowUpNotes.Size = New System.Drawing.Size(381, 20)
			Me.txtFollowUpNotes.TabIndex = 6
			'
			'Label35
			'
			Me.Label35.AutoSize = True
			Me.Label35.BackColor = System.Drawing.SystemColors.Control
			Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label35.Location = New System.Drawing.Point(8, 41)
			Me.Label35.Name = "Label35"
			Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label35.Size = New System.Drawing.Size(87, 13)
			Me.Label35.TabIndex = 3
			Me.Label35.Text = "Rate Comments:"
			Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lblFollowUpNotes
			'
			Me.lblFollowUpNotes.AutoSize = True
			Me.lblFollowUpNotes.BackColor = System.Drawing.SystemColors.Control
			Me.lblFollowUpNotes.Cursor = System.Windows.Forms.Cursors.Default
			Me.lblFollowUpNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.lblFollowUpNotes.ForeColor = System.Drawing.SystemColors.ControlText
			Me.lblFollowUpNotes.Location = New System.Drawing.Point(203, 14)
			Me.lblFollowUpNotes.Name = "lblFollowUpNotes"
			Me.lblFollowUpNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.lblFollowUpNotes.Size = New System.Drawing.Size(89, 13)
			Me.lblFollowUpNotes.TabIndex = 5
			Me.lblFollowUpNotes.Text = "Follow-Up Notes:"
			Me.lblFollowUpNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'datFollowUpDate
			'
			Me.datFollowUpDate.DateFormat = "MM/dd/yyyy"
			Me.datFollowUpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.datFollowUpDate.IntValue = CType(20030102, Object)
			Me.datFollowUpDate.Location = New System.Drawing.Point(298, 37)
			Me.datFollowUpDate.Name = "datFollowUpDate"
			Me.datFollowUpDate.ReadOnly = False
			Me.datFollowUpDate.Size = New System.Drawing.Size(90, 21)
			Me.datFollowUpDate.TabIndex = 8
			Me.datFollowUpDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
			'
			'Label29
			'
			Me.Label29.AutoSize = True
			Me.Label29.BackColor = System.Drawing.SystemColors.Control
			Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
			Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
			Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
			Me.Label29.Location = New System.Drawing.Point(203, 41)
			Me.Label29.Name = "Label29"
			Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
			Me.Label29.Size = New System.Drawing.Size(84, 13)
			Me.Label29.TabIndex = 7
			Me.Label29.Text = "Follow-Up Date:"
			Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'txtRateComments
			'
			Me.txtRateComments.AlwaysReadOnly = False
			Me.txtRateComments.Location = New System.Drawing.Point(8, 61)
			Me.txtRateComments.Multiline = True
			Me.txtRateComments.Name = "txtRateComments"
			Me.txtRateComments.Size = New System.Drawing.Size(671, 80)
			Me.txtRateComments.TabIndex = 12
			'
			'lnkEvents
			'
			Me.lnkEvents.AutoSize = True
			Me.lnkEvents.Location = New System.Drawing.Point(39, 495)
			Me.lnkEvents.Name = "lnkEvents"
			Me.lnkEvents.Size = New System.Drawing.Size(73, 13)
			Me.lnkEvents.TabIndex = 2
			Me.lnkEvents.TabStop = True
			Me.lnkEvents.Text = "Notes/Events"
			Me.lnkEvents.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lnkBids
			'
			Me.lnkBids.AutoSize = True
			Me.lnkBids.Location = New System.Drawing.Point(8, 495)
			Me.lnkBids.Name = "lnkBids"
			Me.lnkBids.Size = New System.Drawing.Size(27, 13)
			Me.lnkBids.TabIndex = 1
			Me.lnkBids.TabStop = True
			Me.lnkBids.Text = "Bids"
			Me.lnkBids.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkCreateNewLoad
			'
			Me.lnkCreateNewLoad.AutoSize = True
			Me.lnkCreateNewLoad.Location = New System.Drawing.Point(510, 495)
			Me.lnkCreateNewLoad.Name = "lnkCreateNewLoad"
			Me.lnkCreateNewLoad.Size = New System.Drawing.Size(90, 13)
			Me.lnkCreateNewLoad.TabIndex = 8
			Me.lnkCreateNewLoad.TabStop = True
			Me.lnkCreateNewLoad.Text = "Create New Load"
			Me.lnkCreateNewLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lnkAddToExistingLoad
			'
			Me.lnkAddToExistingLoad.AutoSize = True
			Me.lnkAddToExistingLoad.Location = New System.Drawing.Point(606, 495)
			Me.lnkAddToExistingLoad.Name = "lnkAddToExistingLoad"
			Me.lnkAddToExistingLoad.Size = New System.Drawing.Size(108, 13)
			Me.lnkAddToExistingLoad.TabIndex = 9
			Me.lnkAddToExistingLoad.TabStop = True
			Me.lnkAddToExistingLoad.Text = "Add To Existing Load"
			Me.lnkAddToExistingLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
			'
			'lnkCancelOrder
			'
			Me.lnkCancelOrder.AutoSize = True
			Me.lnkCancelOrder.Location = New System.Drawing.Point(116, 495)
			Me.lnkCancelOrder.Name = "lnkCancelOrder"
			Me.lnkCancelOrder.Size = New System.Drawing.Size(72, 13)
			Me.lnkCancelOrder.TabIndex = 3
			Me.lnkCancelOrder.TabStop = True
			Me.lnkCancelOrder.Text = "Cancel Quote"
			Me.lnkCancelOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkAccessLoad
			'
			Me.lnkAccessLoad.AutoSize = True
			Me.lnkAccessLoad.Location = New System.Drawing.Point(259, 495)
			Me.lnkAccessLoad.Name = "lnkAccessLoad"
			Me.lnkAccessLoad.Size = New System.Drawing.Size(70, 13)
			Me.lnkAccessLoad.TabIndex = 5
			Me.lnkAccessLoad.TabStop = True
			Me.lnkAccessLoad.Text = "Open Load #"
			Me.lnkAccessLoad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkRoute
			'
			Me.lnkRoute.AutoSize = True
			Me.lnkRoute.Location = New System.Drawing.Point(433, 495)
			Me.lnkRoute.Name = "lnkRoute"
			Me.lnkRoute.Size = New System.Drawing.Size(71, 13)
			Me.lnkRoute.TabIndex = 7
			Me.lnkRoute.TabStop = True
			Me.lnkRoute.Text = "Assign Carrier"
			Me.lnkRoute.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkMatchContacts
			'
			Me.lnkMatchContacts.AutoSize = True
			Me.lnkMatchContacts.Location = New System.Drawing.Point(329, 495)
			Me.lnkMatchContacts.Name = "lnkMatchContacts"
			Me.lnkMatchContacts.Size = New System.Drawing.Size(82, 13)
			Me.lnkMatchContacts.TabIndex = 6
			Me.lnkMatchContacts.TabStop = True
			Me.lnkMatchContacts.Text = "Match Contacts"
			Me.lnkMatchContacts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkCopyQuote
			'
			Me.lnkCopyQuote.AutoSize = True
			Me.lnkCopyQuote.Location = New System.Drawing.Point(192, 495)
			Me.lnkCopyQuote.Name = "lnkCopyQuote"
			Me.lnkCopyQuote.Size = New System.Drawing.Size(63, 13)
			Me.lnkCopyQuote.TabIndex = 4
			Me.lnkCopyQuote.TabStop = True
			Me.lnkCopyQuote.Text = "Copy Quote"
			Me.lnkCopyQuote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'lnkImages
			'
			Me.lnkImages.AutoSize = True
			Me.lnkImages.Location = New System.Drawing.Point(376, 495)
			Me.lnkImages.Name = "lnkImages"
			Me.lnkImages.Size = New System.Drawing.Size(41, 13)
			Me.lnkImages.TabIndex = 10
			Me.lnkImages.TabStop = True
			Me.lnkImages.Text = "Images"
			Me.lnkImages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
			'
			'chkMNC
			'
			Me.chkMNC.AutoSize = True
			Me.chkMNC.Location = New System.Drawing.Point(188, 56)
			Me.chkMNC.Name = "chkMNC"
			Me.chkMNC.Size = New System.Drawing.Size(106, 17)
			Me.chkMNC.TabIndex = 17
			Me.chkMNC.Text = "Notify Consignee"
			'
			'frmQuote
			'
			Me.ClientSize = New System.Drawing.Size(822, 522)
			Me.Controls.Add(Me.lnkImages)
			Me.Controls.Add(Me.lnkCopyQuote)
			Me.Controls.Add(Me.lnkMatchContacts)
			Me.Controls.Add(Me.lnkRoute)
			Me.Controls.Add(Me.lnkAccessLoad)
			Me.Controls.Add(Me.lnkCancelOrder)
			Me.Controls.Add(Me.lnkAddToExistingLoad)
			Me.Controls.Add(Me.lnkCreateNewLoad)
			Me.Controls.Add(Me.lnkBids)
			Me.Controls.Add(Me.lnkEvents)
			Me.Controls.Add(Me.tabMain)
			Me.MinimumSize = New System.Drawing.Size(838, 556)
			Me.Name = "frmQuote"
			Me.Text = "Quote"
			Me.tabMain.ResumeLayout(False)
			Me.pagOrder.ResumeLayout(False)
			Me.fraBillTo.ResumeLayout(False)
			Me.fraBillTo.PerformLayout()
			Me.fraGeneral.ResumeLayout(False)
			Me.fraGeneral.PerformLayout()
			Me.fraConsignee.ResumeLayout(False)
			Me.fraConsignee.PerformLayout()
			Me.fraShipper.ResumeLayout(False)
			Me.fraShipper.PerformLayout()
			Me.pagDetails.ResumeLayout(False)
			Me.fraAccessorials.ResumeLayout(False)
			Me.fraAccessorials.PerformLayout()
			Me.fraSpecialInstructions.ResumeLayout(False)
			Me.fraSpecialInstructions.PerformLayout()
			Me.fraPickupDropoff.ResumeLayout(False)
			Me.fraPickupDropoff.PerformLayout()
			Me.fraItems.ResumeLayout(False)
			Me.panTotals.ResumeLayout(False)
			Me.panTotals.PerformLayout()
			CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
			Me.pagRating.ResumeLayout(False)
			Me.fraQuoteInfoCarrierQuote.ResumeLayout(False)
			Me.panCostAgent.ResumeLayout(False)
			Me.panCostAgent.PerformLayout()
			Me.fraQuoteInfoCustomerQuote.ResumeLayout(False)
			Me.panChargeAgent.ResumeLayout(False)
			Me.panChargeAgent.PerformLayout()
			CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).EndInit()
			Me.fraQuoteInfoRateNotes.ResumeLayout(False)
			Me.fraQuoteInfoRateNotes.PerformLayout()
			Me.ResumeLayout(False)
			Me.PerformLayout()

		End Sub
    End Class
