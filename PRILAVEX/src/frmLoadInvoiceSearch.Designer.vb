Partial Class frmLoadInvoiceSearch
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagFilters = New System.Windows.Forms.TabPage
        Me.fraInvoiceType = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.optAuditedAR = New System.Windows.Forms.RadioButton
        Me.optAuditedAP = New System.Windows.Forms.RadioButton
        Me.optUnauditedBrokerageAP = New System.Windows.Forms.RadioButton
        Me.optUnauditedNonBrokerageAP = New System.Windows.Forms.RadioButton
        Me.optUnauditedBrokerageAR = New System.Windows.Forms.RadioButton
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.lnkClearMoreFilters = New System.Windows.Forms.LinkLabel
        Me.lblMoreFilters = New System.Windows.Forms.Label
        Me.panMoreFilters = New System.Windows.Forms.Panel
        Me.panAddFilter = New System.Windows.Forms.Panel
        Me.lnkAddAuditInfoFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddInvoiceFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddChargeDetailsFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddOrderItemFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddOrderFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddStopFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddBillToFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddCarrierFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddConsigneeFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddShipperFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddGeneralFilter = New System.Windows.Forms.LinkLabel
        Me.tflvwFilters = New ctlTFListview
        Me.fraQuickSearch = New System.Windows.Forms.GroupBox
        Me.panQuickSearch2 = New System.Windows.Forms.Panel
        Me.tfdecAuditBatchGroupID = New ctlTFDecimal
        Me.lblAuditBatchID = New System.Windows.Forms.Label
        Me.cboPaymentStatusReason = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboPaymentStatus = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.panQuickSearch1 = New System.Windows.Forms.Panel
        Me.lnkSearchMultiPROs = New System.Windows.Forms.LinkLabel
        Me.txtPONumber = New ctlTFTextBox
        Me.lblPONumber = New System.Windows.Forms.Label
        Me.tfdecLoadID = New ctlTFDecimal
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtAgentName = New ctlTFTextBox
        Me.txtBillToName = New ctlTFTextBox
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentCode = New ctlTFTextBox
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.datPRODateTo = New ctlTFDate
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tfdecInvoiceAmount = New ctlTFDecimal
        Me.datPRODateFrom = New ctlTFDate
        Me.lblPRODate = New System.Windows.Forms.Label
        Me.txtBillToCode = New ctlTFTextBox
        Me.txtPRONumber = New ctlTFTextBox
        Me.lblInvoiceNumber = New System.Windows.Forms.Label
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel
        Me.pagResults = New System.Windows.Forms.TabPage
        Me.tflvwInvoices = New ctlTFListview
        Me.tabMain.SuspendLayout()
        Me.pagFilters.SuspendLayout()
        Me.fraInvoiceType.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.panMoreFilters.SuspendLayout()
        Me.panAddFilter.SuspendLayout()
        Me.fraQuickSearch.SuspendLayout()
        Me.panQuickSearch2.SuspendLayout()
        Me.panQuickSearch1.SuspendLayout()
        Me.pagResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagFilters)
        Me.tabMain.Controls.Add(Me.pagResults)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(560, 551)
        Me.tabMain.TabIndex = 0
        '
        'pagFilters
        '
        Me.pagFilters.Controls.Add(Me.fraInvoiceType)
        Me.pagFilters.Controls.Add(Me.fraSearchIn)
        Me.pagFilters.Controls.Add(Me.lnkClearMoreFilters)
        Me.pagFilters.Controls.Add(Me.lblMoreFilters)
        Me.pagFilters.Controls.Add(Me.panMoreFilters)
        Me.pagFilters.Controls.Add(Me.fraQuickSearch)
        Me.pagFilters.Location = New System.Drawing.Point(4, 22)
        Me.pagFilters.Name = "pagFilters"
        Me.pagFilters.Size = New System.Drawing.Size(552, 525)
        Me.pagFilters.TabIndex = 0
        Me.pagFilters.Text = "Filters"
        '
        'fraInvoiceType
        '
        Me.fraInvoiceType.Controls.Add(Me.Label5)
        Me.fraInvoiceType.Controls.Add(Me.optAuditedAR)
        Me.fraInvoiceType.Controls.Add(Me.optAuditedAP)
        Me.fraInvoiceType.Controls.Add(Me.optUnauditedBrokerageAP)
        Me.fraInvoiceType.Controls.Add(Me.optUnauditedNonBrokerageAP)
        Me.fraInvoiceType.Controls.Add(Me.optUnauditedBrokerageAR)
        Me.fraInvoiceType.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraInvoiceType.Location = New System.Drawing.Point(367, 59)
        Me.fraInvoiceType.Name = "fraInvoiceType"
        Me.fraInvoiceType.Size = New System.Drawing.Size(151, 140)
        Me.fraInvoiceType.TabIndex = 2
        Me.fraInvoiceType.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Unaudited:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optAuditedAR
        '
        Me.optAuditedAR.AutoSize = True
        Me.optAuditedAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAuditedAR.Location = New System.Drawing.Point(8, 23)
        Me.optAuditedAR.Name = "optAuditedAR"
        Me.optAuditedAR.Size = New System.Drawing.Size(84, 17)
        Me.optAuditedAR.TabIndex = 1
        Me.optAuditedAR.Text = "Audited A/R"
        '
        'optAuditedAP
        '
        Me.optAuditedAP.AutoSize = True
        Me.optAuditedAP.Checked = True
        Me.optAuditedAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAuditedAP.Location = New System.Drawing.Point(8, 8)
        Me.optAuditedAP.Name = "optAuditedAP"
        Me.optAuditedAP.Size = New System.Drawing.Size(83, 17)
        Me.optAuditedAP.TabIndex = 0
        Me.optAuditedAP.TabStop = True
        Me.optAuditedAP.Text = "Audited A/P"
        '
        'optUnauditedBrokerageAP
        '
        Me.optUnauditedBrokerageAP.AutoSize = True
        Me.optUnauditedBrokerageAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUnauditedBrokerageAP.Location = New System.Drawing.Point(8, 74)
        Me.optUnauditedBrokerageAP.Name = "optUnauditedBrokerageAP"
        Me.optUnauditedBrokerageAP.Size = New System.Drawing.Size(131, 17)
        Me.optUnauditedBrokerageAP.TabIndex = 4
        Me.optUnauditedBrokerageAP.Text = "Brokerage A/P (Open)"
        '
        'optUnauditedNonBrokerageAP
        '
        Me.optUnauditedNonBrokerageAP.AutoSize = True
        Me.optUnauditedNonBrokerageAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUnauditedNonBrokerageAP.Location = New System.Drawing.Point(8, 89)
        Me.optUnauditedNonBrokerageAP.Name = "optUnauditedNonBrokerageAP"
        Me.optUnauditedNonBrokerageAP.Size = New System.Drawing.Size(119, 17)
        Me.optUnauditedNonBrokerageAP.TabIndex = 5
        Me.optUnauditedNonBrokerageAP.Text = "Non-Brokerage A/P"
        '
        'optUnauditedBrokerageAR
        '
        Me.optUnauditedBrokerageAR.AutoSize = True
        Me.optUnauditedBrokerageAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUnauditedBrokerageAR.Location = New System.Drawing.Point(8, 59)
        Me.optUnauditedBrokerageAR.Name = "optUnauditedBrokerageAR"
        Me.optUnauditedBrokerageAR.Size = New System.Drawing.Size(138, 17)
        Me.optUnauditedBrokerageAR.TabIndex = 3
        Me.optUnauditedBrokerageAR.Text = "Brokerage A/R (Closed)"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearchIn.Location = New System.Drawing.Point(367, 4)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(151, 55)
        Me.fraSearchIn.TabIndex = 1
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Freight Bills For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 34)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 17)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lnkClearMoreFilters
        '
        Me.lnkClearMoreFilters.AutoSize = True
        Me.lnkClearMoreFilters.Location = New System.Drawing.Point(296, 206)
        Me.lnkClearMoreFilters.Name = "lnkClearMoreFilters"
        Me.lnkClearMoreFilters.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearMoreFilters.TabIndex = 4
        Me.lnkClearMoreFilters.TabStop = True
        Me.lnkClearMoreFilters.Text = "(Clear)"
        '
        'lblMoreFilters
        '
        Me.lblMoreFilters.AutoSize = True
        Me.lblMoreFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoreFilters.Location = New System.Drawing.Point(216, 206)
        Me.lblMoreFilters.Name = "lblMoreFilters"
        Me.lblMoreFilters.Size = New System.Drawing.Size(82, 17)
        Me.lblMoreFilters.TabIndex = 3
        Me.lblMoreFilters.Text = "More Filters"
        Me.lblMoreFilters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panMoreFilters
        '
        Me.panMoreFilters.Controls.Add(Me.panAddFilter)
        Me.panMoreFilters.Controls.Add(Me.tflvwFilters)
        Me.panMoreFilters.Location = New System.Drawing.Point(8, 238)
        Me.panMoreFilters.Name = "panMoreFilters"
        Me.panMoreFilters.Size = New System.Drawing.Size(541, 281)
        Me.panMoreFilters.TabIndex = 6
        '
        'panAddFilter
        '
        Me.panAddFilter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panAddFilter.Controls.Add(Me.lnkAddAuditInfoFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddInvoiceFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddChargeDetailsFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddOrderItemFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddOrderFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddStopFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddBillToFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddCarrierFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddConsigneeFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddShipperFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddGeneralFilter)
        Me.panAddFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panAddFilter.Location = New System.Drawing.Point(0, 2)
        Me.panAddFilter.Name = "panAddFilter"
        Me.panAddFilter.Size = New System.Drawing.Size(92, 272)
        Me.panAddFilter.TabIndex = 0
        '
        'lnkAddAuditInfoFilter
        '
        Me.lnkAddAuditInfoFilter.Location = New System.Drawing.Point(5, 247)
        Me.lnkAddAuditInfoFilter.Name = "lnkAddAuditInfoFilter"
        Me.lnkAddAuditInfoFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddAuditInfoFilter.TabIndex = 10
        Me.lnkAddAuditInfoFilter.TabStop = True
        Me.lnkAddAuditInfoFilter.Text = "Audit Info"
        Me.lnkAddAuditInfoFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddInvoiceFilter
        '
        Me.lnkAddInvoiceFilter.Location = New System.Drawing.Point(5, 32)
        Me.lnkAddInvoiceFilter.Name = "lnkAddInvoiceFilter"
        Me.lnkAddInvoiceFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddInvoiceFilter.TabIndex = 1
        Me.lnkAddInvoiceFilter.TabStop = True
        Me.lnkAddInvoiceFilter.Text = "Freight Bill"
        Me.lnkAddInvoiceFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddChargeDetailsFilter
        '
        Me.lnkAddChargeDetailsFilter.Location = New System.Drawing.Point(5, 224)
        Me.lnkAddChargeDetailsFilter.Name = "lnkAddChargeDetailsFilter"
        Me.lnkAddChargeDetailsFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddChargeDetailsFilter.TabIndex = 9
        Me.lnkAddChargeDetailsFilter.TabStop = True
        Me.lnkAddChargeDetailsFilter.Text = "Charge Details"
        Me.lnkAddChargeDetailsFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderItemFilter
        '
        Me.lnkAddOrderItemFilter.Location = New System.Drawing.Point(5, 200)
        Me.lnkAddOrderItemFilter.Name = "lnkAddOrderItemFilter"
        Me.lnkAddOrderItemFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddOrderItemFilter.TabIndex = 8
        Me.lnkAddOrderItemFilter.TabStop = True
        Me.lnkAddOrderItemFilter.Text = "Item Info"
        Me.lnkAddOrderItemFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderFilter
        '
        Me.lnkAddOrderFilter.Location = New System.Drawing.Point(5, 176)
        Me.lnkAddOrderFilter.Name = "lnkAddOrderFilter"
        Me.lnkAddOrderFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddOrderFilter.TabIndex = 7
        Me.lnkAddOrderFilter.TabStop = True
        Me.lnkAddOrderFilter.Text = "Order Info"
        Me.lnkAddOrderFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddStopFilter
        '
        Me.lnkAddStopFilter.Location = New System.Drawing.Point(5, 152)
        Me.lnkAddStopFilter.Name = "lnkAddStopFilter"
        Me.lnkAddStopFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddStopFilter.TabIndex = 6
        Me.lnkAddStopFilter.TabStop = True
        Me.lnkAddStopFilter.Text = "Stop Info"
        Me.lnkAddStopFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddBillToFilter
        '
        Me.lnkAddBillToFilter.Location = New System.Drawing.Point(5, 80)
        Me.lnkAddBillToFilter.Name = "lnkAddBillToFilter"
        Me.lnkAddBillToFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddBillToFilter.TabIndex = 3
        Me.lnkAddBillToFilter.TabStop = True
        Me.lnkAddBillToFilter.Text = "Bill To"
        Me.lnkAddBillToFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCarrierFilter
        '
        Me.lnkAddCarrierFilter.Location = New System.Drawing.Point(5, 56)
        Me.lnkAddCarrierFilter.Name = "lnkAddCarrierFilter"
        Me.lnkAddCarrierFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddCarrierFilter.TabIndex = 2
        Me.lnkAddCarrierFilter.TabStop = True
        Me.lnkAddCarrierFilter.Text = "Carrier"
        Me.lnkAddCarrierFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddConsigneeFilter
        '
        Me.lnkAddConsigneeFilter.Location = New System.Drawing.Point(5, 128)
        Me.lnkAddConsigneeFilter.Name = "lnkAddConsigneeFilter"
        Me.lnkAddConsigneeFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddConsigneeFilter.TabIndex = 5
        Me.lnkAddConsigneeFilter.TabStop = True
        Me.lnkAddConsigneeFilter.Text = "Consignee"
        Me.lnkAddConsigneeFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddShipperFilter
        '
        Me.lnkAddShipperFilter.Location = New System.Drawing.Point(5, 104)
        Me.lnkAddShipperFilter.Name = "lnkAddShipperFilter"
        Me.lnkAddShipperFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddShipperFilter.TabIndex = 4
        Me.lnkAddShipperFilter.TabStop = True
        Me.lnkAddShipperFilter.Text = "Shipper"
        Me.lnkAddShipperFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddGeneralFilter
        '
        Me.lnkAddGeneralFilter.Location = New System.Drawing.Point(5, 8)
        Me.lnkAddGeneralFilter.Name = "lnkAddGeneralFilter"
        Me.lnkAddGeneralFilter.Size = New System.Drawing.Size(79, 16)
        Me.lnkAddGeneralFilter.TabIndex = 0
        Me.lnkAddGeneralFilter.TabStop = True
        Me.lnkAddGeneralFilter.Text = "General"
        Me.lnkAddGeneralFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwFilters
        '
        Me.tflvwFilters.CanSort = True
        Me.tflvwFilters.CheckedColumnName = Nothing
        Me.tflvwFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFilters.FullRowSelect = True
        Me.tflvwFilters.HideSelection = False
        Me.tflvwFilters.Location = New System.Drawing.Point(96, 2)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(424, 278)
        Me.tflvwFilters.TabIndex = 1
        Me.tflvwFilters.TFDefaultColumnWidths = ""
        Me.tflvwFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwFilters.View = System.Windows.Forms.View.Details
        '
        'fraQuickSearch
        '
        Me.fraQuickSearch.BackColor = System.Drawing.SystemColors.Control
        Me.fraQuickSearch.Controls.Add(Me.panQuickSearch2)
        Me.fraQuickSearch.Controls.Add(Me.panQuickSearch1)
        Me.fraQuickSearch.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraQuickSearch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQuickSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQuickSearch.Location = New System.Drawing.Point(8, 4)
        Me.fraQuickSearch.Name = "fraQuickSearch"
        Me.fraQuickSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraQuickSearch.Size = New System.Drawing.Size(352, 195)
        Me.fraQuickSearch.TabIndex = 0
        Me.fraQuickSearch.TabStop = False
        Me.fraQuickSearch.Text = "Quick Search"
        '
        'panQuickSearch2
        '
        Me.panQuickSearch2.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.panQuickSearch2.Controls.Add(Me.lblAuditBatchID)
        Me.panQuickSearch2.Controls.Add(Me.cboPaymentStatusReason)
        Me.panQuickSearch2.Controls.Add(Me.Label3)
        Me.panQuickSearch2.Controls.Add(Me.cboPaymentStatus)
        Me.panQuickSearch2.Controls.Add(Me.Label4)
        Me.panQuickSearch2.Location = New System.Drawing.Point(1, 137)
        Me.panQuickSearch2.Name = "panQuickSearch2"
        Me.panQuickSearch2.Size = New System.Drawing.Size(349, 49)
        Me.panQuickSearch2.TabIndex = 2
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = False
        Me.tfdecAuditBatchGroupID.ClearOnZero = False
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(256, 3)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecAuditBatchGroupID.TabIndex = 3
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.Tag = "AuditBatch\AuditBatchGroupID\="
        Me.tfdecAuditBatchGroupID.Text = "0"
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblAuditBatchID
        '
        Me.lblAuditBatchID.AutoSize = True
        Me.lblAuditBatchID.BackColor = System.Drawing.SystemColors.Control
        Me.lblAuditBatchID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAuditBatchID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuditBatchID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAuditBatchID.Location = New System.Drawing.Point(173, 3)
        Me.lblAuditBatchID.Name = "lblAuditBatchID"
        Me.lblAuditBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAuditBatchID.Size = New System.Drawing.Size(72, 13)
        Me.lblAuditBatchID.TabIndex = 2
        Me.lblAuditBatchID.Text = "Batch Grp ID:"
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
        Me.cboPaymentStatusReason.Location = New System.Drawing.Point(74, 27)
        Me.cboPaymentStatusReason.Name = "cboPaymentStatusReason"
        Me.cboPaymentStatusReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatusReason.Size = New System.Drawing.Size(273, 21)
        Me.cboPaymentStatusReason.TabIndex = 5
        Me.cboPaymentStatusReason.Tag = "LoadInvoice\PaymentStatusReasonID\="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Reason:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentStatus
        '
        Me.cboPaymentStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatus.ItemHeight = 13
        Me.cboPaymentStatus.Location = New System.Drawing.Point(74, 3)
        Me.cboPaymentStatus.Name = "cboPaymentStatus"
        Me.cboPaymentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatus.Size = New System.Drawing.Size(88, 21)
        Me.cboPaymentStatus.TabIndex = 1
        Me.cboPaymentStatus.Tag = "LoadInvoice\PaymentStatusID\="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Audit Status:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panQuickSearch1
        '
        Me.panQuickSearch1.Controls.Add(Me.lnkSearchMultiPROs)
        Me.panQuickSearch1.Controls.Add(Me.txtPONumber)
        Me.panQuickSearch1.Controls.Add(Me.lblPONumber)
        Me.panQuickSearch1.Controls.Add(Me.tfdecLoadID)
        Me.panQuickSearch1.Controls.Add(Me.Label6)
        Me.panQuickSearch1.Controls.Add(Me.txtAgentName)
        Me.panQuickSearch1.Controls.Add(Me.txtBillToName)
        Me.panQuickSearch1.Controls.Add(Me.lnkGetAgentCode)
        Me.panQuickSearch1.Controls.Add(Me.txtAgentCode)
        Me.panQuickSearch1.Controls.Add(Me.lnkGetBillToCode)
        Me.panQuickSearch1.Controls.Add(Me.datPRODateTo)
        Me.panQuickSearch1.Controls.Add(Me.Label2)
        Me.panQuickSearch1.Controls.Add(Me.Label1)
        Me.panQuickSearch1.Controls.Add(Me.tfdecInvoiceAmount)
        Me.panQuickSearch1.Controls.Add(Me.datPRODateFrom)
        Me.panQuickSearch1.Controls.Add(Me.lblPRODate)
        Me.panQuickSearch1.Controls.Add(Me.txtBillToCode)
        Me.panQuickSearch1.Controls.Add(Me.txtPRONumber)
        Me.panQuickSearch1.Controls.Add(Me.lblInvoiceNumber)
        Me.panQuickSearch1.Location = New System.Drawing.Point(1, 16)
        Me.panQuickSearch1.Name = "panQuickSearch1"
        Me.panQuickSearch1.Size = New System.Drawing.Size(349, 123)
        Me.panQuickSearch1.TabIndex = 1
        '
        'lnkSearchMultiPROs
        '
        Me.lnkSearchMultiPROs.AutoSize = True
        Me.lnkSearchMultiPROs.Location = New System.Drawing.Point(167, 50)
        Me.lnkSearchMultiPROs.Name = "lnkSearchMultiPROs"
        Me.lnkSearchMultiPROs.Size = New System.Drawing.Size(24, 14)
        Me.lnkSearchMultiPROs.TabIndex = 8
        Me.lnkSearchMultiPROs.TabStop = True
        Me.lnkSearchMultiPROs.Text = "List"
        '
        'txtPONumber
        '
        Me.txtPONumber.AcceptsReturn = True
        Me.txtPONumber.AlwaysReadOnly = False
        Me.txtPONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPONumber.Location = New System.Drawing.Point(256, 98)
        Me.txtPONumber.MaxLength = 0
        Me.txtPONumber.Name = "txtPONumber"
        Me.txtPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPONumber.TabIndex = 18
        Me.txtPONumber.Tag = "LoadOrder\OrderNumber\LIKE"
        '
        'lblPONumber
        '
        Me.lblPONumber.AutoSize = True
        Me.lblPONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPONumber.Location = New System.Drawing.Point(176, 98)
        Me.lblPONumber.Name = "lblPONumber"
        Me.lblPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPONumber.Size = New System.Drawing.Size(79, 13)
        Me.lblPONumber.TabIndex = 17
        Me.lblPONumber.Text = "Order Number:"
        Me.lblPONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AcceptsReturn = True
        Me.tfdecLoadID.AlwaysReadOnly = False
        Me.tfdecLoadID.BackColor = System.Drawing.Color.White
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecLoadID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecLoadID.Location = New System.Drawing.Point(74, 98)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadID.TabIndex = 16
        Me.tfdecLoadID.Tag = "Load\LoadID\="
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Load ID:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(168, 26)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(176, 20)
        Me.txtAgentName.TabIndex = 5
        Me.txtAgentName.TabStop = False
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(168, 2)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(176, 20)
        Me.txtBillToName.TabIndex = 2
        Me.txtBillToName.TabStop = False
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 26)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetAgentCode.TabIndex = 3
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(74, 26)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(88, 21)
        Me.txtAgentCode.TabIndex = 4
        Me.txtAgentCode.Tag = "LoadInvoiceAgentContact\ContactCode\="
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 2)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Customer:"
        '
        'datPRODateTo
        '
        Me.datPRODateTo.DateFormat = "MM/dd/yyyy"
        Me.datPRODateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateTo.IntValue = CType(0, Object)
        Me.datPRODateTo.Location = New System.Drawing.Point(256, 74)
        Me.datPRODateTo.Name = "datPRODateTo"
        Me.datPRODateTo.ReadOnly = False
        Me.datPRODateTo.Size = New System.Drawing.Size(89, 21)
        Me.datPRODateTo.TabIndex = 14
        Me.datPRODateTo.Tag = "LoadInvoice\PRODate\<"
        Me.datPRODateTo.Value = CType(New Date(CType(0, Long)), Object)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(206, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "through:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(207, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Amount:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecInvoiceAmount
        '
        Me.tfdecInvoiceAmount.AlwaysReadOnly = False
        Me.tfdecInvoiceAmount.ClearOnZero = False
        Me.tfdecInvoiceAmount.DecimalCharacter = "."
        Me.tfdecInvoiceAmount.Location = New System.Drawing.Point(256, 50)
        Me.tfdecInvoiceAmount.Name = "tfdecInvoiceAmount"
        Me.tfdecInvoiceAmount.NumberOfDecimals = 2
        Me.tfdecInvoiceAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecInvoiceAmount.TabIndex = 10
        Me.tfdecInvoiceAmount.Tag = "LoadInvoice\LoadInvoiceAmount\="
        Me.tfdecInvoiceAmount.Text = "0.00"
        Me.tfdecInvoiceAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'datPRODateFrom
        '
        Me.datPRODateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateFrom.IntValue = CType(0, Object)
        Me.datPRODateFrom.Location = New System.Drawing.Point(74, 74)
        Me.datPRODateFrom.Name = "datPRODateFrom"
        Me.datPRODateFrom.ReadOnly = False
        Me.datPRODateFrom.Size = New System.Drawing.Size(89, 21)
        Me.datPRODateFrom.TabIndex = 12
        Me.datPRODateFrom.Tag = "LoadInvoice\PRODate\>="
        Me.datPRODateFrom.Value = CType(New Date(CType(0, Long)), Object)
        '
        'lblPRODate
        '
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(8, 74)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(64, 17)
        Me.lblPRODate.TabIndex = 11
        Me.lblPRODate.Text = "PRO Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(74, 2)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillToCode.TabIndex = 1
        Me.txtBillToCode.Tag = "LoadInvoiceBillToContact\ContactCode\="
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(74, 50)
        Me.txtPRONumber.MaxLength = 0
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(88, 20)
        Me.txtPRONumber.TabIndex = 7
        Me.txtPRONumber.Tag = "LoadInvoice\PRONumber\LIKE"
        '
        'lblInvoiceNumber
        '
        Me.lblInvoiceNumber.AutoSize = True
        Me.lblInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceNumber.Location = New System.Drawing.Point(8, 50)
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.lblInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceNumber.Size = New System.Drawing.Size(40, 14)
        Me.lblInvoiceNumber.TabIndex = 6
        Me.lblInvoiceNumber.Text = "PRO #:"
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(81, 0)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 14)
        Me.lnkClearQuickSearch.TabIndex = 0
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'pagResults
        '
        Me.pagResults.Controls.Add(Me.tflvwInvoices)
        Me.pagResults.Location = New System.Drawing.Point(4, 22)
        Me.pagResults.Name = "pagResults"
        Me.pagResults.Size = New System.Drawing.Size(552, 525)
        Me.pagResults.TabIndex = 1
        Me.pagResults.Text = "Results"
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 8)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(536, 416)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'frmLoadInvoiceSearch
        '
        Me.ClientSize = New System.Drawing.Size(576, 571)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MinimumSize = New System.Drawing.Size(584, 552)
        Me.Name = "frmLoadInvoiceSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Invoices"
        Me.tabMain.ResumeLayout(False)
        Me.pagFilters.ResumeLayout(False)
        Me.pagFilters.PerformLayout()
        Me.fraInvoiceType.ResumeLayout(False)
        Me.fraInvoiceType.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.panMoreFilters.ResumeLayout(False)
        Me.panAddFilter.ResumeLayout(False)
        Me.fraQuickSearch.ResumeLayout(False)
        Me.fraQuickSearch.PerformLayout()
        Me.panQuickSearch2.ResumeLayout(False)
        Me.panQuickSearch2.PerformLayout()
        Me.panQuickSearch1.ResumeLayout(False)
        Me.panQuickSearch1.PerformLayout()
        Me.pagResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents tflvwInvoices As ctlTFListview
	Public WithEvents fraQuickSearch As System.Windows.Forms.GroupBox
	Friend WithEvents panMoreFilters As System.Windows.Forms.Panel
	Friend WithEvents panAddFilter As System.Windows.Forms.Panel
	Friend WithEvents lnkAddOrderItemFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddOrderFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddStopFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddBillToFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddCarrierFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddConsigneeFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddShipperFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddGeneralFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents tflvwFilters As ctlTFListview
	Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkClearMoreFilters As System.Windows.Forms.LinkLabel
	Friend WithEvents lblMoreFilters As System.Windows.Forms.Label
	Friend WithEvents tabMain As System.Windows.Forms.TabControl
	Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
	Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
	Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
	Friend WithEvents fraInvoiceType As System.Windows.Forms.GroupBox
	Friend WithEvents optUnauditedNonBrokerageAP As System.Windows.Forms.RadioButton
	Friend WithEvents lnkAddChargeDetailsFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAddInvoiceFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents panQuickSearch1 As System.Windows.Forms.Panel
	Friend WithEvents lnkAddAuditInfoFilter As System.Windows.Forms.LinkLabel
	Friend WithEvents txtAgentName As ctlTFTextBox
	Friend WithEvents txtBillToName As ctlTFTextBox
	Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
	Public WithEvents txtAgentCode As ctlTFTextBox
	Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
	Friend WithEvents datPRODateTo As ctlTFDate
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents tfdecInvoiceAmount As ctlTFDecimal
	Friend WithEvents datPRODateFrom As ctlTFDate
	Public WithEvents lblPRODate As System.Windows.Forms.Label
	Public WithEvents txtBillToCode As ctlTFTextBox
	Public WithEvents txtPRONumber As ctlTFTextBox
	Public WithEvents lblInvoiceNumber As System.Windows.Forms.Label
	Friend WithEvents panQuickSearch2 As System.Windows.Forms.Panel
	Public WithEvents lblAuditBatchID As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents pagFilters As System.Windows.Forms.TabPage
	Friend WithEvents pagResults As System.Windows.Forms.TabPage
	Friend WithEvents optUnauditedBrokerageAR As System.Windows.Forms.RadioButton
	Friend WithEvents tfdecAuditBatchGroupID As ctlTFDecimal
	Public WithEvents cboPaymentStatusReason As System.Windows.Forms.ComboBox
	Friend WithEvents optUnauditedBrokerageAP As System.Windows.Forms.RadioButton
	Public WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents optAuditedAR As System.Windows.Forms.RadioButton
	Friend WithEvents optAuditedAP As System.Windows.Forms.RadioButton
	Public WithEvents tfdecLoadID As ctlTFDecimal
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtPONumber As ctlTFTextBox
	Public WithEvents lblPONumber As System.Windows.Forms.Label
    Friend WithEvents lnkSearchMultiPROs As System.Windows.Forms.LinkLabel
    Public WithEvents cboPaymentStatus As System.Windows.Forms.ComboBox
#End Region 
End Class
