<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadSearch
    Inherits PRILAVEX.frmTFBase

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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabFilters = New System.Windows.Forms.TabPage()
        Me.lnkClearMoreFilters = New System.Windows.Forms.LinkLabel()
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel()
        Me.lblMoreFilters = New System.Windows.Forms.Label()
        Me.panMoreFilters = New System.Windows.Forms.Panel()
        Me.panAddFilter = New System.Windows.Forms.Panel()
        Me.lnkAddChargesFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddCostsFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddOrderItemFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddOrderFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddStopFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddBillToFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddCarrierFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddConsigneeFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddShipperFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddGeneralFilter = New System.Windows.Forms.LinkLabel()
        Me.tflvwFilters = New ctlTFListview()
        Me.fraQuickSearch = New System.Windows.Forms.GroupBox()
        Me.panQuickSearch3 = New System.Windows.Forms.Panel()
        Me.chkIncludeCanceledLoads = New System.Windows.Forms.CheckBox()
        Me.datCarrierPRODate = New ctlTFDate()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.txtCarrierPRONumber = New ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtAgentCode = New ctlTFTextBox()
        Me.panQuickSearch2 = New System.Windows.Forms.Panel()
        Me.txtDropZip = New ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.lblEquipmentTyp = New System.Windows.Forms.Label()
        Me.txtPONumber = New ctlTFTextBox()
        Me.lblPONumber = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDropState = New ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPickState = New ctlTFTextBox()
        Me.lnkGetStopCode = New System.Windows.Forms.LinkLabel()
        Me.txtStopCode = New ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.datPickupOrDropoffDateTo = New ctlTFDate()
        Me.datPickupOrDropoffDateFrom = New ctlTFDate()
        Me.lblPickupOrDropoffDate = New System.Windows.Forms.Label()
        Me.panQuickSearch1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPIckZip = New ctlTFTextBox()
        Me.cboLoadType = New System.Windows.Forms.ComboBox()
        Me.lblLoadType = New System.Windows.Forms.Label()
        Me.tfdecLoadID = New ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoadStatus = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPRONumber = New ctlTFTextBox()
        Me.lblPRONumber = New System.Windows.Forms.Label()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToCode = New ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.datCreatedDateTo = New ctlTFDate()
        Me.datCreatedDateFrom = New ctlTFDate()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.tflvwLoads = New ctlTFListview()
        Me.tabMain.SuspendLayout()
        Me.tabFilters.SuspendLayout()
        Me.panMoreFilters.SuspendLayout()
        Me.panAddFilter.SuspendLayout()
        Me.fraQuickSearch.SuspendLayout()
        Me.panQuickSearch3.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.panQuickSearch2.SuspendLayout()
        Me.panQuickSearch1.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabFilters)
        Me.tabMain.Controls.Add(Me.tabResults)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(592, 568)
        Me.tabMain.TabIndex = 0
        '
        'tabFilters
        '
        Me.tabFilters.Controls.Add(Me.lnkClearMoreFilters)
        Me.tabFilters.Controls.Add(Me.lnkClearQuickSearch)
        Me.tabFilters.Controls.Add(Me.lblMoreFilters)
        Me.tabFilters.Controls.Add(Me.panMoreFilters)
        Me.tabFilters.Controls.Add(Me.fraQuickSearch)
        Me.tabFilters.Location = New System.Drawing.Point(4, 22)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.Size = New System.Drawing.Size(584, 542)
        Me.tabFilters.TabIndex = 0
        Me.tabFilters.Text = "Filters"
        '
        'lnkClearMoreFilters
        '
        Me.lnkClearMoreFilters.AutoSize = True
        Me.lnkClearMoreFilters.Location = New System.Drawing.Point(328, 229)
        Me.lnkClearMoreFilters.Name = "lnkClearMoreFilters"
        Me.lnkClearMoreFilters.Size = New System.Drawing.Size(37, 13)
        Me.lnkClearMoreFilters.TabIndex = 29
        Me.lnkClearMoreFilters.TabStop = True
        Me.lnkClearMoreFilters.Text = "(Clear)"
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(84, 8)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(37, 13)
        Me.lnkClearQuickSearch.TabIndex = 2
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'lblMoreFilters
        '
        Me.lblMoreFilters.AutoSize = True
        Me.lblMoreFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoreFilters.Location = New System.Drawing.Point(248, 228)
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
        Me.panMoreFilters.Location = New System.Drawing.Point(8, 249)
        Me.panMoreFilters.Name = "panMoreFilters"
        Me.panMoreFilters.Size = New System.Drawing.Size(552, 288)
        Me.panMoreFilters.TabIndex = 30
        '
        'panAddFilter
        '
        Me.panAddFilter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panAddFilter.Controls.Add(Me.lnkAddChargesFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddCostsFilter)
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
        Me.panAddFilter.Size = New System.Drawing.Size(88, 272)
        Me.panAddFilter.TabIndex = 31
        '
        'lnkAddChargesFilter
        '
        Me.lnkAddChargesFilter.Location = New System.Drawing.Point(6, 215)
        Me.lnkAddChargesFilter.Name = "lnkAddChargesFilter"
        Me.lnkAddChargesFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddChargesFilter.TabIndex = 41
        Me.lnkAddChargesFilter.TabStop = True
        Me.lnkAddChargesFilter.Text = "Charges"
        Me.lnkAddChargesFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCostsFilter
        '
        Me.lnkAddCostsFilter.Location = New System.Drawing.Point(6, 192)
        Me.lnkAddCostsFilter.Name = "lnkAddCostsFilter"
        Me.lnkAddCostsFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddCostsFilter.TabIndex = 40
        Me.lnkAddCostsFilter.TabStop = True
        Me.lnkAddCostsFilter.Text = "Costs"
        Me.lnkAddCostsFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderItemFilter
        '
        Me.lnkAddOrderItemFilter.Location = New System.Drawing.Point(8, 169)
        Me.lnkAddOrderItemFilter.Name = "lnkAddOrderItemFilter"
        Me.lnkAddOrderItemFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddOrderItemFilter.TabIndex = 39
        Me.lnkAddOrderItemFilter.TabStop = True
        Me.lnkAddOrderItemFilter.Text = "Item Info"
        Me.lnkAddOrderItemFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderFilter
        '
        Me.lnkAddOrderFilter.Location = New System.Drawing.Point(8, 146)
        Me.lnkAddOrderFilter.Name = "lnkAddOrderFilter"
        Me.lnkAddOrderFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddOrderFilter.TabIndex = 38
        Me.lnkAddOrderFilter.TabStop = True
        Me.lnkAddOrderFilter.Text = "Order Info"
        Me.lnkAddOrderFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddStopFilter
        '
        Me.lnkAddStopFilter.Location = New System.Drawing.Point(8, 123)
        Me.lnkAddStopFilter.Name = "lnkAddStopFilter"
        Me.lnkAddStopFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddStopFilter.TabIndex = 37
        Me.lnkAddStopFilter.TabStop = True
        Me.lnkAddStopFilter.Text = "Stop Info"
        Me.lnkAddStopFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddBillToFilter
        '
        Me.lnkAddBillToFilter.Location = New System.Drawing.Point(8, 31)
        Me.lnkAddBillToFilter.Name = "lnkAddBillToFilter"
        Me.lnkAddBillToFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddBillToFilter.TabIndex = 33
        Me.lnkAddBillToFilter.TabStop = True
        Me.lnkAddBillToFilter.Text = "Bill To"
        Me.lnkAddBillToFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCarrierFilter
        '
        Me.lnkAddCarrierFilter.Location = New System.Drawing.Point(8, 100)
        Me.lnkAddCarrierFilter.Name = "lnkAddCarrierFilter"
        Me.lnkAddCarrierFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddCarrierFilter.TabIndex = 36
        Me.lnkAddCarrierFilter.TabStop = True
        Me.lnkAddCarrierFilter.Text = "Carrier"
        Me.lnkAddCarrierFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddConsigneeFilter
        '
        Me.lnkAddConsigneeFilter.Location = New System.Drawing.Point(8, 77)
        Me.lnkAddConsigneeFilter.Name = "lnkAddConsigneeFilter"
        Me.lnkAddConsigneeFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddConsigneeFilter.TabIndex = 35
        Me.lnkAddConsigneeFilter.TabStop = True
        Me.lnkAddConsigneeFilter.Text = "Consignee"
        Me.lnkAddConsigneeFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddShipperFilter
        '
        Me.lnkAddShipperFilter.Location = New System.Drawing.Point(8, 54)
        Me.lnkAddShipperFilter.Name = "lnkAddShipperFilter"
        Me.lnkAddShipperFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddShipperFilter.TabIndex = 34
        Me.lnkAddShipperFilter.TabStop = True
        Me.lnkAddShipperFilter.Text = "Shipper"
        Me.lnkAddShipperFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddGeneralFilter
        '
        Me.lnkAddGeneralFilter.Location = New System.Drawing.Point(8, 8)
        Me.lnkAddGeneralFilter.Name = "lnkAddGeneralFilter"
        Me.lnkAddGeneralFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddGeneralFilter.TabIndex = 32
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
        Me.tflvwFilters.Location = New System.Drawing.Point(92, 2)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(433, 278)
        Me.tflvwFilters.TabIndex = 42
        Me.tflvwFilters.TFDefaultColumnWidths = ""
        Me.tflvwFilters.UseCompatibleStateImageBehavior = False
        Me.tflvwFilters.View = System.Windows.Forms.View.Details
        '
        'fraQuickSearch
        '
        Me.fraQuickSearch.Controls.Add(Me.panQuickSearch3)
        Me.fraQuickSearch.Controls.Add(Me.panQuickSearch2)
        Me.fraQuickSearch.Controls.Add(Me.panQuickSearch1)
        Me.fraQuickSearch.Location = New System.Drawing.Point(8, 8)
        Me.fraQuickSearch.Name = "fraQuickSearch"
        Me.fraQuickSearch.Size = New System.Drawing.Size(560, 217)
        Me.fraQuickSearch.TabIndex = 1
        Me.fraQuickSearch.TabStop = False
        Me.fraQuickSearch.Text = "Quick Search"
        '
        'panQuickSearch3
        '
        Me.panQuickSearch3.Controls.Add(Me.chkIncludeCanceledLoads)
        Me.panQuickSearch3.Controls.Add(Me.datCarrierPRODate)
        Me.panQuickSearch3.Controls.Add(Me.Label8)
        Me.panQuickSearch3.Controls.Add(Me.fraSearchIn)
        Me.panQuickSearch3.Controls.Add(Me.txtCarrierPRONumber)
        Me.panQuickSearch3.Controls.Add(Me.Label4)
        Me.panQuickSearch3.Controls.Add(Me.lnkGetAgentCode)
        Me.panQuickSearch3.Controls.Add(Me.txtAgentCode)
        Me.panQuickSearch3.Location = New System.Drawing.Point(374, 12)
        Me.panQuickSearch3.Name = "panQuickSearch3"
        Me.panQuickSearch3.Size = New System.Drawing.Size(181, 167)
        Me.panQuickSearch3.TabIndex = 21
        '
        'chkIncludeCanceledLoads
        '
        Me.chkIncludeCanceledLoads.AutoSize = True
        Me.chkIncludeCanceledLoads.Location = New System.Drawing.Point(9, 78)
        Me.chkIncludeCanceledLoads.Name = "chkIncludeCanceledLoads"
        Me.chkIncludeCanceledLoads.Size = New System.Drawing.Size(141, 17)
        Me.chkIncludeCanceledLoads.TabIndex = 7
        Me.chkIncludeCanceledLoads.Text = "Include Canceled Loads"
        Me.chkIncludeCanceledLoads.UseVisualStyleBackColor = True
        '
        'datCarrierPRODate
        '
        Me.datCarrierPRODate.DateFormat = "MM/dd/yyyy"
        Me.datCarrierPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCarrierPRODate.IntValue = 0
        Me.datCarrierPRODate.Location = New System.Drawing.Point(88, 53)
        Me.datCarrierPRODate.Name = "datCarrierPRODate"
        Me.datCarrierPRODate.ReadOnly = False
        Me.datCarrierPRODate.Size = New System.Drawing.Size(90, 21)
        Me.datCarrierPRODate.TabIndex = 6
        Me.datCarrierPRODate.Tag = "CarrierInvoice\PRODate\="
        Me.datCarrierPRODate.Value = New Date(CType(0, Long))
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "PRO Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(16, 104)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(160, 60)
        Me.fraSearchIn.TabIndex = 0
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Loads For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(17, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(17, 18)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'txtCarrierPRONumber
        '
        Me.txtCarrierPRONumber.AcceptsReturn = True
        Me.txtCarrierPRONumber.AlwaysReadOnly = False
        Me.txtCarrierPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarrierPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarrierPRONumber.Location = New System.Drawing.Point(88, 32)
        Me.txtCarrierPRONumber.MaxLength = 0
        Me.txtCarrierPRONumber.Name = "txtCarrierPRONumber"
        Me.txtCarrierPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarrierPRONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtCarrierPRONumber.TabIndex = 4
        Me.txtCarrierPRONumber.Tag = "CarrierInvoice\PRONumber\="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Carrier PRO #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 1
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
        Me.txtAgentCode.Location = New System.Drawing.Point(88, 8)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(88, 21)
        Me.txtAgentCode.TabIndex = 2
        Me.txtAgentCode.Tag = "CarrierInvoiceAgentContact\ContactCode\="
        '
        'panQuickSearch2
        '
        Me.panQuickSearch2.Controls.Add(Me.txtDropZip)
        Me.panQuickSearch2.Controls.Add(Me.Label10)
        Me.panQuickSearch2.Controls.Add(Me.cboEquipmentType)
        Me.panQuickSearch2.Controls.Add(Me.lblEquipmentTyp)
        Me.panQuickSearch2.Controls.Add(Me.txtPONumber)
        Me.panQuickSearch2.Controls.Add(Me.lblPONumber)
        Me.panQuickSearch2.Controls.Add(Me.Label6)
        Me.panQuickSearch2.Controls.Add(Me.txtDropState)
        Me.panQuickSearch2.Controls.Add(Me.Label7)
        Me.panQuickSearch2.Controls.Add(Me.txtPickState)
        Me.panQuickSearch2.Controls.Add(Me.lnkGetStopCode)
        Me.panQuickSearch2.Controls.Add(Me.txtStopCode)
        Me.panQuickSearch2.Controls.Add(Me.Label2)
        Me.panQuickSearch2.Controls.Add(Me.datPickupOrDropoffDateTo)
        Me.panQuickSearch2.Controls.Add(Me.datPickupOrDropoffDateFrom)
        Me.panQuickSearch2.Controls.Add(Me.lblPickupOrDropoffDate)
        Me.panQuickSearch2.Location = New System.Drawing.Point(190, 12)
        Me.panQuickSearch2.Name = "panQuickSearch2"
        Me.panQuickSearch2.Size = New System.Drawing.Size(181, 193)
        Me.panQuickSearch2.TabIndex = 0
        '
        'txtDropZip
        '
        Me.txtDropZip.AcceptsReturn = True
        Me.txtDropZip.AlwaysReadOnly = False
        Me.txtDropZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropZip.Location = New System.Drawing.Point(88, 167)
        Me.txtDropZip.MaxLength = 10
        Me.txtDropZip.Name = "txtDropZip"
        Me.txtDropZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropZip.Size = New System.Drawing.Size(88, 21)
        Me.txtDropZip.TabIndex = 15
        Me.txtDropZip.Tag = "Dropoff\StopZip\="
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Dropoff Zip:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.DropDownWidth = 200
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(88, 144)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(88, 21)
        Me.cboEquipmentType.TabIndex = 13
        Me.cboEquipmentType.Tag = "LoadOrder\EquipmentTypeID\="
        '
        'lblEquipmentTyp
        '
        Me.lblEquipmentTyp.AutoSize = True
        Me.lblEquipmentTyp.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentTyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentTyp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentTyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentTyp.Location = New System.Drawing.Point(5, 144)
        Me.lblEquipmentTyp.Name = "lblEquipmentTyp"
        Me.lblEquipmentTyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentTyp.Size = New System.Drawing.Size(68, 13)
        Me.lblEquipmentTyp.TabIndex = 12
        Me.lblEquipmentTyp.Text = "Equip. Type:"
        Me.lblEquipmentTyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPONumber
        '
        Me.txtPONumber.AcceptsReturn = True
        Me.txtPONumber.AlwaysReadOnly = False
        Me.txtPONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPONumber.Location = New System.Drawing.Point(88, 76)
        Me.txtPONumber.MaxLength = 0
        Me.txtPONumber.Name = "txtPONumber"
        Me.txtPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPONumber.TabIndex = 7
        Me.txtPONumber.Tag = "LoadOrder\OrderNumber\LIKE"
        '
        'lblPONumber
        '
        Me.lblPONumber.AutoSize = True
        Me.lblPONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPONumber.Location = New System.Drawing.Point(5, 76)
        Me.lblPONumber.Name = "lblPONumber"
        Me.lblPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPONumber.Size = New System.Drawing.Size(79, 13)
        Me.lblPONumber.TabIndex = 6
        Me.lblPONumber.Text = "Order Number:"
        Me.lblPONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Pickup St/Loc:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDropState
        '
        Me.txtDropState.AcceptsReturn = True
        Me.txtDropState.AlwaysReadOnly = False
        Me.txtDropState.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropState.Location = New System.Drawing.Point(88, 53)
        Me.txtDropState.MaxLength = 2
        Me.txtDropState.Name = "txtDropState"
        Me.txtDropState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropState.Size = New System.Drawing.Size(88, 21)
        Me.txtDropState.TabIndex = 5
        Me.txtDropState.Tag = "Dropoff\StopState\="
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Dropoff St/Loc:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickState
        '
        Me.txtPickState.AcceptsReturn = True
        Me.txtPickState.AlwaysReadOnly = False
        Me.txtPickState.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickState.Location = New System.Drawing.Point(88, 30)
        Me.txtPickState.MaxLength = 2
        Me.txtPickState.Name = "txtPickState"
        Me.txtPickState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickState.Size = New System.Drawing.Size(88, 21)
        Me.txtPickState.TabIndex = 3
        Me.txtPickState.Tag = "Pickup\StopState\="
        '
        'lnkGetStopCode
        '
        Me.lnkGetStopCode.Location = New System.Drawing.Point(5, 8)
        Me.lnkGetStopCode.Name = "lnkGetStopCode"
        Me.lnkGetStopCode.Size = New System.Drawing.Size(83, 16)
        Me.lnkGetStopCode.TabIndex = 0
        Me.lnkGetStopCode.TabStop = True
        Me.lnkGetStopCode.Text = "Shipper/Cons.:"
        '
        'txtStopCode
        '
        Me.txtStopCode.AcceptsReturn = True
        Me.txtStopCode.AlwaysReadOnly = False
        Me.txtStopCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopCode.Location = New System.Drawing.Point(88, 8)
        Me.txtStopCode.MaxLength = 0
        Me.txtStopCode.Name = "txtStopCode"
        Me.txtStopCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopCode.Size = New System.Drawing.Size(88, 21)
        Me.txtStopCode.TabIndex = 1
        Me.txtStopCode.Tag = "StopContact\ContactCode\="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(61, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupOrDropoffDateTo
        '
        Me.datPickupOrDropoffDateTo.DateFormat = "MM/dd/yyyy"
        Me.datPickupOrDropoffDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupOrDropoffDateTo.IntValue = 0
        Me.datPickupOrDropoffDateTo.Location = New System.Drawing.Point(88, 122)
        Me.datPickupOrDropoffDateTo.Name = "datPickupOrDropoffDateTo"
        Me.datPickupOrDropoffDateTo.ReadOnly = False
        Me.datPickupOrDropoffDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datPickupOrDropoffDateTo.TabIndex = 11
        Me.datPickupOrDropoffDateTo.Tag = "Stop\PickupOrDropoffDateTimeEnd\<="
        Me.datPickupOrDropoffDateTo.Value = New Date(CType(0, Long))
        '
        'datPickupOrDropoffDateFrom
        '
        Me.datPickupOrDropoffDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPickupOrDropoffDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupOrDropoffDateFrom.IntValue = 0
        Me.datPickupOrDropoffDateFrom.Location = New System.Drawing.Point(88, 99)
        Me.datPickupOrDropoffDateFrom.Name = "datPickupOrDropoffDateFrom"
        Me.datPickupOrDropoffDateFrom.ReadOnly = False
        Me.datPickupOrDropoffDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPickupOrDropoffDateFrom.TabIndex = 9
        Me.datPickupOrDropoffDateFrom.Tag = "Stop\PickupOrDropoffDateTimeBegin\>="
        Me.datPickupOrDropoffDateFrom.Value = New Date(CType(0, Long))
        '
        'lblPickupOrDropoffDate
        '
        Me.lblPickupOrDropoffDate.AutoSize = True
        Me.lblPickupOrDropoffDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupOrDropoffDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupOrDropoffDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupOrDropoffDate.Location = New System.Drawing.Point(5, 99)
        Me.lblPickupOrDropoffDate.Name = "lblPickupOrDropoffDate"
        Me.lblPickupOrDropoffDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupOrDropoffDate.Size = New System.Drawing.Size(82, 13)
        Me.lblPickupOrDropoffDate.TabIndex = 8
        Me.lblPickupOrDropoffDate.Text = "Pick/Drop Date:"
        Me.lblPickupOrDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panQuickSearch1
        '
        Me.panQuickSearch1.Controls.Add(Me.Label9)
        Me.panQuickSearch1.Controls.Add(Me.txtPIckZip)
        Me.panQuickSearch1.Controls.Add(Me.cboLoadType)
        Me.panQuickSearch1.Controls.Add(Me.lblLoadType)
        Me.panQuickSearch1.Controls.Add(Me.tfdecLoadID)
        Me.panQuickSearch1.Controls.Add(Me.Label1)
        Me.panQuickSearch1.Controls.Add(Me.cboLoadStatus)
        Me.panQuickSearch1.Controls.Add(Me.Label5)
        Me.panQuickSearch1.Controls.Add(Me.txtPRONumber)
        Me.panQuickSearch1.Controls.Add(Me.lblPRONumber)
        Me.panQuickSearch1.Controls.Add(Me.lnkGetBillToCode)
        Me.panQuickSearch1.Controls.Add(Me.txtBillToCode)
        Me.panQuickSearch1.Controls.Add(Me.Label3)
        Me.panQuickSearch1.Controls.Add(Me.datCreatedDateTo)
        Me.panQuickSearch1.Controls.Add(Me.datCreatedDateFrom)
        Me.panQuickSearch1.Controls.Add(Me.lblPRODate)
        Me.panQuickSearch1.Location = New System.Drawing.Point(6, 12)
        Me.panQuickSearch1.Name = "panQuickSearch1"
        Me.panQuickSearch1.Size = New System.Drawing.Size(181, 193)
        Me.panQuickSearch1.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 167)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(58, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Pickup Zip:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPIckZip
        '
        Me.txtPIckZip.AcceptsReturn = True
        Me.txtPIckZip.AlwaysReadOnly = False
        Me.txtPIckZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtPIckZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPIckZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPIckZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPIckZip.Location = New System.Drawing.Point(88, 167)
        Me.txtPIckZip.MaxLength = 10
        Me.txtPIckZip.Name = "txtPIckZip"
        Me.txtPIckZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPIckZip.Size = New System.Drawing.Size(88, 21)
        Me.txtPIckZip.TabIndex = 15
        Me.txtPIckZip.Tag = "Pickup\StopZip\="
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.DropDownWidth = 150
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(88, 144)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(88, 21)
        Me.cboLoadType.TabIndex = 13
        Me.cboLoadType.Tag = "Load\LoadTypeID\="
        '
        'lblLoadType
        '
        Me.lblLoadType.AutoSize = True
        Me.lblLoadType.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadType.Location = New System.Drawing.Point(8, 144)
        Me.lblLoadType.Name = "lblLoadType"
        Me.lblLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadType.Size = New System.Drawing.Size(61, 13)
        Me.lblLoadType.TabIndex = 12
        Me.lblLoadType.Text = "Load Type:"
        Me.lblLoadType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.tfdecLoadID.Location = New System.Drawing.Point(88, 30)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadID.TabIndex = 3
        Me.tfdecLoadID.Tag = "Load\LoadID\="
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Load ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoadStatus
        '
        Me.cboLoadStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadStatus.Location = New System.Drawing.Point(88, 76)
        Me.cboLoadStatus.Name = "cboLoadStatus"
        Me.cboLoadStatus.Size = New System.Drawing.Size(88, 21)
        Me.cboLoadStatus.TabIndex = 7
        Me.cboLoadStatus.Tag = "Load\LoadStatusID\="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Load Status:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.Color.White
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(88, 53)
        Me.txtPRONumber.MaxLength = 0
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPRONumber.TabIndex = 5
        Me.txtPRONumber.Tag = "CustomerInvoice\PRONumber\LIKE"
        '
        'lblPRONumber
        '
        Me.lblPRONumber.AutoSize = True
        Me.lblPRONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRONumber.Location = New System.Drawing.Point(6, 53)
        Me.lblPRONumber.Name = "lblPRONumber"
        Me.lblPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRONumber.Size = New System.Drawing.Size(68, 13)
        Me.lblPRONumber.TabIndex = 4
        Me.lblPRONumber.Text = "Cust PRO #:"
        Me.lblPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(70, 13)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Cust/Vendor:"
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(88, 8)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillToCode.TabIndex = 1
        Me.txtBillToCode.Tag = "LoadOrderContact\ContactCode\="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(61, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "to:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCreatedDateTo
        '
        Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateTo.IntValue = 0
        Me.datCreatedDateTo.Location = New System.Drawing.Point(88, 122)
        Me.datCreatedDateTo.Name = "datCreatedDateTo"
        Me.datCreatedDateTo.ReadOnly = False
        Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateTo.TabIndex = 11
        Me.datCreatedDateTo.Tag = "Load\CreatedDate\<="
        Me.datCreatedDateTo.Value = New Date(CType(0, Long))
        '
        'datCreatedDateFrom
        '
        Me.datCreatedDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateFrom.IntValue = 0
        Me.datCreatedDateFrom.Location = New System.Drawing.Point(88, 99)
        Me.datCreatedDateFrom.Name = "datCreatedDateFrom"
        Me.datCreatedDateFrom.ReadOnly = False
        Me.datCreatedDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateFrom.TabIndex = 9
        Me.datCreatedDateFrom.Tag = "Load\CreatedDate\>="
        Me.datCreatedDateFrom.Value = New Date(CType(0, Long))
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = True
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(6, 99)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(76, 13)
        Me.lblPRODate.TabIndex = 8
        Me.lblPRODate.Text = "Created Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tflvwLoads)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(584, 542)
        Me.tabResults.TabIndex = 1
        Me.tabResults.Text = "Results"
        '
        'tflvwLoads
        '
        Me.tflvwLoads.CanSort = True
        Me.tflvwLoads.CheckedColumnName = Nothing
        Me.tflvwLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoads.FullRowSelect = True
        Me.tflvwLoads.HideSelection = False
        Me.tflvwLoads.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLoads.MultiSelect = False
        Me.tflvwLoads.Name = "tflvwLoads"
        Me.tflvwLoads.Size = New System.Drawing.Size(568, 448)
        Me.tflvwLoads.TabIndex = 39
        Me.tflvwLoads.TFDefaultColumnWidths = ""
        Me.tflvwLoads.UseCompatibleStateImageBehavior = False
        Me.tflvwLoads.View = System.Windows.Forms.View.Details
        '
        'frmLoadSearch
        '
        Me.ClientSize = New System.Drawing.Size(608, 588)
        Me.Controls.Add(Me.tabMain)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(624, 627)
        Me.Name = "frmLoadSearch"
        Me.Text = "Search Loads"
        Me.tabMain.ResumeLayout(False)
        Me.tabFilters.ResumeLayout(False)
        Me.tabFilters.PerformLayout()
        Me.panMoreFilters.ResumeLayout(False)
        Me.panAddFilter.ResumeLayout(False)
        Me.fraQuickSearch.ResumeLayout(False)
        Me.panQuickSearch3.ResumeLayout(False)
        Me.panQuickSearch3.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.panQuickSearch2.ResumeLayout(False)
        Me.panQuickSearch2.PerformLayout()
        Me.panQuickSearch1.ResumeLayout(False)
        Me.panQuickSearch1.PerformLayout()
        Me.tabResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabFilters As System.Windows.Forms.TabPage
    Friend WithEvents tabResults As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tflvwLoads As ctlTFListview
    Friend WithEvents panMoreFilters As System.Windows.Forms.Panel
    Friend WithEvents panAddFilter As System.Windows.Forms.Panel
    Friend WithEvents lnkAddOrderFilter As LinkLabel
    Friend WithEvents lnkAddStopFilter As LinkLabel
    Friend WithEvents lnkAddCarrierFilter As LinkLabel
    Friend WithEvents lnkAddShipperFilter As LinkLabel
    Friend WithEvents lnkAddGeneralFilter As LinkLabel
    Friend WithEvents tflvwFilters As ctlTFListview
    Friend WithEvents lblMoreFilters As Label
    Friend WithEvents lnkGetBillToCode As LinkLabel
    Public WithEvents txtBillToCode As ctlTFTextBox
    Public WithEvents Label3 As Label
    Public WithEvents lblPRODate As Label
    Friend WithEvents cboLoadStatus As ComboBox
    Public WithEvents Label5 As Label
    Public WithEvents txtPRONumber As ctlTFTextBox
    Public WithEvents lblPRONumber As Label
    Public WithEvents txtPONumber As ctlTFTextBox
    Public WithEvents lblPONumber As Label
    Public WithEvents Label6 As Label
    Public WithEvents txtDropState As ctlTFTextBox
    Public WithEvents Label7 As Label
    Public WithEvents txtPickState As ctlTFTextBox
    Friend WithEvents lnkGetStopCode As LinkLabel
    Public WithEvents txtStopCode As ctlTFTextBox
    Public WithEvents Label2 As Label
    Public WithEvents lblPickupOrDropoffDate As Label
    Friend WithEvents fraSearchIn As GroupBox
    Friend WithEvents optSearchInSubscriber As RadioButton
    Friend WithEvents optSearchInCompany As RadioButton
    Public WithEvents Label4 As Label
    Friend WithEvents lnkGetAgentCode As LinkLabel
    Public WithEvents txtAgentCode As ctlTFTextBox
    Friend WithEvents fraQuickSearch As GroupBox
    Friend WithEvents panQuickSearch3 As Panel
    Friend WithEvents panQuickSearch2 As Panel
    Friend WithEvents panQuickSearch1 As Panel
    Friend WithEvents lnkAddCostsFilter As LinkLabel
    Friend WithEvents lnkAddChargesFilter As LinkLabel
    Friend WithEvents lnkClearQuickSearch As LinkLabel
    Friend WithEvents lnkClearMoreFilters As LinkLabel
    Friend WithEvents datCreatedDateTo As ctlTFDate
    Friend WithEvents datCreatedDateFrom As ctlTFDate
    Public WithEvents Label1 As Label
    Public WithEvents txtCarrierPRONumber As ctlTFTextBox
    Friend WithEvents datCarrierPRODate As ctlTFDate
    Public WithEvents Label8 As Label
    Friend WithEvents lnkAddConsigneeFilter As LinkLabel
    Friend WithEvents lnkAddOrderItemFilter As LinkLabel
    Friend WithEvents lnkAddBillToFilter As LinkLabel
    Public WithEvents cboEquipmentType As ComboBox
    Public WithEvents lblEquipmentTyp As Label
    Public WithEvents cboLoadType As ComboBox
    Public WithEvents lblLoadType As Label
    Friend WithEvents datPickupOrDropoffDateTo As ctlTFDate
    Friend WithEvents datPickupOrDropoffDateFrom As ctlTFDate
    Friend WithEvents chkIncludeCanceledLoads As CheckBox
    Public WithEvents txtDropZip As ctlTFTextBox
    Public WithEvents Label10 As Label
    Public WithEvents Label9 As Label
    Public WithEvents txtPIckZip As ctlTFTextBox
    Public WithEvents tfdecLoadID As ctlTFDecimal
End Class
