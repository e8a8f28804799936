Partial Class frmQuoteSearch
#Region "Windows Form Designer generated code "
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabFilters As System.Windows.Forms.TabPage
    Friend WithEvents lnkClearMoreFilters As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMoreFilters As System.Windows.Forms.Label
    Friend WithEvents panMoreFilters As System.Windows.Forms.Panel
    Friend WithEvents panAddFilter As System.Windows.Forms.Panel
    Friend WithEvents lnkAddBillToFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddCarrierFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddConsigneeFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddShipperFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddGeneralFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwFilters As ctlTFListview
    Friend WithEvents fraQuickSearch As System.Windows.Forms.GroupBox
    Friend WithEvents panQuickSearch3 As System.Windows.Forms.Panel
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents panQuickSearch2 As System.Windows.Forms.Panel
    Public WithEvents lblPONumber As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblPickupOrDropoffDate As System.Windows.Forms.Label
    Friend WithEvents panQuickSearch1 As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblPRONumber As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents datCreatedDateTo As ctlTFDate
    Friend WithEvents datCreatedDateFrom As ctlTFDate
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Friend WithEvents tabResults As System.Windows.Forms.TabPage
    Public WithEvents txtAgentContactCode As ctlTFTextBox
    Public WithEvents txtDropoffState As ctlTFTextBox
    Public WithEvents txtPickupState As ctlTFTextBox
    Public WithEvents txtShipperContactCode As ctlTFTextBox
    Friend WithEvents datPickupDate As ctlTFDate
    Public WithEvents txtOrderNumber As ctlTFTextBox
    Public WithEvents txtOrderContactCode As ctlTFTextBox
    Public WithEvents txtConsigneeContactCode As ctlTFTextBox
    Friend WithEvents lnkAddOrderedByFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddItemFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetConsigneeCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetShipperCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetOrderContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwOrders As ctlTFListview
    Public WithEvents tfdecCustomerOrderID As ctlTFDecimal
    Friend WithEvents cboCustomerOrderStatus As System.Windows.Forms.ComboBox
    Friend WithEvents datFollowUpDate As ctlTFDate
    Public WithEvents txtOrderContactPersonEmail As ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtOrderContactPersonName As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboAssignedToSubscriberLogin As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtItemDescription As ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblFollowUpDate As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabFilters = New System.Windows.Forms.TabPage
        Me.lnkClearMoreFilters = New System.Windows.Forms.LinkLabel
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel
        Me.panMoreFilters = New System.Windows.Forms.Panel
        Me.panAddFilter = New System.Windows.Forms.Panel
        Me.lnkAddItemFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddOrderedByFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddBillToFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddCarrierFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddConsigneeFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddShipperFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddGeneralFilter = New System.Windows.Forms.LinkLabel
        Me.tflvwFilters = New ctlTFListview
        Me.fraQuickSearch = New System.Windows.Forms.GroupBox
        Me.panQuickSearch3 = New System.Windows.Forms.Panel
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentContactCode = New ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.datCreatedDateTo = New ctlTFDate
        Me.datCreatedDateFrom = New ctlTFDate
        Me.lblPRODate = New System.Windows.Forms.Label
        Me.panQuickSearch2 = New System.Windows.Forms.Panel
        Me.lnkGetConsigneeCode = New System.Windows.Forms.LinkLabel
        Me.txtConsigneeContactCode = New ctlTFTextBox
        Me.txtDropoffState = New ctlTFTextBox
        Me.lblPONumber = New System.Windows.Forms.Label
        Me.txtPickupState = New ctlTFTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lnkGetShipperCode = New System.Windows.Forms.LinkLabel
        Me.txtShipperContactCode = New ctlTFTextBox
        Me.datPickupDate = New ctlTFDate
        Me.lblPickupOrDropoffDate = New System.Windows.Forms.Label
        Me.panQuickSearch1 = New System.Windows.Forms.Panel
        Me.datFollowUpDate = New ctlTFDate
        Me.lblFollowUpDate = New System.Windows.Forms.Label
        Me.tfdecCustomerOrderID = New ctlTFDecimal
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCustomerOrderStatus = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOrderNumber = New ctlTFTextBox
        Me.lblPRONumber = New System.Windows.Forms.Label
        Me.lnkGetOrderContactCode = New System.Windows.Forms.LinkLabel
        Me.txtOrderContactCode = New ctlTFTextBox
        Me.lblMoreFilters = New System.Windows.Forms.Label
        Me.tabResults = New System.Windows.Forms.TabPage
        Me.tflvwOrders = New ctlTFListview
        Me.txtItemDescription = New ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtOrderContactPersonName = New ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtOrderContactPersonEmail = New ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboAssignedToSubscriberLogin = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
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
        Me.tabMain.Location = New System.Drawing.Point(6, 6)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(583, 508)
        Me.tabMain.TabIndex = 0
        '
        'tabFilters
        '
        Me.tabFilters.Controls.Add(Me.lnkClearMoreFilters)
        Me.tabFilters.Controls.Add(Me.lnkClearQuickSearch)
        Me.tabFilters.Controls.Add(Me.panMoreFilters)
        Me.tabFilters.Controls.Add(Me.fraQuickSearch)
        Me.tabFilters.Controls.Add(Me.lblMoreFilters)
        Me.tabFilters.Location = New System.Drawing.Point(4, 22)
        Me.tabFilters.Name = "tabFilters"
        Me.tabFilters.Size = New System.Drawing.Size(575, 482)
        Me.tabFilters.TabIndex = 0
        Me.tabFilters.Text = "Filters"
        '
        'lnkClearMoreFilters
        '
        Me.lnkClearMoreFilters.AutoSize = True
        Me.lnkClearMoreFilters.Location = New System.Drawing.Point(328, 198)
        Me.lnkClearMoreFilters.Name = "lnkClearMoreFilters"
        Me.lnkClearMoreFilters.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearMoreFilters.TabIndex = 3
        Me.lnkClearMoreFilters.TabStop = True
        Me.lnkClearMoreFilters.Text = "(Clear)"
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(84, 8)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearQuickSearch.TabIndex = 1
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'panMoreFilters
        '
        Me.panMoreFilters.Controls.Add(Me.panAddFilter)
        Me.panMoreFilters.Controls.Add(Me.tflvwFilters)
        Me.panMoreFilters.Location = New System.Drawing.Point(8, 212)
        Me.panMoreFilters.Name = "panMoreFilters"
        Me.panMoreFilters.Size = New System.Drawing.Size(552, 224)
        Me.panMoreFilters.TabIndex = 4
        '
        'panAddFilter
        '
        Me.panAddFilter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panAddFilter.Controls.Add(Me.lnkAddItemFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddOrderedByFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddBillToFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddCarrierFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddConsigneeFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddShipperFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddGeneralFilter)
        Me.panAddFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panAddFilter.Location = New System.Drawing.Point(0, 2)
        Me.panAddFilter.Name = "panAddFilter"
        Me.panAddFilter.Size = New System.Drawing.Size(88, 214)
        Me.panAddFilter.TabIndex = 0
        '
        'lnkAddItemFilter
        '
        Me.lnkAddItemFilter.Location = New System.Drawing.Point(8, 31)
        Me.lnkAddItemFilter.Name = "lnkAddItemFilter"
        Me.lnkAddItemFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddItemFilter.TabIndex = 33
        Me.lnkAddItemFilter.TabStop = True
        Me.lnkAddItemFilter.Text = "Item Info"
        Me.lnkAddItemFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddOrderedByFilter
        '
        Me.lnkAddOrderedByFilter.Location = New System.Drawing.Point(8, 54)
        Me.lnkAddOrderedByFilter.Name = "lnkAddOrderedByFilter"
        Me.lnkAddOrderedByFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddOrderedByFilter.TabIndex = 34
        Me.lnkAddOrderedByFilter.TabStop = True
        Me.lnkAddOrderedByFilter.Text = "Ordered By"
        Me.lnkAddOrderedByFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddBillToFilter
        '
        Me.lnkAddBillToFilter.Location = New System.Drawing.Point(8, 77)
        Me.lnkAddBillToFilter.Name = "lnkAddBillToFilter"
        Me.lnkAddBillToFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddBillToFilter.TabIndex = 35
        Me.lnkAddBillToFilter.TabStop = True
        Me.lnkAddBillToFilter.Text = "Bill To"
        Me.lnkAddBillToFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCarrierFilter
        '
        Me.lnkAddCarrierFilter.Location = New System.Drawing.Point(8, 146)
        Me.lnkAddCarrierFilter.Name = "lnkAddCarrierFilter"
        Me.lnkAddCarrierFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddCarrierFilter.TabIndex = 38
        Me.lnkAddCarrierFilter.TabStop = True
        Me.lnkAddCarrierFilter.Text = "Carrier"
        Me.lnkAddCarrierFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddConsigneeFilter
        '
        Me.lnkAddConsigneeFilter.Location = New System.Drawing.Point(8, 123)
        Me.lnkAddConsigneeFilter.Name = "lnkAddConsigneeFilter"
        Me.lnkAddConsigneeFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddConsigneeFilter.TabIndex = 37
        Me.lnkAddConsigneeFilter.TabStop = True
        Me.lnkAddConsigneeFilter.Text = "Consignee"
        Me.lnkAddConsigneeFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddShipperFilter
        '
        Me.lnkAddShipperFilter.Location = New System.Drawing.Point(8, 100)
        Me.lnkAddShipperFilter.Name = "lnkAddShipperFilter"
        Me.lnkAddShipperFilter.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddShipperFilter.TabIndex = 36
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
        Me.tflvwFilters.Location = New System.Drawing.Point(93, 2)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(433, 214)
        Me.tflvwFilters.TabIndex = 39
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
        Me.fraQuickSearch.Size = New System.Drawing.Size(560, 185)
        Me.fraQuickSearch.TabIndex = 0
        Me.fraQuickSearch.TabStop = False
        Me.fraQuickSearch.Text = "Quick Search"
        '
        'panQuickSearch3
        '
        Me.panQuickSearch3.Controls.Add(Me.fraSearchIn)
        Me.panQuickSearch3.Controls.Add(Me.lnkGetAgentCode)
        Me.panQuickSearch3.Controls.Add(Me.txtAgentContactCode)
        Me.panQuickSearch3.Controls.Add(Me.Label3)
        Me.panQuickSearch3.Controls.Add(Me.datCreatedDateTo)
        Me.panQuickSearch3.Controls.Add(Me.datCreatedDateFrom)
        Me.panQuickSearch3.Controls.Add(Me.lblPRODate)
        Me.panQuickSearch3.Location = New System.Drawing.Point(374, 12)
        Me.panQuickSearch3.Name = "panQuickSearch3"
        Me.panQuickSearch3.Size = New System.Drawing.Size(181, 168)
        Me.panQuickSearch3.TabIndex = 2
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Location = New System.Drawing.Point(24, 80)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(130, 55)
        Me.fraSearchIn.TabIndex = 6
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Orders For"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(9, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(9, 34)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(119, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentCode.TabIndex = 0
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(80, 8)
        Me.txtAgentContactCode.MaxLength = 0
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(88, 21)
        Me.txtAgentContactCode.TabIndex = 1
        Me.txtAgentContactCode.Tag = "CustomerOrderAgentContact\ContactCode\="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(56, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "to:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCreatedDateTo
        '
        Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateTo.IntValue = 0
        Me.datCreatedDateTo.Location = New System.Drawing.Point(80, 56)
        Me.datCreatedDateTo.Name = "datCreatedDateTo"
        Me.datCreatedDateTo.ReadOnly = False
        Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateTo.TabIndex = 5
        Me.datCreatedDateTo.Tag = "CustomerOrder\CreatedDate\<="
        Me.datCreatedDateTo.Value = New Date(CType(0, Long))
        '
        'datCreatedDateFrom
        '
        Me.datCreatedDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateFrom.IntValue = 0
        Me.datCreatedDateFrom.Location = New System.Drawing.Point(80, 32)
        Me.datCreatedDateFrom.Name = "datCreatedDateFrom"
        Me.datCreatedDateFrom.ReadOnly = False
        Me.datCreatedDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateFrom.TabIndex = 3
        Me.datCreatedDateFrom.Tag = "CustomerOrder\CreatedDate\>="
        Me.datCreatedDateFrom.Value = New Date(CType(0, Long))
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = True
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(8, 32)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(76, 13)
        Me.lblPRODate.TabIndex = 2
        Me.lblPRODate.Text = "Created Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panQuickSearch2
        '
        Me.panQuickSearch2.Controls.Add(Me.txtOrderContactPersonEmail)
        Me.panQuickSearch2.Controls.Add(Me.Label6)
        Me.panQuickSearch2.Controls.Add(Me.txtOrderContactPersonName)
        Me.panQuickSearch2.Controls.Add(Me.Label4)
        Me.panQuickSearch2.Controls.Add(Me.lnkGetConsigneeCode)
        Me.panQuickSearch2.Controls.Add(Me.txtConsigneeContactCode)
        Me.panQuickSearch2.Controls.Add(Me.txtDropoffState)
        Me.panQuickSearch2.Controls.Add(Me.lblPONumber)
        Me.panQuickSearch2.Controls.Add(Me.txtPickupState)
        Me.panQuickSearch2.Controls.Add(Me.Label7)
        Me.panQuickSearch2.Controls.Add(Me.lnkGetShipperCode)
        Me.panQuickSearch2.Controls.Add(Me.txtShipperContactCode)
        Me.panQuickSearch2.Controls.Add(Me.datPickupDate)
        Me.panQuickSearch2.Controls.Add(Me.lblPickupOrDropoffDate)
        Me.panQuickSearch2.Location = New System.Drawing.Point(190, 12)
        Me.panQuickSearch2.Name = "panQuickSearch2"
        Me.panQuickSearch2.Size = New System.Drawing.Size(181, 168)
        Me.panQuickSearch2.TabIndex = 1
        '
        'lnkGetConsigneeCode
        '
        Me.lnkGetConsigneeCode.Location = New System.Drawing.Point(5, 32)
        Me.lnkGetConsigneeCode.Name = "lnkGetConsigneeCode"
        Me.lnkGetConsigneeCode.Size = New System.Drawing.Size(83, 16)
        Me.lnkGetConsigneeCode.TabIndex = 2
        Me.lnkGetConsigneeCode.TabStop = True
        Me.lnkGetConsigneeCode.Text = "Consignee:"
        '
        'txtConsigneeContactCode
        '
        Me.txtConsigneeContactCode.AcceptsReturn = True
        Me.txtConsigneeContactCode.AlwaysReadOnly = False
        Me.txtConsigneeContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeContactCode.Location = New System.Drawing.Point(88, 32)
        Me.txtConsigneeContactCode.MaxLength = 0
        Me.txtConsigneeContactCode.Name = "txtConsigneeContactCode"
        Me.txtConsigneeContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeContactCode.Size = New System.Drawing.Size(88, 21)
        Me.txtConsigneeContactCode.TabIndex = 3
        Me.txtConsigneeContactCode.Tag = "CustomerOrderConsigneeContact\ContactCode\="
        '
        'txtDropoffState
        '
        Me.txtDropoffState.AcceptsReturn = True
        Me.txtDropoffState.AlwaysReadOnly = False
        Me.txtDropoffState.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffState.Location = New System.Drawing.Point(88, 76)
        Me.txtDropoffState.MaxLength = 0
        Me.txtDropoffState.Name = "txtDropoffState"
        Me.txtDropoffState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffState.Size = New System.Drawing.Size(88, 21)
        Me.txtDropoffState.TabIndex = 7
        Me.txtDropoffState.Tag = "CustomerOrder\ConsigneeState\="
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
        Me.lblPONumber.Size = New System.Drawing.Size(81, 13)
        Me.lblPONumber.TabIndex = 6
        Me.lblPONumber.Text = "Dropoff St/Loc:"
        Me.lblPONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupState
        '
        Me.txtPickupState.AcceptsReturn = True
        Me.txtPickupState.AlwaysReadOnly = False
        Me.txtPickupState.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupState.Location = New System.Drawing.Point(88, 53)
        Me.txtPickupState.MaxLength = 0
        Me.txtPickupState.Name = "txtPickupState"
        Me.txtPickupState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupState.Size = New System.Drawing.Size(88, 21)
        Me.txtPickupState.TabIndex = 5
        Me.txtPickupState.Tag = "CustomerOrder\ShipperState\="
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
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Pickup St/Loc:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetShipperCode
        '
        Me.lnkGetShipperCode.Location = New System.Drawing.Point(5, 8)
        Me.lnkGetShipperCode.Name = "lnkGetShipperCode"
        Me.lnkGetShipperCode.Size = New System.Drawing.Size(83, 16)
        Me.lnkGetShipperCode.TabIndex = 0
        Me.lnkGetShipperCode.TabStop = True
        Me.lnkGetShipperCode.Text = "Shipper:"
        '
        'txtShipperContactCode
        '
        Me.txtShipperContactCode.AcceptsReturn = True
        Me.txtShipperContactCode.AlwaysReadOnly = False
        Me.txtShipperContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperContactCode.Location = New System.Drawing.Point(88, 8)
        Me.txtShipperContactCode.MaxLength = 0
        Me.txtShipperContactCode.Name = "txtShipperContactCode"
        Me.txtShipperContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperContactCode.Size = New System.Drawing.Size(88, 21)
        Me.txtShipperContactCode.TabIndex = 1
        Me.txtShipperContactCode.Tag = "CustomerOrderShipperContact\ContactCode\="
        '
        'datPickupDate
        '
        Me.datPickupDate.DateFormat = "MM/dd/yyyy"
        Me.datPickupDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupDate.IntValue = 0
        Me.datPickupDate.Location = New System.Drawing.Point(88, 99)
        Me.datPickupDate.Name = "datPickupDate"
        Me.datPickupDate.ReadOnly = False
        Me.datPickupDate.Size = New System.Drawing.Size(90, 21)
        Me.datPickupDate.TabIndex = 9
        Me.datPickupDate.Tag = "CustomerOrder\PickupRequestedDateTimeBegin\="
        Me.datPickupDate.Value = New Date(CType(0, Long))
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
        Me.lblPickupOrDropoffDate.Size = New System.Drawing.Size(67, 13)
        Me.lblPickupOrDropoffDate.TabIndex = 8
        Me.lblPickupOrDropoffDate.Text = "Pickup Date:"
        Me.lblPickupOrDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panQuickSearch1
        '
        Me.panQuickSearch1.Controls.Add(Me.cboAssignedToSubscriberLogin)
        Me.panQuickSearch1.Controls.Add(Me.Label8)
        Me.panQuickSearch1.Controls.Add(Me.txtItemDescription)
        Me.panQuickSearch1.Controls.Add(Me.Label2)
        Me.panQuickSearch1.Controls.Add(Me.datFollowUpDate)
        Me.panQuickSearch1.Controls.Add(Me.lblFollowUpDate)
        Me.panQuickSearch1.Controls.Add(Me.tfdecCustomerOrderID)
        Me.panQuickSearch1.Controls.Add(Me.Label1)
        Me.panQuickSearch1.Controls.Add(Me.cboCustomerOrderStatus)
        Me.panQuickSearch1.Controls.Add(Me.Label5)
        Me.panQuickSearch1.Controls.Add(Me.txtOrderNumber)
        Me.panQuickSearch1.Controls.Add(Me.lblPRONumber)
        Me.panQuickSearch1.Controls.Add(Me.lnkGetOrderContactCode)
        Me.panQuickSearch1.Controls.Add(Me.txtOrderContactCode)
        Me.panQuickSearch1.Location = New System.Drawing.Point(6, 12)
        Me.panQuickSearch1.Name = "panQuickSearch1"
        Me.panQuickSearch1.Size = New System.Drawing.Size(181, 168)
        Me.panQuickSearch1.TabIndex = 0
        '
        'datFollowUpDate
        '
        Me.datFollowUpDate.DateFormat = "MM/dd/yyyy"
        Me.datFollowUpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFollowUpDate.IntValue = 0
        Me.datFollowUpDate.Location = New System.Drawing.Point(88, 99)
        Me.datFollowUpDate.Name = "datFollowUpDate"
        Me.datFollowUpDate.ReadOnly = False
        Me.datFollowUpDate.Size = New System.Drawing.Size(90, 21)
        Me.datFollowUpDate.TabIndex = 9
        Me.datFollowUpDate.Tag = "CustomerOrder\FollowUpDate\<="
        Me.datFollowUpDate.Value = New Date(CType(0, Long))
        '
        'lblFollowUpDate
        '
        Me.lblFollowUpDate.AutoSize = True
        Me.lblFollowUpDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblFollowUpDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFollowUpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFollowUpDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFollowUpDate.Location = New System.Drawing.Point(6, 99)
        Me.lblFollowUpDate.Name = "lblFollowUpDate"
        Me.lblFollowUpDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFollowUpDate.Size = New System.Drawing.Size(69, 13)
        Me.lblFollowUpDate.TabIndex = 8
        Me.lblFollowUpDate.Text = "Next F/U By:"
        Me.lblFollowUpDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecCustomerOrderID
        '
        Me.tfdecCustomerOrderID.AcceptsReturn = True
        Me.tfdecCustomerOrderID.AlwaysReadOnly = False
        Me.tfdecCustomerOrderID.BackColor = System.Drawing.Color.White
        Me.tfdecCustomerOrderID.ClearOnZero = True
        Me.tfdecCustomerOrderID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecCustomerOrderID.DecimalCharacter = "."
        Me.tfdecCustomerOrderID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecCustomerOrderID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecCustomerOrderID.Location = New System.Drawing.Point(88, 30)
        Me.tfdecCustomerOrderID.MaxLength = 0
        Me.tfdecCustomerOrderID.Name = "tfdecCustomerOrderID"
        Me.tfdecCustomerOrderID.NumberOfDecimals = 0
        Me.tfdecCustomerOrderID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecCustomerOrderID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecCustomerOrderID.TabIndex = 3
        Me.tfdecCustomerOrderID.Tag = "CustomerOrder\CustomerOrderID\="
        Me.tfdecCustomerOrderID.Value = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Quote ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCustomerOrderStatus
        '
        Me.cboCustomerOrderStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomerOrderStatus.Location = New System.Drawing.Point(88, 76)
        Me.cboCustomerOrderStatus.Name = "cboCustomerOrderStatus"
        Me.cboCustomerOrderStatus.Size = New System.Drawing.Size(88, 21)
        Me.cboCustomerOrderStatus.TabIndex = 7
        Me.cboCustomerOrderStatus.Tag = "CustomerOrder\CustomerOrderStatusID\="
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
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Quote Status:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.BackColor = System.Drawing.Color.White
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(88, 53)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.Size = New System.Drawing.Size(88, 21)
        Me.txtOrderNumber.TabIndex = 5
        Me.txtOrderNumber.Tag = "CustomerOrder\OrderNumber\LIKE"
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
        Me.lblPRONumber.Size = New System.Drawing.Size(50, 13)
        Me.lblPRONumber.TabIndex = 4
        Me.lblPRONumber.Text = "Order #:"
        Me.lblPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetOrderContactCode
        '
        Me.lnkGetOrderContactCode.AutoSize = True
        Me.lnkGetOrderContactCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetOrderContactCode.Name = "lnkGetOrderContactCode"
        Me.lnkGetOrderContactCode.Size = New System.Drawing.Size(78, 13)
        Me.lnkGetOrderContactCode.TabIndex = 0
        Me.lnkGetOrderContactCode.TabStop = True
        Me.lnkGetOrderContactCode.Text = "Requested By:"
        '
        'txtOrderContactCode
        '
        Me.txtOrderContactCode.AcceptsReturn = True
        Me.txtOrderContactCode.AlwaysReadOnly = False
        Me.txtOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactCode.Location = New System.Drawing.Point(88, 8)
        Me.txtOrderContactCode.MaxLength = 0
        Me.txtOrderContactCode.Name = "txtOrderContactCode"
        Me.txtOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactCode.Size = New System.Drawing.Size(88, 21)
        Me.txtOrderContactCode.TabIndex = 1
        Me.txtOrderContactCode.Tag = "CustomerOrderOrderContact\ContactCode\="
        '
        'lblMoreFilters
        '
        Me.lblMoreFilters.AutoSize = True
        Me.lblMoreFilters.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoreFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoreFilters.Location = New System.Drawing.Point(248, 196)
        Me.lblMoreFilters.Name = "lblMoreFilters"
        Me.lblMoreFilters.Size = New System.Drawing.Size(82, 17)
        Me.lblMoreFilters.TabIndex = 2
        Me.lblMoreFilters.Text = "More Filters"
        Me.lblMoreFilters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tflvwOrders)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(575, 416)
        Me.tabResults.TabIndex = 1
        Me.tabResults.Text = "Results"
        Me.tabResults.Visible = False
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = True
        Me.tflvwOrders.CheckedColumnName = Nothing
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = True
        Me.tflvwOrders.HideSelection = False
        Me.tflvwOrders.Location = New System.Drawing.Point(8, 8)
        Me.tflvwOrders.MultiSelect = False
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(560, 400)
        Me.tflvwOrders.TabIndex = 40
        Me.tflvwOrders.TFDefaultColumnWidths = ""
        Me.tflvwOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'txtItemDescription
        '
        Me.txtItemDescription.AcceptsReturn = True
        Me.txtItemDescription.AlwaysReadOnly = False
        Me.txtItemDescription.BackColor = System.Drawing.Color.White
        Me.txtItemDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItemDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItemDescription.Location = New System.Drawing.Point(88, 145)
        Me.txtItemDescription.MaxLength = 0
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemDescription.Size = New System.Drawing.Size(88, 21)
        Me.txtItemDescription.TabIndex = 13
        Me.txtItemDescription.Tag = "CustomerOrderItem\ItemDescription\LIKE"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Commodity:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonName
        '
        Me.txtOrderContactPersonName.AcceptsReturn = True
        Me.txtOrderContactPersonName.AlwaysReadOnly = False
        Me.txtOrderContactPersonName.BackColor = System.Drawing.Color.White
        Me.txtOrderContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactPersonName.Location = New System.Drawing.Point(88, 122)
        Me.txtOrderContactPersonName.MaxLength = 0
        Me.txtOrderContactPersonName.Name = "txtOrderContactPersonName"
        Me.txtOrderContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactPersonName.Size = New System.Drawing.Size(88, 21)
        Me.txtOrderContactPersonName.TabIndex = 11
        Me.txtOrderContactPersonName.Tag = "CustomerOrder\OrderContactPersonName\LIKE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Contact Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonEmail
        '
        Me.txtOrderContactPersonEmail.AcceptsReturn = True
        Me.txtOrderContactPersonEmail.AlwaysReadOnly = False
        Me.txtOrderContactPersonEmail.BackColor = System.Drawing.Color.White
        Me.txtOrderContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactPersonEmail.Location = New System.Drawing.Point(88, 145)
        Me.txtOrderContactPersonEmail.MaxLength = 0
        Me.txtOrderContactPersonEmail.Name = "txtOrderContactPersonEmail"
        Me.txtOrderContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactPersonEmail.Size = New System.Drawing.Size(88, 21)
        Me.txtOrderContactPersonEmail.TabIndex = 13
        Me.txtOrderContactPersonEmail.Tag = "CustomerOrder\OrderContactPersonEmail\LIKE"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Contact E-mail:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAssignedToSubscriberLogin
        '
        Me.cboAssignedToSubscriberLogin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssignedToSubscriberLogin.Location = New System.Drawing.Point(88, 122)
        Me.cboAssignedToSubscriberLogin.Name = "cboAssignedToSubscriberLogin"
        Me.cboAssignedToSubscriberLogin.Size = New System.Drawing.Size(88, 21)
        Me.cboAssignedToSubscriberLogin.TabIndex = 11
        Me.cboAssignedToSubscriberLogin.Tag = "CustomerOrder\AssignedToSubscriberLoginID\="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Assigned To:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmQuoteSearch
        '
        Me.ClientSize = New System.Drawing.Size(592, 526)
        Me.Controls.Add(Me.tabMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(600, 488)
        Me.Name = "frmQuoteSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Quotes"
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
#End Region
End Class
