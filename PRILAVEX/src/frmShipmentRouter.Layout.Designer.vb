Partial Class frmShipmentRouter
    Inherits frmTFBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Me.lnkCreateLoad = New System.Windows.Forms.LinkLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagOptions = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tfdecCODAmount = New ctlTFDecimal()
        Me.lnkBillableMileage = New System.Windows.Forms.LinkLabel()
        Me.tfdecBillableMileage = New ctlTFDecimal()
        Me.fraSearchOptions = New System.Windows.Forms.GroupBox()
        Me.chkIsExpedited = New System.Windows.Forms.CheckBox()
        Me.txtCustomerContactName = New ctlTFTextBox()
        Me.txtCustomerContactCode = New ctlTFTextBox()
        Me.txtLoadHistoryToState = New ctlTFTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboDistributionList = New System.Windows.Forms.ComboBox()
        Me.chkPerformWebRating = New System.Windows.Forms.CheckBox()
        Me.txtLoadHistoryFromState = New ctlTFTextBox()
        Me.lblAgentContactState = New System.Windows.Forms.Label()
        Me.lnkReRoute = New System.Windows.Forms.LinkLabel()
        Me.txtAgentContactName = New ctlTFTextBox()
        Me.cboSearchEquipmentType = New System.Windows.Forms.ComboBox()
        Me.chkGetCustomerRates = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboCustomerRateProfile = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkHasRateProfileOnly = New System.Windows.Forms.CheckBox()
        Me.cboAgentContactGroup = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkShowServiceTimes = New System.Windows.Forms.CheckBox()
        Me.chkGetCarrierRates = New System.Windows.Forms.CheckBox()
        Me.txtAgentContactCode = New ctlTFTextBox()
        Me.lblContactCode = New System.Windows.Forms.Label()
        Me.lblContactName = New System.Windows.Forms.Label()
        Me.txtRecommendationReason = New ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRecommendation = New ctlTFTextBox()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblEquipmentTypeWarning = New System.Windows.Forms.Label()
        Me.pagContactServices = New System.Windows.Forms.TabPage()
        Me.panContactServices = New ctlTFGridPanel()
        Me.pagNewBidRequest = New System.Windows.Forms.TabPage()
        Me.fraRecipients = New System.Windows.Forms.GroupBox()
        Me.ctlBidRecipients = New ctlTFBidRecipients()
        Me.pagBids = New System.Windows.Forms.TabPage()
        Me.fraBids = New System.Windows.Forms.GroupBox()
        Me.ctlBids = New ctlTFBidsNew()
        Me.lnkCreateQuote = New System.Windows.Forms.LinkLabel()
        Me.lnkOpenParentObject = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.fraHeader = New System.Windows.Forms.GroupBox()
        Me.panPayment = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt3PContactName = New ctlTFTextBox()
        Me.txt3PContactCode = New ctlTFTextBox()
        Me.opt3P = New System.Windows.Forms.RadioButton()
        Me.optDNS = New System.Windows.Forms.RadioButton()
        Me.optCOL = New System.Windows.Forms.RadioButton()
        Me.optPPD = New System.Windows.Forms.RadioButton()
        Me.lblDropoffRequestedLocation = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblPickupRequestedLocation = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblDropoffRequestedDate = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblPickupRequestedDate = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblOrderContactName = New System.Windows.Forms.Label()
        Me.lblTotalLength = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTotalCube = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblTotalActualWeight = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblOrderNumber = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panModes = New System.Windows.Forms.Panel()
        Me.chkMNC = New System.Windows.Forms.CheckBox()
        Me.fraAccessorials.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pagOptions.SuspendLayout()
        Me.fraSearchOptions.SuspendLayout()
        Me.pagContactServices.SuspendLayout()
        Me.pagNewBidRequest.SuspendLayout()
        Me.fraRecipients.SuspendLayout()
        Me.pagBids.SuspendLayout()
        Me.fraBids.SuspendLayout()
        Me.fraHeader.SuspendLayout()
        Me.panPayment.SuspendLayout()
        Me.SuspendLayout()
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
        Me.fraAccessorials.Location = New System.Drawing.Point(8, 150)
        Me.fraAccessorials.Name = "fraAccessorials"
        Me.fraAccessorials.Size = New System.Drawing.Size(808, 75)
        Me.fraAccessorials.TabIndex = 2
        Me.fraAccessorials.TabStop = False
        Me.fraAccessorials.Text = "Accessorials"
        '
        'chkPSH
        '
        Me.chkPSH.AutoSize = True
        Me.chkPSH.Location = New System.Drawing.Point(11, 56)
        Me.chkPSH.Name = "chkPSH"
        Me.chkPSH.Size = New System.Drawing.Size(129, 17)
        Me.chkPSH.TabIndex = 17
        Me.chkPSH.Text = "Protect From Freezing"
        '
        'chkAPP
        '
        Me.chkAPP.AutoSize = True
        Me.chkAPP.Location = New System.Drawing.Point(702, 34)
        Me.chkAPP.Name = "chkAPP"
        Me.chkAPP.Size = New System.Drawing.Size(92, 17)
        Me.chkAPP.TabIndex = 16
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
        Me.chkHAZ.Location = New System.Drawing.Point(702, 16)
        Me.chkHAZ.Name = "chkHAZ"
        Me.chkHAZ.Size = New System.Drawing.Size(68, 17)
        Me.chkHAZ.TabIndex = 14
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
        'lnkCreateLoad
        '
        Me.lnkCreateLoad.AutoSize = True
        Me.lnkCreateLoad.Location = New System.Drawing.Point(97, 506)
        Me.lnkCreateLoad.Name = "lnkCreateLoad"
        Me.lnkCreateLoad.Size = New System.Drawing.Size(111, 13)
        Me.lnkCreateLoad.TabIndex = 5
        Me.lnkCreateLoad.TabStop = True
        Me.lnkCreateLoad.Text = "Create Available Load"
        Me.lnkCreateLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagOptions)
        Me.tabMain.Controls.Add(Me.pagContactServices)
        Me.tabMain.Controls.Add(Me.pagNewBidRequest)
        Me.tabMain.Controls.Add(Me.pagBids)
        Me.tabMain.Location = New System.Drawing.Point(8, 231)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(781, 272)
        Me.tabMain.TabIndex = 3
        '
        'pagOptions
        '
        Me.pagOptions.BackColor = System.Drawing.SystemColors.Control
        Me.pagOptions.Controls.Add(Me.Label14)
        Me.pagOptions.Controls.Add(Me.tfdecCODAmount)
        Me.pagOptions.Controls.Add(Me.lnkBillableMileage)
        Me.pagOptions.Controls.Add(Me.tfdecBillableMileage)
        Me.pagOptions.Controls.Add(Me.fraSearchOptions)
        Me.pagOptions.Controls.Add(Me.txtRecommendationReason)
        Me.pagOptions.Controls.Add(Me.Label6)
        Me.pagOptions.Controls.Add(Me.Label3)
        Me.pagOptions.Controls.Add(Me.txtRecommendation)
        Me.pagOptions.Controls.Add(Me.cboEquipmentType)
        Me.pagOptions.Controls.Add(Me.Label10)
        Me.pagOptions.Controls.Add(Me.lblEquipmentTypeWarning)
        Me.pagOptions.Location = New System.Drawing.Point(4, 22)
        Me.pagOptions.Name = "pagOptions"
        Me.pagOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.pagOptions.Size = New System.Drawing.Size(773, 246)
        Me.pagOptions.TabIndex = 3
        Me.pagOptions.Text = "Options"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(524, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(73, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "COD Amount:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecCODAmount
        '
        Me.tfdecCODAmount.AlwaysReadOnly = False
        Me.tfdecCODAmount.ClearOnZero = False
        Me.tfdecCODAmount.DecimalCharacter = "."
        Me.tfdecCODAmount.Location = New System.Drawing.Point(599, 37)
        Me.tfdecCODAmount.Name = "tfdecCODAmount"
        Me.tfdecCODAmount.NumberOfDecimals = 2
        Me.tfdecCODAmount.Size = New System.Drawing.Size(64, 20)
        Me.tfdecCODAmount.TabIndex = 10
        Me.tfdecCODAmount.TabStop = False
        Me.tfdecCODAmount.Text = "0.00"
        Me.tfdecCODAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCODAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lnkBillableMileage
        '
        Me.lnkBillableMileage.AutoSize = True
        Me.lnkBillableMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBillableMileage.Location = New System.Drawing.Point(345, 37)
        Me.lnkBillableMileage.Name = "lnkBillableMileage"
        Me.lnkBillableMileage.Size = New System.Drawing.Size(87, 13)
        Me.lnkBillableMileage.TabIndex = 7
        Me.lnkBillableMileage.TabStop = True
        Me.lnkBillableMileage.Text = "Billable Distance:"
        Me.lnkBillableMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecBillableMileage
        '
        Me.tfdecBillableMileage.AlwaysReadOnly = False
        Me.tfdecBillableMileage.ClearOnZero = False
        Me.tfdecBillableMileage.DecimalCharacter = "."
        Me.tfdecBillableMileage.Location = New System.Drawing.Point(449, 37)
        Me.tfdecBillableMileage.Name = "tfdecBillableMileage"
        Me.tfdecBillableMileage.NumberOfDecimals = 1
        Me.tfdecBillableMileage.Size = New System.Drawing.Size(64, 20)
        Me.tfdecBillableMileage.TabIndex = 8
        Me.tfdecBillableMileage.TabStop = False
        Me.tfdecBillableMileage.Text = "0.0"
        Me.tfdecBillableMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBillableMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'fraSearchOptions
        '
        Me.fraSearchOptions.Controls.Add(Me.chkIsExpedited)
        Me.fraSearchOptions.Controls.Add(Me.txtCustomerContactName)
        Me.fraSearchOptions.Controls.Add(Me.txtCustomerContactCode)
        Me.fraSearchOptions.Controls.Add(Me.txtLoadHistoryToState)
        Me.fraSearchOptions.Controls.Add(Me.Label13)
        Me.fraSearchOptions.Controls.Add(Me.Label12)
        Me.fraSearchOptions.Controls.Add(Me.Label8)
        Me.fraSearchOptions.Controls.Add(Me.cboDistributionList)
        Me.fraSearchOptions.Controls.Add(Me.chkPerformWebRating)
        Me.fraSearchOptions.Controls.Add(Me.txtLoadHistoryFromState)
        Me.fraSearchOptions.Controls.Add(Me.lblAgentContactState)
        Me.fraSearchOptions.Controls.Add(Me.lnkReRoute)
        Me.fraSearchOptions.Controls.Add(Me.txtAgentContactName)
        Me.fraSearchOptions.Controls.Add(Me.cboSearchEquipmentType)
        Me.fraSearchOptions.Controls.Add(Me.chkGetCustomerRates)
        Me.fraSearchOptions.Controls.Add(Me.Label7)
        Me.fraSearchOptions.Controls.Add(Me.cboCustomerRateProfile)
        Me.fraSearchOptions.Controls.Add(Me.Label4)
        Me.fraSearchOptions.Controls.Add(Me.chkHasRateProfileOnly)
        Me.fraSearchOptions.Controls.Add(Me.cboAgentContactGroup)
        Me.fraSearchOptions.Controls.Add(Me.Label1)
        Me.fraSearchOptions.Controls.Add(Me.chkShowServiceTimes)
        Me.fraSearchOptions.Controls.Add(Me.chkGetCarrierRates)
        Me.fraSearchOptions.Controls.Add(Me.txtAgentContactCode)
        Me.fraSearchOptions.Controls.Add(Me.lblContactCode)
        Me.fraSearchOptions.Controls.Add(Me.lblContactName)
        Me.fraSearchOptions.Location = New System.Drawing.Point(9, 55)
        Me.fraSearchOptions.Name = "fraSearchOptions"
        Me.fraSearchOptions.Size = New System.Drawing.Size(755, 185)
        Me.fraSearchOptions.TabIndex = 11
        Me.fraSearchOptions.TabStop = False
        Me.fraSearchOptions.Text = "Carrier Search Options"
        '
        'chkIsExpedited
        '
        Me.chkIsExpedited.Location = New System.Drawing.Point(13, 148)
        Me.chkIsExpedited.Name = "chkIsExpedited"
        Me.chkIsExpedited.Size = New System.Drawing.Size(157, 18)
        Me.chkIsExpedited.TabIndex = 10
        Me.chkIsExpedited.Text = "Expedited Service Only"
        '
        'txtCustomerContactName
        '
        Me.txtCustomerContactName.AlwaysReadOnly = True
        Me.txtCustomerContactName.Location = New System.Drawing.Point(610, 100)
        Me.txtCustomerContactName.Name = "txtCustomerContactName"
        Me.txtCustomerContactName.ReadOnly = True
        Me.txtCustomerContactName.Size = New System.Drawing.Size(138, 20)
        Me.txtCustomerContactName.TabIndex = 22
        '
        'txtCustomerContactCode
        '
        Me.txtCustomerContactCode.AcceptsReturn = True
        Me.txtCustomerContactCode.AlwaysReadOnly = False
        Me.txtCustomerContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerContactCode.Location = New System.Drawing.Point(544, 100)
        Me.txtCustomerContactCode.MaxLength = 0
        Me.txtCustomerContactCode.Name = "txtCustomerContactCode"
        Me.txtCustomerContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtCustomerContactCode.TabIndex = 21
        '
        'txtLoadHistoryToState
        '
        Me.txtLoadHistoryToState.AcceptsReturn = True
        Me.txtLoadHistoryToState.AlwaysReadOnly = False
        Me.txtLoadHistoryToState.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadHistoryToState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadHistoryToState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadHistoryToState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadHistoryToState.Location = New System.Drawing.Point(345, 76)
        Me.txtLoadHistoryToState.MaxLength = 10
        Me.txtLoadHistoryToState.Name = "txtLoadHistoryToState"
        Me.txtLoadHistoryToState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadHistoryToState.Size = New System.Drawing.Size(64, 21)
        Me.txtLoadHistoryToState.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(257, 79)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "To State/Loc:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(257, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Load History"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(11, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Dist. List:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDistributionList
        '
        Me.cboDistributionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistributionList.Location = New System.Drawing.Point(93, 97)
        Me.cboDistributionList.Name = "cboDistributionList"
        Me.cboDistributionList.Size = New System.Drawing.Size(152, 21)
        Me.cboDistributionList.TabIndex = 7
        '
        'chkPerformWebRating
        '
        Me.chkPerformWebRating.Checked = True
        Me.chkPerformWebRating.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPerformWebRating.Location = New System.Drawing.Point(421, 42)
        Me.chkPerformWebRating.Name = "chkPerformWebRating"
        Me.chkPerformWebRating.Size = New System.Drawing.Size(160, 18)
        Me.chkPerformWebRating.TabIndex = 17
        Me.chkPerformWebRating.Text = "Perform Web Rating"
        '
        'txtLoadHistoryFromState
        '
        Me.txtLoadHistoryFromState.AcceptsReturn = True
        Me.txtLoadHistoryFromState.AlwaysReadOnly = False
        Me.txtLoadHistoryFromState.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadHistoryFromState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadHistoryFromState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadHistoryFromState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadHistoryFromState.Location = New System.Drawing.Point(345, 49)
        Me.txtLoadHistoryFromState.MaxLength = 10
        Me.txtLoadHistoryFromState.Name = "txtLoadHistoryFromState"
        Me.txtLoadHistoryFromState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadHistoryFromState.Size = New System.Drawing.Size(64, 21)
        Me.txtLoadHistoryFromState.TabIndex = 13
        '
        'lblAgentContactState
        '
        Me.lblAgentContactState.AutoSize = True
        Me.lblAgentContactState.BackColor = System.Drawing.SystemColors.Control
        Me.lblAgentContactState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAgentContactState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgentContactState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgentContactState.Location = New System.Drawing.Point(257, 52)
        Me.lblAgentContactState.Name = "lblAgentContactState"
        Me.lblAgentContactState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAgentContactState.Size = New System.Drawing.Size(84, 13)
        Me.lblAgentContactState.TabIndex = 12
        Me.lblAgentContactState.Text = "From State/Loc:"
        Me.lblAgentContactState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkReRoute
        '
        Me.lnkReRoute.AutoSize = True
        Me.lnkReRoute.Location = New System.Drawing.Point(667, 159)
        Me.lnkReRoute.Name = "lnkReRoute"
        Me.lnkReRoute.Size = New System.Drawing.Size(MODEBUTTON_WIDTH, 13)
        Me.lnkReRoute.TabIndex = 25
        Me.lnkReRoute.TabStop = True
        Me.lnkReRoute.Text = "Find Carriers >>"
        Me.lnkReRoute.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AcceptsReturn = True
        Me.txtAgentContactName.AlwaysReadOnly = False
        Me.txtAgentContactName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactName.Location = New System.Drawing.Point(93, 49)
        Me.txtAgentContactName.MaxLength = 0
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactName.Size = New System.Drawing.Size(152, 21)
        Me.txtAgentContactName.TabIndex = 3
        '
        'cboSearchEquipmentType
        '
        Me.cboSearchEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSearchEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchEquipmentType.Location = New System.Drawing.Point(93, 73)
        Me.cboSearchEquipmentType.Name = "cboSearchEquipmentType"
        Me.cboSearchEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchEquipmentType.Size = New System.Drawing.Size(152, 21)
        Me.cboSearchEquipmentType.TabIndex = 5
        '
        'chkGetCustomerRates
        '
        Me.chkGetCustomerRates.AutoSize = True
        Me.chkGetCustomerRates.Checked = True
        Me.chkGetCustomerRates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGetCustomerRates.Location = New System.Drawing.Point(421, 103)
        Me.chkGetCustomerRates.Name = "chkGetCustomerRates"
        Me.chkGetCustomerRates.Size = New System.Drawing.Size(122, 17)
        Me.chkGetCustomerRates.TabIndex = 20
        Me.chkGetCustomerRates.Text = "Get Cust. Rates For:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Equipment:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCustomerRateProfile
        '
        Me.cboCustomerRateProfile.BackColor = System.Drawing.SystemColors.Window
        Me.cboCustomerRateProfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCustomerRateProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomerRateProfile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCustomerRateProfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCustomerRateProfile.Location = New System.Drawing.Point(516, 124)
        Me.cboCustomerRateProfile.Name = "cboCustomerRateProfile"
        Me.cboCustomerRateProfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCustomerRateProfile.Size = New System.Drawing.Size(232, 21)
        Me.cboCustomerRateProfile.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(81, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Contact Group:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkHasRateProfileOnly
        '
        Me.chkHasRateProfileOnly.Checked = True
        Me.chkHasRateProfileOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHasRateProfileOnly.Location = New System.Drawing.Point(421, 23)
        Me.chkHasRateProfileOnly.Name = "chkHasRateProfileOnly"
        Me.chkHasRateProfileOnly.Size = New System.Drawing.Size(160, 18)
        Me.chkHasRateProfileOnly.TabIndex = 16
        Me.chkHasRateProfileOnly.Text = "Show Profiled Carriers Only"
        '
        'cboAgentContactGroup
        '
        Me.cboAgentContactGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgentContactGroup.Location = New System.Drawing.Point(93, 121)
        Me.cboAgentContactGroup.Name = "cboAgentContactGroup"
        Me.cboAgentContactGroup.Size = New System.Drawing.Size(152, 21)
        Me.cboAgentContactGroup.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(437, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Pricing Profile:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkShowServiceTimes
        '
        Me.chkShowServiceTimes.Checked = True
        Me.chkShowServiceTimes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowServiceTimes.Location = New System.Drawing.Point(421, MODEBUTTON_HEIGHT)
        Me.chkShowServiceTimes.Name = "chkShowServiceTimes"
        Me.chkShowServiceTimes.Size = New System.Drawing.Size(179, 16)
        Me.chkShowServiceTimes.TabIndex = 18
        Me.chkShowServiceTimes.Text = "Show Service Times"
        '
        'chkGetCarrierRates
        '
        Me.chkGetCarrierRates.Checked = True
        Me.chkGetCarrierRates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGetCarrierRates.Location = New System.Drawing.Point(421, 82)
        Me.chkGetCarrierRates.Name = "chkGetCarrierRates"
        Me.chkGetCarrierRates.Size = New System.Drawing.Size(157, 18)
        Me.chkGetCarrierRates.TabIndex = 19
        Me.chkGetCarrierRates.Text = "Get Carrier Rates"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(93, 24)
        Me.txtAgentContactCode.MaxLength = 10
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentContactCode.TabIndex = 1
        '
        'lblContactCode
        '
        Me.lblContactCode.AutoSize = True
        Me.lblContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCode.Location = New System.Drawing.Point(9, 24)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactCode.Size = New System.Drawing.Size(36, 13)
        Me.lblContactCode.TabIndex = 0
        Me.lblContactCode.Text = "Code:"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(9, 49)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(38, 13)
        Me.lblContactName.TabIndex = 2
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRecommendationReason
        '
        Me.txtRecommendationReason.AlwaysReadOnly = True
        Me.txtRecommendationReason.Location = New System.Drawing.Point(105, 34)
        Me.txtRecommendationReason.Name = "txtRecommendationReason"
        Me.txtRecommendationReason.ReadOnly = True
        Me.txtRecommendationReason.Size = New System.Drawing.Size(232, 20)
        Me.txtRecommendationReason.TabIndex = 3
        Me.txtRecommendationReason.Text = "Default mode, default equipment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Reason:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Recommendation:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRecommendation
        '
        Me.txtRecommendation.AlwaysReadOnly = True
        Me.txtRecommendation.Location = New System.Drawing.Point(105, 10)
        Me.txtRecommendation.Name = "txtRecommendation"
        Me.txtRecommendation.ReadOnly = True
        Me.txtRecommendation.Size = New System.Drawing.Size(232, 20)
        Me.txtRecommendation.TabIndex = 1
        Me.txtRecommendation.Text = "LTL, 53' Dry Van"
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(449, 10)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(214, 21)
        Me.cboEquipmentType.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(345, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Selected Equipment:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEquipmentTypeWarning
        '
        Me.lblEquipmentTypeWarning.AutoSize = True
        Me.lblEquipmentTypeWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentTypeWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentTypeWarning.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentTypeWarning.ForeColor = System.Drawing.Color.Red
        Me.lblEquipmentTypeWarning.Location = New System.Drawing.Point(669, 13)
        Me.lblEquipmentTypeWarning.Name = "lblEquipmentTypeWarning"
        Me.lblEquipmentTypeWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentTypeWarning.Size = New System.Drawing.Size(98, 13)
        Me.lblEquipmentTypeWarning.TabIndex = 6
        Me.lblEquipmentTypeWarning.Text = "Not recommended!"
        Me.lblEquipmentTypeWarning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagContactServices
        '
        Me.pagContactServices.BackColor = System.Drawing.SystemColors.Control
        Me.pagContactServices.Controls.Add(Me.panContactServices)
        Me.pagContactServices.Location = New System.Drawing.Point(4, 22)
        Me.pagContactServices.Name = "pagContactServices"
        Me.pagContactServices.Padding = New System.Windows.Forms.Padding(3)
        Me.pagContactServices.Size = New System.Drawing.Size(773, 246)
        Me.pagContactServices.TabIndex = 0
        Me.pagContactServices.Text = "Search Results"
        '
        'panContactServices
        '
        Me.panContactServices.AutoScroll = True
        Me.panContactServices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panContactServices.GridMemberType = Nothing
        Me.panContactServices.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly
        Me.panContactServices.IsReadOnly = False
        Me.panContactServices.IsUS = True
        Me.panContactServices.LoadInvoiceIsReadOnly = False
        Me.panContactServices.Location = New System.Drawing.Point(4, 3)
        Me.panContactServices.Name = "panContactServices"
        Me.panContactServices.RowPadding = 0
        Me.panContactServices.Size = New System.Drawing.Size(780, 154)
        Me.panContactServices.SystemOfMeasurement = "English"
        Me.panContactServices.TabIndex = 0
        '
        'pagNewBidRequest
        '
        Me.pagNewBidRequest.BackColor = System.Drawing.SystemColors.Control
        Me.pagNewBidRequest.Controls.Add(Me.fraRecipients)
        Me.pagNewBidRequest.Location = New System.Drawing.Point(4, 22)
        Me.pagNewBidRequest.Name = "pagNewBidRequest"
        Me.pagNewBidRequest.Size = New System.Drawing.Size(773, 246)
        Me.pagNewBidRequest.TabIndex = 2
        Me.pagNewBidRequest.Text = "Request New Bids"
        '
        'fraRecipients
        '
        Me.fraRecipients.Controls.Add(Me.ctlBidRecipients)
        Me.fraRecipients.Location = New System.Drawing.Point(7, 3)
        Me.fraRecipients.Name = "fraRecipients"
        Me.fraRecipients.Size = New System.Drawing.Size(445, 155)
        Me.fraRecipients.TabIndex = 4
        Me.fraRecipients.TabStop = False
        Me.fraRecipients.Text = "Recipients"
        '
        'ctlBidRecipients
        '
        Me.ctlBidRecipients.BidDataset = Nothing
        Me.ctlBidRecipients.Location = New System.Drawing.Point(5, 12)
        Me.ctlBidRecipients.MinimumSize = New System.Drawing.Size(428, 128)
        Me.ctlBidRecipients.Name = "ctlBidRecipients"
        Me.ctlBidRecipients.Size = New System.Drawing.Size(428, 140)
        Me.ctlBidRecipients.SystemOfMeasurement = Nothing
        Me.ctlBidRecipients.TabIndex = 0
        '
        'pagBids
        '
        Me.pagBids.BackColor = System.Drawing.SystemColors.Control
        Me.pagBids.Controls.Add(Me.fraBids)
        Me.pagBids.Location = New System.Drawing.Point(4, 22)
        Me.pagBids.Name = "pagBids"
        Me.pagBids.Size = New System.Drawing.Size(773, 246)
        Me.pagBids.TabIndex = 4
        Me.pagBids.Text = "Existing Bids"
        '
        'fraBids
        '
        Me.fraBids.Controls.Add(Me.ctlBids)
        Me.fraBids.Location = New System.Drawing.Point(7, 3)
        Me.fraBids.Name = "fraBids"
        Me.fraBids.Size = New System.Drawing.Size(451, 170)
        Me.fraBids.TabIndex = 14
        Me.fraBids.TabStop = False
        '
        'ctlBids
        '
        Me.ctlBids.DistributionListID = 0
        Me.ctlBids.IsReadOnly = False
        Me.ctlBids.Location = New System.Drawing.Point(5, 12)
        Me.ctlBids.MinimumSize = New System.Drawing.Size(428, 128)
        Me.ctlBids.Name = "ctlBids"
        Me.ctlBids.ReturnForm = Nothing
        Me.ctlBids.Size = New System.Drawing.Size(428, 140)
        Me.ctlBids.TabIndex = 1
        '
        'lnkCreateQuote
        '
        Me.lnkCreateQuote.AutoSize = True
        Me.lnkCreateQuote.Location = New System.Drawing.Point(227, 506)
        Me.lnkCreateQuote.Name = "lnkCreateQuote"
        Me.lnkCreateQuote.Size = New System.Drawing.Size(95, 13)
        Me.lnkCreateQuote.TabIndex = 6
        Me.lnkCreateQuote.TabStop = True
        Me.lnkCreateQuote.Text = "Create New Quote"
        Me.lnkCreateQuote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOpenParentObject
        '
        Me.lnkOpenParentObject.AutoSize = True
        Me.lnkOpenParentObject.Location = New System.Drawing.Point(18, 506)
        Me.lnkOpenParentObject.Name = "lnkOpenParentObject"
        Me.lnkOpenParentObject.Size = New System.Drawing.Size(MODEBUTTON_HEIGHT, 13)
        Me.lnkOpenParentObject.TabIndex = 4
        Me.lnkOpenParentObject.TabStop = True
        Me.lnkOpenParentObject.Text = "Open Order"
        Me.lnkOpenParentObject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(744, 506)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 7
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraHeader
        '
        Me.fraHeader.Controls.Add(Me.panPayment)
        Me.fraHeader.Controls.Add(Me.lblDropoffRequestedLocation)
        Me.fraHeader.Controls.Add(Me.Label25)
        Me.fraHeader.Controls.Add(Me.lblPickupRequestedLocation)
        Me.fraHeader.Controls.Add(Me.Label23)
        Me.fraHeader.Controls.Add(Me.Label22)
        Me.fraHeader.Controls.Add(Me.lblDropoffRequestedDate)
        Me.fraHeader.Controls.Add(Me.Label21)
        Me.fraHeader.Controls.Add(Me.lblPickupRequestedDate)
        Me.fraHeader.Controls.Add(Me.Label19)
        Me.fraHeader.Controls.Add(Me.lblOrderContactName)
        Me.fraHeader.Controls.Add(Me.lblTotalLength)
        Me.fraHeader.Controls.Add(Me.Label11)
        Me.fraHeader.Controls.Add(Me.lblTotalCube)
        Me.fraHeader.Controls.Add(Me.Label9)
        Me.fraHeader.Controls.Add(Me.lblTotalActualWeight)
        Me.fraHeader.Controls.Add(Me.Label5)
        Me.fraHeader.Controls.Add(Me.lblOrderNumber)
        Me.fraHeader.Controls.Add(Me.Label2)
        Me.fraHeader.Location = New System.Drawing.Point(8, 2)
        Me.fraHeader.Name = "fraHeader"
        Me.fraHeader.Size = New System.Drawing.Size(780, 81)
        Me.fraHeader.TabIndex = 0
        Me.fraHeader.TabStop = False
        '
        'panPayment
        '
        Me.panPayment.Controls.Add(Me.Label15)
        Me.panPayment.Controls.Add(Me.txt3PContactName)
        Me.panPayment.Controls.Add(Me.txt3PContactCode)
        Me.panPayment.Controls.Add(Me.opt3P)
        Me.panPayment.Controls.Add(Me.optDNS)
        Me.panPayment.Controls.Add(Me.optCOL)
        Me.panPayment.Controls.Add(Me.optPPD)
        Me.panPayment.Location = New System.Drawing.Point(537, 8)
        Me.panPayment.Name = "panPayment"
        Me.panPayment.Size = New System.Drawing.Size(238, 70)
        Me.panPayment.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(4, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Payment Terms"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt3PContactName
        '
        Me.txt3PContactName.AlwaysReadOnly = True
        Me.txt3PContactName.Location = New System.Drawing.Point(116, 48)
        Me.txt3PContactName.Name = "txt3PContactName"
        Me.txt3PContactName.ReadOnly = True
        Me.txt3PContactName.Size = New System.Drawing.Size(118, 20)
        Me.txt3PContactName.TabIndex = 5
        '
        'txt3PContactCode
        '
        Me.txt3PContactCode.AcceptsReturn = True
        Me.txt3PContactCode.AlwaysReadOnly = False
        Me.txt3PContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txt3PContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt3PContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt3PContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt3PContactCode.Location = New System.Drawing.Point(48, 48)
        Me.txt3PContactCode.MaxLength = 0
        Me.txt3PContactCode.Name = "txt3PContactCode"
        Me.txt3PContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3PContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txt3PContactCode.TabIndex = 4
        '
        'opt3P
        '
        Me.opt3P.Location = New System.Drawing.Point(7, 48)
        Me.opt3P.Name = "opt3P"
        Me.opt3P.Size = New System.Drawing.Size(48, 16)
        Me.opt3P.TabIndex = 3
        Me.opt3P.Text = "3P"
        '
        'optDNS
        '
        Me.optDNS.Checked = True
        Me.optDNS.Location = New System.Drawing.Point(116, 17)
        Me.optDNS.Name = "optDNS"
        Me.optDNS.Size = New System.Drawing.Size(104, 18)
        Me.optDNS.TabIndex = 6
        Me.optDNS.TabStop = True
        Me.optDNS.Text = "Do Not Specify"
        '
        'optCOL
        '
        Me.optCOL.Location = New System.Drawing.Point(7, 32)
        Me.optCOL.Name = "optCOL"
        Me.optCOL.Size = New System.Drawing.Size(112, 16)
        Me.optCOL.TabIndex = 2
        Me.optCOL.Text = "COL (Code)"
        '
        'optPPD
        '
        Me.optPPD.Location = New System.Drawing.Point(7, 17)
        Me.optPPD.Name = "optPPD"
        Me.optPPD.Size = New System.Drawing.Size(112, 16)
        Me.optPPD.TabIndex = 1
        Me.optPPD.Text = "PPD (Code)"
        '
        'lblDropoffRequestedLocation
        '
        Me.lblDropoffRequestedLocation.AutoSize = True
        Me.lblDropoffRequestedLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblDropoffRequestedLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDropoffRequestedLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDropoffRequestedLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDropoffRequestedLocation.Location = New System.Drawing.Point(270, 54)
        Me.lblDropoffRequestedLocation.Name = "lblDropoffRequestedLocation"
        Me.lblDropoffRequestedLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDropoffRequestedLocation.Size = New System.Drawing.Size(99, 13)
        Me.lblDropoffRequestedLocation.TabIndex = 11
        Me.lblDropoffRequestedLocation.Text = "Houston, TX 77029"
        Me.lblDropoffRequestedLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(202, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "Destination:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPickupRequestedLocation
        '
        Me.lblPickupRequestedLocation.AutoSize = True
        Me.lblPickupRequestedLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupRequestedLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupRequestedLocation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupRequestedLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupRequestedLocation.Location = New System.Drawing.Point(64, 54)
        Me.lblPickupRequestedLocation.Name = "lblPickupRequestedLocation"
        Me.lblPickupRequestedLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupRequestedLocation.Size = New System.Drawing.Size(96, 13)
        Me.lblPickupRequestedLocation.TabIndex = 5
        Me.lblPickupRequestedLocation.Text = "Atlanta, GA 30339"
        Me.lblPickupRequestedLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Origin:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 33)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Customer:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDropoffRequestedDate
        '
        Me.lblDropoffRequestedDate.AutoSize = True
        Me.lblDropoffRequestedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblDropoffRequestedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDropoffRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDropoffRequestedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDropoffRequestedDate.Location = New System.Drawing.Point(270, 33)
        Me.lblDropoffRequestedDate.Name = "lblDropoffRequestedDate"
        Me.lblDropoffRequestedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDropoffRequestedDate.Size = New System.Drawing.Size(100, 13)
        Me.lblDropoffRequestedDate.TabIndex = 9
        Me.lblDropoffRequestedDate.Text = "1/28/2006 8:00 AM"
        Me.lblDropoffRequestedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(202, 33)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(59, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Deliver By:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPickupRequestedDate
        '
        Me.lblPickupRequestedDate.AutoSize = True
        Me.lblPickupRequestedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupRequestedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupRequestedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupRequestedDate.Location = New System.Drawing.Point(270, 12)
        Me.lblPickupRequestedDate.Name = "lblPickupRequestedDate"
        Me.lblPickupRequestedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupRequestedDate.Size = New System.Drawing.Size(105, 13)
        Me.lblPickupRequestedDate.TabIndex = 7
        Me.lblPickupRequestedDate.Text = "1/27/2006 12:00 PM"
        Me.lblPickupRequestedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(202, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(41, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Pickup:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderContactName
        '
        Me.lblOrderContactName.AutoSize = True
        Me.lblOrderContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderContactName.Location = New System.Drawing.Point(64, 33)
        Me.lblOrderContactName.Name = "lblOrderContactName"
        Me.lblOrderContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderContactName.Size = New System.Drawing.Size(107, 13)
        Me.lblOrderContactName.TabIndex = 3
        Me.lblOrderContactName.Text = "Contoso Supply Co."
        Me.lblOrderContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalLength
        '
        Me.lblTotalLength.AutoSize = True
        Me.lblTotalLength.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLength.Location = New System.Drawing.Point(452, 54)
        Me.lblTotalLength.Name = "lblTotalLength"
        Me.lblTotalLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLength.Size = New System.Drawing.Size(30, 13)
        Me.lblTotalLength.TabIndex = 17
        Me.lblTotalLength.Text = "20 ft"
        Me.lblTotalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(405, 54)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Length:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCube
        '
        Me.lblTotalCube.AutoSize = True
        Me.lblTotalCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCube.Location = New System.Drawing.Point(452, 33)
        Me.lblTotalCube.Name = "lblTotalCube"
        Me.lblTotalCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCube.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalCube.TabIndex = 15
        Me.lblTotalCube.Text = "30 ft³"
        Me.lblTotalCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(405, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Cube:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalActualWeight
        '
        Me.lblTotalActualWeight.AutoSize = True
        Me.lblTotalActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeight.Location = New System.Drawing.Point(452, 12)
        Me.lblTotalActualWeight.Name = "lblTotalActualWeight"
        Me.lblTotalActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeight.Size = New System.Drawing.Size(41, 13)
        Me.lblTotalActualWeight.TabIndex = 13
        Me.lblTotalActualWeight.Text = "500 lbs"
        Me.lblTotalActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(405, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Weight:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderNumber
        '
        Me.lblOrderNumber.AutoSize = True
        Me.lblOrderNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderNumber.Location = New System.Drawing.Point(64, 12)
        Me.lblOrderNumber.Name = "lblOrderNumber"
        Me.lblOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderNumber.Size = New System.Drawing.Size(53, 13)
        Me.lblOrderNumber.TabIndex = 1
        Me.lblOrderNumber.Text = "564879-2"
        Me.lblOrderNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Order #:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panModes
        '
        Me.panModes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panModes.Location = New System.Drawing.Point(8, 87)
        Me.panModes.Name = "panModes"
        Me.panModes.Size = New System.Drawing.Size(808, MODEBUTTON_HEIGHT)
        Me.panModes.TabIndex = 1
        '
        'chkMNC
        '
        Me.chkMNC.AutoSize = True
        Me.chkMNC.Location = New System.Drawing.Point(188, 56)
        Me.chkMNC.Name = "chkMNC"
        Me.chkMNC.Size = New System.Drawing.Size(106, 17)
        Me.chkMNC.TabIndex = 18
        Me.chkMNC.Text = "Notify Consignee"
        '
        'frmShipmentRouter
        '
        Me.ClientSize = New System.Drawing.Size(821, 530)
        Me.Controls.Add(Me.fraAccessorials)
        Me.Controls.Add(Me.lnkCreateLoad)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkCreateQuote)
        Me.Controls.Add(Me.lnkOpenParentObject)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraHeader)
        Me.Controls.Add(Me.panModes)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(837, 569)
        Me.Name = "frmShipmentRouter"
        Me.Text = "Shipment Router"
        Me.fraAccessorials.ResumeLayout(False)
        Me.fraAccessorials.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.pagOptions.ResumeLayout(False)
        Me.pagOptions.PerformLayout()
        Me.fraSearchOptions.ResumeLayout(False)
        Me.fraSearchOptions.PerformLayout()
        Me.pagContactServices.ResumeLayout(False)
        Me.pagNewBidRequest.ResumeLayout(False)
        Me.fraRecipients.ResumeLayout(False)
        Me.pagBids.ResumeLayout(False)
        Me.fraBids.ResumeLayout(False)
        Me.fraHeader.ResumeLayout(False)
        Me.fraHeader.PerformLayout()
        Me.panPayment.ResumeLayout(False)
        Me.panPayment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
