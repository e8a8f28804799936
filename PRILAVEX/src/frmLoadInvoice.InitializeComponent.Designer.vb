Partial Class frmLoadInvoice
    Inherits PRILAVEX.frmTFBase

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraBillTo = New System.Windows.Forms.GroupBox
        Me.lnkGetNextPRONumber = New System.Windows.Forms.LinkLabel
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.cboAgentCode = New System.Windows.Forms.ComboBox
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.cboContactService = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPRONumber = New PRILAVEX.ctlTFTextBox
        Me.datPRODate = New PRILAVEX.ctlTFDate
        Me.lblPRODateLabel = New System.Windows.Forms.Label
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagBOL = New System.Windows.Forms.TabPage
        Me.optExport = New System.Windows.Forms.RadioButton
        Me.optImport = New System.Windows.Forms.RadioButton
        Me.optDomestic = New System.Windows.Forms.RadioButton
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lnkBillableMileage = New System.Windows.Forms.LinkLabel
        Me.tfdecBillableMileage = New PRILAVEX.ctlTFDecimal
        Me.cboServiceMode = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboDirectOrIndirect = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblOrdersOrStops = New System.Windows.Forms.Label
        Me.txtReferenceBOLNumber = New PRILAVEX.ctlTFTextBox
        Me.lblReferenceBOLNumber = New System.Windows.Forms.Label
        Me.txtMasterBOLNumber = New PRILAVEX.ctlTFTextBox
        Me.lblMasterBOLNumber = New System.Windows.Forms.Label
        Me.panOrdersButtons = New System.Windows.Forms.Panel
        Me.lnkOrdersEdit = New System.Windows.Forms.LinkLabel
        Me.lnkOrdersDelete = New System.Windows.Forms.LinkLabel
        Me.lnkOrdersAdd = New System.Windows.Forms.LinkLabel
        Me.tflvwOrders = New PRILAVEX.ctlTFListview
        Me.panOrdersTotals = New System.Windows.Forms.Panel
        Me.lblTotalLengthData = New System.Windows.Forms.Label
        Me.lblTotalLength = New System.Windows.Forms.Label
        Me.lblTotalMileageData = New System.Windows.Forms.Label
        Me.lblTotalMileage = New System.Windows.Forms.Label
        Me.lblTotalStopsData = New System.Windows.Forms.Label
        Me.lblTotalStops = New System.Windows.Forms.Label
        Me.lblTotalDimWeightData = New System.Windows.Forms.Label
        Me.lblTotalDimWeight = New System.Windows.Forms.Label
        Me.lblTotalActualWeightData = New System.Windows.Forms.Label
        Me.lblTotalActualWeight = New System.Windows.Forms.Label
        Me.lblTotalPalletsData = New System.Windows.Forms.Label
        Me.lblTotalPallets = New System.Windows.Forms.Label
        Me.lblTotalPiecesData = New System.Windows.Forms.Label
        Me.lblTotalPieces = New System.Windows.Forms.Label
        Me.lblTotalCubeData = New System.Windows.Forms.Label
        Me.lblTotalCube = New System.Windows.Forms.Label
        Me.pagInvoice = New System.Windows.Forms.TabPage
        Me.cboPaymentTerms = New System.Windows.Forms.ComboBox
        Me.cboMethodOfPayment = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lnkEditBillToAddress = New System.Windows.Forms.LinkLabel
        Me.txtBillToAddress = New PRILAVEX.ctlTFTextBox
        Me.txtDefaultGLCode = New PRILAVEX.ctlTFTextBox
        Me.lnkGetDefaultGLCode = New System.Windows.Forms.LinkLabel
        Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboBillToCode = New System.Windows.Forms.ComboBox
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.grdCharges = New System.Windows.Forms.DataGrid
        Me.panChargesTotals = New System.Windows.Forms.Panel
        Me.lblTotalChargesData = New System.Windows.Forms.Label
        Me.lblTotalCharges = New System.Windows.Forms.Label
        Me.pagTransactions = New System.Windows.Forms.TabPage
        Me.tfdecAllocatedCostAmount = New PRILAVEX.ctlTFDecimal
        Me.lblAllocatedCostAmount = New System.Windows.Forms.Label
        Me.fraPaymentStatus = New System.Windows.Forms.GroupBox
        Me.cboPaymentStatusReason = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPaymentStatusReasonDescription = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboPaymentStatus = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.fraUnappliedTransactions = New System.Windows.Forms.GroupBox
        Me.tflvwUnappliedTransactions = New PRILAVEX.ctlTFListview
        Me.fraAppliedTransactions = New System.Windows.Forms.GroupBox
        Me.tflvwAppliedTransactions = New PRILAVEX.ctlTFListview
        Me.pagCarrierInfo = New System.Windows.Forms.TabPage
        Me.chkAgentIsCarrier = New System.Windows.Forms.CheckBox
        Me.fraActualCarrier = New System.Windows.Forms.GroupBox
        Me.txtSealNumber = New PRILAVEX.ctlTFTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtContainerNumber = New PRILAVEX.ctlTFTextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tfdecServiceGuideTransitDays = New PRILAVEX.ctlTFDecimal
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtRateReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCarrierTrackingNumber = New PRILAVEX.ctlTFTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtCarrierServiceDescription = New PRILAVEX.ctlTFTextBox
        Me.txtCarrierSCAC = New PRILAVEX.ctlTFTextBox
        Me.txtCarrierName = New PRILAVEX.ctlTFTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.pagImportExportDomestic = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tfcouFreightForwarderCountry = New PRILAVEX.ctlTFCountry
        Me.Label29 = New System.Windows.Forms.Label
        Me.tfphoFreightForwarderFax = New PRILAVEX.ctlTFPhoneNumber
        Me.tfphoFreightForwarderPhone = New PRILAVEX.ctlTFPhoneNumber
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtFreightForwarderZip = New PRILAVEX.ctlTFTextBox
        Me.txtFreightForwarderState = New PRILAVEX.ctlTFTextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtFreightForwarderCity = New PRILAVEX.ctlTFTextBox
        Me.txtFreightForwarderStreet = New PRILAVEX.ctlTFTextBox
        Me.txtFreightForwarderName = New PRILAVEX.ctlTFTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.fraImportExportReferenceNumbers = New System.Windows.Forms.GroupBox
        Me.txtExportBookingNumber = New PRILAVEX.ctlTFTextBox
        Me.txtInbondTransitNumber = New PRILAVEX.ctlTFTextBox
        Me.txtOriginContainerNumber = New PRILAVEX.ctlTFTextBox
        Me.lblInbondTransitNumber = New System.Windows.Forms.Label
        Me.lblExportBookingNumber = New System.Windows.Forms.Label
        Me.lblOriginContainer = New System.Windows.Forms.Label
        Me.pagCOD = New System.Windows.Forms.TabPage
        Me.fraCODPaymentType = New System.Windows.Forms.GroupBox
        Me.optCODPaymentTypeCertifiedCheck = New System.Windows.Forms.RadioButton
        Me.optCODPaymentTypeCompanyCheck = New System.Windows.Forms.RadioButton
        Me.fraCODPaidBy = New System.Windows.Forms.GroupBox
        Me.optCODPaidByConsignee = New System.Windows.Forms.RadioButton
        Me.optCODPaidByShipper = New System.Windows.Forms.RadioButton
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtCODRemitToZip = New PRILAVEX.ctlTFTextBox
        Me.txtCODRemitToState = New PRILAVEX.ctlTFTextBox
        Me.txtCODRemitToCity = New PRILAVEX.ctlTFTextBox
        Me.txtCODRemitToStreet = New PRILAVEX.ctlTFTextBox
        Me.txtCODRemitToName = New PRILAVEX.ctlTFTextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.lnkCODRemitToZip = New System.Windows.Forms.LinkLabel
        Me.tfcouCODRemitToCountry = New PRILAVEX.ctlTFCountry
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.tfdecCODAmount = New PRILAVEX.ctlTFDecimal
        Me.Label10 = New System.Windows.Forms.Label
        Me.panBottomLinks = New System.Windows.Forms.Panel
        Me.lnkAutoRate = New System.Windows.Forms.LinkLabel
        Me.lnkMarkupCarrierRate = New System.Windows.Forms.LinkLabel
        Me.lnkCreateTransaction = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraQuoteInfo = New System.Windows.Forms.GroupBox
        Me.datRateExpirationDateTime = New PRILAVEX.ctlTFDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtRateConfReceivedDateTime = New PRILAVEX.ctlTFTextBox
        Me.chkIsRateConfReceived = New System.Windows.Forms.CheckBox
        Me.lnkFreightForwarderZip = New System.Windows.Forms.LinkLabel
        Me.fraBillTo.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pagBOL.SuspendLayout()
        Me.panOrdersButtons.SuspendLayout()
        Me.panOrdersTotals.SuspendLayout()
        Me.pagInvoice.SuspendLayout()
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panChargesTotals.SuspendLayout()
        Me.pagTransactions.SuspendLayout()
        Me.fraPaymentStatus.SuspendLayout()
        Me.fraUnappliedTransactions.SuspendLayout()
        Me.fraAppliedTransactions.SuspendLayout()
        Me.pagCarrierInfo.SuspendLayout()
        Me.fraActualCarrier.SuspendLayout()
        Me.pagImportExportDomestic.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fraImportExportReferenceNumbers.SuspendLayout()
        Me.pagCOD.SuspendLayout()
        Me.fraCODPaymentType.SuspendLayout()
        Me.fraCODPaidBy.SuspendLayout()
        Me.panBottomLinks.SuspendLayout()
        Me.fraQuoteInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraBillTo
        '
        Me.fraBillTo.BackColor = System.Drawing.SystemColors.Control
        Me.fraBillTo.Controls.Add(Me.lnkGetNextPRONumber)
        Me.fraBillTo.Controls.Add(Me.lnkGetAgentCode)
        Me.fraBillTo.Controls.Add(Me.cboAgentCode)
        Me.fraBillTo.Controls.Add(Me.txtAgentName)
        Me.fraBillTo.Controls.Add(Me.cboContactService)
        Me.fraBillTo.Controls.Add(Me.Label1)
        Me.fraBillTo.Controls.Add(Me.txtPRONumber)
        Me.fraBillTo.Controls.Add(Me.datPRODate)
        Me.fraBillTo.Controls.Add(Me.lblPRODateLabel)
        Me.fraBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBillTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBillTo.Location = New System.Drawing.Point(8, 0)
        Me.fraBillTo.Name = "fraBillTo"
        Me.fraBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBillTo.Size = New System.Drawing.Size(544, 58)
        Me.fraBillTo.TabIndex = 0
        Me.fraBillTo.TabStop = False
        '
        'lnkGetNextPRONumber
        '
        Me.lnkGetNextPRONumber.AutoSize = True
        Me.lnkGetNextPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetNextPRONumber.Location = New System.Drawing.Point(372, 13)
        Me.lnkGetNextPRONumber.Name = "lnkGetNextPRONumber"
        Me.lnkGetNextPRONumber.Size = New System.Drawing.Size(43, 13)
        Me.lnkGetNextPRONumber.TabIndex = 5
        Me.lnkGetNextPRONumber.TabStop = True
        Me.lnkGetNextPRONumber.Text = "PRO #:"
        Me.lnkGetNextPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 10)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentCode.TabIndex = 0
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAgentCode
        '
        Me.cboAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboAgentCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAgentCode.IntegralHeight = False
        Me.cboAgentCode.ItemHeight = 13
        Me.cboAgentCode.Location = New System.Drawing.Point(60, 10)
        Me.cboAgentCode.Name = "cboAgentCode"
        Me.cboAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAgentCode.Size = New System.Drawing.Size(88, 21)
        Me.cboAgentCode.TabIndex = 1
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(150, 10)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(183, 21)
        Me.txtAgentName.TabIndex = 2
        Me.txtAgentName.TabStop = False
        '
        'cboContactService
        '
        Me.cboContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactService.Location = New System.Drawing.Point(60, 32)
        Me.cboContactService.Name = "cboContactService"
        Me.cboContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactService.Size = New System.Drawing.Size(274, 21)
        Me.cboContactService.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Service:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(432, 10)
        Me.txtPRONumber.MaxLength = 0
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPRONumber.TabIndex = 6
        '
        'datPRODate
        '
        Me.datPRODate.DateFormat = "MM/dd/yyyy"
        Me.datPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODate.IntValue = 20021220
        Me.datPRODate.Location = New System.Drawing.Point(432, 32)
        Me.datPRODate.Name = "datPRODate"
        Me.datPRODate.ReadOnly = False
        Me.datPRODate.Size = New System.Drawing.Size(90, 21)
        Me.datPRODate.TabIndex = 8
        Me.datPRODate.TabStop = False
        Me.datPRODate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblPRODateLabel
        '
        Me.lblPRODateLabel.AutoSize = True
        Me.lblPRODateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODateLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODateLabel.Location = New System.Drawing.Point(372, 32)
        Me.lblPRODateLabel.Name = "lblPRODateLabel"
        Me.lblPRODateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODateLabel.Size = New System.Drawing.Size(58, 13)
        Me.lblPRODateLabel.TabIndex = 7
        Me.lblPRODateLabel.Text = "PRO Date:"
        Me.lblPRODateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagBOL)
        Me.tabMain.Controls.Add(Me.pagInvoice)
        Me.tabMain.Controls.Add(Me.pagTransactions)
        Me.tabMain.Controls.Add(Me.pagCarrierInfo)
        Me.tabMain.Controls.Add(Me.pagImportExportDomestic)
        Me.tabMain.Controls.Add(Me.pagCOD)
        Me.tabMain.Location = New System.Drawing.Point(8, 103)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(544, 317)
        Me.tabMain.TabIndex = 1
        '
        'pagBOL
        '
        Me.pagBOL.Controls.Add(Me.optExport)
        Me.pagBOL.Controls.Add(Me.optImport)
        Me.pagBOL.Controls.Add(Me.optDomestic)
        Me.pagBOL.Controls.Add(Me.Label17)
        Me.pagBOL.Controls.Add(Me.txtComments)
        Me.pagBOL.Controls.Add(Me.Label8)
        Me.pagBOL.Controls.Add(Me.lnkBillableMileage)
        Me.pagBOL.Controls.Add(Me.tfdecBillableMileage)
        Me.pagBOL.Controls.Add(Me.cboServiceMode)
        Me.pagBOL.Controls.Add(Me.Label5)
        Me.pagBOL.Controls.Add(Me.cboDirectOrIndirect)
        Me.pagBOL.Controls.Add(Me.Label9)
        Me.pagBOL.Controls.Add(Me.lblOrdersOrStops)
        Me.pagBOL.Controls.Add(Me.txtReferenceBOLNumber)
        Me.pagBOL.Controls.Add(Me.lblReferenceBOLNumber)
        Me.pagBOL.Controls.Add(Me.txtMasterBOLNumber)
        Me.pagBOL.Controls.Add(Me.lblMasterBOLNumber)
        Me.pagBOL.Controls.Add(Me.panOrdersButtons)
        Me.pagBOL.Controls.Add(Me.tflvwOrders)
        Me.pagBOL.Controls.Add(Me.panOrdersTotals)
        Me.pagBOL.Location = New System.Drawing.Point(4, 22)
        Me.pagBOL.Name = "pagBOL"
        Me.pagBOL.Size = New System.Drawing.Size(536, 291)
        Me.pagBOL.TabIndex = 1
        Me.pagBOL.Text = "BOL Information"
        '
        'optExport
        '
        Me.optExport.AutoSize = True
        Me.optExport.Location = New System.Drawing.Point(255, 6)
        Me.optExport.Name = "optExport"
        Me.optExport.Size = New System.Drawing.Size(57, 17)
        Me.optExport.TabIndex = 3
        Me.optExport.Text = "Export"
        Me.optExport.UseVisualStyleBackColor = True
        '
        'optImport
        '
        Me.optImport.AutoSize = True
        Me.optImport.Location = New System.Drawing.Point(181, 6)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(57, 17)
        Me.optImport.TabIndex = 2
        Me.optImport.Text = "Import"
        Me.optImport.UseVisualStyleBackColor = True
        '
        'optDomestic
        '
        Me.optDomestic.AutoSize = True
        Me.optDomestic.Location = New System.Drawing.Point(96, 6)
        Me.optDomestic.Name = "optDomestic"
        Me.optDomestic.Size = New System.Drawing.Size(68, 17)
        Me.optDomestic.TabIndex = 1
        Me.optDomestic.Text = "Domestic"
        Me.optDomestic.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(77, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Type of Move:"
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(96, 72)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.Size = New System.Drawing.Size(424, 51)
        Me.txtComments.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Notes:"
        '
        'lnkBillableMileage
        '
        Me.lnkBillableMileage.AutoSize = True
        Me.lnkBillableMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBillableMileage.Location = New System.Drawing.Point(368, 28)
        Me.lnkBillableMileage.Name = "lnkBillableMileage"
        Me.lnkBillableMileage.Size = New System.Drawing.Size(87, 13)
        Me.lnkBillableMileage.TabIndex = 12
        Me.lnkBillableMileage.TabStop = True
        Me.lnkBillableMileage.Text = "Billable Distance:"
        Me.lnkBillableMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecBillableMileage
        '
        Me.tfdecBillableMileage.AlwaysReadOnly = False
        Me.tfdecBillableMileage.ClearOnZero = False
        Me.tfdecBillableMileage.DecimalCharacter = "."
        Me.tfdecBillableMileage.Location = New System.Drawing.Point(456, 28)
        Me.tfdecBillableMileage.Name = "tfdecBillableMileage"
        Me.tfdecBillableMileage.NumberOfDecimals = 1
        Me.tfdecBillableMileage.Size = New System.Drawing.Size(64, 21)
        Me.tfdecBillableMileage.TabIndex = 13
        Me.tfdecBillableMileage.TabStop = False
        Me.tfdecBillableMileage.Text = "0.0"
        Me.tfdecBillableMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBillableMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'cboServiceMode
        '
        Me.cboServiceMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.DropDownWidth = 200
        Me.cboServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceMode.Location = New System.Drawing.Point(256, 50)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceMode.Size = New System.Drawing.Size(104, 21)
        Me.cboServiceMode.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(200, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Mode:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDirectOrIndirect
        '
        Me.cboDirectOrIndirect.BackColor = System.Drawing.SystemColors.Window
        Me.cboDirectOrIndirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDirectOrIndirect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDirectOrIndirect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDirectOrIndirect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDirectOrIndirect.Location = New System.Drawing.Point(256, 28)
        Me.cboDirectOrIndirect.Name = "cboDirectOrIndirect"
        Me.cboDirectOrIndirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDirectOrIndirect.Size = New System.Drawing.Size(104, 21)
        Me.cboDirectOrIndirect.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(200, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Dir/Indir:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrdersOrStops
        '
        Me.lblOrdersOrStops.AutoSize = True
        Me.lblOrdersOrStops.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrdersOrStops.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrdersOrStops.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrdersOrStops.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrdersOrStops.Location = New System.Drawing.Point(8, 123)
        Me.lblOrdersOrStops.Name = "lblOrdersOrStops"
        Me.lblOrdersOrStops.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrdersOrStops.Size = New System.Drawing.Size(45, 13)
        Me.lblOrdersOrStops.TabIndex = 18
        Me.lblOrdersOrStops.Text = "Orders"
        '
        'txtReferenceBOLNumber
        '
        Me.txtReferenceBOLNumber.AcceptsReturn = True
        Me.txtReferenceBOLNumber.AlwaysReadOnly = False
        Me.txtReferenceBOLNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceBOLNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceBOLNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceBOLNumber.Location = New System.Drawing.Point(96, 50)
        Me.txtReferenceBOLNumber.MaxLength = 0
        Me.txtReferenceBOLNumber.Name = "txtReferenceBOLNumber"
        Me.txtReferenceBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceBOLNumber.Size = New System.Drawing.Size(98, 21)
        Me.txtReferenceBOLNumber.TabIndex = 7
        '
        'lblReferenceBOLNumber
        '
        Me.lblReferenceBOLNumber.AutoSize = True
        Me.lblReferenceBOLNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblReferenceBOLNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReferenceBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReferenceBOLNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReferenceBOLNumber.Location = New System.Drawing.Point(8, 50)
        Me.lblReferenceBOLNumber.Name = "lblReferenceBOLNumber"
        Me.lblReferenceBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReferenceBOLNumber.Size = New System.Drawing.Size(74, 13)
        Me.lblReferenceBOLNumber.TabIndex = 6
        Me.lblReferenceBOLNumber.Text = "House BOL #:"
        '
        'txtMasterBOLNumber
        '
        Me.txtMasterBOLNumber.AcceptsReturn = True
        Me.txtMasterBOLNumber.AlwaysReadOnly = False
        Me.txtMasterBOLNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtMasterBOLNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMasterBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMasterBOLNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMasterBOLNumber.Location = New System.Drawing.Point(96, 28)
        Me.txtMasterBOLNumber.MaxLength = 0
        Me.txtMasterBOLNumber.Name = "txtMasterBOLNumber"
        Me.txtMasterBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMasterBOLNumber.Size = New System.Drawing.Size(98, 21)
        Me.txtMasterBOLNumber.TabIndex = 5
        '
        'lblMasterBOLNumber
        '
        Me.lblMasterBOLNumber.AutoSize = True
        Me.lblMasterBOLNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblMasterBOLNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMasterBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterBOLNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMasterBOLNumber.Location = New System.Drawing.Point(8, 28)
        Me.lblMasterBOLNumber.Name = "lblMasterBOLNumber"
        Me.lblMasterBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMasterBOLNumber.Size = New System.Drawing.Size(77, 13)
        Me.lblMasterBOLNumber.TabIndex = 4
        Me.lblMasterBOLNumber.Text = "Master BOL #:"
        '
        'panOrdersButtons
        '
        Me.panOrdersButtons.Controls.Add(Me.lnkOrdersEdit)
        Me.panOrdersButtons.Controls.Add(Me.lnkOrdersDelete)
        Me.panOrdersButtons.Controls.Add(Me.lnkOrdersAdd)
        Me.panOrdersButtons.Location = New System.Drawing.Point(482, 143)
        Me.panOrdersButtons.Name = "panOrdersButtons"
        Me.panOrdersButtons.Size = New System.Drawing.Size(48, 72)
        Me.panOrdersButtons.TabIndex = 20
        '
        'lnkOrdersEdit
        '
        Me.lnkOrdersEdit.Location = New System.Drawing.Point(0, 24)
        Me.lnkOrdersEdit.Name = "lnkOrdersEdit"
        Me.lnkOrdersEdit.Size = New System.Drawing.Size(48, 15)
        Me.lnkOrdersEdit.TabIndex = 1
        Me.lnkOrdersEdit.TabStop = True
        Me.lnkOrdersEdit.Text = "Edit"
        Me.lnkOrdersEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOrdersDelete
        '
        Me.lnkOrdersDelete.Location = New System.Drawing.Point(0, 48)
        Me.lnkOrdersDelete.Name = "lnkOrdersDelete"
        Me.lnkOrdersDelete.Size = New System.Drawing.Size(48, 15)
        Me.lnkOrdersDelete.TabIndex = 2
        Me.lnkOrdersDelete.TabStop = True
        Me.lnkOrdersDelete.Text = "Remove"
        Me.lnkOrdersDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOrdersAdd
        '
        Me.lnkOrdersAdd.Location = New System.Drawing.Point(0, 0)
        Me.lnkOrdersAdd.Name = "lnkOrdersAdd"
        Me.lnkOrdersAdd.Size = New System.Drawing.Size(48, 15)
        Me.lnkOrdersAdd.TabIndex = 0
        Me.lnkOrdersAdd.TabStop = True
        Me.lnkOrdersAdd.Text = "Add"
        Me.lnkOrdersAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = True
        Me.tflvwOrders.CheckedColumnName = Nothing
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = True
        Me.tflvwOrders.HideSelection = False
        Me.tflvwOrders.Location = New System.Drawing.Point(8, 143)
        Me.tflvwOrders.MultiSelect = False
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(472, 94)
        Me.tflvwOrders.TabIndex = 19
        Me.tflvwOrders.TFDefaultColumnWidths = ""
        Me.tflvwOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'panOrdersTotals
        '
        Me.panOrdersTotals.Controls.Add(Me.lblTotalLengthData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalLength)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalMileageData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalMileage)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalStopsData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalStops)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalDimWeightData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalDimWeight)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalActualWeightData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalActualWeight)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalPalletsData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalPallets)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalPiecesData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalPieces)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalCubeData)
        Me.panOrdersTotals.Controls.Add(Me.lblTotalCube)
        Me.panOrdersTotals.Location = New System.Drawing.Point(8, 243)
        Me.panOrdersTotals.Name = "panOrdersTotals"
        Me.panOrdersTotals.Size = New System.Drawing.Size(472, 41)
        Me.panOrdersTotals.TabIndex = 21
        '
        'lblTotalLengthData
        '
        Me.lblTotalLengthData.AutoSize = True
        Me.lblTotalLengthData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalLengthData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLengthData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLengthData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLengthData.Location = New System.Drawing.Point(380, 20)
        Me.lblTotalLengthData.Name = "lblTotalLengthData"
        Me.lblTotalLengthData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLengthData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalLengthData.TabIndex = 15
        Me.lblTotalLengthData.Text = "0.0"
        Me.lblTotalLengthData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalLength
        '
        Me.lblTotalLength.AutoSize = True
        Me.lblTotalLength.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLength.Location = New System.Drawing.Point(312, 20)
        Me.lblTotalLength.Name = "lblTotalLength"
        Me.lblTotalLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLength.Size = New System.Drawing.Size(63, 13)
        Me.lblTotalLength.TabIndex = 14
        Me.lblTotalLength.Text = "Length (ft):"
        Me.lblTotalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalMileageData
        '
        Me.lblTotalMileageData.AutoSize = True
        Me.lblTotalMileageData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalMileageData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMileageData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMileageData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalMileageData.Location = New System.Drawing.Point(64, 20)
        Me.lblTotalMileageData.Name = "lblTotalMileageData"
        Me.lblTotalMileageData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMileageData.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalMileageData.TabIndex = 3
        Me.lblTotalMileageData.Text = "0"
        Me.lblTotalMileageData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalMileage
        '
        Me.lblTotalMileage.AutoSize = True
        Me.lblTotalMileage.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalMileage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalMileage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalMileage.Location = New System.Drawing.Point(8, 20)
        Me.lblTotalMileage.Name = "lblTotalMileage"
        Me.lblTotalMileage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalMileage.Size = New System.Drawing.Size(47, 13)
        Me.lblTotalMileage.TabIndex = 2
        Me.lblTotalMileage.Text = "Mileage:"
        Me.lblTotalMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalStopsData
        '
        Me.lblTotalStopsData.AutoSize = True
        Me.lblTotalStopsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalStopsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalStopsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalStopsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalStopsData.Location = New System.Drawing.Point(64, 3)
        Me.lblTotalStopsData.Name = "lblTotalStopsData"
        Me.lblTotalStopsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalStopsData.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalStopsData.TabIndex = 1
        Me.lblTotalStopsData.Text = "0"
        Me.lblTotalStopsData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalStops
        '
        Me.lblTotalStops.AutoSize = True
        Me.lblTotalStops.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalStops.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalStops.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalStops.Location = New System.Drawing.Point(8, 3)
        Me.lblTotalStops.Name = "lblTotalStops"
        Me.lblTotalStops.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalStops.Size = New System.Drawing.Size(38, 13)
        Me.lblTotalStops.TabIndex = 0
        Me.lblTotalStops.Text = "Stops:"
        Me.lblTotalStops.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalDimWeightData
        '
        Me.lblTotalDimWeightData.AutoSize = True
        Me.lblTotalDimWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeightData.Location = New System.Drawing.Point(200, 20)
        Me.lblTotalDimWeightData.Name = "lblTotalDimWeightData"
        Me.lblTotalDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalDimWeightData.TabIndex = 7
        Me.lblTotalDimWeightData.Text = "0.0"
        Me.lblTotalDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalDimWeight
        '
        Me.lblTotalDimWeight.AutoSize = True
        Me.lblTotalDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeight.Location = New System.Drawing.Point(136, 20)
        Me.lblTotalDimWeight.Name = "lblTotalDimWeight"
        Me.lblTotalDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeight.Size = New System.Drawing.Size(45, 13)
        Me.lblTotalDimWeight.TabIndex = 6
        Me.lblTotalDimWeight.Text = "Dim Wt:"
        Me.lblTotalDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalActualWeightData
        '
        Me.lblTotalActualWeightData.AutoSize = True
        Me.lblTotalActualWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeightData.Location = New System.Drawing.Point(200, 3)
        Me.lblTotalActualWeightData.Name = "lblTotalActualWeightData"
        Me.lblTotalActualWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalActualWeightData.TabIndex = 5
        Me.lblTotalActualWeightData.Text = "0.0"
        Me.lblTotalActualWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalActualWeight
        '
        Me.lblTotalActualWeight.AutoSize = True
        Me.lblTotalActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeight.Location = New System.Drawing.Point(136, 3)
        Me.lblTotalActualWeight.Name = "lblTotalActualWeight"
        Me.lblTotalActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeight.Size = New System.Drawing.Size(58, 13)
        Me.lblTotalActualWeight.TabIndex = 4
        Me.lblTotalActualWeight.Text = "Actual Wt:"
        Me.lblTotalActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPalletsData
        '
        Me.lblTotalPalletsData.AutoSize = True
        Me.lblTotalPalletsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPalletsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPalletsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPalletsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPalletsData.Location = New System.Drawing.Point(283, 3)
        Me.lblTotalPalletsData.Name = "lblTotalPalletsData"
        Me.lblTotalPalletsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPalletsData.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalPalletsData.TabIndex = 9
        Me.lblTotalPalletsData.Text = "0"
        Me.lblTotalPalletsData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPallets
        '
        Me.lblTotalPallets.AutoSize = True
        Me.lblTotalPallets.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPallets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPallets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPallets.Location = New System.Drawing.Point(227, 3)
        Me.lblTotalPallets.Name = "lblTotalPallets"
        Me.lblTotalPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPallets.Size = New System.Drawing.Size(42, 13)
        Me.lblTotalPallets.TabIndex = 8
        Me.lblTotalPallets.Text = "Pallets:"
        Me.lblTotalPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPiecesData
        '
        Me.lblTotalPiecesData.AutoSize = True
        Me.lblTotalPiecesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPiecesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPiecesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPiecesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPiecesData.Location = New System.Drawing.Point(283, 20)
        Me.lblTotalPiecesData.Name = "lblTotalPiecesData"
        Me.lblTotalPiecesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPiecesData.Size = New System.Drawing.Size(13, 13)
        Me.lblTotalPiecesData.TabIndex = 11
        Me.lblTotalPiecesData.Text = "0"
        Me.lblTotalPiecesData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPieces
        '
        Me.lblTotalPieces.AutoSize = True
        Me.lblTotalPieces.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPieces.Location = New System.Drawing.Point(227, 20)
        Me.lblTotalPieces.Name = "lblTotalPieces"
        Me.lblTotalPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPieces.Size = New System.Drawing.Size(41, 13)
        Me.lblTotalPieces.TabIndex = 10
        Me.lblTotalPieces.Text = "Pieces:"
        Me.lblTotalPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCubeData
        '
        Me.lblTotalCubeData.AutoSize = True
        Me.lblTotalCubeData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCubeData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCubeData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCubeData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCubeData.Location = New System.Drawing.Point(380, 3)
        Me.lblTotalCubeData.Name = "lblTotalCubeData"
        Me.lblTotalCubeData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCubeData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalCubeData.TabIndex = 13
        Me.lblTotalCubeData.Text = "0.0"
        Me.lblTotalCubeData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCube
        '
        Me.lblTotalCube.AutoSize = True
        Me.lblTotalCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCube.Location = New System.Drawing.Point(312, 3)
        Me.lblTotalCube.Name = "lblTotalCube"
        Me.lblTotalCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCube.Size = New System.Drawing.Size(36, 13)
        Me.lblTotalCube.TabIndex = 12
        Me.lblTotalCube.Text = "Cube:"
        Me.lblTotalCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagInvoice
        '
        Me.pagInvoice.Controls.Add(Me.cboPaymentTerms)
        Me.pagInvoice.Controls.Add(Me.cboMethodOfPayment)
        Me.pagInvoice.Controls.Add(Me.Label27)
        Me.pagInvoice.Controls.Add(Me.lnkEditBillToAddress)
        Me.pagInvoice.Controls.Add(Me.txtBillToAddress)
        Me.pagInvoice.Controls.Add(Me.txtDefaultGLCode)
        Me.pagInvoice.Controls.Add(Me.lnkGetDefaultGLCode)
        Me.pagInvoice.Controls.Add(Me.txtReferenceNumber)
        Me.pagInvoice.Controls.Add(Me.Label4)
        Me.pagInvoice.Controls.Add(Me.Label2)
        Me.pagInvoice.Controls.Add(Me.cboBillToCode)
        Me.pagInvoice.Controls.Add(Me.txtBillToContactName)
        Me.pagInvoice.Controls.Add(Me.lnkGetBillToCode)
        Me.pagInvoice.Controls.Add(Me.grdCharges)
        Me.pagInvoice.Controls.Add(Me.panChargesTotals)
        Me.pagInvoice.Location = New System.Drawing.Point(4, 22)
        Me.pagInvoice.Name = "pagInvoice"
        Me.pagInvoice.Size = New System.Drawing.Size(536, 291)
        Me.pagInvoice.TabIndex = 0
        Me.pagInvoice.Text = "Invoice Information"
        '
        'cboPaymentTerms
        '
        Me.cboPaymentTerms.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentTerms.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentTerms.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentTerms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentTerms.ItemHeight = 13
        Me.cboPaymentTerms.Location = New System.Drawing.Point(424, 30)
        Me.cboPaymentTerms.Name = "cboPaymentTerms"
        Me.cboPaymentTerms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentTerms.Size = New System.Drawing.Size(96, 21)
        Me.cboPaymentTerms.TabIndex = 8
        '
        'cboMethodOfPayment
        '
        Me.cboMethodOfPayment.BackColor = System.Drawing.SystemColors.Window
        Me.cboMethodOfPayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMethodOfPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodOfPayment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMethodOfPayment.ItemHeight = 13
        Me.cboMethodOfPayment.Location = New System.Drawing.Point(424, 8)
        Me.cboMethodOfPayment.Name = "cboMethodOfPayment"
        Me.cboMethodOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMethodOfPayment.Size = New System.Drawing.Size(96, 21)
        Me.cboMethodOfPayment.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(339, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(53, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Payment:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEditBillToAddress
        '
        Me.lnkEditBillToAddress.AutoSize = True
        Me.lnkEditBillToAddress.Location = New System.Drawing.Point(8, 30)
        Me.lnkEditBillToAddress.Name = "lnkEditBillToAddress"
        Me.lnkEditBillToAddress.Size = New System.Drawing.Size(50, 13)
        Me.lnkEditBillToAddress.TabIndex = 3
        Me.lnkEditBillToAddress.TabStop = True
        Me.lnkEditBillToAddress.Text = "Address:"
        '
        'txtBillToAddress
        '
        Me.txtBillToAddress.AlwaysReadOnly = True
        Me.txtBillToAddress.Location = New System.Drawing.Point(60, 30)
        Me.txtBillToAddress.Multiline = True
        Me.txtBillToAddress.Name = "txtBillToAddress"
        Me.txtBillToAddress.ReadOnly = True
        Me.txtBillToAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBillToAddress.Size = New System.Drawing.Size(273, 64)
        Me.txtBillToAddress.TabIndex = 4
        '
        'txtDefaultGLCode
        '
        Me.txtDefaultGLCode.AcceptsReturn = True
        Me.txtDefaultGLCode.AlwaysReadOnly = False
        Me.txtDefaultGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultGLCode.Location = New System.Drawing.Point(424, 75)
        Me.txtDefaultGLCode.MaxLength = 0
        Me.txtDefaultGLCode.Name = "txtDefaultGLCode"
        Me.txtDefaultGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultGLCode.Size = New System.Drawing.Size(99, 21)
        Me.txtDefaultGLCode.TabIndex = 13
        '
        'lnkGetDefaultGLCode
        '
        Me.lnkGetDefaultGLCode.AutoSize = True
        Me.lnkGetDefaultGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetDefaultGLCode.Location = New System.Drawing.Point(339, 77)
        Me.lnkGetDefaultGLCode.Name = "lnkGetDefaultGLCode"
        Me.lnkGetDefaultGLCode.Size = New System.Drawing.Size(85, 13)
        Me.lnkGetDefaultGLCode.TabIndex = 12
        Me.lnkGetDefaultGLCode.TabStop = True
        Me.lnkGetDefaultGLCode.Text = "Default GL Code"
        Me.lnkGetDefaultGLCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.AcceptsReturn = True
        Me.txtReferenceNumber.AlwaysReadOnly = False
        Me.txtReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceNumber.Location = New System.Drawing.Point(424, 53)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.Size = New System.Drawing.Size(99, 21)
        Me.txtReferenceNumber.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(339, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Addl Ref #:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(339, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Terms (Days):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBillToCode
        '
        Me.cboBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboBillToCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBillToCode.IntegralHeight = False
        Me.cboBillToCode.ItemHeight = 13
        Me.cboBillToCode.Location = New System.Drawing.Point(60, 8)
        Me.cboBillToCode.Name = "cboBillToCode"
        Me.cboBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.cboBillToCode.TabIndex = 1
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(150, 8)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(183, 21)
        Me.txtBillToContactName.TabIndex = 2
        Me.txtBillToContactName.TabStop = False
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        '
        'grdCharges
        '
        Me.grdCharges.CaptionVisible = False
        Me.grdCharges.DataMember = ""
        Me.grdCharges.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCharges.Location = New System.Drawing.Point(8, 101)
        Me.grdCharges.Name = "grdCharges"
        Me.grdCharges.Size = New System.Drawing.Size(521, 116)
        Me.grdCharges.TabIndex = 14
        '
        'panChargesTotals
        '
        Me.panChargesTotals.Controls.Add(Me.lblTotalChargesData)
        Me.panChargesTotals.Controls.Add(Me.lblTotalCharges)
        Me.panChargesTotals.Location = New System.Drawing.Point(8, 216)
        Me.panChargesTotals.Name = "panChargesTotals"
        Me.panChargesTotals.Size = New System.Drawing.Size(521, 24)
        Me.panChargesTotals.TabIndex = 15
        '
        'lblTotalChargesData
        '
        Me.lblTotalChargesData.AutoSize = True
        Me.lblTotalChargesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalChargesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalChargesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChargesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalChargesData.Location = New System.Drawing.Point(484, 5)
        Me.lblTotalChargesData.Name = "lblTotalChargesData"
        Me.lblTotalChargesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalChargesData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalChargesData.TabIndex = 1
        Me.lblTotalChargesData.Text = "$0.00"
        Me.lblTotalChargesData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCharges
        '
        Me.lblTotalCharges.AutoSize = True
        Me.lblTotalCharges.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCharges.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCharges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCharges.Location = New System.Drawing.Point(396, 5)
        Me.lblTotalCharges.Name = "lblTotalCharges"
        Me.lblTotalCharges.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCharges.Size = New System.Drawing.Size(78, 13)
        Me.lblTotalCharges.TabIndex = 0
        Me.lblTotalCharges.Text = "Total Charges:"
        Me.lblTotalCharges.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagTransactions
        '
        Me.pagTransactions.Controls.Add(Me.tfdecAllocatedCostAmount)
        Me.pagTransactions.Controls.Add(Me.lblAllocatedCostAmount)
        Me.pagTransactions.Controls.Add(Me.fraPaymentStatus)
        Me.pagTransactions.Controls.Add(Me.fraUnappliedTransactions)
        Me.pagTransactions.Controls.Add(Me.fraAppliedTransactions)
        Me.pagTransactions.Location = New System.Drawing.Point(4, 22)
        Me.pagTransactions.Name = "pagTransactions"
        Me.pagTransactions.Size = New System.Drawing.Size(536, 291)
        Me.pagTransactions.TabIndex = 2
        Me.pagTransactions.Text = "Payment Info"
        '
        'tfdecAllocatedCostAmount
        '
        Me.tfdecAllocatedCostAmount.AlwaysReadOnly = False
        Me.tfdecAllocatedCostAmount.ClearOnZero = False
        Me.tfdecAllocatedCostAmount.DecimalCharacter = "."
        Me.tfdecAllocatedCostAmount.Location = New System.Drawing.Point(128, 248)
        Me.tfdecAllocatedCostAmount.Name = "tfdecAllocatedCostAmount"
        Me.tfdecAllocatedCostAmount.NumberOfDecimals = 2
        Me.tfdecAllocatedCostAmount.Size = New System.Drawing.Size(80, 21)
        Me.tfdecAllocatedCostAmount.TabIndex = 4
        Me.tfdecAllocatedCostAmount.TabStop = False
        Me.tfdecAllocatedCostAmount.Text = "0.00"
        Me.tfdecAllocatedCostAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAllocatedCostAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblAllocatedCostAmount
        '
        Me.lblAllocatedCostAmount.AutoSize = True
        Me.lblAllocatedCostAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblAllocatedCostAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAllocatedCostAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocatedCostAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllocatedCostAmount.Location = New System.Drawing.Point(8, 248)
        Me.lblAllocatedCostAmount.Name = "lblAllocatedCostAmount"
        Me.lblAllocatedCostAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllocatedCostAmount.Size = New System.Drawing.Size(120, 13)
        Me.lblAllocatedCostAmount.TabIndex = 3
        Me.lblAllocatedCostAmount.Text = "Allocated Cost Amount:"
        Me.lblAllocatedCostAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraPaymentStatus
        '
        Me.fraPaymentStatus.Controls.Add(Me.cboPaymentStatusReason)
        Me.fraPaymentStatus.Controls.Add(Me.Label3)
        Me.fraPaymentStatus.Controls.Add(Me.txtPaymentStatusReasonDescription)
        Me.fraPaymentStatus.Controls.Add(Me.Label6)
        Me.fraPaymentStatus.Controls.Add(Me.cboPaymentStatus)
        Me.fraPaymentStatus.Controls.Add(Me.Label7)
        Me.fraPaymentStatus.Location = New System.Drawing.Point(8, 152)
        Me.fraPaymentStatus.Name = "fraPaymentStatus"
        Me.fraPaymentStatus.Size = New System.Drawing.Size(520, 90)
        Me.fraPaymentStatus.TabIndex = 2
        Me.fraPaymentStatus.TabStop = False
        Me.fraPaymentStatus.Text = "Approval Status"
        '
        'cboPaymentStatusReason
        '
        Me.cboPaymentStatusReason.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatusReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatusReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatusReason.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentStatusReason.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatusReason.ItemHeight = 13
        Me.cboPaymentStatusReason.Location = New System.Drawing.Point(232, 18)
        Me.cboPaymentStatusReason.Name = "cboPaymentStatusReason"
        Me.cboPaymentStatusReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatusReason.Size = New System.Drawing.Size(280, 21)
        Me.cboPaymentStatusReason.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(184, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Reason:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaymentStatusReasonDescription
        '
        Me.txtPaymentStatusReasonDescription.AcceptsReturn = True
        Me.txtPaymentStatusReasonDescription.AlwaysReadOnly = False
        Me.txtPaymentStatusReasonDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaymentStatusReasonDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPaymentStatusReasonDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaymentStatusReasonDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPaymentStatusReasonDescription.Location = New System.Drawing.Point(80, 44)
        Me.txtPaymentStatusReasonDescription.MaxLength = 0
        Me.txtPaymentStatusReasonDescription.Multiline = True
        Me.txtPaymentStatusReasonDescription.Name = "txtPaymentStatusReasonDescription"
        Me.txtPaymentStatusReasonDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPaymentStatusReasonDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPaymentStatusReasonDescription.Size = New System.Drawing.Size(432, 39)
        Me.txtPaymentStatusReasonDescription.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Description:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentStatus
        '
        Me.cboPaymentStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatus.ItemHeight = 13
        Me.cboPaymentStatus.Location = New System.Drawing.Point(80, 18)
        Me.cboPaymentStatus.Name = "cboPaymentStatus"
        Me.cboPaymentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatus.Size = New System.Drawing.Size(96, 21)
        Me.cboPaymentStatus.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Status:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraUnappliedTransactions
        '
        Me.fraUnappliedTransactions.Controls.Add(Me.tflvwUnappliedTransactions)
        Me.fraUnappliedTransactions.Location = New System.Drawing.Point(8, 80)
        Me.fraUnappliedTransactions.Name = "fraUnappliedTransactions"
        Me.fraUnappliedTransactions.Size = New System.Drawing.Size(520, 73)
        Me.fraUnappliedTransactions.TabIndex = 1
        Me.fraUnappliedTransactions.TabStop = False
        Me.fraUnappliedTransactions.Text = "Unapplied Payments"
        '
        'tflvwUnappliedTransactions
        '
        Me.tflvwUnappliedTransactions.CanSort = True
        Me.tflvwUnappliedTransactions.CheckedColumnName = Nothing
        Me.tflvwUnappliedTransactions.FullRowSelect = True
        Me.tflvwUnappliedTransactions.HideSelection = False
        Me.tflvwUnappliedTransactions.Location = New System.Drawing.Point(8, 16)
        Me.tflvwUnappliedTransactions.MultiSelect = False
        Me.tflvwUnappliedTransactions.Name = "tflvwUnappliedTransactions"
        Me.tflvwUnappliedTransactions.Size = New System.Drawing.Size(503, 49)
        Me.tflvwUnappliedTransactions.TabIndex = 0
        Me.tflvwUnappliedTransactions.TFDefaultColumnWidths = ""
        Me.tflvwUnappliedTransactions.UseCompatibleStateImageBehavior = False
        Me.tflvwUnappliedTransactions.View = System.Windows.Forms.View.Details
        '
        'fraAppliedTransactions
        '
        Me.fraAppliedTransactions.Controls.Add(Me.tflvwAppliedTransactions)
        Me.fraAppliedTransactions.Location = New System.Drawing.Point(8, 4)
        Me.fraAppliedTransactions.Name = "fraAppliedTransactions"
        Me.fraAppliedTransactions.Size = New System.Drawing.Size(520, 73)
        Me.fraAppliedTransactions.TabIndex = 0
        Me.fraAppliedTransactions.TabStop = False
        Me.fraAppliedTransactions.Text = "Applied Payments"
        '
        'tflvwAppliedTransactions
        '
        Me.tflvwAppliedTransactions.CanSort = True
        Me.tflvwAppliedTransactions.CheckedColumnName = Nothing
        Me.tflvwAppliedTransactions.FullRowSelect = True
        Me.tflvwAppliedTransactions.HideSelection = False
        Me.tflvwAppliedTransactions.Location = New System.Drawing.Point(8, 15)
        Me.tflvwAppliedTransactions.MultiSelect = False
        Me.tflvwAppliedTransactions.Name = "tflvwAppliedTransactions"
        Me.tflvwAppliedTransactions.Size = New System.Drawing.Size(503, 50)
        Me.tflvwAppliedTransactions.TabIndex = 0
        Me.tflvwAppliedTransactions.TFDefaultColumnWidths = ""
        Me.tflvwAppliedTransactions.UseCompatibleStateImageBehavior = False
        Me.tflvwAppliedTransactions.View = System.Windows.Forms.View.Details
        '
        'pagCarrierInfo
        '
        Me.pagCarrierInfo.BackColor = System.Drawing.SystemColors.Control
        Me.pagCarrierInfo.Controls.Add(Me.chkAgentIsCarrier)
        Me.pagCarrierInfo.Controls.Add(Me.fraActualCarrier)
        Me.pagCarrierInfo.Location = New System.Drawing.Point(4, 22)
        Me.pagCarrierInfo.Name = "pagCarrierInfo"
        Me.pagCarrierInfo.Size = New System.Drawing.Size(536, 291)
        Me.pagCarrierInfo.TabIndex = 3
        Me.pagCarrierInfo.Text = "Carrier Info"
        '
        'chkAgentIsCarrier
        '
        Me.chkAgentIsCarrier.AutoSize = True
        Me.chkAgentIsCarrier.Location = New System.Drawing.Point(11, 11)
        Me.chkAgentIsCarrier.Name = "chkAgentIsCarrier"
        Me.chkAgentIsCarrier.Size = New System.Drawing.Size(162, 17)
        Me.chkAgentIsCarrier.TabIndex = 0
        Me.chkAgentIsCarrier.Text = "Billing carrier is actual carrier"
        Me.chkAgentIsCarrier.UseVisualStyleBackColor = True
        '
        'fraActualCarrier
        '
        Me.fraActualCarrier.Controls.Add(Me.txtSealNumber)
        Me.fraActualCarrier.Controls.Add(Me.Label21)
        Me.fraActualCarrier.Controls.Add(Me.txtContainerNumber)
        Me.fraActualCarrier.Controls.Add(Me.Label25)
        Me.fraActualCarrier.Controls.Add(Me.tfdecServiceGuideTransitDays)
        Me.fraActualCarrier.Controls.Add(Me.Label22)
        Me.fraActualCarrier.Controls.Add(Me.txtRateReferenceNumber)
        Me.fraActualCarrier.Controls.Add(Me.Label15)
        Me.fraActualCarrier.Controls.Add(Me.txtCarrierTrackingNumber)
        Me.fraActualCarrier.Controls.Add(Me.Label14)
        Me.fraActualCarrier.Controls.Add(Me.txtCarrierServiceDescription)
        Me.fraActualCarrier.Controls.Add(Me.txtCarrierSCAC)
        Me.fraActualCarrier.Controls.Add(Me.txtCarrierName)
        Me.fraActualCarrier.Controls.Add(Me.Label11)
        Me.fraActualCarrier.Controls.Add(Me.Label12)
        Me.fraActualCarrier.Controls.Add(Me.Label13)
        Me.fraActualCarrier.Location = New System.Drawing.Point(7, 34)
        Me.fraActualCarrier.Name = "fraActualCarrier"
        Me.fraActualCarrier.Size = New System.Drawing.Size(520, 232)
        Me.fraActualCarrier.TabIndex = 1
        Me.fraActualCarrier.TabStop = False
        Me.fraActualCarrier.Text = "Actual Carrier Information"
        '
        'txtSealNumber
        '
        Me.txtSealNumber.AcceptsReturn = True
        Me.txtSealNumber.AlwaysReadOnly = False
        Me.txtSealNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtSealNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSealNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSealNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSealNumber.Location = New System.Drawing.Point(115, 205)
        Me.txtSealNumber.MaxLength = 0
        Me.txtSealNumber.Name = "txtSealNumber"
        Me.txtSealNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSealNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtSealNumber.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 205)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Seal Number:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContainerNumber
        '
        Me.txtContainerNumber.AcceptsReturn = True
        Me.txtContainerNumber.AlwaysReadOnly = False
        Me.txtContainerNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtContainerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContainerNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContainerNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContainerNumber.Location = New System.Drawing.Point(115, 178)
        Me.txtContainerNumber.MaxLength = 0
        Me.txtContainerNumber.Name = "txtContainerNumber"
        Me.txtContainerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContainerNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtContainerNumber.TabIndex = 21
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 178)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(86, 13)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Trlr/Ctr Number:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecServiceGuideTransitDays
        '
        Me.tfdecServiceGuideTransitDays.AlwaysReadOnly = False
        Me.tfdecServiceGuideTransitDays.ClearOnZero = False
        Me.tfdecServiceGuideTransitDays.DecimalCharacter = "."
        Me.tfdecServiceGuideTransitDays.Location = New System.Drawing.Point(115, 151)
        Me.tfdecServiceGuideTransitDays.Name = "tfdecServiceGuideTransitDays"
        Me.tfdecServiceGuideTransitDays.NumberOfDecimals = 0
        Me.tfdecServiceGuideTransitDays.Size = New System.Drawing.Size(56, 21)
        Me.tfdecServiceGuideTransitDays.TabIndex = 19
        Me.tfdecServiceGuideTransitDays.Text = "0"
        Me.tfdecServiceGuideTransitDays.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 151)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 13)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Transit Days:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRateReferenceNumber
        '
        Me.txtRateReferenceNumber.AcceptsReturn = True
        Me.txtRateReferenceNumber.AlwaysReadOnly = False
        Me.txtRateReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtRateReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateReferenceNumber.Location = New System.Drawing.Point(115, 125)
        Me.txtRateReferenceNumber.MaxLength = 0
        Me.txtRateReferenceNumber.Name = "txtRateReferenceNumber"
        Me.txtRateReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateReferenceNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtRateReferenceNumber.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Quote Number:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCarrierTrackingNumber
        '
        Me.txtCarrierTrackingNumber.AcceptsReturn = True
        Me.txtCarrierTrackingNumber.AlwaysReadOnly = False
        Me.txtCarrierTrackingNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierTrackingNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarrierTrackingNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierTrackingNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarrierTrackingNumber.Location = New System.Drawing.Point(115, 98)
        Me.txtCarrierTrackingNumber.MaxLength = 0
        Me.txtCarrierTrackingNumber.Name = "txtCarrierTrackingNumber"
        Me.txtCarrierTrackingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarrierTrackingNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtCarrierTrackingNumber.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 98)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(91, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Tracking Number:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCarrierServiceDescription
        '
        Me.txtCarrierServiceDescription.AcceptsReturn = True
        Me.txtCarrierServiceDescription.AlwaysReadOnly = False
        Me.txtCarrierServiceDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierServiceDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarrierServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierServiceDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarrierServiceDescription.Location = New System.Drawing.Point(115, 72)
        Me.txtCarrierServiceDescription.MaxLength = 0
        Me.txtCarrierServiceDescription.Name = "txtCarrierServiceDescription"
        Me.txtCarrierServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarrierServiceDescription.Size = New System.Drawing.Size(289, 21)
        Me.txtCarrierServiceDescription.TabIndex = 5
        '
        'txtCarrierSCAC
        '
        Me.txtCarrierSCAC.AcceptsReturn = True
        Me.txtCarrierSCAC.AlwaysReadOnly = False
        Me.txtCarrierSCAC.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierSCAC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarrierSCAC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierSCAC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarrierSCAC.Location = New System.Drawing.Point(115, 46)
        Me.txtCarrierSCAC.MaxLength = 4
        Me.txtCarrierSCAC.Name = "txtCarrierSCAC"
        Me.txtCarrierSCAC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarrierSCAC.Size = New System.Drawing.Size(56, 21)
        Me.txtCarrierSCAC.TabIndex = 3
        '
        'txtCarrierName
        '
        Me.txtCarrierName.AcceptsReturn = True
        Me.txtCarrierName.AlwaysReadOnly = False
        Me.txtCarrierName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarrierName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarrierName.Location = New System.Drawing.Point(115, 20)
        Me.txtCarrierName.MaxLength = 0
        Me.txtCarrierName.Name = "txtCarrierName"
        Me.txtCarrierName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarrierName.Size = New System.Drawing.Size(289, 21)
        Me.txtCarrierName.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "SCAC:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Service Description:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Carrier Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagImportExportDomestic
        '
        Me.pagImportExportDomestic.BackColor = System.Drawing.SystemColors.Control
        Me.pagImportExportDomestic.Controls.Add(Me.GroupBox1)
        Me.pagImportExportDomestic.Controls.Add(Me.fraImportExportReferenceNumbers)
        Me.pagImportExportDomestic.Location = New System.Drawing.Point(4, 22)
        Me.pagImportExportDomestic.Name = "pagImportExportDomestic"
        Me.pagImportExportDomestic.Padding = New System.Windows.Forms.Padding(3)
        Me.pagImportExportDomestic.Size = New System.Drawing.Size(536, 291)
        Me.pagImportExportDomestic.TabIndex = 4
        Me.pagImportExportDomestic.Text = "Import/Export Info"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lnkFreightForwarderZip)
        Me.GroupBox1.Controls.Add(Me.tfcouFreightForwarderCountry)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.tfphoFreightForwarderFax)
        Me.GroupBox1.Controls.Add(Me.tfphoFreightForwarderPhone)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtFreightForwarderZip)
        Me.GroupBox1.Controls.Add(Me.txtFreightForwarderState)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.txtFreightForwarderCity)
        Me.GroupBox1.Controls.Add(Me.txtFreightForwarderStreet)
        Me.GroupBox1.Controls.Add(Me.txtFreightForwarderName)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 106)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 179)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Freight Forwarder Info"
        '
        'tfcouFreightForwarderCountry
        '
        Me.tfcouFreightForwarderCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouFreightForwarderCountry.DropDownWidth = 150
        Me.tfcouFreightForwarderCountry.Location = New System.Drawing.Point(269, 100)
        Me.tfcouFreightForwarderCountry.Name = "tfcouFreightForwarderCountry"
        Me.tfcouFreightForwarderCountry.Size = New System.Drawing.Size(120, 21)
        Me.tfcouFreightForwarderCountry.TabIndex = 11
        Me.tfcouFreightForwarderCountry.Value = ""
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(210, 101)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 10
        Me.Label29.Text = "Country:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoFreightForwarderFax
        '
        Me.tfphoFreightForwarderFax.AlwaysReadOnly = False
        Me.tfphoFreightForwarderFax.Country = Nothing
        Me.tfphoFreightForwarderFax.Location = New System.Drawing.Point(115, 149)
        Me.tfphoFreightForwarderFax.Name = "tfphoFreightForwarderFax"
        Me.tfphoFreightForwarderFax.Size = New System.Drawing.Size(128, 21)
        Me.tfphoFreightForwarderFax.TabIndex = 15
        '
        'tfphoFreightForwarderPhone
        '
        Me.tfphoFreightForwarderPhone.AlwaysReadOnly = False
        Me.tfphoFreightForwarderPhone.Country = Nothing
        Me.tfphoFreightForwarderPhone.Location = New System.Drawing.Point(115, 123)
        Me.tfphoFreightForwarderPhone.Name = "tfphoFreightForwarderPhone"
        Me.tfphoFreightForwarderPhone.Size = New System.Drawing.Size(128, 21)
        Me.tfphoFreightForwarderPhone.TabIndex = 13
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 153)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "Fax:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 126)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "Phone:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFreightForwarderZip
        '
        Me.txtFreightForwarderZip.AcceptsReturn = True
        Me.txtFreightForwarderZip.AlwaysReadOnly = False
        Me.txtFreightForwarderZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreightForwarderZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreightForwarderZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreightForwarderZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreightForwarderZip.Location = New System.Drawing.Point(115, 98)
        Me.txtFreightForwarderZip.MaxLength = 0
        Me.txtFreightForwarderZip.Name = "txtFreightForwarderZip"
        Me.txtFreightForwarderZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreightForwarderZip.Size = New System.Drawing.Size(92, 21)
        Me.txtFreightForwarderZip.TabIndex = 9
        '
        'txtFreightForwarderState
        '
        Me.txtFreightForwarderState.AcceptsReturn = True
        Me.txtFreightForwarderState.AlwaysReadOnly = False
        Me.txtFreightForwarderState.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreightForwarderState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreightForwarderState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreightForwarderState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreightForwarderState.Location = New System.Drawing.Point(337, 73)
        Me.txtFreightForwarderState.MaxLength = 0
        Me.txtFreightForwarderState.Name = "txtFreightForwarderState"
        Me.txtFreightForwarderState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreightForwarderState.Size = New System.Drawing.Size(53, 21)
        Me.txtFreightForwarderState.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(266, 76)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "State/Locale:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFreightForwarderCity
        '
        Me.txtFreightForwarderCity.AcceptsReturn = True
        Me.txtFreightForwarderCity.AlwaysReadOnly = False
        Me.txtFreightForwarderCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreightForwarderCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreightForwarderCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreightForwarderCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreightForwarderCity.Location = New System.Drawing.Point(115, 72)
        Me.txtFreightForwarderCity.MaxLength = 0
        Me.txtFreightForwarderCity.Name = "txtFreightForwarderCity"
        Me.txtFreightForwarderCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreightForwarderCity.Size = New System.Drawing.Size(145, 21)
        Me.txtFreightForwarderCity.TabIndex = 5
        '
        'txtFreightForwarderStreet
        '
        Me.txtFreightForwarderStreet.AcceptsReturn = True
        Me.txtFreightForwarderStreet.AlwaysReadOnly = False
        Me.txtFreightForwarderStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreightForwarderStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreightForwarderStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreightForwarderStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreightForwarderStreet.Location = New System.Drawing.Point(115, 46)
        Me.txtFreightForwarderStreet.MaxLength = 0
        Me.txtFreightForwarderStreet.Name = "txtFreightForwarderStreet"
        Me.txtFreightForwarderStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreightForwarderStreet.Size = New System.Drawing.Size(275, 21)
        Me.txtFreightForwarderStreet.TabIndex = 3
        '
        'txtFreightForwarderName
        '
        Me.txtFreightForwarderName.AcceptsReturn = True
        Me.txtFreightForwarderName.AlwaysReadOnly = False
        Me.txtFreightForwarderName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFreightForwarderName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFreightForwarderName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFreightForwarderName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFreightForwarderName.Location = New System.Drawing.Point(115, 20)
        Me.txtFreightForwarderName.MaxLength = 0
        Me.txtFreightForwarderName.Name = "txtFreightForwarderName"
        Me.txtFreightForwarderName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFreightForwarderName.Size = New System.Drawing.Size(275, 21)
        Me.txtFreightForwarderName.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(83, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Street Address:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "City:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(91, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Forwarder Name:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraImportExportReferenceNumbers
        '
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.txtExportBookingNumber)
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.txtInbondTransitNumber)
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.txtOriginContainerNumber)
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.lblInbondTransitNumber)
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.lblExportBookingNumber)
        Me.fraImportExportReferenceNumbers.Controls.Add(Me.lblOriginContainer)
        Me.fraImportExportReferenceNumbers.Location = New System.Drawing.Point(8, 3)
        Me.fraImportExportReferenceNumbers.Name = "fraImportExportReferenceNumbers"
        Me.fraImportExportReferenceNumbers.Size = New System.Drawing.Size(520, 102)
        Me.fraImportExportReferenceNumbers.TabIndex = 0
        Me.fraImportExportReferenceNumbers.TabStop = False
        Me.fraImportExportReferenceNumbers.Text = "Reference Numbers"
        '
        'txtExportBookingNumber
        '
        Me.txtExportBookingNumber.AcceptsReturn = True
        Me.txtExportBookingNumber.AlwaysReadOnly = False
        Me.txtExportBookingNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtExportBookingNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExportBookingNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExportBookingNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExportBookingNumber.Location = New System.Drawing.Point(115, 72)
        Me.txtExportBookingNumber.MaxLength = 0
        Me.txtExportBookingNumber.Name = "txtExportBookingNumber"
        Me.txtExportBookingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExportBookingNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtExportBookingNumber.TabIndex = 5
        '
        'txtInbondTransitNumber
        '
        Me.txtInbondTransitNumber.AcceptsReturn = True
        Me.txtInbondTransitNumber.AlwaysReadOnly = False
        Me.txtInbondTransitNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtInbondTransitNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInbondTransitNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInbondTransitNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInbondTransitNumber.Location = New System.Drawing.Point(115, 46)
        Me.txtInbondTransitNumber.MaxLength = 0
        Me.txtInbondTransitNumber.Name = "txtInbondTransitNumber"
        Me.txtInbondTransitNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInbondTransitNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtInbondTransitNumber.TabIndex = 3
        '
        'txtOriginContainerNumber
        '
        Me.txtOriginContainerNumber.AcceptsReturn = True
        Me.txtOriginContainerNumber.AlwaysReadOnly = False
        Me.txtOriginContainerNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOriginContainerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOriginContainerNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOriginContainerNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOriginContainerNumber.Location = New System.Drawing.Point(115, 20)
        Me.txtOriginContainerNumber.MaxLength = 0
        Me.txtOriginContainerNumber.Name = "txtOriginContainerNumber"
        Me.txtOriginContainerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOriginContainerNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtOriginContainerNumber.TabIndex = 1
        '
        'lblInbondTransitNumber
        '
        Me.lblInbondTransitNumber.AutoSize = True
        Me.lblInbondTransitNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblInbondTransitNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInbondTransitNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInbondTransitNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInbondTransitNumber.Location = New System.Drawing.Point(8, 46)
        Me.lblInbondTransitNumber.Name = "lblInbondTransitNumber"
        Me.lblInbondTransitNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInbondTransitNumber.Size = New System.Drawing.Size(92, 13)
        Me.lblInbondTransitNumber.TabIndex = 2
        Me.lblInbondTransitNumber.Text = "Inbond Transit #:"
        Me.lblInbondTransitNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExportBookingNumber
        '
        Me.lblExportBookingNumber.AutoSize = True
        Me.lblExportBookingNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblExportBookingNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExportBookingNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExportBookingNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExportBookingNumber.Location = New System.Drawing.Point(8, 72)
        Me.lblExportBookingNumber.Name = "lblExportBookingNumber"
        Me.lblExportBookingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExportBookingNumber.Size = New System.Drawing.Size(94, 13)
        Me.lblExportBookingNumber.TabIndex = 4
        Me.lblExportBookingNumber.Text = "Export Booking #:"
        Me.lblExportBookingNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOriginContainer
        '
        Me.lblOriginContainer.AutoSize = True
        Me.lblOriginContainer.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginContainer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginContainer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginContainer.Location = New System.Drawing.Point(8, 20)
        Me.lblOriginContainer.Name = "lblOriginContainer"
        Me.lblOriginContainer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginContainer.Size = New System.Drawing.Size(96, 13)
        Me.lblOriginContainer.TabIndex = 0
        Me.lblOriginContainer.Text = "Orig. Container #:"
        Me.lblOriginContainer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagCOD
        '
        Me.pagCOD.BackColor = System.Drawing.SystemColors.Control
        Me.pagCOD.Controls.Add(Me.fraCODPaymentType)
        Me.pagCOD.Controls.Add(Me.fraCODPaidBy)
        Me.pagCOD.Controls.Add(Me.Label35)
        Me.pagCOD.Controls.Add(Me.txtCODRemitToZip)
        Me.pagCOD.Controls.Add(Me.txtCODRemitToState)
        Me.pagCOD.Controls.Add(Me.txtCODRemitToCity)
        Me.pagCOD.Controls.Add(Me.txtCODRemitToStreet)
        Me.pagCOD.Controls.Add(Me.txtCODRemitToName)
        Me.pagCOD.Controls.Add(Me.Label30)
        Me.pagCOD.Controls.Add(Me.lnkCODRemitToZip)
        Me.pagCOD.Controls.Add(Me.tfcouCODRemitToCountry)
        Me.pagCOD.Controls.Add(Me.Label31)
        Me.pagCOD.Controls.Add(Me.Label32)
        Me.pagCOD.Controls.Add(Me.Label33)
        Me.pagCOD.Controls.Add(Me.Label34)
        Me.pagCOD.Controls.Add(Me.tfdecCODAmount)
        Me.pagCOD.Controls.Add(Me.Label10)
        Me.pagCOD.Location = New System.Drawing.Point(4, 22)
        Me.pagCOD.Name = "pagCOD"
        Me.pagCOD.Padding = New System.Windows.Forms.Padding(3)
        Me.pagCOD.Size = New System.Drawing.Size(536, 291)
        Me.pagCOD.TabIndex = 5
        Me.pagCOD.Text = "COD Information"
        '
        'fraCODPaymentType
        '
        Me.fraCODPaymentType.Controls.Add(Me.optCODPaymentTypeCertifiedCheck)
        Me.fraCODPaymentType.Controls.Add(Me.optCODPaymentTypeCompanyCheck)
        Me.fraCODPaymentType.Location = New System.Drawing.Point(21, 241)
        Me.fraCODPaymentType.Name = "fraCODPaymentType"
        Me.fraCODPaymentType.Size = New System.Drawing.Size(376, 44)
        Me.fraCODPaymentType.TabIndex = 16
        Me.fraCODPaymentType.TabStop = False
        Me.fraCODPaymentType.Text = "COD Payment Type"
        '
        'optCODPaymentTypeCertifiedCheck
        '
        Me.optCODPaymentTypeCertifiedCheck.AutoSize = True
        Me.optCODPaymentTypeCertifiedCheck.Location = New System.Drawing.Point(143, 18)
        Me.optCODPaymentTypeCertifiedCheck.Name = "optCODPaymentTypeCertifiedCheck"
        Me.optCODPaymentTypeCertifiedCheck.Size = New System.Drawing.Size(98, 17)
        Me.optCODPaymentTypeCertifiedCheck.TabIndex = 1
        Me.optCODPaymentTypeCertifiedCheck.TabStop = True
        Me.optCODPaymentTypeCertifiedCheck.Text = "Certified Check"
        Me.optCODPaymentTypeCertifiedCheck.UseVisualStyleBackColor = True
        '
        'optCODPaymentTypeCompanyCheck
        '
        Me.optCODPaymentTypeCompanyCheck.AutoSize = True
        Me.optCODPaymentTypeCompanyCheck.Location = New System.Drawing.Point(24, 18)
        Me.optCODPaymentTypeCompanyCheck.Name = "optCODPaymentTypeCompanyCheck"
        Me.optCODPaymentTypeCompanyCheck.Size = New System.Drawing.Size(102, 17)
        Me.optCODPaymentTypeCompanyCheck.TabIndex = 0
        Me.optCODPaymentTypeCompanyCheck.TabStop = True
        Me.optCODPaymentTypeCompanyCheck.Text = "Company Check"
        Me.optCODPaymentTypeCompanyCheck.UseVisualStyleBackColor = True
        '
        'fraCODPaidBy
        '
        Me.fraCODPaidBy.Controls.Add(Me.optCODPaidByConsignee)
        Me.fraCODPaidBy.Controls.Add(Me.optCODPaidByShipper)
        Me.fraCODPaidBy.Location = New System.Drawing.Point(21, 191)
        Me.fraCODPaidBy.Name = "fraCODPaidBy"
        Me.fraCODPaidBy.Size = New System.Drawing.Size(376, 44)
        Me.fraCODPaidBy.TabIndex = 15
        Me.fraCODPaidBy.TabStop = False
        Me.fraCODPaidBy.Text = "COD Paid By"
        '
        'optCODPaidByConsignee
        '
        Me.optCODPaidByConsignee.AutoSize = True
        Me.optCODPaidByConsignee.Location = New System.Drawing.Point(143, 18)
        Me.optCODPaidByConsignee.Name = "optCODPaidByConsignee"
        Me.optCODPaidByConsignee.Size = New System.Drawing.Size(75, 17)
        Me.optCODPaidByConsignee.TabIndex = 1
        Me.optCODPaidByConsignee.TabStop = True
        Me.optCODPaidByConsignee.Text = "Consignee"
        Me.optCODPaidByConsignee.UseVisualStyleBackColor = True
        '
        'optCODPaidByShipper
        '
        Me.optCODPaidByShipper.AutoSize = True
        Me.optCODPaidByShipper.Location = New System.Drawing.Point(24, 18)
        Me.optCODPaidByShipper.Name = "optCODPaidByShipper"
        Me.optCODPaidByShipper.Size = New System.Drawing.Size(61, 17)
        Me.optCODPaidByShipper.TabIndex = 0
        Me.optCODPaidByShipper.TabStop = True
        Me.optCODPaidByShipper.Text = "Shipper"
        Me.optCODPaidByShipper.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(12, 43)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(108, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "COD Remit to Info"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCODRemitToZip
        '
        Me.txtCODRemitToZip.AlwaysReadOnly = False
        Me.txtCODRemitToZip.Location = New System.Drawing.Point(85, 133)
        Me.txtCODRemitToZip.Name = "txtCODRemitToZip"
        Me.txtCODRemitToZip.Size = New System.Drawing.Size(120, 21)
        Me.txtCODRemitToZip.TabIndex = 8
        '
        'txtCODRemitToState
        '
        Me.txtCODRemitToState.AlwaysReadOnly = False
        Me.txtCODRemitToState.Location = New System.Drawing.Point(85, 157)
        Me.txtCODRemitToState.Name = "txtCODRemitToState"
        Me.txtCODRemitToState.Size = New System.Drawing.Size(120, 21)
        Me.txtCODRemitToState.TabIndex = 12
        '
        'txtCODRemitToCity
        '
        Me.txtCODRemitToCity.AlwaysReadOnly = False
        Me.txtCODRemitToCity.Location = New System.Drawing.Point(277, 133)
        Me.txtCODRemitToCity.Name = "txtCODRemitToCity"
        Me.txtCODRemitToCity.Size = New System.Drawing.Size(120, 21)
        Me.txtCODRemitToCity.TabIndex = 10
        '
        'txtCODRemitToStreet
        '
        Me.txtCODRemitToStreet.AlwaysReadOnly = False
        Me.txtCODRemitToStreet.Location = New System.Drawing.Point(85, 93)
        Me.txtCODRemitToStreet.Multiline = True
        Me.txtCODRemitToStreet.Name = "txtCODRemitToStreet"
        Me.txtCODRemitToStreet.Size = New System.Drawing.Size(312, 38)
        Me.txtCODRemitToStreet.TabIndex = 6
        '
        'txtCODRemitToName
        '
        Me.txtCODRemitToName.AlwaysReadOnly = False
        Me.txtCODRemitToName.Location = New System.Drawing.Point(85, 69)
        Me.txtCODRemitToName.Name = "txtCODRemitToName"
        Me.txtCODRemitToName.Size = New System.Drawing.Size(312, 21)
        Me.txtCODRemitToName.TabIndex = 4
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(18, 157)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(71, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "State/Locale:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCODRemitToZip
        '
        Me.lnkCODRemitToZip.AutoSize = True
        Me.lnkCODRemitToZip.BackColor = System.Drawing.SystemColors.Control
        Me.lnkCODRemitToZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkCODRemitToZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCODRemitToZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCODRemitToZip.Location = New System.Drawing.Point(18, 133)
        Me.lnkCODRemitToZip.Name = "lnkCODRemitToZip"
        Me.lnkCODRemitToZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkCODRemitToZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkCODRemitToZip.TabIndex = 7
        Me.lnkCODRemitToZip.TabStop = True
        Me.lnkCODRemitToZip.Text = "Zip/Post:"
        Me.lnkCODRemitToZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCODRemitToCountry
        '
        Me.tfcouCODRemitToCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCODRemitToCountry.DropDownWidth = 150
        Me.tfcouCODRemitToCountry.Location = New System.Drawing.Point(277, 157)
        Me.tfcouCODRemitToCountry.Name = "tfcouCODRemitToCountry"
        Me.tfcouCODRemitToCountry.Size = New System.Drawing.Size(120, 21)
        Me.tfcouCODRemitToCountry.TabIndex = 14
        Me.tfcouCODRemitToCountry.Value = ""
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(208, 157)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(48, 16)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "Country:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(18, 69)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(48, 16)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Name:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(18, 93)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(48, 16)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Street:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(208, 133)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(48, 16)
        Me.Label34.TabIndex = 9
        Me.Label34.Text = "City:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecCODAmount
        '
        Me.tfdecCODAmount.AlwaysReadOnly = False
        Me.tfdecCODAmount.ClearOnZero = False
        Me.tfdecCODAmount.DecimalCharacter = "."
        Me.tfdecCODAmount.Location = New System.Drawing.Point(100, 16)
        Me.tfdecCODAmount.Name = "tfdecCODAmount"
        Me.tfdecCODAmount.NumberOfDecimals = 2
        Me.tfdecCODAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecCODAmount.TabIndex = 1
        Me.tfdecCODAmount.TabStop = False
        Me.tfdecCODAmount.Text = "0.00"
        Me.tfdecCODAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCODAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "COD Amount:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panBottomLinks
        '
        Me.panBottomLinks.Controls.Add(Me.lnkAutoRate)
        Me.panBottomLinks.Controls.Add(Me.lnkMarkupCarrierRate)
        Me.panBottomLinks.Controls.Add(Me.lnkCreateTransaction)
        Me.panBottomLinks.Controls.Add(Me.lnkCancel)
        Me.panBottomLinks.Controls.Add(Me.lnkOk)
        Me.panBottomLinks.Location = New System.Drawing.Point(8, 426)
        Me.panBottomLinks.Name = "panBottomLinks"
        Me.panBottomLinks.Size = New System.Drawing.Size(544, 24)
        Me.panBottomLinks.TabIndex = 2
        '
        'lnkAutoRate
        '
        Me.lnkAutoRate.AutoSize = True
        Me.lnkAutoRate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAutoRate.Location = New System.Drawing.Point(115, 6)
        Me.lnkAutoRate.Name = "lnkAutoRate"
        Me.lnkAutoRate.Size = New System.Drawing.Size(57, 13)
        Me.lnkAutoRate.TabIndex = 2
        Me.lnkAutoRate.TabStop = True
        Me.lnkAutoRate.Text = "Auto-Rate"
        Me.lnkAutoRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkMarkupCarrierRate
        '
        Me.lnkMarkupCarrierRate.AutoSize = True
        Me.lnkMarkupCarrierRate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMarkupCarrierRate.Location = New System.Drawing.Point(7, 6)
        Me.lnkMarkupCarrierRate.Name = "lnkMarkupCarrierRate"
        Me.lnkMarkupCarrierRate.Size = New System.Drawing.Size(104, 13)
        Me.lnkMarkupCarrierRate.TabIndex = 1
        Me.lnkMarkupCarrierRate.TabStop = True
        Me.lnkMarkupCarrierRate.Text = "Markup Carrier Rate"
        Me.lnkMarkupCarrierRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCreateTransaction
        '
        Me.lnkCreateTransaction.AutoSize = True
        Me.lnkCreateTransaction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCreateTransaction.Location = New System.Drawing.Point(176, 6)
        Me.lnkCreateTransaction.Name = "lnkCreateTransaction"
        Me.lnkCreateTransaction.Size = New System.Drawing.Size(85, 13)
        Me.lnkCreateTransaction.TabIndex = 3
        Me.lnkCreateTransaction.TabStop = True
        Me.lnkCreateTransaction.Text = "Create Advance"
        Me.lnkCreateTransaction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(496, 4)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 6
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(448, 4)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 16)
        Me.lnkOk.TabIndex = 5
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraQuoteInfo
        '
        Me.fraQuoteInfo.Controls.Add(Me.datRateExpirationDateTime)
        Me.fraQuoteInfo.Controls.Add(Me.Label16)
        Me.fraQuoteInfo.Controls.Add(Me.txtRateConfReceivedDateTime)
        Me.fraQuoteInfo.Controls.Add(Me.chkIsRateConfReceived)
        Me.fraQuoteInfo.Location = New System.Drawing.Point(8, 58)
        Me.fraQuoteInfo.Name = "fraQuoteInfo"
        Me.fraQuoteInfo.Size = New System.Drawing.Size(544, 40)
        Me.fraQuoteInfo.TabIndex = 1
        Me.fraQuoteInfo.TabStop = False
        '
        'datRateExpirationDateTime
        '
        Me.datRateExpirationDateTime.DateFormat = "MM/dd/yyyy"
        Me.datRateExpirationDateTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRateExpirationDateTime.IntValue = 20021220
        Me.datRateExpirationDateTime.Location = New System.Drawing.Point(78, 13)
        Me.datRateExpirationDateTime.Name = "datRateExpirationDateTime"
        Me.datRateExpirationDateTime.ReadOnly = False
        Me.datRateExpirationDateTime.Size = New System.Drawing.Size(90, 21)
        Me.datRateExpirationDateTime.TabIndex = 1
        Me.datRateExpirationDateTime.TabStop = False
        Me.datRateExpirationDateTime.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(4, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Rate Expires:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRateConfReceivedDateTime
        '
        Me.txtRateConfReceivedDateTime.AlwaysReadOnly = True
        Me.txtRateConfReceivedDateTime.Location = New System.Drawing.Point(306, 13)
        Me.txtRateConfReceivedDateTime.Name = "txtRateConfReceivedDateTime"
        Me.txtRateConfReceivedDateTime.ReadOnly = True
        Me.txtRateConfReceivedDateTime.Size = New System.Drawing.Size(159, 21)
        Me.txtRateConfReceivedDateTime.TabIndex = 3
        Me.txtRateConfReceivedDateTime.TabStop = False
        '
        'chkIsRateConfReceived
        '
        Me.chkIsRateConfReceived.AutoSize = True
        Me.chkIsRateConfReceived.Location = New System.Drawing.Point(182, 16)
        Me.chkIsRateConfReceived.Name = "chkIsRateConfReceived"
        Me.chkIsRateConfReceived.Size = New System.Drawing.Size(126, 17)
        Me.chkIsRateConfReceived.TabIndex = 2
        Me.chkIsRateConfReceived.Text = "Rate Conf. Received"
        Me.chkIsRateConfReceived.UseVisualStyleBackColor = True
        '
        'lnkFreightForwarderZip
        '
        Me.lnkFreightForwarderZip.AutoSize = True
        Me.lnkFreightForwarderZip.BackColor = System.Drawing.SystemColors.Control
        Me.lnkFreightForwarderZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkFreightForwarderZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFreightForwarderZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkFreightForwarderZip.Location = New System.Drawing.Point(8, 100)
        Me.lnkFreightForwarderZip.Name = "lnkFreightForwarderZip"
        Me.lnkFreightForwarderZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkFreightForwarderZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkFreightForwarderZip.TabIndex = 8
        Me.lnkFreightForwarderZip.TabStop = True
        Me.lnkFreightForwarderZip.Text = "Zip/Post:"
        Me.lnkFreightForwarderZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadInvoice
        '
        Me.ClientSize = New System.Drawing.Size(562, 458)
        Me.Controls.Add(Me.fraQuoteInfo)
        Me.Controls.Add(Me.panBottomLinks)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.fraBillTo)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(578, 496)
        Me.Name = "frmLoadInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Freight Bill"
        Me.fraBillTo.ResumeLayout(False)
        Me.fraBillTo.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.pagBOL.ResumeLayout(False)
        Me.pagBOL.PerformLayout()
        Me.panOrdersButtons.ResumeLayout(False)
        Me.panOrdersTotals.ResumeLayout(False)
        Me.panOrdersTotals.PerformLayout()
        Me.pagInvoice.ResumeLayout(False)
        Me.pagInvoice.PerformLayout()
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panChargesTotals.ResumeLayout(False)
        Me.panChargesTotals.PerformLayout()
        Me.pagTransactions.ResumeLayout(False)
        Me.pagTransactions.PerformLayout()
        Me.fraPaymentStatus.ResumeLayout(False)
        Me.fraPaymentStatus.PerformLayout()
        Me.fraUnappliedTransactions.ResumeLayout(False)
        Me.fraAppliedTransactions.ResumeLayout(False)
        Me.pagCarrierInfo.ResumeLayout(False)
        Me.pagCarrierInfo.PerformLayout()
        Me.fraActualCarrier.ResumeLayout(False)
        Me.fraActualCarrier.PerformLayout()
        Me.pagImportExportDomestic.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fraImportExportReferenceNumbers.ResumeLayout(False)
        Me.fraImportExportReferenceNumbers.PerformLayout()
        Me.pagCOD.ResumeLayout(False)
        Me.pagCOD.PerformLayout()
        Me.fraCODPaymentType.ResumeLayout(False)
        Me.fraCODPaymentType.PerformLayout()
        Me.fraCODPaidBy.ResumeLayout(False)
        Me.fraCODPaidBy.PerformLayout()
        Me.panBottomLinks.ResumeLayout(False)
        Me.panBottomLinks.PerformLayout()
        Me.fraQuoteInfo.ResumeLayout(False)
        Me.fraQuoteInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
