Partial Class frmLoad
	Inherits PRILAVEX.frmTFBase

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoad))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imlMain = New System.Windows.Forms.ImageList(Me.components)
        Me.optShowTracking = New System.Windows.Forms.RadioButton()
        Me.optShowNotes = New System.Windows.Forms.RadioButton()
        Me.optShowAllEvents = New System.Windows.Forms.RadioButton()
        Me.optShowOrderStops = New System.Windows.Forms.RadioButton()
        Me.optShowAllStops = New System.Windows.Forms.RadioButton()
        Me.lblTotalDimWeightData = New System.Windows.Forms.Label()
        Me.lblTotalDimWeight = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lnkEditItems = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagStops = New System.Windows.Forms.TabPage()
        Me.tabStops = New System.Windows.Forms.TabControl()
        Me.pagStopDetails = New System.Windows.Forms.TabPage()
        Me.chkBOLOrNotificationSent = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAppointmentNumber = New PRILAVEX.ctlTFTextBox()
        Me.chkPickupOrDropoffIsScheduled = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAgentContactPersonEmail = New PRILAVEX.ctlTFTextBox()
        Me.tfdecTotalLength = New PRILAVEX.ctlTFDecimal()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.timPickupOrDropoffTimeEnd = New PRILAVEX.ctlTFTime()
        Me.tfphoAgentContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.lnkGetStopAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtStopAgentName = New PRILAVEX.ctlTFTextBox()
        Me.txtStopAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tfphoAgentContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.timPickupOrDropoffTimeBegin = New PRILAVEX.ctlTFTime()
        Me.lnkGetAgentContact = New System.Windows.Forms.LinkLabel()
        Me.datPickupOrDropoffDate = New PRILAVEX.ctlTFDate()
        Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.lblPickupOrDropoffDate = New System.Windows.Forms.Label()
        Me.txtAgentContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pagStopOrders = New System.Windows.Forms.TabPage()
        Me.tflvwLoadStopOrders = New PRILAVEX.ctlTFListview()
        Me.panStopOrderButtons = New System.Windows.Forms.Panel()
        Me.lnkLoadStopOrdersEditItems = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopOrdersAddNew = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopOrdersEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopOrdersDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopOrdersAdd = New System.Windows.Forms.LinkLabel()
        Me.panStopOrderTotals = New System.Windows.Forms.Panel()
        Me.lblStopOrderCubeData = New System.Windows.Forms.Label()
        Me.lblStopOrderCube = New System.Windows.Forms.Label()
        Me.lblStopOrderDimWeightData = New System.Windows.Forms.Label()
        Me.lblStopOrderDimWeight = New System.Windows.Forms.Label()
        Me.lblStopOrderPalletsData = New System.Windows.Forms.Label()
        Me.lblStopOrderPallets = New System.Windows.Forms.Label()
        Me.lblStopOrderMileageData = New System.Windows.Forms.Label()
        Me.lblStopOrderPiecesData = New System.Windows.Forms.Label()
        Me.lblStopOrderActualWeightData = New System.Windows.Forms.Label()
        Me.lblStopOrderMileage = New System.Windows.Forms.Label()
        Me.lblStopOrderActualWeight = New System.Windows.Forms.Label()
        Me.lblStopOrderPieces = New System.Windows.Forms.Label()
        Me.fraStops = New System.Windows.Forms.GroupBox()
        Me.panStopButtons = New System.Windows.Forms.Panel()
        Me.lnkLoadStopsDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopsEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopsAddDrop = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadStopsAddPick = New System.Windows.Forms.LinkLabel()
        Me.cmdLoadStopsMoveDown = New System.Windows.Forms.Button()
        Me.cmdLoadStopsMoveUp = New System.Windows.Forms.Button()
        Me.tflvwStops = New PRILAVEX.ctlTFListview()
        Me.pagOrders = New System.Windows.Forms.TabPage()
        Me.fraOrderStops = New System.Windows.Forms.GroupBox()
        Me.lnkLoadStopOrderItems = New System.Windows.Forms.LinkLabel()
        Me.tflvwOrderStops = New PRILAVEX.ctlTFListview()
        Me.fraOrders = New System.Windows.Forms.GroupBox()
        Me.panOrderTotals = New System.Windows.Forms.Panel()
        Me.lblOrderCubeData = New System.Windows.Forms.Label()
        Me.lblOrderCube = New System.Windows.Forms.Label()
        Me.lblOrderDimWeightData = New System.Windows.Forms.Label()
        Me.lblOrderDimWeight = New System.Windows.Forms.Label()
        Me.lblOrderPalletsData = New System.Windows.Forms.Label()
        Me.lblOrderPallets = New System.Windows.Forms.Label()
        Me.lblOrderMileageData = New System.Windows.Forms.Label()
        Me.lblOrderPiecesData = New System.Windows.Forms.Label()
        Me.lblOrderActualWeightData = New System.Windows.Forms.Label()
        Me.lblOrderMileage = New System.Windows.Forms.Label()
        Me.lblOrderActualWeight = New System.Windows.Forms.Label()
        Me.lblOrderPieces = New System.Windows.Forms.Label()
        Me.panOrdersButtons = New System.Windows.Forms.Panel()
        Me.lnkLoadOrdersImport = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadOrdersDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadOrdersEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadOrdersAdd = New System.Windows.Forms.LinkLabel()
        Me.tflvwOrders = New PRILAVEX.ctlTFListview()
        Me.pagInvoices = New System.Windows.Forms.TabPage()
        Me.fraCosts = New System.Windows.Forms.GroupBox()
        Me.lnkCreateCostAdvance = New System.Windows.Forms.LinkLabel()
        Me.lnkGetCostImages = New System.Windows.Forms.LinkLabel()
        Me.lnkPrintCarrierBOL = New System.Windows.Forms.LinkLabel()
        Me.lnkPrintCarrierRateConfirmation = New System.Windows.Forms.LinkLabel()
        Me.lnkAdjustCost = New System.Windows.Forms.LinkLabel()
        Me.panCostsButtons = New System.Windows.Forms.Panel()
        Me.lnkTFTrack = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteCost = New System.Windows.Forms.LinkLabel()
        Me.lnkEditCost = New System.Windows.Forms.LinkLabel()
        Me.lnkAddCost = New System.Windows.Forms.LinkLabel()
        Me.tflvwCosts = New PRILAVEX.ctlTFListview()
        Me.lnkPrintCost = New System.Windows.Forms.LinkLabel()
        Me.fraCharges = New System.Windows.Forms.GroupBox()
        Me.lnkSalesReps = New System.Windows.Forms.LinkLabel()
        Me.lnkCreateChargeAdvance = New System.Windows.Forms.LinkLabel()
        Me.lnkGetChargeImages = New System.Windows.Forms.LinkLabel()
        Me.lnkPrintCustomerRateConfirmation = New System.Windows.Forms.LinkLabel()
        Me.lnkAdjustCharge = New System.Windows.Forms.LinkLabel()
        Me.panChargesButtons = New System.Windows.Forms.Panel()
        Me.lnkDeleteCharge = New System.Windows.Forms.LinkLabel()
        Me.lnkEditCharge = New System.Windows.Forms.LinkLabel()
        Me.lnkAddCharge = New System.Windows.Forms.LinkLabel()
        Me.tflvwCharges = New PRILAVEX.ctlTFListview()
        Me.lnkPrintCharge = New System.Windows.Forms.LinkLabel()
        Me.pagEvents = New System.Windows.Forms.TabPage()
        Me.fraComments = New System.Windows.Forms.GroupBox()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.fraEvents = New System.Windows.Forms.GroupBox()
        Me.panNoteButtons = New System.Windows.Forms.Panel()
        Me.lnkAddTracking = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteNote = New System.Windows.Forms.LinkLabel()
        Me.lnkAddNote = New System.Windows.Forms.LinkLabel()
        Me.tflvwEvents = New PRILAVEX.ctlTFListview()
        Me.panMainLinks = New System.Windows.Forms.Panel()
        Me.lnkDispatch = New System.Windows.Forms.LinkLabel()
        Me.lnkAllocateCosts = New System.Windows.Forms.LinkLabel()
        Me.lnkLoadAssign = New System.Windows.Forms.LinkLabel()
        Me.lnkToggleLoadCanceled = New System.Windows.Forms.LinkLabel()
        Me.lnkPOD = New System.Windows.Forms.LinkLabel()
        Me.lnkBids = New System.Windows.Forms.LinkLabel()
        Me.lnkDriversEquipment = New System.Windows.Forms.LinkLabel()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtWorkflowStatusNotes = New PRILAVEX.ctlTFTextBox()
        Me.lnkAssign = New System.Windows.Forms.LinkLabel()
        Me.txtAssignedToUser = New PRILAVEX.ctlTFTextBox()
        Me.lnkUpdateWorkflowStatus = New System.Windows.Forms.LinkLabel()
        Me.lblTotalCostBalance = New System.Windows.Forms.Label()
        Me.lblTotalChargeBalance = New System.Windows.Forms.Label()
        Me.lblTotalCostBalanceData = New System.Windows.Forms.Label()
        Me.lblTotalChargeBalanceData = New System.Windows.Forms.Label()
        Me.txtLoadStatus = New PRILAVEX.ctlTFTextBox()
        Me.lblNetRevenue = New System.Windows.Forms.Label()
        Me.lblNetRevenueData = New System.Windows.Forms.Label()
        Me.lblTotalCostsData = New System.Windows.Forms.Label()
        Me.lblTotalCostsLabel = New System.Windows.Forms.Label()
        Me.lblTotalChargesData = New System.Windows.Forms.Label()
        Me.lblTotalChargesLabel = New System.Windows.Forms.Label()
        Me.lnkGetDefaultAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtDefaultAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoadType = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tabMain.SuspendLayout()
        Me.pagStops.SuspendLayout()
        Me.tabStops.SuspendLayout()
        Me.pagStopDetails.SuspendLayout()
        Me.pagStopOrders.SuspendLayout()
        Me.panStopOrderButtons.SuspendLayout()
        Me.panStopOrderTotals.SuspendLayout()
        Me.fraStops.SuspendLayout()
        Me.panStopButtons.SuspendLayout()
        Me.pagOrders.SuspendLayout()
        Me.fraOrderStops.SuspendLayout()
        Me.fraOrders.SuspendLayout()
        Me.panOrderTotals.SuspendLayout()
        Me.panOrdersButtons.SuspendLayout()
        Me.pagInvoices.SuspendLayout()
        Me.fraCosts.SuspendLayout()
        Me.panCostsButtons.SuspendLayout()
        Me.fraCharges.SuspendLayout()
        Me.panChargesButtons.SuspendLayout()
        Me.pagEvents.SuspendLayout()
        Me.fraComments.SuspendLayout()
        Me.fraEvents.SuspendLayout()
        Me.panNoteButtons.SuspendLayout()
        Me.panMainLinks.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlMain
        '
        Me.imlMain.ImageStream = CType(resources.GetObject("imlMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMain.Images.SetKeyName(0, "")
        Me.imlMain.Images.SetKeyName(1, "")
        '
        'optShowTracking
        '
        Me.optShowTracking.Location = New System.Drawing.Point(104, 17)
        Me.optShowTracking.Name = "optShowTracking"
        Me.optShowTracking.Size = New System.Drawing.Size(96, 16)
        Me.optShowTracking.TabIndex = 1
        Me.optShowTracking.Text = "Show Tracking"
        '
        'optShowNotes
        '
        Me.optShowNotes.Checked = True
        Me.optShowNotes.Location = New System.Drawing.Point(8, 17)
        Me.optShowNotes.Name = "optShowNotes"
        Me.optShowNotes.Size = New System.Drawing.Size(88, 16)
        Me.optShowNotes.TabIndex = 0
        Me.optShowNotes.TabStop = True
        Me.optShowNotes.Text = "Show Notes"
        '
        'optShowAllEvents
        '
        Me.optShowAllEvents.Location = New System.Drawing.Point(216, 17)
        Me.optShowAllEvents.Name = "optShowAllEvents"
        Me.optShowAllEvents.Size = New System.Drawing.Size(154, 16)
        Me.optShowAllEvents.TabIndex = 2
        Me.optShowAllEvents.Text = "Show All Events"
        '
        'optShowOrderStops
        '
        Me.optShowOrderStops.Checked = True
        Me.optShowOrderStops.Location = New System.Drawing.Point(168, 16)
        Me.optShowOrderStops.Name = "optShowOrderStops"
        Me.optShowOrderStops.Size = New System.Drawing.Size(232, 16)
        Me.optShowOrderStops.TabIndex = 2
        Me.optShowOrderStops.TabStop = True
        Me.optShowOrderStops.Text = "Pickups and Dropoffs for Selected Order"
        '
        'optShowAllStops
        '
        Me.optShowAllStops.Location = New System.Drawing.Point(16, 16)
        Me.optShowAllStops.Name = "optShowAllStops"
        Me.optShowAllStops.Size = New System.Drawing.Size(152, 16)
        Me.optShowAllStops.TabIndex = 1
        Me.optShowAllStops.Text = "All Pickups and Dropoffs"
        '
        'lblTotalDimWeightData
        '
        Me.lblTotalDimWeightData.AutoSize = True
        Me.lblTotalDimWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeightData.Location = New System.Drawing.Point(472, 8)
        Me.lblTotalDimWeightData.Name = "lblTotalDimWeightData"
        Me.lblTotalDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeightData.Size = New System.Drawing.Size(0, 17)
        Me.lblTotalDimWeightData.TabIndex = 36
        Me.lblTotalDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalDimWeight
        '
        Me.lblTotalDimWeight.AutoSize = True
        Me.lblTotalDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeight.Location = New System.Drawing.Point(392, 8)
        Me.lblTotalDimWeight.Name = "lblTotalDimWeight"
        Me.lblTotalDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeight.Size = New System.Drawing.Size(0, 17)
        Me.lblTotalDimWeight.TabIndex = 35
        Me.lblTotalDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(144, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(0, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(104, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(0, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(56, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(0, 17)
        Me.Label8.TabIndex = 28
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(232, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(0, 17)
        Me.Label9.TabIndex = 32
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(352, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(0, 17)
        Me.Label10.TabIndex = 34
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(0, 17)
        Me.Label11.TabIndex = 27
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(272, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(0, 17)
        Me.Label12.TabIndex = 33
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(192, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(0, 17)
        Me.Label13.TabIndex = 31
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEditItems
        '
        Me.lnkEditItems.Location = New System.Drawing.Point(2, 86)
        Me.lnkEditItems.Name = "lnkEditItems"
        Me.lnkEditItems.Size = New System.Drawing.Size(52, 15)
        Me.lnkEditItems.TabIndex = 4
        Me.lnkEditItems.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(2, 46)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel6
        '
        Me.LinkLabel6.Location = New System.Drawing.Point(2, 66)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel6.TabIndex = 3
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel7
        '
        Me.LinkLabel7.Location = New System.Drawing.Point(2, 26)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel7.TabIndex = 1
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagStops)
        Me.tabMain.Controls.Add(Me.pagOrders)
        Me.tabMain.Controls.Add(Me.pagInvoices)
        Me.tabMain.Controls.Add(Me.pagEvents)
        Me.tabMain.Location = New System.Drawing.Point(8, 99)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(611, 334)
        Me.tabMain.TabIndex = 1
        '
        'pagStops
        '
        Me.pagStops.BackColor = System.Drawing.SystemColors.Control
        Me.pagStops.Controls.Add(Me.tabStops)
        Me.pagStops.Controls.Add(Me.fraStops)
        Me.pagStops.Location = New System.Drawing.Point(4, 22)
        Me.pagStops.Name = "pagStops"
        Me.pagStops.Size = New System.Drawing.Size(603, 308)
        Me.pagStops.TabIndex = 5
        Me.pagStops.Text = "Stop Details"
        '
        'tabStops
        '
        Me.tabStops.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabStops.Controls.Add(Me.pagStopDetails)
        Me.tabStops.Controls.Add(Me.pagStopOrders)
        Me.tabStops.Location = New System.Drawing.Point(8, 113)
        Me.tabStops.Name = "tabStops"
        Me.tabStops.SelectedIndex = 0
        Me.tabStops.Size = New System.Drawing.Size(520, 203)
        Me.tabStops.TabIndex = 0
        '
        'pagStopDetails
        '
        Me.pagStopDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pagStopDetails.Controls.Add(Me.chkBOLOrNotificationSent)
        Me.pagStopDetails.Controls.Add(Me.Label16)
        Me.pagStopDetails.Controls.Add(Me.txtAppointmentNumber)
        Me.pagStopDetails.Controls.Add(Me.chkPickupOrDropoffIsScheduled)
        Me.pagStopDetails.Controls.Add(Me.Label15)
        Me.pagStopDetails.Controls.Add(Me.txtAgentContactPersonEmail)
        Me.pagStopDetails.Controls.Add(Me.tfdecTotalLength)
        Me.pagStopDetails.Controls.Add(Me.Label14)
        Me.pagStopDetails.Controls.Add(Me.Label2)
        Me.pagStopDetails.Controls.Add(Me.timPickupOrDropoffTimeEnd)
        Me.pagStopDetails.Controls.Add(Me.tfphoAgentContactPersonFax)
        Me.pagStopDetails.Controls.Add(Me.lnkGetStopAgentCode)
        Me.pagStopDetails.Controls.Add(Me.txtStopAgentName)
        Me.pagStopDetails.Controls.Add(Me.txtStopAgentCode)
        Me.pagStopDetails.Controls.Add(Me.cboEquipmentType)
        Me.pagStopDetails.Controls.Add(Me.Label5)
        Me.pagStopDetails.Controls.Add(Me.tfphoAgentContactPersonPhone)
        Me.pagStopDetails.Controls.Add(Me.timPickupOrDropoffTimeBegin)
        Me.pagStopDetails.Controls.Add(Me.lnkGetAgentContact)
        Me.pagStopDetails.Controls.Add(Me.datPickupOrDropoffDate)
        Me.pagStopDetails.Controls.Add(Me.txtSpecialInstructions)
        Me.pagStopDetails.Controls.Add(Me.lblComments)
        Me.pagStopDetails.Controls.Add(Me.lblPickupOrDropoffDate)
        Me.pagStopDetails.Controls.Add(Me.txtAgentContactPersonName)
        Me.pagStopDetails.Controls.Add(Me.Label7)
        Me.pagStopDetails.Controls.Add(Me.Label3)
        Me.pagStopDetails.Location = New System.Drawing.Point(4, 25)
        Me.pagStopDetails.Name = "pagStopDetails"
        Me.pagStopDetails.Size = New System.Drawing.Size(512, 174)
        Me.pagStopDetails.TabIndex = 0
        Me.pagStopDetails.Text = "Pickup Details"
        '
        'chkBOLOrNotificationSent
        '
        Me.chkBOLOrNotificationSent.AutoSize = True
        Me.chkBOLOrNotificationSent.Location = New System.Drawing.Point(416, 82)
        Me.chkBOLOrNotificationSent.Name = "chkBOLOrNotificationSent"
        Me.chkBOLOrNotificationSent.Size = New System.Drawing.Size(75, 17)
        Me.chkBOLOrNotificationSent.TabIndex = 18
        Me.chkBOLOrNotificationSent.Text = "BOL Sent?"
        Me.chkBOLOrNotificationSent.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(348, 105)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Appt #:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAppointmentNumber
        '
        Me.txtAppointmentNumber.AcceptsReturn = True
        Me.txtAppointmentNumber.AlwaysReadOnly = False
        Me.txtAppointmentNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAppointmentNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAppointmentNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAppointmentNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAppointmentNumber.Location = New System.Drawing.Point(394, 105)
        Me.txtAppointmentNumber.MaxLength = 0
        Me.txtAppointmentNumber.Name = "txtAppointmentNumber"
        Me.txtAppointmentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAppointmentNumber.Size = New System.Drawing.Size(96, 21)
        Me.txtAppointmentNumber.TabIndex = 22
        '
        'chkPickupOrDropoffIsScheduled
        '
        Me.chkPickupOrDropoffIsScheduled.AutoSize = True
        Me.chkPickupOrDropoffIsScheduled.Location = New System.Drawing.Point(350, 82)
        Me.chkPickupOrDropoffIsScheduled.Name = "chkPickupOrDropoffIsScheduled"
        Me.chkPickupOrDropoffIsScheduled.Size = New System.Drawing.Size(60, 17)
        Me.chkPickupOrDropoffIsScheduled.TabIndex = 17
        Me.chkPickupOrDropoffIsScheduled.Text = "Sched?"
        Me.chkPickupOrDropoffIsScheduled.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Email:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentContactPersonEmail
        '
        Me.txtAgentContactPersonEmail.AcceptsReturn = True
        Me.txtAgentContactPersonEmail.AlwaysReadOnly = False
        Me.txtAgentContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactPersonEmail.Location = New System.Drawing.Point(96, 55)
        Me.txtAgentContactPersonEmail.MaxLength = 0
        Me.txtAgentContactPersonEmail.Name = "txtAgentContactPersonEmail"
        Me.txtAgentContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactPersonEmail.Size = New System.Drawing.Size(237, 21)
        Me.txtAgentContactPersonEmail.TabIndex = 10
        '
        'tfdecTotalLength
        '
        Me.tfdecTotalLength.AlwaysReadOnly = True
        Me.tfdecTotalLength.ClearOnZero = True
        Me.tfdecTotalLength.DecimalCharacter = "."
        Me.tfdecTotalLength.Location = New System.Drawing.Point(394, 55)
        Me.tfdecTotalLength.Name = "tfdecTotalLength"
        Me.tfdecTotalLength.NumberOfDecimals = 2
        Me.tfdecTotalLength.ReadOnly = True
        Me.tfdecTotalLength.Size = New System.Drawing.Size(96, 21)
        Me.tfdecTotalLength.TabIndex = 12
        Me.tfdecTotalLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalLength.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(347, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Length:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(348, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Fax:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timPickupOrDropoffTimeEnd
        '
        Me.timPickupOrDropoffTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupOrDropoffTimeEnd.Location = New System.Drawing.Point(278, 80)
        Me.timPickupOrDropoffTimeEnd.Name = "timPickupOrDropoffTimeEnd"
        Me.timPickupOrDropoffTimeEnd.ReadOnly = False
        Me.timPickupOrDropoffTimeEnd.Size = New System.Drawing.Size(77, 22)
        Me.timPickupOrDropoffTimeEnd.TabIndex = 16
        Me.timPickupOrDropoffTimeEnd.Value = ""
        '
        'tfphoAgentContactPersonFax
        '
        Me.tfphoAgentContactPersonFax.AcceptsReturn = True
        Me.tfphoAgentContactPersonFax.AlwaysReadOnly = False
        Me.tfphoAgentContactPersonFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoAgentContactPersonFax.Country = Nothing
        Me.tfphoAgentContactPersonFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoAgentContactPersonFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoAgentContactPersonFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoAgentContactPersonFax.Location = New System.Drawing.Point(394, 32)
        Me.tfphoAgentContactPersonFax.MaxLength = 0
        Me.tfphoAgentContactPersonFax.Name = "tfphoAgentContactPersonFax"
        Me.tfphoAgentContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoAgentContactPersonFax.Size = New System.Drawing.Size(96, 21)
        Me.tfphoAgentContactPersonFax.TabIndex = 8
        '
        'lnkGetStopAgentCode
        '
        Me.lnkGetStopAgentCode.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetStopAgentCode.Name = "lnkGetStopAgentCode"
        Me.lnkGetStopAgentCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetStopAgentCode.TabIndex = 0
        Me.lnkGetStopAgentCode.TabStop = True
        Me.lnkGetStopAgentCode.Text = "Carrier:"
        '
        'txtStopAgentName
        '
        Me.txtStopAgentName.AlwaysReadOnly = True
        Me.txtStopAgentName.Location = New System.Drawing.Point(168, 8)
        Me.txtStopAgentName.Name = "txtStopAgentName"
        Me.txtStopAgentName.ReadOnly = True
        Me.txtStopAgentName.Size = New System.Drawing.Size(165, 21)
        Me.txtStopAgentName.TabIndex = 2
        Me.txtStopAgentName.TabStop = False
        '
        'txtStopAgentCode
        '
        Me.txtStopAgentCode.AcceptsReturn = True
        Me.txtStopAgentCode.AlwaysReadOnly = False
        Me.txtStopAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopAgentCode.Location = New System.Drawing.Point(96, 8)
        Me.txtStopAgentCode.MaxLength = 0
        Me.txtStopAgentCode.Name = "txtStopAgentCode"
        Me.txtStopAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopAgentCode.Size = New System.Drawing.Size(64, 21)
        Me.txtStopAgentCode.TabIndex = 1
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(96, 103)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(237, 21)
        Me.cboEquipmentType.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Equip. Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoAgentContactPersonPhone
        '
        Me.tfphoAgentContactPersonPhone.AcceptsReturn = True
        Me.tfphoAgentContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoAgentContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoAgentContactPersonPhone.Country = Nothing
        Me.tfphoAgentContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoAgentContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoAgentContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoAgentContactPersonPhone.Location = New System.Drawing.Point(394, 8)
        Me.tfphoAgentContactPersonPhone.MaxLength = 0
        Me.tfphoAgentContactPersonPhone.Name = "tfphoAgentContactPersonPhone"
        Me.tfphoAgentContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoAgentContactPersonPhone.Size = New System.Drawing.Size(96, 21)
        Me.tfphoAgentContactPersonPhone.TabIndex = 4
        '
        'timPickupOrDropoffTimeBegin
        '
        Me.timPickupOrDropoffTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupOrDropoffTimeBegin.Location = New System.Drawing.Point(188, 79)
        Me.timPickupOrDropoffTimeBegin.Name = "timPickupOrDropoffTimeBegin"
        Me.timPickupOrDropoffTimeBegin.ReadOnly = False
        Me.timPickupOrDropoffTimeBegin.Size = New System.Drawing.Size(74, 22)
        Me.timPickupOrDropoffTimeBegin.TabIndex = 15
        Me.timPickupOrDropoffTimeBegin.Value = ""
        '
        'lnkGetAgentContact
        '
        Me.lnkGetAgentContact.Location = New System.Drawing.Point(8, 32)
        Me.lnkGetAgentContact.Name = "lnkGetAgentContact"
        Me.lnkGetAgentContact.Size = New System.Drawing.Size(88, 16)
        Me.lnkGetAgentContact.TabIndex = 5
        Me.lnkGetAgentContact.TabStop = True
        Me.lnkGetAgentContact.Text = "Carrier Contact:"
        Me.lnkGetAgentContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupOrDropoffDate
        '
        Me.datPickupOrDropoffDate.DateFormat = "MM/dd/yyyy"
        Me.datPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupOrDropoffDate.IntValue = CType(20030102, Object)
        Me.datPickupOrDropoffDate.Location = New System.Drawing.Point(96, 79)
        Me.datPickupOrDropoffDate.Name = "datPickupOrDropoffDate"
        Me.datPickupOrDropoffDate.ReadOnly = False
        Me.datPickupOrDropoffDate.Size = New System.Drawing.Size(90, 22)
        Me.datPickupOrDropoffDate.TabIndex = 14
        Me.datPickupOrDropoffDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'txtSpecialInstructions
        '
        Me.txtSpecialInstructions.AcceptsReturn = True
        Me.txtSpecialInstructions.AlwaysReadOnly = False
        Me.txtSpecialInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(96, 128)
        Me.txtSpecialInstructions.MaxLength = 0
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(409, 38)
        Me.txtSpecialInstructions.TabIndex = 24
        '
        'lblComments
        '
        Me.lblComments.BackColor = System.Drawing.SystemColors.Control
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComments.Location = New System.Drawing.Point(8, 128)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(72, 28)
        Me.lblComments.TabIndex = 23
        Me.lblComments.Text = "Special Instructions:"
        Me.lblComments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPickupOrDropoffDate
        '
        Me.lblPickupOrDropoffDate.AutoSize = True
        Me.lblPickupOrDropoffDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupOrDropoffDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupOrDropoffDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupOrDropoffDate.Location = New System.Drawing.Point(8, 79)
        Me.lblPickupOrDropoffDate.Name = "lblPickupOrDropoffDate"
        Me.lblPickupOrDropoffDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupOrDropoffDate.Size = New System.Drawing.Size(77, 13)
        Me.lblPickupOrDropoffDate.TabIndex = 13
        Me.lblPickupOrDropoffDate.Text = "Sched. Pickup:"
        Me.lblPickupOrDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentContactPersonName
        '
        Me.txtAgentContactPersonName.AcceptsReturn = True
        Me.txtAgentContactPersonName.AlwaysReadOnly = False
        Me.txtAgentContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactPersonName.Location = New System.Drawing.Point(96, 32)
        Me.txtAgentContactPersonName.MaxLength = 0
        Me.txtAgentContactPersonName.Name = "txtAgentContactPersonName"
        Me.txtAgentContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactPersonName.Size = New System.Drawing.Size(237, 21)
        Me.txtAgentContactPersonName.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(347, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Ph:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(259, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "to"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pagStopOrders
        '
        Me.pagStopOrders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pagStopOrders.Controls.Add(Me.tflvwLoadStopOrders)
        Me.pagStopOrders.Controls.Add(Me.panStopOrderButtons)
        Me.pagStopOrders.Controls.Add(Me.panStopOrderTotals)
        Me.pagStopOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pagStopOrders.Location = New System.Drawing.Point(4, 25)
        Me.pagStopOrders.Name = "pagStopOrders"
        Me.pagStopOrders.Size = New System.Drawing.Size(512, 174)
        Me.pagStopOrders.TabIndex = 1
        Me.pagStopOrders.Text = "Orders on this Pickup"
        '
        'tflvwLoadStopOrders
        '
        Me.tflvwLoadStopOrders.CanSort = True
        Me.tflvwLoadStopOrders.CheckedColumnName = Nothing
        Me.tflvwLoadStopOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadStopOrders.FullRowSelect = True
        Me.tflvwLoadStopOrders.HideSelection = False
        Me.tflvwLoadStopOrders.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLoadStopOrders.MultiSelect = False
        Me.tflvwLoadStopOrders.Name = "tflvwLoadStopOrders"
        Me.tflvwLoadStopOrders.Size = New System.Drawing.Size(440, 116)
        Me.tflvwLoadStopOrders.TabIndex = 0
        Me.tflvwLoadStopOrders.TFDefaultColumnWidths = ""
        Me.tflvwLoadStopOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwLoadStopOrders.View = System.Windows.Forms.View.Details
        '
        'panStopOrderButtons
        '
        Me.panStopOrderButtons.Controls.Add(Me.lnkLoadStopOrdersEditItems)
        Me.panStopOrderButtons.Controls.Add(Me.lnkLoadStopOrdersAddNew)
        Me.panStopOrderButtons.Controls.Add(Me.lnkLoadStopOrdersEdit)
        Me.panStopOrderButtons.Controls.Add(Me.lnkLoadStopOrdersDelete)
        Me.panStopOrderButtons.Controls.Add(Me.lnkLoadStopOrdersAdd)
        Me.panStopOrderButtons.Location = New System.Drawing.Point(452, 8)
        Me.panStopOrderButtons.Name = "panStopOrderButtons"
        Me.panStopOrderButtons.Size = New System.Drawing.Size(56, 104)
        Me.panStopOrderButtons.TabIndex = 1
        '
        'lnkLoadStopOrdersEditItems
        '
        Me.lnkLoadStopOrdersEditItems.Location = New System.Drawing.Point(2, 86)
        Me.lnkLoadStopOrdersEditItems.Name = "lnkLoadStopOrdersEditItems"
        Me.lnkLoadStopOrdersEditItems.Size = New System.Drawing.Size(52, 15)
        Me.lnkLoadStopOrdersEditItems.TabIndex = 4
        Me.lnkLoadStopOrdersEditItems.TabStop = True
        Me.lnkLoadStopOrdersEditItems.Text = "Items"
        Me.lnkLoadStopOrdersEditItems.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopOrdersAddNew
        '
        Me.lnkLoadStopOrdersAddNew.Location = New System.Drawing.Point(2, 6)
        Me.lnkLoadStopOrdersAddNew.Name = "lnkLoadStopOrdersAddNew"
        Me.lnkLoadStopOrdersAddNew.Size = New System.Drawing.Size(52, 15)
        Me.lnkLoadStopOrdersAddNew.TabIndex = 0
        Me.lnkLoadStopOrdersAddNew.TabStop = True
        Me.lnkLoadStopOrdersAddNew.Text = "Add New"
        Me.lnkLoadStopOrdersAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopOrdersEdit
        '
        Me.lnkLoadStopOrdersEdit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLoadStopOrdersEdit.Location = New System.Drawing.Point(2, 46)
        Me.lnkLoadStopOrdersEdit.Name = "lnkLoadStopOrdersEdit"
        Me.lnkLoadStopOrdersEdit.Size = New System.Drawing.Size(52, 15)
        Me.lnkLoadStopOrdersEdit.TabIndex = 2
        Me.lnkLoadStopOrdersEdit.TabStop = True
        Me.lnkLoadStopOrdersEdit.Text = "Edit"
        Me.lnkLoadStopOrdersEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopOrdersDelete
        '
        Me.lnkLoadStopOrdersDelete.Location = New System.Drawing.Point(2, 66)
        Me.lnkLoadStopOrdersDelete.Name = "lnkLoadStopOrdersDelete"
        Me.lnkLoadStopOrdersDelete.Size = New System.Drawing.Size(52, 15)
        Me.lnkLoadStopOrdersDelete.TabIndex = 3
        Me.lnkLoadStopOrdersDelete.TabStop = True
        Me.lnkLoadStopOrdersDelete.Text = "Remove"
        Me.lnkLoadStopOrdersDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopOrdersAdd
        '
        Me.lnkLoadStopOrdersAdd.Location = New System.Drawing.Point(2, 26)
        Me.lnkLoadStopOrdersAdd.Name = "lnkLoadStopOrdersAdd"
        Me.lnkLoadStopOrdersAdd.Size = New System.Drawing.Size(52, 15)
        Me.lnkLoadStopOrdersAdd.TabIndex = 1
        Me.lnkLoadStopOrdersAdd.TabStop = True
        Me.lnkLoadStopOrdersAdd.Text = "Select"
        Me.lnkLoadStopOrdersAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panStopOrderTotals
        '
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderCubeData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderCube)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderDimWeightData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderDimWeight)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderPalletsData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderPallets)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderMileageData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderPiecesData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderActualWeightData)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderMileage)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderActualWeight)
        Me.panStopOrderTotals.Controls.Add(Me.lblStopOrderPieces)
        Me.panStopOrderTotals.Location = New System.Drawing.Point(8, 129)
        Me.panStopOrderTotals.Name = "panStopOrderTotals"
        Me.panStopOrderTotals.Size = New System.Drawing.Size(499, 41)
        Me.panStopOrderTotals.TabIndex = 0
        '
        'lblStopOrderCubeData
        '
        Me.lblStopOrderCubeData.AutoSize = True
        Me.lblStopOrderCubeData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderCubeData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderCubeData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderCubeData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderCubeData.Location = New System.Drawing.Point(384, 20)
        Me.lblStopOrderCubeData.Name = "lblStopOrderCubeData"
        Me.lblStopOrderCubeData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderCubeData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderCubeData.TabIndex = 11
        Me.lblStopOrderCubeData.Text = "0.0"
        Me.lblStopOrderCubeData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderCube
        '
        Me.lblStopOrderCube.AutoSize = True
        Me.lblStopOrderCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderCube.Location = New System.Drawing.Point(318, 20)
        Me.lblStopOrderCube.Name = "lblStopOrderCube"
        Me.lblStopOrderCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderCube.Size = New System.Drawing.Size(60, 13)
        Me.lblStopOrderCube.TabIndex = 10
        Me.lblStopOrderCube.Text = "Cube (ft³):"
        Me.lblStopOrderCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopOrderDimWeightData
        '
        Me.lblStopOrderDimWeightData.AutoSize = True
        Me.lblStopOrderDimWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderDimWeightData.Location = New System.Drawing.Point(241, 20)
        Me.lblStopOrderDimWeightData.Name = "lblStopOrderDimWeightData"
        Me.lblStopOrderDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderDimWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderDimWeightData.TabIndex = 9
        Me.lblStopOrderDimWeightData.Text = "0.0"
        Me.lblStopOrderDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderDimWeight
        '
        Me.lblStopOrderDimWeight.AutoSize = True
        Me.lblStopOrderDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderDimWeight.Location = New System.Drawing.Point(166, 20)
        Me.lblStopOrderDimWeight.Name = "lblStopOrderDimWeight"
        Me.lblStopOrderDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderDimWeight.Size = New System.Drawing.Size(65, 13)
        Me.lblStopOrderDimWeight.TabIndex = 8
        Me.lblStopOrderDimWeight.Text = "Dim Weight:"
        Me.lblStopOrderDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopOrderPalletsData
        '
        Me.lblStopOrderPalletsData.AutoSize = True
        Me.lblStopOrderPalletsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderPalletsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderPalletsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderPalletsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderPalletsData.Location = New System.Drawing.Point(241, 4)
        Me.lblStopOrderPalletsData.Name = "lblStopOrderPalletsData"
        Me.lblStopOrderPalletsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderPalletsData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderPalletsData.TabIndex = 3
        Me.lblStopOrderPalletsData.Text = "0.0"
        Me.lblStopOrderPalletsData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderPallets
        '
        Me.lblStopOrderPallets.AutoSize = True
        Me.lblStopOrderPallets.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderPallets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderPallets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderPallets.Location = New System.Drawing.Point(166, 4)
        Me.lblStopOrderPallets.Name = "lblStopOrderPallets"
        Me.lblStopOrderPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderPallets.Size = New System.Drawing.Size(42, 13)
        Me.lblStopOrderPallets.TabIndex = 2
        Me.lblStopOrderPallets.Text = "Pallets:"
        Me.lblStopOrderPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopOrderMileageData
        '
        Me.lblStopOrderMileageData.AutoSize = True
        Me.lblStopOrderMileageData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderMileageData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderMileageData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderMileageData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderMileageData.Location = New System.Drawing.Point(80, 4)
        Me.lblStopOrderMileageData.Name = "lblStopOrderMileageData"
        Me.lblStopOrderMileageData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderMileageData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderMileageData.TabIndex = 1
        Me.lblStopOrderMileageData.Text = "0.0"
        Me.lblStopOrderMileageData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderPiecesData
        '
        Me.lblStopOrderPiecesData.AutoSize = True
        Me.lblStopOrderPiecesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderPiecesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderPiecesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderPiecesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderPiecesData.Location = New System.Drawing.Point(384, 4)
        Me.lblStopOrderPiecesData.Name = "lblStopOrderPiecesData"
        Me.lblStopOrderPiecesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderPiecesData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderPiecesData.TabIndex = 5
        Me.lblStopOrderPiecesData.Text = "0.0"
        Me.lblStopOrderPiecesData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderActualWeightData
        '
        Me.lblStopOrderActualWeightData.AutoSize = True
        Me.lblStopOrderActualWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderActualWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderActualWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderActualWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderActualWeightData.Location = New System.Drawing.Point(80, 20)
        Me.lblStopOrderActualWeightData.Name = "lblStopOrderActualWeightData"
        Me.lblStopOrderActualWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderActualWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblStopOrderActualWeightData.TabIndex = 7
        Me.lblStopOrderActualWeightData.Text = "0.0"
        Me.lblStopOrderActualWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStopOrderMileage
        '
        Me.lblStopOrderMileage.AutoSize = True
        Me.lblStopOrderMileage.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderMileage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderMileage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderMileage.Location = New System.Drawing.Point(8, 4)
        Me.lblStopOrderMileage.Name = "lblStopOrderMileage"
        Me.lblStopOrderMileage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderMileage.Size = New System.Drawing.Size(47, 13)
        Me.lblStopOrderMileage.TabIndex = 0
        Me.lblStopOrderMileage.Text = "Mileage:"
        Me.lblStopOrderMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopOrderActualWeight
        '
        Me.lblStopOrderActualWeight.AutoSize = True
        Me.lblStopOrderActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderActualWeight.Location = New System.Drawing.Point(8, 20)
        Me.lblStopOrderActualWeight.Name = "lblStopOrderActualWeight"
        Me.lblStopOrderActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderActualWeight.Size = New System.Drawing.Size(68, 13)
        Me.lblStopOrderActualWeight.TabIndex = 6
        Me.lblStopOrderActualWeight.Text = "Act. Weight:"
        Me.lblStopOrderActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStopOrderPieces
        '
        Me.lblStopOrderPieces.AutoSize = True
        Me.lblStopOrderPieces.BackColor = System.Drawing.SystemColors.Control
        Me.lblStopOrderPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStopOrderPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopOrderPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopOrderPieces.Location = New System.Drawing.Point(318, 4)
        Me.lblStopOrderPieces.Name = "lblStopOrderPieces"
        Me.lblStopOrderPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStopOrderPieces.Size = New System.Drawing.Size(41, 13)
        Me.lblStopOrderPieces.TabIndex = 4
        Me.lblStopOrderPieces.Text = "Pieces:"
        Me.lblStopOrderPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraStops
        '
        Me.fraStops.Controls.Add(Me.panStopButtons)
        Me.fraStops.Controls.Add(Me.tflvwStops)
        Me.fraStops.Location = New System.Drawing.Point(8, 6)
        Me.fraStops.Name = "fraStops"
        Me.fraStops.Size = New System.Drawing.Size(520, 103)
        Me.fraStops.TabIndex = 0
        Me.fraStops.TabStop = False
        Me.fraStops.Text = "Pickups and Dropoffs"
        '
        'panStopButtons
        '
        Me.panStopButtons.Controls.Add(Me.lnkLoadStopsDelete)
        Me.panStopButtons.Controls.Add(Me.lnkLoadStopsEdit)
        Me.panStopButtons.Controls.Add(Me.lnkLoadStopsAddDrop)
        Me.panStopButtons.Controls.Add(Me.lnkLoadStopsAddPick)
        Me.panStopButtons.Controls.Add(Me.cmdLoadStopsMoveDown)
        Me.panStopButtons.Controls.Add(Me.cmdLoadStopsMoveUp)
        Me.panStopButtons.Location = New System.Drawing.Point(416, 16)
        Me.panStopButtons.Name = "panStopButtons"
        Me.panStopButtons.Size = New System.Drawing.Size(96, 73)
        Me.panStopButtons.TabIndex = 1
        '
        'lnkLoadStopsDelete
        '
        Me.lnkLoadStopsDelete.Location = New System.Drawing.Point(40, 57)
        Me.lnkLoadStopsDelete.Name = "lnkLoadStopsDelete"
        Me.lnkLoadStopsDelete.Size = New System.Drawing.Size(51, 14)
        Me.lnkLoadStopsDelete.TabIndex = 5
        Me.lnkLoadStopsDelete.TabStop = True
        Me.lnkLoadStopsDelete.Text = "Delete"
        Me.lnkLoadStopsDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopsEdit
        '
        Me.lnkLoadStopsEdit.Location = New System.Drawing.Point(40, 38)
        Me.lnkLoadStopsEdit.Name = "lnkLoadStopsEdit"
        Me.lnkLoadStopsEdit.Size = New System.Drawing.Size(51, 14)
        Me.lnkLoadStopsEdit.TabIndex = 4
        Me.lnkLoadStopsEdit.TabStop = True
        Me.lnkLoadStopsEdit.Text = "Edit"
        Me.lnkLoadStopsEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopsAddDrop
        '
        Me.lnkLoadStopsAddDrop.Location = New System.Drawing.Point(40, 19)
        Me.lnkLoadStopsAddDrop.Name = "lnkLoadStopsAddDrop"
        Me.lnkLoadStopsAddDrop.Size = New System.Drawing.Size(51, 14)
        Me.lnkLoadStopsAddDrop.TabIndex = 3
        Me.lnkLoadStopsAddDrop.TabStop = True
        Me.lnkLoadStopsAddDrop.Text = "Add Drop"
        Me.lnkLoadStopsAddDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadStopsAddPick
        '
        Me.lnkLoadStopsAddPick.Location = New System.Drawing.Point(40, 0)
        Me.lnkLoadStopsAddPick.Name = "lnkLoadStopsAddPick"
        Me.lnkLoadStopsAddPick.Size = New System.Drawing.Size(51, 14)
        Me.lnkLoadStopsAddPick.TabIndex = 2
        Me.lnkLoadStopsAddPick.TabStop = True
        Me.lnkLoadStopsAddPick.Text = "Add Pick"
        Me.lnkLoadStopsAddPick.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdLoadStopsMoveDown
        '
        Me.cmdLoadStopsMoveDown.ImageIndex = 1
        Me.cmdLoadStopsMoveDown.ImageList = Me.imlMain
        Me.cmdLoadStopsMoveDown.Location = New System.Drawing.Point(0, 39)
        Me.cmdLoadStopsMoveDown.Name = "cmdLoadStopsMoveDown"
        Me.cmdLoadStopsMoveDown.Size = New System.Drawing.Size(24, 24)
        Me.cmdLoadStopsMoveDown.TabIndex = 1
        Me.cmdLoadStopsMoveDown.TabStop = False
        '
        'cmdLoadStopsMoveUp
        '
        Me.cmdLoadStopsMoveUp.ImageIndex = 0
        Me.cmdLoadStopsMoveUp.ImageList = Me.imlMain
        Me.cmdLoadStopsMoveUp.Location = New System.Drawing.Point(0, 10)
        Me.cmdLoadStopsMoveUp.Name = "cmdLoadStopsMoveUp"
        Me.cmdLoadStopsMoveUp.Size = New System.Drawing.Size(24, 24)
        Me.cmdLoadStopsMoveUp.TabIndex = 0
        Me.cmdLoadStopsMoveUp.TabStop = False
        '
        'tflvwStops
        '
        Me.tflvwStops.CanSort = True
        Me.tflvwStops.CheckedColumnName = Nothing
        Me.tflvwStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwStops.FullRowSelect = True
        Me.tflvwStops.HideSelection = False
        Me.tflvwStops.Location = New System.Drawing.Point(8, 16)
        Me.tflvwStops.MultiSelect = False
        Me.tflvwStops.Name = "tflvwStops"
        Me.tflvwStops.Size = New System.Drawing.Size(400, 80)
        Me.tflvwStops.TabIndex = 0
        Me.tflvwStops.TFDefaultColumnWidths = ""
        Me.tflvwStops.UseCompatibleStateImageBehavior = False
        Me.tflvwStops.View = System.Windows.Forms.View.Details
        '
        'pagOrders
        '
        Me.pagOrders.BackColor = System.Drawing.SystemColors.Control
        Me.pagOrders.Controls.Add(Me.fraOrderStops)
        Me.pagOrders.Controls.Add(Me.fraOrders)
        Me.pagOrders.Location = New System.Drawing.Point(4, 22)
        Me.pagOrders.Name = "pagOrders"
        Me.pagOrders.Size = New System.Drawing.Size(603, 308)
        Me.pagOrders.TabIndex = 0
        Me.pagOrders.Text = "Order Details"
        '
        'fraOrderStops
        '
        Me.fraOrderStops.Controls.Add(Me.lnkLoadStopOrderItems)
        Me.fraOrderStops.Controls.Add(Me.tflvwOrderStops)
        Me.fraOrderStops.Location = New System.Drawing.Point(8, 176)
        Me.fraOrderStops.Name = "fraOrderStops"
        Me.fraOrderStops.Size = New System.Drawing.Size(517, 136)
        Me.fraOrderStops.TabIndex = 0
        Me.fraOrderStops.TabStop = False
        Me.fraOrderStops.Text = "Pickups and Dropoffs"
        '
        'lnkLoadStopOrderItems
        '
        Me.lnkLoadStopOrderItems.AutoSize = True
        Me.lnkLoadStopOrderItems.Location = New System.Drawing.Point(429, 16)
        Me.lnkLoadStopOrderItems.Name = "lnkLoadStopOrderItems"
        Me.lnkLoadStopOrderItems.Size = New System.Drawing.Size(80, 13)
        Me.lnkLoadStopOrderItems.TabIndex = 2
        Me.lnkLoadStopOrderItems.TabStop = True
        Me.lnkLoadStopOrderItems.Text = "Edit Containers"
        Me.lnkLoadStopOrderItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tflvwOrderStops
        '
        Me.tflvwOrderStops.CanSort = True
        Me.tflvwOrderStops.CheckedColumnName = Nothing
        Me.tflvwOrderStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrderStops.FullRowSelect = True
        Me.tflvwOrderStops.HideSelection = False
        Me.tflvwOrderStops.Location = New System.Drawing.Point(8, 56)
        Me.tflvwOrderStops.MultiSelect = False
        Me.tflvwOrderStops.Name = "tflvwOrderStops"
        Me.tflvwOrderStops.Size = New System.Drawing.Size(499, 48)
        Me.tflvwOrderStops.TabIndex = 0
        Me.tflvwOrderStops.TFDefaultColumnWidths = ""
        Me.tflvwOrderStops.UseCompatibleStateImageBehavior = False
        Me.tflvwOrderStops.View = System.Windows.Forms.View.Details
        '
        'fraOrders
        '
        Me.fraOrders.Controls.Add(Me.panOrderTotals)
        Me.fraOrders.Controls.Add(Me.panOrdersButtons)
        Me.fraOrders.Controls.Add(Me.tflvwOrders)
        Me.fraOrders.Location = New System.Drawing.Point(8, 6)
        Me.fraOrders.Name = "fraOrders"
        Me.fraOrders.Size = New System.Drawing.Size(517, 170)
        Me.fraOrders.TabIndex = 1
        Me.fraOrders.TabStop = False
        Me.fraOrders.Text = "Orders"
        '
        'panOrderTotals
        '
        Me.panOrderTotals.BackColor = System.Drawing.SystemColors.Control
        Me.panOrderTotals.Controls.Add(Me.lblOrderCubeData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderCube)
        Me.panOrderTotals.Controls.Add(Me.lblOrderDimWeightData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderDimWeight)
        Me.panOrderTotals.Controls.Add(Me.lblOrderPalletsData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderPallets)
        Me.panOrderTotals.Controls.Add(Me.lblOrderMileageData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderPiecesData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderActualWeightData)
        Me.panOrderTotals.Controls.Add(Me.lblOrderMileage)
        Me.panOrderTotals.Controls.Add(Me.lblOrderActualWeight)
        Me.panOrderTotals.Controls.Add(Me.lblOrderPieces)
        Me.panOrderTotals.Location = New System.Drawing.Point(8, 128)
        Me.panOrderTotals.Name = "panOrderTotals"
        Me.panOrderTotals.Size = New System.Drawing.Size(499, 41)
        Me.panOrderTotals.TabIndex = 2
        '
        'lblOrderCubeData
        '
        Me.lblOrderCubeData.AutoSize = True
        Me.lblOrderCubeData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderCubeData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderCubeData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCubeData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderCubeData.Location = New System.Drawing.Point(383, 20)
        Me.lblOrderCubeData.Name = "lblOrderCubeData"
        Me.lblOrderCubeData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderCubeData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderCubeData.TabIndex = 11
        Me.lblOrderCubeData.Text = "0.0"
        Me.lblOrderCubeData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderCube
        '
        Me.lblOrderCube.AutoSize = True
        Me.lblOrderCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderCube.Location = New System.Drawing.Point(322, 20)
        Me.lblOrderCube.Name = "lblOrderCube"
        Me.lblOrderCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderCube.Size = New System.Drawing.Size(60, 13)
        Me.lblOrderCube.TabIndex = 10
        Me.lblOrderCube.Text = "Cube (ft³):"
        Me.lblOrderCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderDimWeightData
        '
        Me.lblOrderDimWeightData.AutoSize = True
        Me.lblOrderDimWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderDimWeightData.Location = New System.Drawing.Point(241, 20)
        Me.lblOrderDimWeightData.Name = "lblOrderDimWeightData"
        Me.lblOrderDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderDimWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderDimWeightData.TabIndex = 9
        Me.lblOrderDimWeightData.Text = "0.0"
        Me.lblOrderDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderDimWeight
        '
        Me.lblOrderDimWeight.AutoSize = True
        Me.lblOrderDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderDimWeight.Location = New System.Drawing.Point(166, 20)
        Me.lblOrderDimWeight.Name = "lblOrderDimWeight"
        Me.lblOrderDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderDimWeight.Size = New System.Drawing.Size(65, 13)
        Me.lblOrderDimWeight.TabIndex = 8
        Me.lblOrderDimWeight.Text = "Dim Weight:"
        Me.lblOrderDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderPalletsData
        '
        Me.lblOrderPalletsData.AutoSize = True
        Me.lblOrderPalletsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderPalletsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderPalletsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderPalletsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderPalletsData.Location = New System.Drawing.Point(241, 4)
        Me.lblOrderPalletsData.Name = "lblOrderPalletsData"
        Me.lblOrderPalletsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderPalletsData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderPalletsData.TabIndex = 3
        Me.lblOrderPalletsData.Text = "0.0"
        Me.lblOrderPalletsData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderPallets
        '
        Me.lblOrderPallets.AutoSize = True
        Me.lblOrderPallets.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderPallets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderPallets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderPallets.Location = New System.Drawing.Point(166, 4)
        Me.lblOrderPallets.Name = "lblOrderPallets"
        Me.lblOrderPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderPallets.Size = New System.Drawing.Size(79, 13)
        Me.lblOrderPallets.TabIndex = 2
        Me.lblOrderPallets.Text = "Handling Units:"
        Me.lblOrderPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderMileageData
        '
        Me.lblOrderMileageData.AutoSize = True
        Me.lblOrderMileageData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderMileageData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderMileageData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderMileageData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderMileageData.Location = New System.Drawing.Point(80, 4)
        Me.lblOrderMileageData.Name = "lblOrderMileageData"
        Me.lblOrderMileageData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderMileageData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderMileageData.TabIndex = 1
        Me.lblOrderMileageData.Text = "0.0"
        Me.lblOrderMileageData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderPiecesData
        '
        Me.lblOrderPiecesData.AutoSize = True
        Me.lblOrderPiecesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderPiecesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderPiecesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderPiecesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderPiecesData.Location = New System.Drawing.Point(383, 4)
        Me.lblOrderPiecesData.Name = "lblOrderPiecesData"
        Me.lblOrderPiecesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderPiecesData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderPiecesData.TabIndex = 5
        Me.lblOrderPiecesData.Text = "0.0"
        Me.lblOrderPiecesData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderActualWeightData
        '
        Me.lblOrderActualWeightData.AutoSize = True
        Me.lblOrderActualWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderActualWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderActualWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderActualWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderActualWeightData.Location = New System.Drawing.Point(80, 20)
        Me.lblOrderActualWeightData.Name = "lblOrderActualWeightData"
        Me.lblOrderActualWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderActualWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblOrderActualWeightData.TabIndex = 7
        Me.lblOrderActualWeightData.Text = "0.0"
        Me.lblOrderActualWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOrderMileage
        '
        Me.lblOrderMileage.AutoSize = True
        Me.lblOrderMileage.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderMileage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderMileage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderMileage.Location = New System.Drawing.Point(8, 4)
        Me.lblOrderMileage.Name = "lblOrderMileage"
        Me.lblOrderMileage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderMileage.Size = New System.Drawing.Size(47, 13)
        Me.lblOrderMileage.TabIndex = 0
        Me.lblOrderMileage.Text = "Mileage:"
        Me.lblOrderMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderActualWeight
        '
        Me.lblOrderActualWeight.AutoSize = True
        Me.lblOrderActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderActualWeight.Location = New System.Drawing.Point(8, 20)
        Me.lblOrderActualWeight.Name = "lblOrderActualWeight"
        Me.lblOrderActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderActualWeight.Size = New System.Drawing.Size(68, 13)
        Me.lblOrderActualWeight.TabIndex = 6
        Me.lblOrderActualWeight.Text = "Act. Weight:"
        Me.lblOrderActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOrderPieces
        '
        Me.lblOrderPieces.AutoSize = True
        Me.lblOrderPieces.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderPieces.Location = New System.Drawing.Point(322, 4)
        Me.lblOrderPieces.Name = "lblOrderPieces"
        Me.lblOrderPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderPieces.Size = New System.Drawing.Size(41, 13)
        Me.lblOrderPieces.TabIndex = 4
        Me.lblOrderPieces.Text = "Pieces:"
        Me.lblOrderPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panOrdersButtons
        '
        Me.panOrdersButtons.Controls.Add(Me.lnkLoadOrdersImport)
        Me.panOrdersButtons.Controls.Add(Me.lnkLoadOrdersDelete)
        Me.panOrdersButtons.Controls.Add(Me.lnkLoadOrdersEdit)
        Me.panOrdersButtons.Controls.Add(Me.lnkLoadOrdersAdd)
        Me.panOrdersButtons.Location = New System.Drawing.Point(459, 16)
        Me.panOrdersButtons.Name = "panOrdersButtons"
        Me.panOrdersButtons.Size = New System.Drawing.Size(48, 88)
        Me.panOrdersButtons.TabIndex = 1
        '
        'lnkLoadOrdersImport
        '
        Me.lnkLoadOrdersImport.Location = New System.Drawing.Point(0, 66)
        Me.lnkLoadOrdersImport.Name = "lnkLoadOrdersImport"
        Me.lnkLoadOrdersImport.Size = New System.Drawing.Size(48, 15)
        Me.lnkLoadOrdersImport.TabIndex = 3
        Me.lnkLoadOrdersImport.TabStop = True
        Me.lnkLoadOrdersImport.Text = "Import"
        Me.lnkLoadOrdersImport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadOrdersDelete
        '
        Me.lnkLoadOrdersDelete.Location = New System.Drawing.Point(0, 44)
        Me.lnkLoadOrdersDelete.Name = "lnkLoadOrdersDelete"
        Me.lnkLoadOrdersDelete.Size = New System.Drawing.Size(48, 15)
        Me.lnkLoadOrdersDelete.TabIndex = 2
        Me.lnkLoadOrdersDelete.TabStop = True
        Me.lnkLoadOrdersDelete.Text = "Delete"
        Me.lnkLoadOrdersDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadOrdersEdit
        '
        Me.lnkLoadOrdersEdit.Location = New System.Drawing.Point(0, 22)
        Me.lnkLoadOrdersEdit.Name = "lnkLoadOrdersEdit"
        Me.lnkLoadOrdersEdit.Size = New System.Drawing.Size(48, 15)
        Me.lnkLoadOrdersEdit.TabIndex = 1
        Me.lnkLoadOrdersEdit.TabStop = True
        Me.lnkLoadOrdersEdit.Text = "Edit"
        Me.lnkLoadOrdersEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkLoadOrdersAdd
        '
        Me.lnkLoadOrdersAdd.Location = New System.Drawing.Point(0, 0)
        Me.lnkLoadOrdersAdd.Name = "lnkLoadOrdersAdd"
        Me.lnkLoadOrdersAdd.Size = New System.Drawing.Size(48, 15)
        Me.lnkLoadOrdersAdd.TabIndex = 0
        Me.lnkLoadOrdersAdd.TabStop = True
        Me.lnkLoadOrdersAdd.Text = "Add"
        Me.lnkLoadOrdersAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = True
        Me.tflvwOrders.CheckedColumnName = Nothing
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = True
        Me.tflvwOrders.HideSelection = False
        Me.tflvwOrders.Location = New System.Drawing.Point(8, 16)
        Me.tflvwOrders.MultiSelect = False
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(444, 112)
        Me.tflvwOrders.TabIndex = 0
        Me.tflvwOrders.TFDefaultColumnWidths = ""
        Me.tflvwOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'pagInvoices
        '
        Me.pagInvoices.BackColor = System.Drawing.SystemColors.Control
        Me.pagInvoices.Controls.Add(Me.fraCosts)
        Me.pagInvoices.Controls.Add(Me.fraCharges)
        Me.pagInvoices.Location = New System.Drawing.Point(4, 22)
        Me.pagInvoices.Name = "pagInvoices"
        Me.pagInvoices.Size = New System.Drawing.Size(603, 308)
        Me.pagInvoices.TabIndex = 4
        Me.pagInvoices.Text = "Freight Bills"
        '
        'fraCosts
        '
        Me.fraCosts.Controls.Add(Me.lnkCreateCostAdvance)
        Me.fraCosts.Controls.Add(Me.lnkGetCostImages)
        Me.fraCosts.Controls.Add(Me.lnkPrintCarrierBOL)
        Me.fraCosts.Controls.Add(Me.lnkPrintCarrierRateConfirmation)
        Me.fraCosts.Controls.Add(Me.lnkAdjustCost)
        Me.fraCosts.Controls.Add(Me.panCostsButtons)
        Me.fraCosts.Controls.Add(Me.tflvwCosts)
        Me.fraCosts.Controls.Add(Me.lnkPrintCost)
        Me.fraCosts.Location = New System.Drawing.Point(8, 152)
        Me.fraCosts.Name = "fraCosts"
        Me.fraCosts.Size = New System.Drawing.Size(512, 152)
        Me.fraCosts.TabIndex = 1
        Me.fraCosts.TabStop = False
        Me.fraCosts.Text = "Carrier Freight Bills"
        '
        'lnkCreateCostAdvance
        '
        Me.lnkCreateCostAdvance.AutoSize = True
        Me.lnkCreateCostAdvance.Location = New System.Drawing.Point(456, 126)
        Me.lnkCreateCostAdvance.Name = "lnkCreateCostAdvance"
        Me.lnkCreateCostAdvance.Size = New System.Drawing.Size(49, 13)
        Me.lnkCreateCostAdvance.TabIndex = 8
        Me.lnkCreateCostAdvance.TabStop = True
        Me.lnkCreateCostAdvance.Text = "Advance"
        Me.lnkCreateCostAdvance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetCostImages
        '
        Me.lnkGetCostImages.AutoSize = True
        Me.lnkGetCostImages.Location = New System.Drawing.Point(409, 126)
        Me.lnkGetCostImages.Name = "lnkGetCostImages"
        Me.lnkGetCostImages.Size = New System.Drawing.Size(42, 13)
        Me.lnkGetCostImages.TabIndex = 7
        Me.lnkGetCostImages.TabStop = True
        Me.lnkGetCostImages.Text = "Images"
        Me.lnkGetCostImages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPrintCarrierBOL
        '
        Me.lnkPrintCarrierBOL.AutoSize = True
        Me.lnkPrintCarrierBOL.Location = New System.Drawing.Point(348, 126)
        Me.lnkPrintCarrierBOL.Name = "lnkPrintCarrierBOL"
        Me.lnkPrintCarrierBOL.Size = New System.Drawing.Size(51, 13)
        Me.lnkPrintCarrierBOL.TabIndex = 6
        Me.lnkPrintCarrierBOL.TabStop = True
        Me.lnkPrintCarrierBOL.Text = "Print BOL"
        Me.lnkPrintCarrierBOL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPrintCarrierRateConfirmation
        '
        Me.lnkPrintCarrierRateConfirmation.AutoSize = True
        Me.lnkPrintCarrierRateConfirmation.Location = New System.Drawing.Point(217, 126)
        Me.lnkPrintCarrierRateConfirmation.Name = "lnkPrintCarrierRateConfirmation"
        Me.lnkPrintCarrierRateConfirmation.Size = New System.Drawing.Size(119, 13)
        Me.lnkPrintCarrierRateConfirmation.TabIndex = 5
        Me.lnkPrintCarrierRateConfirmation.TabStop = True
        Me.lnkPrintCarrierRateConfirmation.Text = "Print Rate Confirmation"
        Me.lnkPrintCarrierRateConfirmation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkAdjustCost
        '
        Me.lnkAdjustCost.AutoSize = True
        Me.lnkAdjustCost.Location = New System.Drawing.Point(8, 126)
        Me.lnkAdjustCost.Name = "lnkAdjustCost"
        Me.lnkAdjustCost.Size = New System.Drawing.Size(113, 13)
        Me.lnkAdjustCost.TabIndex = 2
        Me.lnkAdjustCost.TabStop = True
        Me.lnkAdjustCost.Text = "Create Adjustment Bill"
        Me.lnkAdjustCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panCostsButtons
        '
        Me.panCostsButtons.Controls.Add(Me.lnkTFTrack)
        Me.panCostsButtons.Controls.Add(Me.lnkDeleteCost)
        Me.panCostsButtons.Controls.Add(Me.lnkEditCost)
        Me.panCostsButtons.Controls.Add(Me.lnkAddCost)
        Me.panCostsButtons.Location = New System.Drawing.Point(456, 16)
        Me.panCostsButtons.Name = "panCostsButtons"
        Me.panCostsButtons.Size = New System.Drawing.Size(48, 94)
        Me.panCostsButtons.TabIndex = 1
        '
        'lnkTFTrack
        '
        Me.lnkTFTrack.Location = New System.Drawing.Point(1, 60)
        Me.lnkTFTrack.Name = "lnkTFTrack"
        Me.lnkTFTrack.Size = New System.Drawing.Size(50, 16)
        Me.lnkTFTrack.TabIndex = 3
        Me.lnkTFTrack.TabStop = True
        Me.lnkTFTrack.Text = "TFTrack"
        Me.lnkTFTrack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteCost
        '
        Me.lnkDeleteCost.Location = New System.Drawing.Point(0, 40)
        Me.lnkDeleteCost.Name = "lnkDeleteCost"
        Me.lnkDeleteCost.Size = New System.Drawing.Size(50, 16)
        Me.lnkDeleteCost.TabIndex = 2
        Me.lnkDeleteCost.TabStop = True
        Me.lnkDeleteCost.Text = "Delete"
        Me.lnkDeleteCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditCost
        '
        Me.lnkEditCost.Location = New System.Drawing.Point(0, 20)
        Me.lnkEditCost.Name = "lnkEditCost"
        Me.lnkEditCost.Size = New System.Drawing.Size(50, 16)
        Me.lnkEditCost.TabIndex = 1
        Me.lnkEditCost.TabStop = True
        Me.lnkEditCost.Text = "Edit"
        Me.lnkEditCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCost
        '
        Me.lnkAddCost.Location = New System.Drawing.Point(0, 0)
        Me.lnkAddCost.Name = "lnkAddCost"
        Me.lnkAddCost.Size = New System.Drawing.Size(50, 16)
        Me.lnkAddCost.TabIndex = 0
        Me.lnkAddCost.TabStop = True
        Me.lnkAddCost.Text = "Add"
        Me.lnkAddCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwCosts
        '
        Me.tflvwCosts.CanSort = True
        Me.tflvwCosts.CheckedColumnName = Nothing
        Me.tflvwCosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCosts.FullRowSelect = True
        Me.tflvwCosts.HideSelection = False
        Me.tflvwCosts.Location = New System.Drawing.Point(8, 16)
        Me.tflvwCosts.MultiSelect = False
        Me.tflvwCosts.Name = "tflvwCosts"
        Me.tflvwCosts.Size = New System.Drawing.Size(444, 104)
        Me.tflvwCosts.TabIndex = 0
        Me.tflvwCosts.TFDefaultColumnWidths = ""
        Me.tflvwCosts.UseCompatibleStateImageBehavior = False
        Me.tflvwCosts.View = System.Windows.Forms.View.Details
        '
        'lnkPrintCost
        '
        Me.lnkPrintCost.AutoSize = True
        Me.lnkPrintCost.Location = New System.Drawing.Point(125, 126)
        Me.lnkPrintCost.Name = "lnkPrintCost"
        Me.lnkPrintCost.Size = New System.Drawing.Size(81, 13)
        Me.lnkPrintCost.TabIndex = 3
        Me.lnkPrintCost.TabStop = True
        Me.lnkPrintCost.Text = "Print Freight Bill"
        Me.lnkPrintCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraCharges
        '
        Me.fraCharges.Controls.Add(Me.lnkSalesReps)
        Me.fraCharges.Controls.Add(Me.lnkCreateChargeAdvance)
        Me.fraCharges.Controls.Add(Me.lnkGetChargeImages)
        Me.fraCharges.Controls.Add(Me.lnkPrintCustomerRateConfirmation)
        Me.fraCharges.Controls.Add(Me.lnkAdjustCharge)
        Me.fraCharges.Controls.Add(Me.panChargesButtons)
        Me.fraCharges.Controls.Add(Me.tflvwCharges)
        Me.fraCharges.Controls.Add(Me.lnkPrintCharge)
        Me.fraCharges.Location = New System.Drawing.Point(8, 4)
        Me.fraCharges.Name = "fraCharges"
        Me.fraCharges.Size = New System.Drawing.Size(512, 148)
        Me.fraCharges.TabIndex = 0
        Me.fraCharges.TabStop = False
        Me.fraCharges.Text = "Customer Freight Bills"
        '
        'lnkSalesReps
        '
        Me.lnkSalesReps.AutoSize = True
        Me.lnkSalesReps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSalesReps.Location = New System.Drawing.Point(445, 124)
        Me.lnkSalesReps.Name = "lnkSalesReps"
        Me.lnkSalesReps.Size = New System.Drawing.Size(59, 13)
        Me.lnkSalesReps.TabIndex = 8
        Me.lnkSalesReps.TabStop = True
        Me.lnkSalesReps.Text = "Sales Reps"
        Me.lnkSalesReps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCreateChargeAdvance
        '
        Me.lnkCreateChargeAdvance.AutoSize = True
        Me.lnkCreateChargeAdvance.Location = New System.Drawing.Point(393, 124)
        Me.lnkCreateChargeAdvance.Name = "lnkCreateChargeAdvance"
        Me.lnkCreateChargeAdvance.Size = New System.Drawing.Size(49, 13)
        Me.lnkCreateChargeAdvance.TabIndex = 7
        Me.lnkCreateChargeAdvance.TabStop = True
        Me.lnkCreateChargeAdvance.Text = "Advance"
        Me.lnkCreateChargeAdvance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetChargeImages
        '
        Me.lnkGetChargeImages.AutoSize = True
        Me.lnkGetChargeImages.Location = New System.Drawing.Point(346, 124)
        Me.lnkGetChargeImages.Name = "lnkGetChargeImages"
        Me.lnkGetChargeImages.Size = New System.Drawing.Size(42, 13)
        Me.lnkGetChargeImages.TabIndex = 6
        Me.lnkGetChargeImages.TabStop = True
        Me.lnkGetChargeImages.Text = "Images"
        Me.lnkGetChargeImages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPrintCustomerRateConfirmation
        '
        Me.lnkPrintCustomerRateConfirmation.AutoSize = True
        Me.lnkPrintCustomerRateConfirmation.Location = New System.Drawing.Point(217, 124)
        Me.lnkPrintCustomerRateConfirmation.Name = "lnkPrintCustomerRateConfirmation"
        Me.lnkPrintCustomerRateConfirmation.Size = New System.Drawing.Size(119, 13)
        Me.lnkPrintCustomerRateConfirmation.TabIndex = 4
        Me.lnkPrintCustomerRateConfirmation.TabStop = True
        Me.lnkPrintCustomerRateConfirmation.Text = "Print Rate Confirmation"
        Me.lnkPrintCustomerRateConfirmation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkAdjustCharge
        '
        Me.lnkAdjustCharge.AutoSize = True
        Me.lnkAdjustCharge.Location = New System.Drawing.Point(8, 124)
        Me.lnkAdjustCharge.Name = "lnkAdjustCharge"
        Me.lnkAdjustCharge.Size = New System.Drawing.Size(113, 13)
        Me.lnkAdjustCharge.TabIndex = 2
        Me.lnkAdjustCharge.TabStop = True
        Me.lnkAdjustCharge.Text = "Create Adjustment Bill"
        Me.lnkAdjustCharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panChargesButtons
        '
        Me.panChargesButtons.Controls.Add(Me.lnkDeleteCharge)
        Me.panChargesButtons.Controls.Add(Me.lnkEditCharge)
        Me.panChargesButtons.Controls.Add(Me.lnkAddCharge)
        Me.panChargesButtons.Location = New System.Drawing.Point(456, 16)
        Me.panChargesButtons.Name = "panChargesButtons"
        Me.panChargesButtons.Size = New System.Drawing.Size(48, 64)
        Me.panChargesButtons.TabIndex = 1
        '
        'lnkDeleteCharge
        '
        Me.lnkDeleteCharge.Location = New System.Drawing.Point(0, 44)
        Me.lnkDeleteCharge.Name = "lnkDeleteCharge"
        Me.lnkDeleteCharge.Size = New System.Drawing.Size(50, 16)
        Me.lnkDeleteCharge.TabIndex = 2
        Me.lnkDeleteCharge.TabStop = True
        Me.lnkDeleteCharge.Text = "Delete"
        Me.lnkDeleteCharge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditCharge
        '
        Me.lnkEditCharge.Location = New System.Drawing.Point(0, 22)
        Me.lnkEditCharge.Name = "lnkEditCharge"
        Me.lnkEditCharge.Size = New System.Drawing.Size(50, 16)
        Me.lnkEditCharge.TabIndex = 1
        Me.lnkEditCharge.TabStop = True
        Me.lnkEditCharge.Text = "Edit"
        Me.lnkEditCharge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCharge
        '
        Me.lnkAddCharge.Location = New System.Drawing.Point(0, 0)
        Me.lnkAddCharge.Name = "lnkAddCharge"
        Me.lnkAddCharge.Size = New System.Drawing.Size(50, 16)
        Me.lnkAddCharge.TabIndex = 0
        Me.lnkAddCharge.TabStop = True
        Me.lnkAddCharge.Text = "Add"
        Me.lnkAddCharge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwCharges
        '
        Me.tflvwCharges.CanSort = True
        Me.tflvwCharges.CheckedColumnName = Nothing
        Me.tflvwCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCharges.FullRowSelect = True
        Me.tflvwCharges.HideSelection = False
        Me.tflvwCharges.Location = New System.Drawing.Point(8, 16)
        Me.tflvwCharges.MultiSelect = False
        Me.tflvwCharges.Name = "tflvwCharges"
        Me.tflvwCharges.Size = New System.Drawing.Size(444, 104)
        Me.tflvwCharges.TabIndex = 0
        Me.tflvwCharges.TFDefaultColumnWidths = ""
        Me.tflvwCharges.UseCompatibleStateImageBehavior = False
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'lnkPrintCharge
        '
        Me.lnkPrintCharge.AutoSize = True
        Me.lnkPrintCharge.Location = New System.Drawing.Point(125, 124)
        Me.lnkPrintCharge.Name = "lnkPrintCharge"
        Me.lnkPrintCharge.Size = New System.Drawing.Size(81, 13)
        Me.lnkPrintCharge.TabIndex = 3
        Me.lnkPrintCharge.TabStop = True
        Me.lnkPrintCharge.Text = "Print Freight Bill"
        Me.lnkPrintCharge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagEvents
        '
        Me.pagEvents.BackColor = System.Drawing.SystemColors.Control
        Me.pagEvents.Controls.Add(Me.fraComments)
        Me.pagEvents.Controls.Add(Me.fraEvents)
        Me.pagEvents.Location = New System.Drawing.Point(4, 22)
        Me.pagEvents.Name = "pagEvents"
        Me.pagEvents.Size = New System.Drawing.Size(603, 308)
        Me.pagEvents.TabIndex = 3
        Me.pagEvents.Text = "Notes/Events"
        '
        'fraComments
        '
        Me.fraComments.Controls.Add(Me.txtComments)
        Me.fraComments.Location = New System.Drawing.Point(8, 4)
        Me.fraComments.Name = "fraComments"
        Me.fraComments.Size = New System.Drawing.Size(516, 112)
        Me.fraComments.TabIndex = 0
        Me.fraComments.TabStop = False
        Me.fraComments.Text = "Comments"
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(6, 16)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(501, 88)
        Me.txtComments.TabIndex = 0
        '
        'fraEvents
        '
        Me.fraEvents.Controls.Add(Me.panNoteButtons)
        Me.fraEvents.Controls.Add(Me.tflvwEvents)
        Me.fraEvents.Location = New System.Drawing.Point(8, 116)
        Me.fraEvents.Name = "fraEvents"
        Me.fraEvents.Size = New System.Drawing.Size(517, 196)
        Me.fraEvents.TabIndex = 1
        Me.fraEvents.TabStop = False
        Me.fraEvents.Text = "Notes / Events"
        '
        'panNoteButtons
        '
        Me.panNoteButtons.Controls.Add(Me.lnkAddTracking)
        Me.panNoteButtons.Controls.Add(Me.lnkDeleteNote)
        Me.panNoteButtons.Controls.Add(Me.lnkAddNote)
        Me.panNoteButtons.Location = New System.Drawing.Point(436, 40)
        Me.panNoteButtons.Name = "panNoteButtons"
        Me.panNoteButtons.Size = New System.Drawing.Size(73, 64)
        Me.panNoteButtons.TabIndex = 4
        '
        'lnkAddTracking
        '
        Me.lnkAddTracking.Location = New System.Drawing.Point(1, 21)
        Me.lnkAddTracking.Name = "lnkAddTracking"
        Me.lnkAddTracking.Size = New System.Drawing.Size(72, 17)
        Me.lnkAddTracking.TabIndex = 1
        Me.lnkAddTracking.TabStop = True
        Me.lnkAddTracking.Text = "Add Tracking"
        Me.lnkAddTracking.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteNote
        '
        Me.lnkDeleteNote.Location = New System.Drawing.Point(1, 44)
        Me.lnkDeleteNote.Name = "lnkDeleteNote"
        Me.lnkDeleteNote.Size = New System.Drawing.Size(72, 15)
        Me.lnkDeleteNote.TabIndex = 2
        Me.lnkDeleteNote.TabStop = True
        Me.lnkDeleteNote.Text = "Delete"
        Me.lnkDeleteNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddNote
        '
        Me.lnkAddNote.Location = New System.Drawing.Point(1, 0)
        Me.lnkAddNote.Name = "lnkAddNote"
        Me.lnkAddNote.Size = New System.Drawing.Size(72, 15)
        Me.lnkAddNote.TabIndex = 0
        Me.lnkAddNote.TabStop = True
        Me.lnkAddNote.Text = "Add Note"
        Me.lnkAddNote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwEvents
        '
        Me.tflvwEvents.CanSort = True
        Me.tflvwEvents.CheckedColumnName = Nothing
        Me.tflvwEvents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEvents.FullRowSelect = True
        Me.tflvwEvents.HideSelection = False
        Me.tflvwEvents.Location = New System.Drawing.Point(8, 40)
        Me.tflvwEvents.MultiSelect = False
        Me.tflvwEvents.Name = "tflvwEvents"
        Me.tflvwEvents.Size = New System.Drawing.Size(425, 144)
        Me.tflvwEvents.TabIndex = 3
        Me.tflvwEvents.TFDefaultColumnWidths = ""
        Me.tflvwEvents.UseCompatibleStateImageBehavior = False
        Me.tflvwEvents.View = System.Windows.Forms.View.Details
        '
        'panMainLinks
        '
        Me.panMainLinks.Controls.Add(Me.lnkDispatch)
        Me.panMainLinks.Controls.Add(Me.lnkAllocateCosts)
        Me.panMainLinks.Controls.Add(Me.lnkLoadAssign)
        Me.panMainLinks.Controls.Add(Me.lnkToggleLoadCanceled)
        Me.panMainLinks.Controls.Add(Me.lnkPOD)
        Me.panMainLinks.Controls.Add(Me.lnkBids)
        Me.panMainLinks.Controls.Add(Me.lnkDriversEquipment)
        Me.panMainLinks.Location = New System.Drawing.Point(8, 443)
        Me.panMainLinks.Name = "panMainLinks"
        Me.panMainLinks.Size = New System.Drawing.Size(607, 19)
        Me.panMainLinks.TabIndex = 2
        '
        'lnkDispatch
        '
        Me.lnkDispatch.AutoSize = True
        Me.lnkDispatch.Location = New System.Drawing.Point(239, 0)
        Me.lnkDispatch.Name = "lnkDispatch"
        Me.lnkDispatch.Size = New System.Drawing.Size(48, 13)
        Me.lnkDispatch.TabIndex = 3
        Me.lnkDispatch.TabStop = True
        Me.lnkDispatch.Text = "Dispatch"
        Me.lnkDispatch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAllocateCosts
        '
        Me.lnkAllocateCosts.AutoSize = True
        Me.lnkAllocateCosts.Location = New System.Drawing.Point(495, 0)
        Me.lnkAllocateCosts.Name = "lnkAllocateCosts"
        Me.lnkAllocateCosts.Size = New System.Drawing.Size(75, 13)
        Me.lnkAllocateCosts.TabIndex = 6
        Me.lnkAllocateCosts.TabStop = True
        Me.lnkAllocateCosts.Text = "Allocate Costs"
        Me.lnkAllocateCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkLoadAssign
        '
        Me.lnkLoadAssign.AutoSize = True
        Me.lnkLoadAssign.Location = New System.Drawing.Point(153, 0)
        Me.lnkLoadAssign.Name = "lnkLoadAssign"
        Me.lnkLoadAssign.Size = New System.Drawing.Size(74, 13)
        Me.lnkLoadAssign.TabIndex = 2
        Me.lnkLoadAssign.TabStop = True
        Me.lnkLoadAssign.Text = "Assign Carrier"
        Me.lnkLoadAssign.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkToggleLoadCanceled
        '
        Me.lnkToggleLoadCanceled.AutoSize = True
        Me.lnkToggleLoadCanceled.Location = New System.Drawing.Point(396, 0)
        Me.lnkToggleLoadCanceled.Name = "lnkToggleLoadCanceled"
        Me.lnkToggleLoadCanceled.Size = New System.Drawing.Size(87, 13)
        Me.lnkToggleLoadCanceled.TabIndex = 5
        Me.lnkToggleLoadCanceled.TabStop = True
        Me.lnkToggleLoadCanceled.Text = "Cancel This Load"
        Me.lnkToggleLoadCanceled.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPOD
        '
        Me.lnkPOD.AutoSize = True
        Me.lnkPOD.Location = New System.Drawing.Point(299, 0)
        Me.lnkPOD.Name = "lnkPOD"
        Me.lnkPOD.Size = New System.Drawing.Size(85, 13)
        Me.lnkPOD.TabIndex = 4
        Me.lnkPOD.TabStop = True
        Me.lnkPOD.Text = "Pickup/POD Info"
        Me.lnkPOD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkBids
        '
        Me.lnkBids.AutoSize = True
        Me.lnkBids.Location = New System.Drawing.Point(115, 0)
        Me.lnkBids.Name = "lnkBids"
        Me.lnkBids.Size = New System.Drawing.Size(26, 13)
        Me.lnkBids.TabIndex = 1
        Me.lnkBids.TabStop = True
        Me.lnkBids.Text = "Bids"
        Me.lnkBids.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDriversEquipment
        '
        Me.lnkDriversEquipment.AutoSize = True
        Me.lnkDriversEquipment.Location = New System.Drawing.Point(8, 0)
        Me.lnkDriversEquipment.Name = "lnkDriversEquipment"
        Me.lnkDriversEquipment.Size = New System.Drawing.Size(95, 13)
        Me.lnkDriversEquipment.TabIndex = 0
        Me.lnkDriversEquipment.TabStop = True
        Me.lnkDriversEquipment.Text = "Drivers/Equipment"
        Me.lnkDriversEquipment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.Label17)
        Me.fraMain.Controls.Add(Me.txtWorkflowStatusNotes)
        Me.fraMain.Controls.Add(Me.lnkAssign)
        Me.fraMain.Controls.Add(Me.txtAssignedToUser)
        Me.fraMain.Controls.Add(Me.lnkUpdateWorkflowStatus)
        Me.fraMain.Controls.Add(Me.lblTotalCostBalance)
        Me.fraMain.Controls.Add(Me.lblTotalChargeBalance)
        Me.fraMain.Controls.Add(Me.lblTotalCostBalanceData)
        Me.fraMain.Controls.Add(Me.lblTotalChargeBalanceData)
        Me.fraMain.Controls.Add(Me.txtLoadStatus)
        Me.fraMain.Controls.Add(Me.lblNetRevenue)
        Me.fraMain.Controls.Add(Me.lblNetRevenueData)
        Me.fraMain.Controls.Add(Me.lblTotalCostsData)
        Me.fraMain.Controls.Add(Me.lblTotalCostsLabel)
        Me.fraMain.Controls.Add(Me.lblTotalChargesData)
        Me.fraMain.Controls.Add(Me.lblTotalChargesLabel)
        Me.fraMain.Controls.Add(Me.lnkGetDefaultAgentCode)
        Me.fraMain.Controls.Add(Me.txtDefaultAgentCode)
        Me.fraMain.Controls.Add(Me.tfdecLoadID)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.cboLoadType)
        Me.fraMain.Controls.Add(Me.Label18)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(611, 89)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(176, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(59, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "F/U Notes:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWorkflowStatusNotes
        '
        Me.txtWorkflowStatusNotes.AcceptsReturn = True
        Me.txtWorkflowStatusNotes.AlwaysReadOnly = False
        Me.txtWorkflowStatusNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtWorkflowStatusNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWorkflowStatusNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorkflowStatusNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWorkflowStatusNotes.Location = New System.Drawing.Point(256, 63)
        Me.txtWorkflowStatusNotes.MaxLength = 0
        Me.txtWorkflowStatusNotes.Name = "txtWorkflowStatusNotes"
        Me.txtWorkflowStatusNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtWorkflowStatusNotes.Size = New System.Drawing.Size(336, 21)
        Me.txtWorkflowStatusNotes.TabIndex = 11
        '
        'lnkAssign
        '
        Me.lnkAssign.AutoSize = True
        Me.lnkAssign.Location = New System.Drawing.Point(8, 66)
        Me.lnkAssign.Name = "lnkAssign"
        Me.lnkAssign.Size = New System.Drawing.Size(69, 13)
        Me.lnkAssign.TabIndex = 4
        Me.lnkAssign.TabStop = True
        Me.lnkAssign.Text = "Assigned To:"
        '
        'txtAssignedToUser
        '
        Me.txtAssignedToUser.AlwaysReadOnly = True
        Me.txtAssignedToUser.Location = New System.Drawing.Point(93, 63)
        Me.txtAssignedToUser.Name = "txtAssignedToUser"
        Me.txtAssignedToUser.ReadOnly = True
        Me.txtAssignedToUser.Size = New System.Drawing.Size(72, 21)
        Me.txtAssignedToUser.TabIndex = 5
        Me.txtAssignedToUser.TabStop = False
        '
        'lnkUpdateWorkflowStatus
        '
        Me.lnkUpdateWorkflowStatus.AutoSize = True
        Me.lnkUpdateWorkflowStatus.Location = New System.Drawing.Point(176, 40)
        Me.lnkUpdateWorkflowStatus.Name = "lnkUpdateWorkflowStatus"
        Me.lnkUpdateWorkflowStatus.Size = New System.Drawing.Size(68, 13)
        Me.lnkUpdateWorkflowStatus.TabIndex = 8
        Me.lnkUpdateWorkflowStatus.TabStop = True
        Me.lnkUpdateWorkflowStatus.Text = "Load Status:"
        '
        'lblTotalCostBalance
        '
        Me.lblTotalCostBalance.AutoSize = True
        Me.lblTotalCostBalance.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCostBalance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCostBalance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCostBalance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCostBalance.Location = New System.Drawing.Point(528, 30)
        Me.lblTotalCostBalance.Name = "lblTotalCostBalance"
        Me.lblTotalCostBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCostBalance.Size = New System.Drawing.Size(25, 13)
        Me.lblTotalCostBalance.TabIndex = 20
        Me.lblTotalCostBalance.Text = "Bal:"
        Me.lblTotalCostBalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalChargeBalance
        '
        Me.lblTotalChargeBalance.AutoSize = True
        Me.lblTotalChargeBalance.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalChargeBalance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalChargeBalance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChargeBalance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalChargeBalance.Location = New System.Drawing.Point(528, 14)
        Me.lblTotalChargeBalance.Name = "lblTotalChargeBalance"
        Me.lblTotalChargeBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalChargeBalance.Size = New System.Drawing.Size(25, 13)
        Me.lblTotalChargeBalance.TabIndex = 18
        Me.lblTotalChargeBalance.Text = "Bal:"
        Me.lblTotalChargeBalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCostBalanceData
        '
        Me.lblTotalCostBalanceData.AutoSize = True
        Me.lblTotalCostBalanceData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCostBalanceData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCostBalanceData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCostBalanceData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCostBalanceData.Location = New System.Drawing.Point(557, 30)
        Me.lblTotalCostBalanceData.Name = "lblTotalCostBalanceData"
        Me.lblTotalCostBalanceData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCostBalanceData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalCostBalanceData.TabIndex = 21
        Me.lblTotalCostBalanceData.Text = "$0.00"
        Me.lblTotalCostBalanceData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalChargeBalanceData
        '
        Me.lblTotalChargeBalanceData.AutoSize = True
        Me.lblTotalChargeBalanceData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalChargeBalanceData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalChargeBalanceData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChargeBalanceData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalChargeBalanceData.Location = New System.Drawing.Point(557, 14)
        Me.lblTotalChargeBalanceData.Name = "lblTotalChargeBalanceData"
        Me.lblTotalChargeBalanceData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalChargeBalanceData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalChargeBalanceData.TabIndex = 19
        Me.lblTotalChargeBalanceData.Text = "$0.00"
        Me.lblTotalChargeBalanceData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoadStatus
        '
        Me.txtLoadStatus.AlwaysReadOnly = True
        Me.txtLoadStatus.Location = New System.Drawing.Point(256, 40)
        Me.txtLoadStatus.Name = "txtLoadStatus"
        Me.txtLoadStatus.ReadOnly = True
        Me.txtLoadStatus.Size = New System.Drawing.Size(128, 21)
        Me.txtLoadStatus.TabIndex = 9
        Me.txtLoadStatus.TabStop = False
        '
        'lblNetRevenue
        '
        Me.lblNetRevenue.AutoSize = True
        Me.lblNetRevenue.Location = New System.Drawing.Point(392, 46)
        Me.lblNetRevenue.Name = "lblNetRevenue"
        Me.lblNetRevenue.Size = New System.Drawing.Size(74, 13)
        Me.lblNetRevenue.TabIndex = 16
        Me.lblNetRevenue.Text = "Net Revenue:"
        Me.lblNetRevenue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNetRevenueData
        '
        Me.lblNetRevenueData.AutoSize = True
        Me.lblNetRevenueData.Location = New System.Drawing.Point(472, 46)
        Me.lblNetRevenueData.Name = "lblNetRevenueData"
        Me.lblNetRevenueData.Size = New System.Drawing.Size(35, 13)
        Me.lblNetRevenueData.TabIndex = 17
        Me.lblNetRevenueData.Text = "$0.00"
        Me.lblNetRevenueData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalCostsData
        '
        Me.lblTotalCostsData.AutoSize = True
        Me.lblTotalCostsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCostsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCostsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCostsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCostsData.Location = New System.Drawing.Point(472, 30)
        Me.lblTotalCostsData.Name = "lblTotalCostsData"
        Me.lblTotalCostsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCostsData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalCostsData.TabIndex = 15
        Me.lblTotalCostsData.Text = "$0.00"
        Me.lblTotalCostsData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCostsLabel
        '
        Me.lblTotalCostsLabel.AutoSize = True
        Me.lblTotalCostsLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCostsLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCostsLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCostsLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCostsLabel.Location = New System.Drawing.Point(392, 30)
        Me.lblTotalCostsLabel.Name = "lblTotalCostsLabel"
        Me.lblTotalCostsLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCostsLabel.Size = New System.Drawing.Size(44, 13)
        Me.lblTotalCostsLabel.TabIndex = 14
        Me.lblTotalCostsLabel.Text = "Carrier:"
        Me.lblTotalCostsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalChargesData
        '
        Me.lblTotalChargesData.AutoSize = True
        Me.lblTotalChargesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalChargesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalChargesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChargesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalChargesData.Location = New System.Drawing.Point(472, 14)
        Me.lblTotalChargesData.Name = "lblTotalChargesData"
        Me.lblTotalChargesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalChargesData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalChargesData.TabIndex = 13
        Me.lblTotalChargesData.Text = "$0.00"
        Me.lblTotalChargesData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalChargesLabel
        '
        Me.lblTotalChargesLabel.AutoSize = True
        Me.lblTotalChargesLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalChargesLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalChargesLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalChargesLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalChargesLabel.Location = New System.Drawing.Point(392, 14)
        Me.lblTotalChargesLabel.Name = "lblTotalChargesLabel"
        Me.lblTotalChargesLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalChargesLabel.Size = New System.Drawing.Size(57, 13)
        Me.lblTotalChargesLabel.TabIndex = 12
        Me.lblTotalChargesLabel.Text = "Customer:"
        Me.lblTotalChargesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetDefaultAgentCode
        '
        Me.lnkGetDefaultAgentCode.AutoSize = True
        Me.lnkGetDefaultAgentCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetDefaultAgentCode.Name = "lnkGetDefaultAgentCode"
        Me.lnkGetDefaultAgentCode.Size = New System.Drawing.Size(82, 13)
        Me.lnkGetDefaultAgentCode.TabIndex = 2
        Me.lnkGetDefaultAgentCode.TabStop = True
        Me.lnkGetDefaultAgentCode.Text = "Default Carrier:"
        '
        'txtDefaultAgentCode
        '
        Me.txtDefaultAgentCode.AcceptsReturn = True
        Me.txtDefaultAgentCode.AlwaysReadOnly = False
        Me.txtDefaultAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultAgentCode.Location = New System.Drawing.Point(93, 40)
        Me.txtDefaultAgentCode.MaxLength = 0
        Me.txtDefaultAgentCode.Name = "txtDefaultAgentCode"
        Me.txtDefaultAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultAgentCode.Size = New System.Drawing.Size(72, 21)
        Me.txtDefaultAgentCode.TabIndex = 3
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AlwaysReadOnly = True
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Location = New System.Drawing.Point(93, 17)
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.ReadOnly = True
        Me.tfdecLoadID.Size = New System.Drawing.Size(72, 21)
        Me.tfdecLoadID.TabIndex = 1
        Me.tfdecLoadID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Load ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(256, 16)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(128, 21)
        Me.cboLoadType.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(176, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Load Type:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoad
        '
        Me.ClientSize = New System.Drawing.Size(631, 480)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.panMainLinks)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(147, 79)
        Me.MinimumSize = New System.Drawing.Size(575, 476)
        Me.Name = "frmLoad"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Load"
        Me.tabMain.ResumeLayout(False)
        Me.pagStops.ResumeLayout(False)
        Me.tabStops.ResumeLayout(False)
        Me.pagStopDetails.ResumeLayout(False)
        Me.pagStopDetails.PerformLayout()
        Me.pagStopOrders.ResumeLayout(False)
        Me.panStopOrderButtons.ResumeLayout(False)
        Me.panStopOrderTotals.ResumeLayout(False)
        Me.panStopOrderTotals.PerformLayout()
        Me.fraStops.ResumeLayout(False)
        Me.panStopButtons.ResumeLayout(False)
        Me.pagOrders.ResumeLayout(False)
        Me.fraOrderStops.ResumeLayout(False)
        Me.fraOrderStops.PerformLayout()
        Me.fraOrders.ResumeLayout(False)
        Me.panOrderTotals.ResumeLayout(False)
        Me.panOrderTotals.PerformLayout()
        Me.panOrdersButtons.ResumeLayout(False)
        Me.pagInvoices.ResumeLayout(False)
        Me.fraCosts.ResumeLayout(False)
        Me.fraCosts.PerformLayout()
        Me.panCostsButtons.ResumeLayout(False)
        Me.fraCharges.ResumeLayout(False)
        Me.fraCharges.PerformLayout()
        Me.panChargesButtons.ResumeLayout(False)
        Me.pagEvents.ResumeLayout(False)
        Me.fraComments.ResumeLayout(False)
        Me.fraComments.PerformLayout()
        Me.fraEvents.ResumeLayout(False)
        Me.panNoteButtons.ResumeLayout(False)
        Me.panMainLinks.ResumeLayout(False)
        Me.panMainLinks.PerformLayout()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
