Partial Class frmAuditInvoice
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkBillableDistance = New System.Windows.Forms.LinkLabel
        Me.lnkEditOrigin = New System.Windows.Forms.LinkLabel
        Me.chkPickedUpOnTime = New System.Windows.Forms.CheckBox
        Me.chkDeliveredOnTime = New System.Windows.Forms.CheckBox
        Me.timDropoffRequestedTimeEnd = New PRILAVEX.ctlTFTime
        Me.timPickupRequestedTimeEnd = New PRILAVEX.ctlTFTime
        Me.timDropoffRequestedTimeBegin = New PRILAVEX.ctlTFTime
        Me.datDropoffRequestedDate = New PRILAVEX.ctlTFDate
        Me.Label20 = New System.Windows.Forms.Label
        Me.timPickupRequestedTimeBegin = New PRILAVEX.ctlTFTime
        Me.datPickupRequestedDate = New PRILAVEX.ctlTFDate
        Me.lblPickupRequestedDateTime = New System.Windows.Forms.Label
        Me.tftimPODTime = New PRILAVEX.ctlTFTime
        Me.Label18 = New System.Windows.Forms.Label
        Me.tfdatPODDate = New PRILAVEX.ctlTFDate
        Me.Label19 = New System.Windows.Forms.Label
        Me.tftimPickupTime = New PRILAVEX.ctlTFTime
        Me.Label14 = New System.Windows.Forms.Label
        Me.tfdatPickupDate = New PRILAVEX.ctlTFDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.tfdecCODAmount = New PRILAVEX.ctlTFDecimal
        Me.Label13 = New System.Windows.Forms.Label
        Me.tfdecTotalLength = New PRILAVEX.ctlTFDecimal
        Me.Label8 = New System.Windows.Forms.Label
        Me.tabItemsCodes = New System.Windows.Forms.TabControl
        Me.pagItems = New System.Windows.Forms.TabPage
        Me.panInvoiceItems = New PRILAVEX.ctlTFGridPanel
        Me.panItemTotals = New System.Windows.Forms.Panel
        Me.lblTotalCube = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblTotalActualWeight = New System.Windows.Forms.Label
        Me.lblTotalActualWeightLabel = New System.Windows.Forms.Label
        Me.pagCodes = New System.Windows.Forms.TabPage
        Me.lblAutoCodeRetrieveValue = New System.Windows.Forms.Label
        Me.txtAutoCodeRetrieveValue = New PRILAVEX.ctlTFTextBox
        Me.panInvoiceCodes = New PRILAVEX.ctlTFGridPanel
        Me.lnkAutoCode = New System.Windows.Forms.LinkLabel
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtOrderReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.lnkEditDest = New System.Windows.Forms.LinkLabel
        Me.tfdecBillableMileage = New PRILAVEX.ctlTFDecimal
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetBillToContact = New System.Windows.Forms.LinkLabel
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox
        Me.cboServiceMode = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMasterBOLNumber = New PRILAVEX.ctlTFTextBox
        Me.cboDirectOrIndirect = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboContactService = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox
        Me.cboMethodOfPayment = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.datPRODate = New PRILAVEX.ctlTFDate
        Me.lblPRODateLabel = New System.Windows.Forms.Label
        Me.txtPRONumber = New PRILAVEX.ctlTFTextBox
        Me.txtPRONumberLabel = New System.Windows.Forms.Label
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox
        Me.txtOrderContactName = New PRILAVEX.ctlTFTextBox
        Me.txtDestination = New PRILAVEX.ctlTFTextBox
        Me.lnkAdditionalReferenceInfo = New System.Windows.Forms.LinkLabel
        Me.txtOrigin = New PRILAVEX.ctlTFTextBox
        Me.lnkGetAgentContact = New System.Windows.Forms.LinkLabel
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox
        Me.lnkGetOrderContact = New System.Windows.Forms.LinkLabel
        Me.txtOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.tfdecFuelSurchargePercentage = New PRILAVEX.ctlTFDecimal
        Me.Label11 = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape
        Me.fraPaymentInfo = New System.Windows.Forms.GroupBox
        Me.tfdecAuditBatchID = New PRILAVEX.ctlTFDecimal
        Me.lblAuditBatchID = New System.Windows.Forms.Label
        Me.cboPaymentStatusReason = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPaymentStatusReasonDescription = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboPaymentStatus = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkPerformAudit = New System.Windows.Forms.LinkLabel
        Me.fraAuditSummary = New System.Windows.Forms.GroupBox
        Me.lblCustomerAmount = New System.Windows.Forms.Label
        Me.lblLoadInvoiceAmount = New System.Windows.Forms.Label
        Me.lblLoadInvoiceAmountWarning = New System.Windows.Forms.Label
        Me.lblCarrierAmountMinusRebate = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblPayAmountMinusRebate = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lnkViewAuditDetails = New System.Windows.Forms.LinkLabel
        Me.lblDifferenceFromCarrier = New System.Windows.Forms.Label
        Me.lblBenchmarkSavings = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblDifferenceFromContract = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblCarrierAmount = New System.Windows.Forms.Label
        Me.lblCarrierRebate = New System.Windows.Forms.Label
        Me.lblCarrierDiscount = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblPayAmount = New System.Windows.Forms.Label
        Me.lblPayRebate = New System.Windows.Forms.Label
        Me.lblPayDiscount = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lnkEvents = New System.Windows.Forms.LinkLabel
        Me.lnkMapContacts = New System.Windows.Forms.LinkLabel
        Me.lnkRetrieveData = New System.Windows.Forms.LinkLabel
        Me.lnkOtherFreightBills = New System.Windows.Forms.LinkLabel
        Me.lnkAllocateCosts = New System.Windows.Forms.LinkLabel
        Me.lnkImages = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.tabItemsCodes.SuspendLayout()
        Me.pagItems.SuspendLayout()
        Me.panItemTotals.SuspendLayout()
        Me.pagCodes.SuspendLayout()
        Me.fraPaymentInfo.SuspendLayout()
        Me.fraAuditSummary.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.lnkBillableDistance)
        Me.fraMain.Controls.Add(Me.lnkEditOrigin)
        Me.fraMain.Controls.Add(Me.chkPickedUpOnTime)
        Me.fraMain.Controls.Add(Me.chkDeliveredOnTime)
        Me.fraMain.Controls.Add(Me.timDropoffRequestedTimeEnd)
        Me.fraMain.Controls.Add(Me.timPickupRequestedTimeEnd)
        Me.fraMain.Controls.Add(Me.timDropoffRequestedTimeBegin)
        Me.fraMain.Controls.Add(Me.datDropoffRequestedDate)
        Me.fraMain.Controls.Add(Me.Label20)
        Me.fraMain.Controls.Add(Me.timPickupRequestedTimeBegin)
        Me.fraMain.Controls.Add(Me.datPickupRequestedDate)
        Me.fraMain.Controls.Add(Me.lblPickupRequestedDateTime)
        Me.fraMain.Controls.Add(Me.tftimPODTime)
        Me.fraMain.Controls.Add(Me.Label18)
        Me.fraMain.Controls.Add(Me.tfdatPODDate)
        Me.fraMain.Controls.Add(Me.Label19)
        Me.fraMain.Controls.Add(Me.tftimPickupTime)
        Me.fraMain.Controls.Add(Me.Label14)
        Me.fraMain.Controls.Add(Me.tfdatPickupDate)
        Me.fraMain.Controls.Add(Me.Label16)
        Me.fraMain.Controls.Add(Me.tfdecCODAmount)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.tfdecTotalLength)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.tabItemsCodes)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.txtOrderReferenceNumber)
        Me.fraMain.Controls.Add(Me.lnkEditDest)
        Me.fraMain.Controls.Add(Me.tfdecBillableMileage)
        Me.fraMain.Controls.Add(Me.txtBillToContactName)
        Me.fraMain.Controls.Add(Me.lnkGetBillToContact)
        Me.fraMain.Controls.Add(Me.txtBillToContactCode)
        Me.fraMain.Controls.Add(Me.cboServiceMode)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtMasterBOLNumber)
        Me.fraMain.Controls.Add(Me.cboDirectOrIndirect)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.cboContactService)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtOrderNumber)
        Me.fraMain.Controls.Add(Me.cboMethodOfPayment)
        Me.fraMain.Controls.Add(Me.Label27)
        Me.fraMain.Controls.Add(Me.datPRODate)
        Me.fraMain.Controls.Add(Me.lblPRODateLabel)
        Me.fraMain.Controls.Add(Me.txtPRONumber)
        Me.fraMain.Controls.Add(Me.txtPRONumberLabel)
        Me.fraMain.Controls.Add(Me.txtAgentContactName)
        Me.fraMain.Controls.Add(Me.txtOrderContactName)
        Me.fraMain.Controls.Add(Me.txtDestination)
        Me.fraMain.Controls.Add(Me.lnkAdditionalReferenceInfo)
        Me.fraMain.Controls.Add(Me.txtOrigin)
        Me.fraMain.Controls.Add(Me.lnkGetAgentContact)
        Me.fraMain.Controls.Add(Me.txtAgentContactCode)
        Me.fraMain.Controls.Add(Me.lnkGetOrderContact)
        Me.fraMain.Controls.Add(Me.txtOrderContactCode)
        Me.fraMain.Controls.Add(Me.tfdecFuelSurchargePercentage)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.ShapeContainer1)
        Me.fraMain.Location = New System.Drawing.Point(8, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(652, 417)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Invoice Information"
        '
        'lnkBillableDistance
        '
        Me.lnkBillableDistance.AutoSize = True
        Me.lnkBillableDistance.Location = New System.Drawing.Point(338, 187)
        Me.lnkBillableDistance.Name = "lnkBillableDistance"
        Me.lnkBillableDistance.Size = New System.Drawing.Size(83, 13)
        Me.lnkBillableDistance.TabIndex = 33
        Me.lnkBillableDistance.Text = "Billable Mileage:"
        '
        'lnkEditOrigin
        '
        Me.lnkEditOrigin.AutoSize = True
        Me.lnkEditOrigin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEditOrigin.Location = New System.Drawing.Point(333, 14)
        Me.lnkEditOrigin.Name = "lnkEditOrigin"
        Me.lnkEditOrigin.Size = New System.Drawing.Size(39, 13)
        Me.lnkEditOrigin.TabIndex = 29
        Me.lnkEditOrigin.TabStop = True
        Me.lnkEditOrigin.Text = "Origin:"
        Me.lnkEditOrigin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPickedUpOnTime
        '
        Me.chkPickedUpOnTime.AutoSize = True
        Me.chkPickedUpOnTime.Location = New System.Drawing.Point(610, 239)
        Me.chkPickedUpOnTime.Name = "chkPickedUpOnTime"
        Me.chkPickedUpOnTime.Size = New System.Drawing.Size(41, 17)
        Me.chkPickedUpOnTime.TabIndex = 49
        Me.chkPickedUpOnTime.TabStop = False
        Me.chkPickedUpOnTime.Text = "OT"
        '
        'chkDeliveredOnTime
        '
        Me.chkDeliveredOnTime.AutoSize = True
        Me.chkDeliveredOnTime.Location = New System.Drawing.Point(610, 266)
        Me.chkDeliveredOnTime.Name = "chkDeliveredOnTime"
        Me.chkDeliveredOnTime.Size = New System.Drawing.Size(41, 17)
        Me.chkDeliveredOnTime.TabIndex = 58
        Me.chkDeliveredOnTime.TabStop = False
        Me.chkDeliveredOnTime.Text = "OT"
        '
        'timDropoffRequestedTimeEnd
        '
        Me.timDropoffRequestedTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedTimeEnd.Location = New System.Drawing.Point(264, 262)
        Me.timDropoffRequestedTimeEnd.Name = "timDropoffRequestedTimeEnd"
        Me.timDropoffRequestedTimeEnd.ReadOnly = False
        Me.timDropoffRequestedTimeEnd.Size = New System.Drawing.Size(74, 22)
        Me.timDropoffRequestedTimeEnd.TabIndex = 53
        Me.timDropoffRequestedTimeEnd.TabStop = False
        Me.timDropoffRequestedTimeEnd.Value = ""
        '
        'timPickupRequestedTimeEnd
        '
        Me.timPickupRequestedTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedTimeEnd.Location = New System.Drawing.Point(264, 238)
        Me.timPickupRequestedTimeEnd.Name = "timPickupRequestedTimeEnd"
        Me.timPickupRequestedTimeEnd.ReadOnly = False
        Me.timPickupRequestedTimeEnd.Size = New System.Drawing.Size(74, 22)
        Me.timPickupRequestedTimeEnd.TabIndex = 44
        Me.timPickupRequestedTimeEnd.TabStop = False
        Me.timPickupRequestedTimeEnd.Value = ""
        '
        'timDropoffRequestedTimeBegin
        '
        Me.timDropoffRequestedTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedTimeBegin.Location = New System.Drawing.Point(191, 263)
        Me.timDropoffRequestedTimeBegin.Name = "timDropoffRequestedTimeBegin"
        Me.timDropoffRequestedTimeBegin.ReadOnly = False
        Me.timDropoffRequestedTimeBegin.Size = New System.Drawing.Size(74, 22)
        Me.timDropoffRequestedTimeBegin.TabIndex = 52
        Me.timDropoffRequestedTimeBegin.TabStop = False
        Me.timDropoffRequestedTimeBegin.Value = ""
        '
        'datDropoffRequestedDate
        '
        Me.datDropoffRequestedDate.DateFormat = "MM/dd/yyyy"
        Me.datDropoffRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffRequestedDate.IntValue = CType(20030102, Object)
        Me.datDropoffRequestedDate.Location = New System.Drawing.Point(99, 263)
        Me.datDropoffRequestedDate.Name = "datDropoffRequestedDate"
        Me.datDropoffRequestedDate.ReadOnly = False
        Me.datDropoffRequestedDate.Size = New System.Drawing.Size(90, 22)
        Me.datDropoffRequestedDate.TabIndex = 51
        Me.datDropoffRequestedDate.TabStop = False
        Me.datDropoffRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(11, 263)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(86, 13)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Sched. Delivery:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timPickupRequestedTimeBegin
        '
        Me.timPickupRequestedTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedTimeBegin.Location = New System.Drawing.Point(191, 238)
        Me.timPickupRequestedTimeBegin.Name = "timPickupRequestedTimeBegin"
        Me.timPickupRequestedTimeBegin.ReadOnly = False
        Me.timPickupRequestedTimeBegin.Size = New System.Drawing.Size(74, 22)
        Me.timPickupRequestedTimeBegin.TabIndex = 43
        Me.timPickupRequestedTimeBegin.TabStop = False
        Me.timPickupRequestedTimeBegin.Value = ""
        '
        'datPickupRequestedDate
        '
        Me.datPickupRequestedDate.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequestedDate.IntValue = CType(20030102, Object)
        Me.datPickupRequestedDate.Location = New System.Drawing.Point(99, 238)
        Me.datPickupRequestedDate.Name = "datPickupRequestedDate"
        Me.datPickupRequestedDate.ReadOnly = False
        Me.datPickupRequestedDate.Size = New System.Drawing.Size(90, 22)
        Me.datPickupRequestedDate.TabIndex = 42
        Me.datPickupRequestedDate.TabStop = False
        Me.datPickupRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'lblPickupRequestedDateTime
        '
        Me.lblPickupRequestedDateTime.AutoSize = True
        Me.lblPickupRequestedDateTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupRequestedDateTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupRequestedDateTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupRequestedDateTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupRequestedDateTime.Location = New System.Drawing.Point(11, 238)
        Me.lblPickupRequestedDateTime.Name = "lblPickupRequestedDateTime"
        Me.lblPickupRequestedDateTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupRequestedDateTime.Size = New System.Drawing.Size(77, 13)
        Me.lblPickupRequestedDateTime.TabIndex = 41
        Me.lblPickupRequestedDateTime.Text = "Sched. Pickup:"
        Me.lblPickupRequestedDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tftimPODTime
        '
        Me.tftimPODTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimPODTime.Location = New System.Drawing.Point(537, 265)
        Me.tftimPODTime.Name = "tftimPODTime"
        Me.tftimPODTime.ReadOnly = False
        Me.tftimPODTime.Size = New System.Drawing.Size(75, 19)
        Me.tftimPODTime.TabIndex = 57
        Me.tftimPODTime.TabStop = False
        Me.tftimPODTime.Value = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(498, 265)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(33, 13)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Time:"
        '
        'tfdatPODDate
        '
        Me.tfdatPODDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatPODDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatPODDate.IntValue = CType(20030129, Object)
        Me.tfdatPODDate.Location = New System.Drawing.Point(401, 263)
        Me.tfdatPODDate.Name = "tfdatPODDate"
        Me.tfdatPODDate.ReadOnly = False
        Me.tfdatPODDate.Size = New System.Drawing.Size(88, 19)
        Me.tfdatPODDate.TabIndex = 55
        Me.tfdatPODDate.TabStop = False
        Me.tfdatPODDate.Value = New Date(2003, 1, 29, 0, 0, 0, 0)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(338, 265)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "Delivered:"
        '
        'tftimPickupTime
        '
        Me.tftimPickupTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimPickupTime.Location = New System.Drawing.Point(536, 238)
        Me.tftimPickupTime.Name = "tftimPickupTime"
        Me.tftimPickupTime.ReadOnly = False
        Me.tftimPickupTime.Size = New System.Drawing.Size(76, 19)
        Me.tftimPickupTime.TabIndex = 48
        Me.tftimPickupTime.TabStop = False
        Me.tftimPickupTime.Value = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(497, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "Time:"
        '
        'tfdatPickupDate
        '
        Me.tfdatPickupDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatPickupDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatPickupDate.IntValue = CType(20030129, Object)
        Me.tfdatPickupDate.Location = New System.Drawing.Point(401, 238)
        Me.tfdatPickupDate.Name = "tfdatPickupDate"
        Me.tfdatPickupDate.ReadOnly = False
        Me.tfdatPickupDate.Size = New System.Drawing.Size(88, 19)
        Me.tfdatPickupDate.TabIndex = 46
        Me.tfdatPickupDate.TabStop = False
        Me.tfdatPickupDate.Value = New Date(2003, 1, 29, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(338, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Picked Up:"
        '
        'tfdecCODAmount
        '
        Me.tfdecCODAmount.AlwaysReadOnly = False
        Me.tfdecCODAmount.ClearOnZero = False
        Me.tfdecCODAmount.DecimalCharacter = "."
        Me.tfdecCODAmount.Location = New System.Drawing.Point(561, 208)
        Me.tfdecCODAmount.Name = "tfdecCODAmount"
        Me.tfdecCODAmount.NumberOfDecimals = 2
        Me.tfdecCODAmount.Size = New System.Drawing.Size(80, 20)
        Me.tfdecCODAmount.TabIndex = 40
        Me.tfdecCODAmount.TabStop = False
        Me.tfdecCODAmount.Text = "0.00"
        Me.tfdecCODAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecCODAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(490, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "COD Amount:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecTotalLength
        '
        Me.tfdecTotalLength.AlwaysReadOnly = False
        Me.tfdecTotalLength.ClearOnZero = False
        Me.tfdecTotalLength.DecimalCharacter = "."
        Me.tfdecTotalLength.Location = New System.Drawing.Point(424, 208)
        Me.tfdecTotalLength.Name = "tfdecTotalLength"
        Me.tfdecTotalLength.NumberOfDecimals = 1
        Me.tfdecTotalLength.Size = New System.Drawing.Size(64, 20)
        Me.tfdecTotalLength.TabIndex = 38
        Me.tfdecTotalLength.TabStop = False
        Me.tfdecTotalLength.Text = "0.0"
        Me.tfdecTotalLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(338, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Total Length:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabItemsCodes
        '
        Me.tabItemsCodes.Controls.Add(Me.pagItems)
        Me.tabItemsCodes.Controls.Add(Me.pagCodes)
        Me.tabItemsCodes.Location = New System.Drawing.Point(15, 291)
        Me.tabItemsCodes.Name = "tabItemsCodes"
        Me.tabItemsCodes.SelectedIndex = 0
        Me.tabItemsCodes.Size = New System.Drawing.Size(482, 120)
        Me.tabItemsCodes.TabIndex = 59
        '
        'pagItems
        '
        Me.pagItems.Controls.Add(Me.panInvoiceItems)
        Me.pagItems.Controls.Add(Me.panItemTotals)
        Me.pagItems.Location = New System.Drawing.Point(4, 22)
        Me.pagItems.Name = "pagItems"
        Me.pagItems.Padding = New System.Windows.Forms.Padding(3)
        Me.pagItems.Size = New System.Drawing.Size(474, 94)
        Me.pagItems.TabIndex = 0
        Me.pagItems.Text = "Items (F8)"
        Me.pagItems.UseVisualStyleBackColor = True
        '
        'panInvoiceItems
        '
        Me.panInvoiceItems.AutoScroll = True
        Me.panInvoiceItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panInvoiceItems.GridMemberType = Nothing
        Me.panInvoiceItems.HeaderRowDisplay = PRILAVEX.ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly
        Me.panInvoiceItems.IsReadOnly = False
        Me.panInvoiceItems.IsUS = True
        Me.panInvoiceItems.LoadInvoiceIsReadOnly = False
        Me.panInvoiceItems.Location = New System.Drawing.Point(3, 4)
        Me.panInvoiceItems.Name = "panInvoiceItems"
        Me.panInvoiceItems.RowPadding = 0
        Me.panInvoiceItems.Size = New System.Drawing.Size(202, 83)
        Me.panInvoiceItems.SystemOfMeasurement = "English"
        Me.panInvoiceItems.TabIndex = 0
        '
        'panItemTotals
        '
        Me.panItemTotals.Controls.Add(Me.lblTotalCube)
        Me.panItemTotals.Controls.Add(Me.Label12)
        Me.panItemTotals.Controls.Add(Me.lblTotalActualWeight)
        Me.panItemTotals.Controls.Add(Me.lblTotalActualWeightLabel)
        Me.panItemTotals.Location = New System.Drawing.Point(338, 6)
        Me.panItemTotals.Name = "panItemTotals"
        Me.panItemTotals.Size = New System.Drawing.Size(131, 82)
        Me.panItemTotals.TabIndex = 1
        '
        'lblTotalCube
        '
        Me.lblTotalCube.AutoSize = True
        Me.lblTotalCube.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCube.Location = New System.Drawing.Point(76, 29)
        Me.lblTotalCube.Name = "lblTotalCube"
        Me.lblTotalCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCube.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalCube.TabIndex = 3
        Me.lblTotalCube.Text = "500.0"
        Me.lblTotalCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(63, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Total Cube:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalActualWeight
        '
        Me.lblTotalActualWeight.AutoSize = True
        Me.lblTotalActualWeight.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeight.Location = New System.Drawing.Point(76, 7)
        Me.lblTotalActualWeight.Name = "lblTotalActualWeight"
        Me.lblTotalActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeight.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalActualWeight.TabIndex = 1
        Me.lblTotalActualWeight.Text = "500.0"
        Me.lblTotalActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalActualWeightLabel
        '
        Me.lblTotalActualWeightLabel.AutoSize = True
        Me.lblTotalActualWeightLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblTotalActualWeightLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeightLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeightLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeightLabel.Location = New System.Drawing.Point(4, 7)
        Me.lblTotalActualWeightLabel.Name = "lblTotalActualWeightLabel"
        Me.lblTotalActualWeightLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeightLabel.Size = New System.Drawing.Size(72, 13)
        Me.lblTotalActualWeightLabel.TabIndex = 0
        Me.lblTotalActualWeightLabel.Text = "Total Weight:"
        Me.lblTotalActualWeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagCodes
        '
        Me.pagCodes.Controls.Add(Me.lblAutoCodeRetrieveValue)
        Me.pagCodes.Controls.Add(Me.txtAutoCodeRetrieveValue)
        Me.pagCodes.Controls.Add(Me.panInvoiceCodes)
        Me.pagCodes.Controls.Add(Me.lnkAutoCode)
        Me.pagCodes.Location = New System.Drawing.Point(4, 22)
        Me.pagCodes.Name = "pagCodes"
        Me.pagCodes.Padding = New System.Windows.Forms.Padding(3)
        Me.pagCodes.Size = New System.Drawing.Size(474, 94)
        Me.pagCodes.TabIndex = 1
        Me.pagCodes.Text = "Codes (F12)"
        Me.pagCodes.UseVisualStyleBackColor = True
        '
        'lblAutoCodeRetrieveValue
        '
        Me.lblAutoCodeRetrieveValue.BackColor = System.Drawing.Color.Transparent
        Me.lblAutoCodeRetrieveValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoCodeRetrieveValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoCodeRetrieveValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoCodeRetrieveValue.Location = New System.Drawing.Point(390, 21)
        Me.lblAutoCodeRetrieveValue.Name = "lblAutoCodeRetrieveValue"
        Me.lblAutoCodeRetrieveValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoCodeRetrieveValue.Size = New System.Drawing.Size(79, 13)
        Me.lblAutoCodeRetrieveValue.TabIndex = 2
        Me.lblAutoCodeRetrieveValue.Text = "Retrieve With:"
        Me.lblAutoCodeRetrieveValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAutoCodeRetrieveValue
        '
        Me.txtAutoCodeRetrieveValue.AcceptsReturn = True
        Me.txtAutoCodeRetrieveValue.AlwaysReadOnly = False
        Me.txtAutoCodeRetrieveValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtAutoCodeRetrieveValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAutoCodeRetrieveValue.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutoCodeRetrieveValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAutoCodeRetrieveValue.Location = New System.Drawing.Point(390, 37)
        Me.txtAutoCodeRetrieveValue.MaxLength = 0
        Me.txtAutoCodeRetrieveValue.Name = "txtAutoCodeRetrieveValue"
        Me.txtAutoCodeRetrieveValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAutoCodeRetrieveValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAutoCodeRetrieveValue.Size = New System.Drawing.Size(79, 21)
        Me.txtAutoCodeRetrieveValue.TabIndex = 3
        Me.txtAutoCodeRetrieveValue.TabStop = False
        '
        'panInvoiceCodes
        '
        Me.panInvoiceCodes.AutoScroll = True
        Me.panInvoiceCodes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panInvoiceCodes.GridMemberType = Nothing
        Me.panInvoiceCodes.HeaderRowDisplay = PRILAVEX.ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly
        Me.panInvoiceCodes.IsReadOnly = False
        Me.panInvoiceCodes.IsUS = True
        Me.panInvoiceCodes.LoadInvoiceIsReadOnly = False
        Me.panInvoiceCodes.Location = New System.Drawing.Point(3, 4)
        Me.panInvoiceCodes.Name = "panInvoiceCodes"
        Me.panInvoiceCodes.RowPadding = 0
        Me.panInvoiceCodes.Size = New System.Drawing.Size(275, 85)
        Me.panInvoiceCodes.SystemOfMeasurement = "English"
        Me.panInvoiceCodes.TabIndex = 0
        '
        'lnkAutoCode
        '
        Me.lnkAutoCode.Location = New System.Drawing.Point(390, 5)
        Me.lnkAutoCode.Name = "lnkAutoCode"
        Me.lnkAutoCode.Size = New System.Drawing.Size(79, 15)
        Me.lnkAutoCode.TabIndex = 1
        Me.lnkAutoCode.TabStop = True
        Me.lnkAutoCode.Text = "(Auto-Code)"
        Me.lnkAutoCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(490, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Order Ref #:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderReferenceNumber
        '
        Me.txtOrderReferenceNumber.AcceptsReturn = True
        Me.txtOrderReferenceNumber.AlwaysReadOnly = False
        Me.txtOrderReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderReferenceNumber.Location = New System.Drawing.Point(560, 184)
        Me.txtOrderReferenceNumber.MaxLength = 0
        Me.txtOrderReferenceNumber.Name = "txtOrderReferenceNumber"
        Me.txtOrderReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderReferenceNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrderReferenceNumber.Size = New System.Drawing.Size(81, 21)
        Me.txtOrderReferenceNumber.TabIndex = 36
        '
        'lnkEditDest
        '
        Me.lnkEditDest.AutoSize = True
        Me.lnkEditDest.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkEditDest.Location = New System.Drawing.Point(333, 103)
        Me.lnkEditDest.Name = "lnkEditDest"
        Me.lnkEditDest.Size = New System.Drawing.Size(33, 13)
        Me.lnkEditDest.TabIndex = 31
        Me.lnkEditDest.TabStop = True
        Me.lnkEditDest.Text = "Dest:"
        Me.lnkEditDest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecBillableMileage
        '
        Me.tfdecBillableMileage.AlwaysReadOnly = False
        Me.tfdecBillableMileage.ClearOnZero = False
        Me.tfdecBillableMileage.DecimalCharacter = "."
        Me.tfdecBillableMileage.Location = New System.Drawing.Point(425, 184)
        Me.tfdecBillableMileage.Name = "tfdecBillableMileage"
        Me.tfdecBillableMileage.NumberOfDecimals = 1
        Me.tfdecBillableMileage.Size = New System.Drawing.Size(64, 20)
        Me.tfdecBillableMileage.TabIndex = 34
        Me.tfdecBillableMileage.Text = "0.0"
        Me.tfdecBillableMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecBillableMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(178, 40)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(148, 20)
        Me.txtBillToContactName.TabIndex = 5
        Me.txtBillToContactName.TabStop = False
        '
        'lnkGetBillToContact
        '
        Me.lnkGetBillToContact.AutoSize = True
        Me.lnkGetBillToContact.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetBillToContact.Name = "lnkGetBillToContact"
        Me.lnkGetBillToContact.Size = New System.Drawing.Size(36, 13)
        Me.lnkGetBillToContact.TabIndex = 3
        Me.lnkGetBillToContact.TabStop = True
        Me.lnkGetBillToContact.Text = "Bill To"
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.Location = New System.Drawing.Point(72, 40)
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.Size = New System.Drawing.Size(102, 20)
        Me.txtBillToContactCode.TabIndex = 4
        '
        'cboServiceMode
        '
        Me.cboServiceMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.DropDownWidth = 200
        Me.cboServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceMode.Location = New System.Drawing.Point(72, 184)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceMode.Size = New System.Drawing.Size(104, 21)
        Me.cboServiceMode.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Mode:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(178, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "BOL #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMasterBOLNumber
        '
        Me.txtMasterBOLNumber.AcceptsReturn = True
        Me.txtMasterBOLNumber.AlwaysReadOnly = False
        Me.txtMasterBOLNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtMasterBOLNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMasterBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMasterBOLNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMasterBOLNumber.Location = New System.Drawing.Point(237, 135)
        Me.txtMasterBOLNumber.MaxLength = 0
        Me.txtMasterBOLNumber.Name = "txtMasterBOLNumber"
        Me.txtMasterBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMasterBOLNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMasterBOLNumber.Size = New System.Drawing.Size(90, 21)
        Me.txtMasterBOLNumber.TabIndex = 20
        '
        'cboDirectOrIndirect
        '
        Me.cboDirectOrIndirect.BackColor = System.Drawing.SystemColors.Window
        Me.cboDirectOrIndirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDirectOrIndirect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDirectOrIndirect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDirectOrIndirect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDirectOrIndirect.Location = New System.Drawing.Point(72, 135)
        Me.cboDirectOrIndirect.Name = "cboDirectOrIndirect"
        Me.cboDirectOrIndirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDirectOrIndirect.Size = New System.Drawing.Size(102, 21)
        Me.cboDirectOrIndirect.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Dir/Indir:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Order #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContactService
        '
        Me.cboContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactService.DropDownWidth = 200
        Me.cboContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactService.Location = New System.Drawing.Point(72, 160)
        Me.cboContactService.Name = "cboContactService"
        Me.cboContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactService.Size = New System.Drawing.Size(256, 21)
        Me.cboContactService.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Service:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(72, 111)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrderNumber.Size = New System.Drawing.Size(102, 21)
        Me.txtOrderNumber.TabIndex = 14
        '
        'cboMethodOfPayment
        '
        Me.cboMethodOfPayment.BackColor = System.Drawing.SystemColors.Window
        Me.cboMethodOfPayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMethodOfPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodOfPayment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMethodOfPayment.ItemHeight = 13
        Me.cboMethodOfPayment.Location = New System.Drawing.Point(237, 111)
        Me.cboMethodOfPayment.Name = "cboMethodOfPayment"
        Me.cboMethodOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMethodOfPayment.Size = New System.Drawing.Size(90, 21)
        Me.cboMethodOfPayment.TabIndex = 16
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(178, 111)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(33, 13)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "MOP:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPRODate
        '
        Me.datPRODate.DateFormat = "MM/dd/yyyy"
        Me.datPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODate.IntValue = CType(20021220, Object)
        Me.datPRODate.Location = New System.Drawing.Point(237, 87)
        Me.datPRODate.Name = "datPRODate"
        Me.datPRODate.ReadOnly = False
        Me.datPRODate.Size = New System.Drawing.Size(88, 19)
        Me.datPRODate.TabIndex = 12
        Me.datPRODate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblPRODateLabel
        '
        Me.lblPRODateLabel.AutoSize = True
        Me.lblPRODateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODateLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODateLabel.Location = New System.Drawing.Point(178, 87)
        Me.lblPRODateLabel.Name = "lblPRODateLabel"
        Me.lblPRODateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODateLabel.Size = New System.Drawing.Size(58, 13)
        Me.lblPRODateLabel.TabIndex = 11
        Me.lblPRODateLabel.Text = "PRO Date:"
        Me.lblPRODateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(72, 87)
        Me.txtPRONumber.MaxLength = 0
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(102, 21)
        Me.txtPRONumber.TabIndex = 10
        '
        'txtPRONumberLabel
        '
        Me.txtPRONumberLabel.AutoSize = True
        Me.txtPRONumberLabel.BackColor = System.Drawing.SystemColors.Control
        Me.txtPRONumberLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtPRONumberLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumberLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPRONumberLabel.Location = New System.Drawing.Point(8, 87)
        Me.txtPRONumberLabel.Name = "txtPRONumberLabel"
        Me.txtPRONumberLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumberLabel.Size = New System.Drawing.Size(43, 13)
        Me.txtPRONumberLabel.TabIndex = 9
        Me.txtPRONumberLabel.Text = "PRO #:"
        Me.txtPRONumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(178, 63)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(148, 20)
        Me.txtAgentContactName.TabIndex = 8
        Me.txtAgentContactName.TabStop = False
        '
        'txtOrderContactName
        '
        Me.txtOrderContactName.AlwaysReadOnly = True
        Me.txtOrderContactName.Location = New System.Drawing.Point(178, 17)
        Me.txtOrderContactName.Name = "txtOrderContactName"
        Me.txtOrderContactName.ReadOnly = True
        Me.txtOrderContactName.Size = New System.Drawing.Size(148, 20)
        Me.txtOrderContactName.TabIndex = 2
        Me.txtOrderContactName.TabStop = False
        '
        'txtDestination
        '
        Me.txtDestination.AlwaysReadOnly = True
        Me.txtDestination.Location = New System.Drawing.Point(378, 100)
        Me.txtDestination.Multiline = True
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.ReadOnly = True
        Me.txtDestination.Size = New System.Drawing.Size(264, 76)
        Me.txtDestination.TabIndex = 32
        Me.txtDestination.TabStop = False
        '
        'lnkAdditionalReferenceInfo
        '
        Me.lnkAdditionalReferenceInfo.AutoSize = True
        Me.lnkAdditionalReferenceInfo.Location = New System.Drawing.Point(202, 187)
        Me.lnkAdditionalReferenceInfo.Name = "lnkAdditionalReferenceInfo"
        Me.lnkAdditionalReferenceInfo.Size = New System.Drawing.Size(69, 13)
        Me.lnkAdditionalReferenceInfo.TabIndex = 28
        Me.lnkAdditionalReferenceInfo.TabStop = True
        Me.lnkAdditionalReferenceInfo.Text = "Addl Ref Info"
        '
        'txtOrigin
        '
        Me.txtOrigin.AlwaysReadOnly = True
        Me.txtOrigin.Location = New System.Drawing.Point(378, 17)
        Me.txtOrigin.Multiline = True
        Me.txtOrigin.Name = "txtOrigin"
        Me.txtOrigin.ReadOnly = True
        Me.txtOrigin.Size = New System.Drawing.Size(264, 76)
        Me.txtOrigin.TabIndex = 30
        Me.txtOrigin.TabStop = False
        '
        'lnkGetAgentContact
        '
        Me.lnkGetAgentContact.AutoSize = True
        Me.lnkGetAgentContact.Location = New System.Drawing.Point(8, 63)
        Me.lnkGetAgentContact.Name = "lnkGetAgentContact"
        Me.lnkGetAgentContact.Size = New System.Drawing.Size(37, 13)
        Me.lnkGetAgentContact.TabIndex = 6
        Me.lnkGetAgentContact.TabStop = True
        Me.lnkGetAgentContact.Text = "Carrier"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.Location = New System.Drawing.Point(72, 63)
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.Size = New System.Drawing.Size(102, 20)
        Me.txtAgentContactCode.TabIndex = 7
        '
        'lnkGetOrderContact
        '
        Me.lnkGetOrderContact.AutoSize = True
        Me.lnkGetOrderContact.Location = New System.Drawing.Point(8, 17)
        Me.lnkGetOrderContact.Name = "lnkGetOrderContact"
        Me.lnkGetOrderContact.Size = New System.Drawing.Size(60, 13)
        Me.lnkGetOrderContact.TabIndex = 0
        Me.lnkGetOrderContact.TabStop = True
        Me.lnkGetOrderContact.Text = "Ordered By"
        '
        'txtOrderContactCode
        '
        Me.txtOrderContactCode.AlwaysReadOnly = False
        Me.txtOrderContactCode.Location = New System.Drawing.Point(72, 17)
        Me.txtOrderContactCode.Name = "txtOrderContactCode"
        Me.txtOrderContactCode.Size = New System.Drawing.Size(102, 20)
        Me.txtOrderContactCode.TabIndex = 1
        '
        'tfdecFuelSurchargePercentage
        '
        Me.tfdecFuelSurchargePercentage.AlwaysReadOnly = False
        Me.tfdecFuelSurchargePercentage.ClearOnZero = False
        Me.tfdecFuelSurchargePercentage.DecimalCharacter = "."
        Me.tfdecFuelSurchargePercentage.Location = New System.Drawing.Point(72, 208)
        Me.tfdecFuelSurchargePercentage.Name = "tfdecFuelSurchargePercentage"
        Me.tfdecFuelSurchargePercentage.NumberOfDecimals = 2
        Me.tfdecFuelSurchargePercentage.Size = New System.Drawing.Size(48, 20)
        Me.tfdecFuelSurchargePercentage.TabIndex = 27
        Me.tfdecFuelSurchargePercentage.TabStop = False
        Me.tfdecFuelSurchargePercentage.Text = "0.00"
        Me.tfdecFuelSurchargePercentage.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Fuel %:"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 16)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(646, 398)
        Me.ShapeContainer1.TabIndex = 2
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 6
        Me.LineShape2.X2 = 641
        Me.LineShape2.Y1 = 271
        Me.LineShape2.Y2 = 271
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 5
        Me.LineShape1.X2 = 640
        Me.LineShape1.Y1 = 216
        Me.LineShape1.Y2 = 216
        '
        'fraPaymentInfo
        '
        Me.fraPaymentInfo.Controls.Add(Me.tfdecAuditBatchID)
        Me.fraPaymentInfo.Controls.Add(Me.lblAuditBatchID)
        Me.fraPaymentInfo.Controls.Add(Me.cboPaymentStatusReason)
        Me.fraPaymentInfo.Controls.Add(Me.Label2)
        Me.fraPaymentInfo.Controls.Add(Me.txtPaymentStatusReasonDescription)
        Me.fraPaymentInfo.Controls.Add(Me.Label6)
        Me.fraPaymentInfo.Controls.Add(Me.cboPaymentStatus)
        Me.fraPaymentInfo.Controls.Add(Me.Label1)
        Me.fraPaymentInfo.Location = New System.Drawing.Point(8, 426)
        Me.fraPaymentInfo.Name = "fraPaymentInfo"
        Me.fraPaymentInfo.Size = New System.Drawing.Size(344, 148)
        Me.fraPaymentInfo.TabIndex = 1
        Me.fraPaymentInfo.TabStop = False
        Me.fraPaymentInfo.Text = "Payment Information"
        '
        'tfdecAuditBatchID
        '
        Me.tfdecAuditBatchID.AlwaysReadOnly = True
        Me.tfdecAuditBatchID.ClearOnZero = False
        Me.tfdecAuditBatchID.DecimalCharacter = "."
        Me.tfdecAuditBatchID.Location = New System.Drawing.Point(256, 21)
        Me.tfdecAuditBatchID.Name = "tfdecAuditBatchID"
        Me.tfdecAuditBatchID.NumberOfDecimals = 0
        Me.tfdecAuditBatchID.ReadOnly = True
        Me.tfdecAuditBatchID.Size = New System.Drawing.Size(80, 20)
        Me.tfdecAuditBatchID.TabIndex = 3
        Me.tfdecAuditBatchID.TabStop = False
        Me.tfdecAuditBatchID.Text = "0"
        Me.tfdecAuditBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblAuditBatchID
        '
        Me.lblAuditBatchID.AutoSize = True
        Me.lblAuditBatchID.BackColor = System.Drawing.SystemColors.Control
        Me.lblAuditBatchID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuditBatchID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuditBatchID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuditBatchID.Location = New System.Drawing.Point(192, 21)
        Me.lblAuditBatchID.Name = "lblAuditBatchID"
        Me.lblAuditBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuditBatchID.Size = New System.Drawing.Size(52, 13)
        Me.lblAuditBatchID.TabIndex = 2
        Me.lblAuditBatchID.Text = "Batch ID:"
        Me.lblAuditBatchID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentStatusReason
        '
        Me.cboPaymentStatusReason.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatusReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatusReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatusReason.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentStatusReason.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatusReason.ItemHeight = 13
        Me.cboPaymentStatusReason.Location = New System.Drawing.Point(80, 45)
        Me.cboPaymentStatusReason.Name = "cboPaymentStatusReason"
        Me.cboPaymentStatusReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatusReason.Size = New System.Drawing.Size(258, 21)
        Me.cboPaymentStatusReason.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Reason:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaymentStatusReasonDescription
        '
        Me.txtPaymentStatusReasonDescription.AcceptsReturn = True
        Me.txtPaymentStatusReasonDescription.AlwaysReadOnly = False
        Me.txtPaymentStatusReasonDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaymentStatusReasonDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPaymentStatusReasonDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaymentStatusReasonDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPaymentStatusReasonDescription.Location = New System.Drawing.Point(80, 69)
        Me.txtPaymentStatusReasonDescription.MaxLength = 0
        Me.txtPaymentStatusReasonDescription.Multiline = True
        Me.txtPaymentStatusReasonDescription.Name = "txtPaymentStatusReasonDescription"
        Me.txtPaymentStatusReasonDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPaymentStatusReasonDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPaymentStatusReasonDescription.Size = New System.Drawing.Size(258, 73)
        Me.txtPaymentStatusReasonDescription.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 6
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
        Me.cboPaymentStatus.Location = New System.Drawing.Point(80, 21)
        Me.cboPaymentStatus.Name = "cboPaymentStatus"
        Me.cboPaymentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatus.Size = New System.Drawing.Size(96, 21)
        Me.cboPaymentStatus.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Pymt Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPerformAudit
        '
        Me.lnkPerformAudit.AutoSize = True
        Me.lnkPerformAudit.Location = New System.Drawing.Point(591, 580)
        Me.lnkPerformAudit.Name = "lnkPerformAudit"
        Me.lnkPerformAudit.Size = New System.Drawing.Size(97, 13)
        Me.lnkPerformAudit.TabIndex = 9
        Me.lnkPerformAudit.TabStop = True
        Me.lnkPerformAudit.Text = "Perform Audit (F10)"
        '
        'fraAuditSummary
        '
        Me.fraAuditSummary.Controls.Add(Me.lblCustomerAmount)
        Me.fraAuditSummary.Controls.Add(Me.lblLoadInvoiceAmount)
        Me.fraAuditSummary.Controls.Add(Me.lblLoadInvoiceAmountWarning)
        Me.fraAuditSummary.Controls.Add(Me.lblCarrierAmountMinusRebate)
        Me.fraAuditSummary.Controls.Add(Me.Label15)
        Me.fraAuditSummary.Controls.Add(Me.lblPayAmountMinusRebate)
        Me.fraAuditSummary.Controls.Add(Me.Label17)
        Me.fraAuditSummary.Controls.Add(Me.lnkViewAuditDetails)
        Me.fraAuditSummary.Controls.Add(Me.lblDifferenceFromCarrier)
        Me.fraAuditSummary.Controls.Add(Me.lblBenchmarkSavings)
        Me.fraAuditSummary.Controls.Add(Me.Label40)
        Me.fraAuditSummary.Controls.Add(Me.Label38)
        Me.fraAuditSummary.Controls.Add(Me.lblDifferenceFromContract)
        Me.fraAuditSummary.Controls.Add(Me.Label36)
        Me.fraAuditSummary.Controls.Add(Me.lblCarrierAmount)
        Me.fraAuditSummary.Controls.Add(Me.lblCarrierRebate)
        Me.fraAuditSummary.Controls.Add(Me.lblCarrierDiscount)
        Me.fraAuditSummary.Controls.Add(Me.Label28)
        Me.fraAuditSummary.Controls.Add(Me.Label32)
        Me.fraAuditSummary.Controls.Add(Me.Label33)
        Me.fraAuditSummary.Controls.Add(Me.lblPayAmount)
        Me.fraAuditSummary.Controls.Add(Me.lblPayRebate)
        Me.fraAuditSummary.Controls.Add(Me.lblPayDiscount)
        Me.fraAuditSummary.Controls.Add(Me.Label29)
        Me.fraAuditSummary.Controls.Add(Me.Label30)
        Me.fraAuditSummary.Controls.Add(Me.Label31)
        Me.fraAuditSummary.Location = New System.Drawing.Point(357, 426)
        Me.fraAuditSummary.Name = "fraAuditSummary"
        Me.fraAuditSummary.Size = New System.Drawing.Size(333, 148)
        Me.fraAuditSummary.TabIndex = 2
        Me.fraAuditSummary.TabStop = False
        Me.fraAuditSummary.Text = "Audit Summary"
        '
        'lblCustomerAmount
        '
        Me.lblCustomerAmount.AutoSize = True
        Me.lblCustomerAmount.Location = New System.Drawing.Point(209, 125)
        Me.lblCustomerAmount.Name = "lblCustomerAmount"
        Me.lblCustomerAmount.Size = New System.Drawing.Size(61, 13)
        Me.lblCustomerAmount.TabIndex = 28
        Me.lblCustomerAmount.Text = "Cust. Price:"
        '
        'lblLoadInvoiceAmount
        '
        Me.lblLoadInvoiceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadInvoiceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadInvoiceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadInvoiceAmount.ForeColor = System.Drawing.Color.Red
        Me.lblLoadInvoiceAmount.Location = New System.Drawing.Point(209, 107)
        Me.lblLoadInvoiceAmount.Name = "lblLoadInvoiceAmount"
        Me.lblLoadInvoiceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadInvoiceAmount.Size = New System.Drawing.Size(118, 13)
        Me.lblLoadInvoiceAmount.TabIndex = 24
        Me.lblLoadInvoiceAmount.Text = "$600.00"
        Me.lblLoadInvoiceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadInvoiceAmount.Visible = False
        '
        'lblLoadInvoiceAmountWarning
        '
        Me.lblLoadInvoiceAmountWarning.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadInvoiceAmountWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadInvoiceAmountWarning.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadInvoiceAmountWarning.ForeColor = System.Drawing.Color.Red
        Me.lblLoadInvoiceAmountWarning.Location = New System.Drawing.Point(209, 90)
        Me.lblLoadInvoiceAmountWarning.Name = "lblLoadInvoiceAmountWarning"
        Me.lblLoadInvoiceAmountWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadInvoiceAmountWarning.Size = New System.Drawing.Size(118, 13)
        Me.lblLoadInvoiceAmountWarning.TabIndex = 23
        Me.lblLoadInvoiceAmountWarning.Text = "Freight Bill Amt is Diff!"
        Me.lblLoadInvoiceAmountWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadInvoiceAmountWarning.Visible = False
        '
        'lblCarrierAmountMinusRebate
        '
        Me.lblCarrierAmountMinusRebate.AutoSize = True
        Me.lblCarrierAmountMinusRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierAmountMinusRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierAmountMinusRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierAmountMinusRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierAmountMinusRebate.Location = New System.Drawing.Point(273, 48)
        Me.lblCarrierAmountMinusRebate.Name = "lblCarrierAmountMinusRebate"
        Me.lblCarrierAmountMinusRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierAmountMinusRebate.Size = New System.Drawing.Size(47, 13)
        Me.lblCarrierAmountMinusRebate.TabIndex = 22
        Me.lblCarrierAmountMinusRebate.Text = "$600.00"
        Me.lblCarrierAmountMinusRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(165, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(109, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Carrier Total (-Reb.):"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayAmountMinusRebate
        '
        Me.lblPayAmountMinusRebate.AutoSize = True
        Me.lblPayAmountMinusRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayAmountMinusRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayAmountMinusRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayAmountMinusRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayAmountMinusRebate.Location = New System.Drawing.Point(101, 48)
        Me.lblPayAmountMinusRebate.Name = "lblPayAmountMinusRebate"
        Me.lblPayAmountMinusRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayAmountMinusRebate.Size = New System.Drawing.Size(47, 13)
        Me.lblPayAmountMinusRebate.TabIndex = 20
        Me.lblPayAmountMinusRebate.Text = "$600.00"
        Me.lblPayAmountMinusRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(94, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Pay Total (-Reb.):"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkViewAuditDetails
        '
        Me.lnkViewAuditDetails.AutoSize = True
        Me.lnkViewAuditDetails.Location = New System.Drawing.Point(88, 0)
        Me.lnkViewAuditDetails.Name = "lnkViewAuditDetails"
        Me.lnkViewAuditDetails.Size = New System.Drawing.Size(119, 13)
        Me.lnkViewAuditDetails.TabIndex = 0
        Me.lnkViewAuditDetails.TabStop = True
        Me.lnkViewAuditDetails.Text = "View Audit Details (F11)"
        '
        'lblDifferenceFromCarrier
        '
        Me.lblDifferenceFromCarrier.AutoSize = True
        Me.lblDifferenceFromCarrier.BackColor = System.Drawing.SystemColors.Control
        Me.lblDifferenceFromCarrier.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDifferenceFromCarrier.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifferenceFromCarrier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDifferenceFromCarrier.Location = New System.Drawing.Point(144, 107)
        Me.lblDifferenceFromCarrier.Name = "lblDifferenceFromCarrier"
        Me.lblDifferenceFromCarrier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDifferenceFromCarrier.Size = New System.Drawing.Size(47, 13)
        Me.lblDifferenceFromCarrier.TabIndex = 16
        Me.lblDifferenceFromCarrier.Text = "$600.00"
        Me.lblDifferenceFromCarrier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBenchmarkSavings
        '
        Me.lblBenchmarkSavings.AutoSize = True
        Me.lblBenchmarkSavings.BackColor = System.Drawing.SystemColors.Control
        Me.lblBenchmarkSavings.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBenchmarkSavings.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBenchmarkSavings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBenchmarkSavings.Location = New System.Drawing.Point(144, 125)
        Me.lblBenchmarkSavings.Name = "lblBenchmarkSavings"
        Me.lblBenchmarkSavings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBenchmarkSavings.Size = New System.Drawing.Size(47, 13)
        Me.lblBenchmarkSavings.TabIndex = 18
        Me.lblBenchmarkSavings.Text = "$600.00"
        Me.lblBenchmarkSavings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 125)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(103, 13)
        Me.Label40.TabIndex = 17
        Me.Label40.Text = "Benchmark Savings:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(8, 107)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(122, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "Difference from Carrier:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDifferenceFromContract
        '
        Me.lblDifferenceFromContract.AutoSize = True
        Me.lblDifferenceFromContract.BackColor = System.Drawing.SystemColors.Control
        Me.lblDifferenceFromContract.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDifferenceFromContract.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifferenceFromContract.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDifferenceFromContract.Location = New System.Drawing.Point(144, 90)
        Me.lblDifferenceFromContract.Name = "lblDifferenceFromContract"
        Me.lblDifferenceFromContract.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDifferenceFromContract.Size = New System.Drawing.Size(47, 13)
        Me.lblDifferenceFromContract.TabIndex = 14
        Me.lblDifferenceFromContract.Text = "$600.00"
        Me.lblDifferenceFromContract.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(8, 90)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(131, 13)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Difference from Contract:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierAmount
        '
        Me.lblCarrierAmount.AutoSize = True
        Me.lblCarrierAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierAmount.Location = New System.Drawing.Point(273, 64)
        Me.lblCarrierAmount.Name = "lblCarrierAmount"
        Me.lblCarrierAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierAmount.Size = New System.Drawing.Size(47, 13)
        Me.lblCarrierAmount.TabIndex = 12
        Me.lblCarrierAmount.Text = "$600.00"
        Me.lblCarrierAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierRebate
        '
        Me.lblCarrierRebate.AutoSize = True
        Me.lblCarrierRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierRebate.Location = New System.Drawing.Point(273, 32)
        Me.lblCarrierRebate.Name = "lblCarrierRebate"
        Me.lblCarrierRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblCarrierRebate.TabIndex = 8
        Me.lblCarrierRebate.Text = "0%"
        Me.lblCarrierRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierDiscount
        '
        Me.lblCarrierDiscount.AutoSize = True
        Me.lblCarrierDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierDiscount.Location = New System.Drawing.Point(273, 16)
        Me.lblCarrierDiscount.Name = "lblCarrierDiscount"
        Me.lblCarrierDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblCarrierDiscount.TabIndex = 4
        Me.lblCarrierDiscount.Text = "70%"
        Me.lblCarrierDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(165, 64)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(71, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "Carrier Total:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(165, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(82, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Carrier Rebate:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(165, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(88, 13)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Carrier Discount:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayAmount
        '
        Me.lblPayAmount.AutoSize = True
        Me.lblPayAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayAmount.Location = New System.Drawing.Point(101, 64)
        Me.lblPayAmount.Name = "lblPayAmount"
        Me.lblPayAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayAmount.Size = New System.Drawing.Size(47, 13)
        Me.lblPayAmount.TabIndex = 10
        Me.lblPayAmount.Text = "$600.00"
        Me.lblPayAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayRebate
        '
        Me.lblPayRebate.AutoSize = True
        Me.lblPayRebate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayRebate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayRebate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayRebate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayRebate.Location = New System.Drawing.Point(101, 32)
        Me.lblPayRebate.Name = "lblPayRebate"
        Me.lblPayRebate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayRebate.Size = New System.Drawing.Size(24, 13)
        Me.lblPayRebate.TabIndex = 6
        Me.lblPayRebate.Text = "0%"
        Me.lblPayRebate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPayDiscount
        '
        Me.lblPayDiscount.AutoSize = True
        Me.lblPayDiscount.BackColor = System.Drawing.SystemColors.Control
        Me.lblPayDiscount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPayDiscount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayDiscount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPayDiscount.Location = New System.Drawing.Point(101, 16)
        Me.lblPayDiscount.Name = "lblPayDiscount"
        Me.lblPayDiscount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPayDiscount.Size = New System.Drawing.Size(30, 13)
        Me.lblPayDiscount.TabIndex = 2
        Me.lblPayDiscount.Text = "70%"
        Me.lblPayDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "Pay Total:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Pay Rebate:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(73, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Pay Discount:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEvents
        '
        Me.lnkEvents.AutoSize = True
        Me.lnkEvents.Location = New System.Drawing.Point(498, 580)
        Me.lnkEvents.Name = "lnkEvents"
        Me.lnkEvents.Size = New System.Drawing.Size(73, 13)
        Me.lnkEvents.TabIndex = 8
        Me.lnkEvents.TabStop = True
        Me.lnkEvents.Text = "Notes/Events"
        '
        'lnkMapContacts
        '
        Me.lnkMapContacts.AutoSize = True
        Me.lnkMapContacts.Location = New System.Drawing.Point(5, 580)
        Me.lnkMapContacts.Name = "lnkMapContacts"
        Me.lnkMapContacts.Size = New System.Drawing.Size(73, 13)
        Me.lnkMapContacts.TabIndex = 3
        Me.lnkMapContacts.TabStop = True
        Me.lnkMapContacts.Text = "Map Contacts"
        '
        'lnkRetrieveData
        '
        Me.lnkRetrieveData.AutoSize = True
        Me.lnkRetrieveData.Location = New System.Drawing.Point(90, 580)
        Me.lnkRetrieveData.Name = "lnkRetrieveData"
        Me.lnkRetrieveData.Size = New System.Drawing.Size(94, 13)
        Me.lnkRetrieveData.TabIndex = 4
        Me.lnkRetrieveData.TabStop = True
        Me.lnkRetrieveData.Text = "Retrieve Data (F9)"
        '
        'lnkOtherFreightBills
        '
        Me.lnkOtherFreightBills.AutoSize = True
        Me.lnkOtherFreightBills.Location = New System.Drawing.Point(196, 580)
        Me.lnkOtherFreightBills.Name = "lnkOtherFreightBills"
        Me.lnkOtherFreightBills.Size = New System.Drawing.Size(145, 13)
        Me.lnkOtherFreightBills.TabIndex = 5
        Me.lnkOtherFreightBills.TabStop = True
        Me.lnkOtherFreightBills.Text = "Other Costs/Charges/Quotes"
        '
        'lnkAllocateCosts
        '
        Me.lnkAllocateCosts.AutoSize = True
        Me.lnkAllocateCosts.Location = New System.Drawing.Point(353, 580)
        Me.lnkAllocateCosts.Name = "lnkAllocateCosts"
        Me.lnkAllocateCosts.Size = New System.Drawing.Size(80, 13)
        Me.lnkAllocateCosts.TabIndex = 6
        Me.lnkAllocateCosts.TabStop = True
        Me.lnkAllocateCosts.Text = "Allocated Costs"
        '
        'lnkImages
        '
        Me.lnkImages.AutoSize = True
        Me.lnkImages.Location = New System.Drawing.Point(445, 580)
        Me.lnkImages.Name = "lnkImages"
        Me.lnkImages.Size = New System.Drawing.Size(41, 13)
        Me.lnkImages.TabIndex = 7
        Me.lnkImages.TabStop = True
        Me.lnkImages.Text = "Images"
        '
        'frmAuditInvoice
        '
        Me.ClientSize = New System.Drawing.Size(734, 601)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.lnkImages)
        Me.Controls.Add(Me.lnkAllocateCosts)
        Me.Controls.Add(Me.lnkOtherFreightBills)
        Me.Controls.Add(Me.lnkRetrieveData)
        Me.Controls.Add(Me.lnkMapContacts)
        Me.Controls.Add(Me.lnkEvents)
        Me.Controls.Add(Me.lnkPerformAudit)
        Me.Controls.Add(Me.fraAuditSummary)
        Me.Controls.Add(Me.fraPaymentInfo)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(750, 558)
        Me.Name = "frmAuditInvoice"
        Me.Text = "Audit"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.tabItemsCodes.ResumeLayout(False)
        Me.pagItems.ResumeLayout(False)
        Me.panItemTotals.ResumeLayout(False)
        Me.panItemTotals.PerformLayout()
        Me.pagCodes.ResumeLayout(False)
        Me.pagCodes.PerformLayout()
        Me.fraPaymentInfo.ResumeLayout(False)
        Me.fraPaymentInfo.PerformLayout()
        Me.fraAuditSummary.ResumeLayout(False)
        Me.fraAuditSummary.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
