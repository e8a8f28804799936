<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClaimSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabFilters = New System.Windows.Forms.TabPage()
        Me.lnkClearMoreFilters = New System.Windows.Forms.LinkLabel()
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel()
        Me.lblMoreFilters = New System.Windows.Forms.Label()
        Me.panMoreFilters = New System.Windows.Forms.Panel()
        Me.panAddFilter = New System.Windows.Forms.Panel()
        Me.lnkAddClaimWorkflowFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddClaimLineItemDetailsFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddClaimLineItemFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddDeliveryAgentContactFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddClaimContactFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddAgentContactFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddConsigneeFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddShipperFilter = New System.Windows.Forms.LinkLabel()
        Me.lnkAddGeneralFilter = New System.Windows.Forms.LinkLabel()
        Me.tflvwFilters = New PRILAVEX.ctlTFListview()
        Me.fraQuickSearch = New System.Windows.Forms.GroupBox()
        Me.panQuickSearch3 = New System.Windows.Forms.Panel()
        Me.txtAgentBillOfLadingNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.txtAgentPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.panQuickSearch2 = New System.Windows.Forms.Panel()
        Me.tfdecClaimTotalAmountTo = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecClaimTotalAmountFrom = New PRILAVEX.ctlTFDecimal()
        Me.lnkGetConsigneeCode = New System.Windows.Forms.LinkLabel()
        Me.lblEquipmentTyp = New System.Windows.Forms.Label()
        Me.txtPONumber = New PRILAVEX.ctlTFTextBox()
        Me.lblPONumber = New System.Windows.Forms.Label()
        Me.txtConsigneeCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetShipperCode = New System.Windows.Forms.LinkLabel()
        Me.txtShipperCode = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.datPickupOrDropoffDateTo = New PRILAVEX.ctlTFDate()
        Me.datDropoffDateFrom = New PRILAVEX.ctlTFDate()
        Me.lblPickupOrDropoffDate = New System.Windows.Forms.Label()
        Me.panQuickSearch1 = New System.Windows.Forms.Panel()
        Me.txtOtherReferenceNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblLoadType = New System.Windows.Forms.Label()
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboClaimStatus = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtClaimNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblPRONumber = New System.Windows.Forms.Label()
        Me.lnkGetClaimContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtClaimContactCode = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.datCreatedDateTo = New PRILAVEX.ctlTFDate()
        Me.datCreatedDateFrom = New PRILAVEX.ctlTFDate()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.tflvwClaims = New PRILAVEX.ctlTFListview()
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
        Me.tabMain.Size = New System.Drawing.Size(592, 485)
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
        Me.tabFilters.Size = New System.Drawing.Size(584, 459)
        Me.tabFilters.TabIndex = 0
        Me.tabFilters.Text = "Filters"
        '
        'lnkClearMoreFilters
        '
        Me.lnkClearMoreFilters.AutoSize = True
        Me.lnkClearMoreFilters.Location = New System.Drawing.Point(328, 195)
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
        Me.lblMoreFilters.Location = New System.Drawing.Point(248, 194)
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
        Me.panMoreFilters.Location = New System.Drawing.Point(8, 211)
        Me.panMoreFilters.Name = "panMoreFilters"
        Me.panMoreFilters.Size = New System.Drawing.Size(552, 243)
        Me.panMoreFilters.TabIndex = 30
        '
        'panAddFilter
        '
        Me.panAddFilter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panAddFilter.Controls.Add(Me.lnkAddClaimWorkflowFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddClaimLineItemDetailsFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddClaimLineItemFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddDeliveryAgentContactFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddClaimContactFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddAgentContactFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddConsigneeFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddShipperFilter)
        Me.panAddFilter.Controls.Add(Me.lnkAddGeneralFilter)
        Me.panAddFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.panAddFilter.Location = New System.Drawing.Point(0, 2)
        Me.panAddFilter.Name = "panAddFilter"
        Me.panAddFilter.Size = New System.Drawing.Size(112, 238)
        Me.panAddFilter.TabIndex = 31
        '
        'lnkAddClaimWorkflowFilter
        '
        Me.lnkAddClaimWorkflowFilter.Location = New System.Drawing.Point(6, 208)
        Me.lnkAddClaimWorkflowFilter.Name = "lnkAddClaimWorkflowFilter"
        Me.lnkAddClaimWorkflowFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddClaimWorkflowFilter.TabIndex = 42
        Me.lnkAddClaimWorkflowFilter.TabStop = True
        Me.lnkAddClaimWorkflowFilter.Text = "Workflow Info"
        Me.lnkAddClaimWorkflowFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddClaimLineItemDetailsFilter
        '
        Me.lnkAddClaimLineItemDetailsFilter.Location = New System.Drawing.Point(6, 183)
        Me.lnkAddClaimLineItemDetailsFilter.Name = "lnkAddClaimLineItemDetailsFilter"
        Me.lnkAddClaimLineItemDetailsFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddClaimLineItemDetailsFilter.TabIndex = 41
        Me.lnkAddClaimLineItemDetailsFilter.TabStop = True
        Me.lnkAddClaimLineItemDetailsFilter.Text = "Claim Details"
        Me.lnkAddClaimLineItemDetailsFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddClaimLineItemFilter
        '
        Me.lnkAddClaimLineItemFilter.Location = New System.Drawing.Point(6, 158)
        Me.lnkAddClaimLineItemFilter.Name = "lnkAddClaimLineItemFilter"
        Me.lnkAddClaimLineItemFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddClaimLineItemFilter.TabIndex = 39
        Me.lnkAddClaimLineItemFilter.TabStop = True
        Me.lnkAddClaimLineItemFilter.Text = "Item Info"
        Me.lnkAddClaimLineItemFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddDeliveryAgentContactFilter
        '
        Me.lnkAddDeliveryAgentContactFilter.Location = New System.Drawing.Point(6, 133)
        Me.lnkAddDeliveryAgentContactFilter.Name = "lnkAddDeliveryAgentContactFilter"
        Me.lnkAddDeliveryAgentContactFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddDeliveryAgentContactFilter.TabIndex = 37
        Me.lnkAddDeliveryAgentContactFilter.TabStop = True
        Me.lnkAddDeliveryAgentContactFilter.Text = "Recon. To Carrier"
        Me.lnkAddDeliveryAgentContactFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddClaimContactFilter
        '
        Me.lnkAddClaimContactFilter.Location = New System.Drawing.Point(6, 33)
        Me.lnkAddClaimContactFilter.Name = "lnkAddClaimContactFilter"
        Me.lnkAddClaimContactFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddClaimContactFilter.TabIndex = 33
        Me.lnkAddClaimContactFilter.TabStop = True
        Me.lnkAddClaimContactFilter.Text = "Claimant"
        Me.lnkAddClaimContactFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddAgentContactFilter
        '
        Me.lnkAddAgentContactFilter.Location = New System.Drawing.Point(6, 108)
        Me.lnkAddAgentContactFilter.Name = "lnkAddAgentContactFilter"
        Me.lnkAddAgentContactFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddAgentContactFilter.TabIndex = 36
        Me.lnkAddAgentContactFilter.TabStop = True
        Me.lnkAddAgentContactFilter.Text = "Assigned Carrier"
        Me.lnkAddAgentContactFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddConsigneeFilter
        '
        Me.lnkAddConsigneeFilter.Location = New System.Drawing.Point(6, 83)
        Me.lnkAddConsigneeFilter.Name = "lnkAddConsigneeFilter"
        Me.lnkAddConsigneeFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddConsigneeFilter.TabIndex = 35
        Me.lnkAddConsigneeFilter.TabStop = True
        Me.lnkAddConsigneeFilter.Text = "Consignee"
        Me.lnkAddConsigneeFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddShipperFilter
        '
        Me.lnkAddShipperFilter.Location = New System.Drawing.Point(6, 58)
        Me.lnkAddShipperFilter.Name = "lnkAddShipperFilter"
        Me.lnkAddShipperFilter.Size = New System.Drawing.Size(96, 16)
        Me.lnkAddShipperFilter.TabIndex = 34
        Me.lnkAddShipperFilter.TabStop = True
        Me.lnkAddShipperFilter.Text = "Shipper"
        Me.lnkAddShipperFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddGeneralFilter
        '
        Me.lnkAddGeneralFilter.Location = New System.Drawing.Point(6, 8)
        Me.lnkAddGeneralFilter.Name = "lnkAddGeneralFilter"
        Me.lnkAddGeneralFilter.Size = New System.Drawing.Size(96, 16)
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
        Me.tflvwFilters.Location = New System.Drawing.Point(116, 2)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(408, 238)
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
        Me.fraQuickSearch.Size = New System.Drawing.Size(560, 184)
        Me.fraQuickSearch.TabIndex = 1
        Me.fraQuickSearch.TabStop = False
        Me.fraQuickSearch.Text = "Quick Search"
        '
        'panQuickSearch3
        '
        Me.panQuickSearch3.Controls.Add(Me.txtAgentBillOfLadingNumber)
        Me.panQuickSearch3.Controls.Add(Me.Label8)
        Me.panQuickSearch3.Controls.Add(Me.fraSearchIn)
        Me.panQuickSearch3.Controls.Add(Me.txtAgentPRONumber)
        Me.panQuickSearch3.Controls.Add(Me.Label4)
        Me.panQuickSearch3.Controls.Add(Me.lnkGetAgentCode)
        Me.panQuickSearch3.Controls.Add(Me.txtAgentCode)
        Me.panQuickSearch3.Location = New System.Drawing.Point(374, 12)
        Me.panQuickSearch3.Name = "panQuickSearch3"
        Me.panQuickSearch3.Size = New System.Drawing.Size(181, 167)
        Me.panQuickSearch3.TabIndex = 21
        '
        'txtAgentBillOfLadingNumber
        '
        Me.txtAgentBillOfLadingNumber.AcceptsReturn = True
        Me.txtAgentBillOfLadingNumber.AlwaysReadOnly = False
        Me.txtAgentBillOfLadingNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentBillOfLadingNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentBillOfLadingNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentBillOfLadingNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentBillOfLadingNumber.Location = New System.Drawing.Point(88, 53)
        Me.txtAgentBillOfLadingNumber.MaxLength = 0
        Me.txtAgentBillOfLadingNumber.Name = "txtAgentBillOfLadingNumber"
        Me.txtAgentBillOfLadingNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentBillOfLadingNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtAgentBillOfLadingNumber.TabIndex = 92
        Me.txtAgentBillOfLadingNumber.Tag = "Claim\AgentBillOfLadingNumber\="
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
        Me.Label8.Size = New System.Drawing.Size(77, 13)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "Carrier BOL #:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(16, 88)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(160, 77)
        Me.fraSearchIn.TabIndex = 26
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Claims For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(17, 50)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 14)
        Me.optSearchInSubscriber.TabIndex = 28
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(17, 23)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 27
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'txtAgentPRONumber
        '
        Me.txtAgentPRONumber.AcceptsReturn = True
        Me.txtAgentPRONumber.AlwaysReadOnly = False
        Me.txtAgentPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentPRONumber.Location = New System.Drawing.Point(88, 32)
        Me.txtAgentPRONumber.MaxLength = 0
        Me.txtAgentPRONumber.Name = "txtAgentPRONumber"
        Me.txtAgentPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentPRONumber.Size = New System.Drawing.Size(88, 19)
        Me.txtAgentPRONumber.TabIndex = 24
        Me.txtAgentPRONumber.Tag = "Claim\AgentPRONumber\="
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
        Me.Label4.TabIndex = 89
        Me.Label4.Text = "Carrier PRO #:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 22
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
        Me.txtAgentCode.Size = New System.Drawing.Size(88, 19)
        Me.txtAgentCode.TabIndex = 23
        Me.txtAgentCode.Tag = "ClaimAgentContact\ContactCode\="
        '
        'panQuickSearch2
        '
        Me.panQuickSearch2.Controls.Add(Me.tfdecClaimTotalAmountTo)
        Me.panQuickSearch2.Controls.Add(Me.Label6)
        Me.panQuickSearch2.Controls.Add(Me.tfdecClaimTotalAmountFrom)
        Me.panQuickSearch2.Controls.Add(Me.lnkGetConsigneeCode)
        Me.panQuickSearch2.Controls.Add(Me.lblEquipmentTyp)
        Me.panQuickSearch2.Controls.Add(Me.txtPONumber)
        Me.panQuickSearch2.Controls.Add(Me.lblPONumber)
        Me.panQuickSearch2.Controls.Add(Me.txtConsigneeCode)
        Me.panQuickSearch2.Controls.Add(Me.lnkGetShipperCode)
        Me.panQuickSearch2.Controls.Add(Me.txtShipperCode)
        Me.panQuickSearch2.Controls.Add(Me.Label2)
        Me.panQuickSearch2.Controls.Add(Me.datPickupOrDropoffDateTo)
        Me.panQuickSearch2.Controls.Add(Me.datDropoffDateFrom)
        Me.panQuickSearch2.Controls.Add(Me.lblPickupOrDropoffDate)
        Me.panQuickSearch2.Location = New System.Drawing.Point(190, 12)
        Me.panQuickSearch2.Name = "panQuickSearch2"
        Me.panQuickSearch2.Size = New System.Drawing.Size(181, 170)
        Me.panQuickSearch2.TabIndex = 12
        '
        'tfdecClaimTotalAmountTo
        '
        Me.tfdecClaimTotalAmountTo.AcceptsReturn = True
        Me.tfdecClaimTotalAmountTo.AlwaysReadOnly = False
        Me.tfdecClaimTotalAmountTo.BackColor = System.Drawing.Color.White
        Me.tfdecClaimTotalAmountTo.ClearOnZero = True
        Me.tfdecClaimTotalAmountTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecClaimTotalAmountTo.DecimalCharacter = "."
        Me.tfdecClaimTotalAmountTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecClaimTotalAmountTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecClaimTotalAmountTo.Location = New System.Drawing.Point(88, 144)
        Me.tfdecClaimTotalAmountTo.MaxLength = 0
        Me.tfdecClaimTotalAmountTo.Name = "tfdecClaimTotalAmountTo"
        Me.tfdecClaimTotalAmountTo.NumberOfDecimals = 0
        Me.tfdecClaimTotalAmountTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecClaimTotalAmountTo.Size = New System.Drawing.Size(88, 19)
        Me.tfdecClaimTotalAmountTo.TabIndex = 95
        Me.tfdecClaimTotalAmountTo.Tag = "Claim\ClaimTotalAmount\<="
        Me.tfdecClaimTotalAmountTo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(61, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 94
        Me.Label6.Text = "to:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecClaimTotalAmountFrom
        '
        Me.tfdecClaimTotalAmountFrom.AcceptsReturn = True
        Me.tfdecClaimTotalAmountFrom.AlwaysReadOnly = False
        Me.tfdecClaimTotalAmountFrom.BackColor = System.Drawing.Color.White
        Me.tfdecClaimTotalAmountFrom.ClearOnZero = True
        Me.tfdecClaimTotalAmountFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecClaimTotalAmountFrom.DecimalCharacter = "."
        Me.tfdecClaimTotalAmountFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecClaimTotalAmountFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecClaimTotalAmountFrom.Location = New System.Drawing.Point(88, 122)
        Me.tfdecClaimTotalAmountFrom.MaxLength = 0
        Me.tfdecClaimTotalAmountFrom.Name = "tfdecClaimTotalAmountFrom"
        Me.tfdecClaimTotalAmountFrom.NumberOfDecimals = 0
        Me.tfdecClaimTotalAmountFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecClaimTotalAmountFrom.Size = New System.Drawing.Size(88, 19)
        Me.tfdecClaimTotalAmountFrom.TabIndex = 93
        Me.tfdecClaimTotalAmountFrom.Tag = "Claim\ClaimTotalAmount\>="
        Me.tfdecClaimTotalAmountFrom.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkGetConsigneeCode
        '
        Me.lnkGetConsigneeCode.Location = New System.Drawing.Point(5, 30)
        Me.lnkGetConsigneeCode.Name = "lnkGetConsigneeCode"
        Me.lnkGetConsigneeCode.Size = New System.Drawing.Size(67, 16)
        Me.lnkGetConsigneeCode.TabIndex = 92
        Me.lnkGetConsigneeCode.TabStop = True
        Me.lnkGetConsigneeCode.Text = "Consignee:"
        '
        'lblEquipmentTyp
        '
        Me.lblEquipmentTyp.AutoSize = True
        Me.lblEquipmentTyp.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentTyp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentTyp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentTyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentTyp.Location = New System.Drawing.Point(5, 122)
        Me.lblEquipmentTyp.Name = "lblEquipmentTyp"
        Me.lblEquipmentTyp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentTyp.Size = New System.Drawing.Size(76, 13)
        Me.lblEquipmentTyp.TabIndex = 91
        Me.lblEquipmentTyp.Text = "Claim Amount:"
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
        Me.txtPONumber.Location = New System.Drawing.Point(88, 53)
        Me.txtPONumber.MaxLength = 0
        Me.txtPONumber.Name = "txtPONumber"
        Me.txtPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPONumber.Size = New System.Drawing.Size(88, 19)
        Me.txtPONumber.TabIndex = 17
        Me.txtPONumber.Tag = "ClaimLineItem\OrderNumber\="
        '
        'lblPONumber
        '
        Me.lblPONumber.AutoSize = True
        Me.lblPONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPONumber.Location = New System.Drawing.Point(5, 53)
        Me.lblPONumber.Name = "lblPONumber"
        Me.lblPONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPONumber.Size = New System.Drawing.Size(79, 13)
        Me.lblPONumber.TabIndex = 89
        Me.lblPONumber.Text = "Order Number:"
        Me.lblPONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeCode
        '
        Me.txtConsigneeCode.AcceptsReturn = True
        Me.txtConsigneeCode.AlwaysReadOnly = False
        Me.txtConsigneeCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeCode.Location = New System.Drawing.Point(88, 30)
        Me.txtConsigneeCode.MaxLength = 0
        Me.txtConsigneeCode.Name = "txtConsigneeCode"
        Me.txtConsigneeCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeCode.Size = New System.Drawing.Size(88, 19)
        Me.txtConsigneeCode.TabIndex = 15
        Me.txtConsigneeCode.Tag = "ConsigneeContact\ContactCode\="
        '
        'lnkGetShipperCode
        '
        Me.lnkGetShipperCode.Location = New System.Drawing.Point(5, 8)
        Me.lnkGetShipperCode.Name = "lnkGetShipperCode"
        Me.lnkGetShipperCode.Size = New System.Drawing.Size(59, 16)
        Me.lnkGetShipperCode.TabIndex = 13
        Me.lnkGetShipperCode.TabStop = True
        Me.lnkGetShipperCode.Text = "Shipper:"
        '
        'txtShipperCode
        '
        Me.txtShipperCode.AcceptsReturn = True
        Me.txtShipperCode.AlwaysReadOnly = False
        Me.txtShipperCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperCode.Location = New System.Drawing.Point(88, 8)
        Me.txtShipperCode.MaxLength = 0
        Me.txtShipperCode.Name = "txtShipperCode"
        Me.txtShipperCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperCode.Size = New System.Drawing.Size(88, 19)
        Me.txtShipperCode.TabIndex = 14
        Me.txtShipperCode.Tag = "ShipperContact\ContactCode\="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(61, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "to:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupOrDropoffDateTo
        '
        Me.datPickupOrDropoffDateTo.DateFormat = "MM/dd/yyyy"
        Me.datPickupOrDropoffDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupOrDropoffDateTo.IntValue = 0
        Me.datPickupOrDropoffDateTo.Location = New System.Drawing.Point(88, 99)
        Me.datPickupOrDropoffDateTo.Name = "datPickupOrDropoffDateTo"
        Me.datPickupOrDropoffDateTo.ReadOnly = False
        Me.datPickupOrDropoffDateTo.Size = New System.Drawing.Size(88, 19)
        Me.datPickupOrDropoffDateTo.TabIndex = 19
        Me.datPickupOrDropoffDateTo.Tag = "Claim\DropoffDate\<="
        Me.datPickupOrDropoffDateTo.Value = New Date(CType(0, Long))
        '
        'datDropoffDateFrom
        '
        Me.datDropoffDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datDropoffDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffDateFrom.IntValue = 0
        Me.datDropoffDateFrom.Location = New System.Drawing.Point(88, 76)
        Me.datDropoffDateFrom.Name = "datDropoffDateFrom"
        Me.datDropoffDateFrom.ReadOnly = False
        Me.datDropoffDateFrom.Size = New System.Drawing.Size(88, 19)
        Me.datDropoffDateFrom.TabIndex = 18
        Me.datDropoffDateFrom.Tag = "Claim\DropoffDate\>="
        Me.datDropoffDateFrom.Value = New Date(CType(0, Long))
        '
        'lblPickupOrDropoffDate
        '
        Me.lblPickupOrDropoffDate.AutoSize = True
        Me.lblPickupOrDropoffDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupOrDropoffDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupOrDropoffDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupOrDropoffDate.Location = New System.Drawing.Point(5, 76)
        Me.lblPickupOrDropoffDate.Name = "lblPickupOrDropoffDate"
        Me.lblPickupOrDropoffDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupOrDropoffDate.Size = New System.Drawing.Size(76, 13)
        Me.lblPickupOrDropoffDate.TabIndex = 79
        Me.lblPickupOrDropoffDate.Text = "Delivery Date:"
        Me.lblPickupOrDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panQuickSearch1
        '
        Me.panQuickSearch1.Controls.Add(Me.txtOtherReferenceNumber)
        Me.panQuickSearch1.Controls.Add(Me.lblLoadType)
        Me.panQuickSearch1.Controls.Add(Me.tfdecLoadID)
        Me.panQuickSearch1.Controls.Add(Me.Label1)
        Me.panQuickSearch1.Controls.Add(Me.cboClaimStatus)
        Me.panQuickSearch1.Controls.Add(Me.Label5)
        Me.panQuickSearch1.Controls.Add(Me.txtClaimNumber)
        Me.panQuickSearch1.Controls.Add(Me.lblPRONumber)
        Me.panQuickSearch1.Controls.Add(Me.lnkGetClaimContactCode)
        Me.panQuickSearch1.Controls.Add(Me.txtClaimContactCode)
        Me.panQuickSearch1.Controls.Add(Me.Label3)
        Me.panQuickSearch1.Controls.Add(Me.datCreatedDateTo)
        Me.panQuickSearch1.Controls.Add(Me.datCreatedDateFrom)
        Me.panQuickSearch1.Controls.Add(Me.lblPRODate)
        Me.panQuickSearch1.Location = New System.Drawing.Point(6, 12)
        Me.panQuickSearch1.Name = "panQuickSearch1"
        Me.panQuickSearch1.Size = New System.Drawing.Size(181, 170)
        Me.panQuickSearch1.TabIndex = 3
        '
        'txtOtherReferenceNumber
        '
        Me.txtOtherReferenceNumber.AcceptsReturn = True
        Me.txtOtherReferenceNumber.AlwaysReadOnly = False
        Me.txtOtherReferenceNumber.BackColor = System.Drawing.Color.White
        Me.txtOtherReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOtherReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOtherReferenceNumber.Location = New System.Drawing.Point(88, 144)
        Me.txtOtherReferenceNumber.MaxLength = 0
        Me.txtOtherReferenceNumber.Name = "txtOtherReferenceNumber"
        Me.txtOtherReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOtherReferenceNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtOtherReferenceNumber.TabIndex = 94
        Me.txtOtherReferenceNumber.Tag = "Claim\OtherReferenceNumber\LIKE"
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
        Me.lblLoadType.Size = New System.Drawing.Size(72, 13)
        Me.lblLoadType.TabIndex = 93
        Me.lblLoadType.Text = "Reference #:"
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
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecLoadID.TabIndex = 6
        Me.tfdecLoadID.Tag = "Claim\LoadID\="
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
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "Load ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboClaimStatus
        '
        Me.cboClaimStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClaimStatus.Location = New System.Drawing.Point(88, 76)
        Me.cboClaimStatus.Name = "cboClaimStatus"
        Me.cboClaimStatus.Size = New System.Drawing.Size(88, 21)
        Me.cboClaimStatus.TabIndex = 8
        Me.cboClaimStatus.Tag = "Claim\ClaimStatusID\="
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
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "Claim Status:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClaimNumber
        '
        Me.txtClaimNumber.AcceptsReturn = True
        Me.txtClaimNumber.AlwaysReadOnly = False
        Me.txtClaimNumber.BackColor = System.Drawing.Color.White
        Me.txtClaimNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClaimNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClaimNumber.Location = New System.Drawing.Point(88, 53)
        Me.txtClaimNumber.MaxLength = 0
        Me.txtClaimNumber.Name = "txtClaimNumber"
        Me.txtClaimNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClaimNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtClaimNumber.TabIndex = 7
        Me.txtClaimNumber.Tag = "Claim\ClaimNumber\LIKE"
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
        Me.lblPRONumber.Size = New System.Drawing.Size(47, 13)
        Me.lblPRONumber.TabIndex = 83
        Me.lblPRONumber.Text = "Claim #:"
        Me.lblPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetClaimContactCode
        '
        Me.lnkGetClaimContactCode.AutoSize = True
        Me.lnkGetClaimContactCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetClaimContactCode.Name = "lnkGetClaimContactCode"
        Me.lnkGetClaimContactCode.Size = New System.Drawing.Size(50, 13)
        Me.lnkGetClaimContactCode.TabIndex = 4
        Me.lnkGetClaimContactCode.TabStop = True
        Me.lnkGetClaimContactCode.Text = "Claimant:"
        '
        'txtClaimContactCode
        '
        Me.txtClaimContactCode.AcceptsReturn = True
        Me.txtClaimContactCode.AlwaysReadOnly = False
        Me.txtClaimContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtClaimContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClaimContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClaimContactCode.Location = New System.Drawing.Point(88, 8)
        Me.txtClaimContactCode.MaxLength = 0
        Me.txtClaimContactCode.Name = "txtClaimContactCode"
        Me.txtClaimContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClaimContactCode.Size = New System.Drawing.Size(88, 19)
        Me.txtClaimContactCode.TabIndex = 5
        Me.txtClaimContactCode.Tag = "ClaimContact\ContactCode\="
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
        Me.Label3.TabIndex = 70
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
        Me.datCreatedDateTo.Size = New System.Drawing.Size(88, 19)
        Me.datCreatedDateTo.TabIndex = 10
        Me.datCreatedDateTo.Tag = "Claim\CreatedDate\<="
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
        Me.datCreatedDateFrom.Size = New System.Drawing.Size(88, 19)
        Me.datCreatedDateFrom.TabIndex = 9
        Me.datCreatedDateFrom.Tag = "Claim\CreatedDate\>="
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
        Me.lblPRODate.TabIndex = 66
        Me.lblPRODate.Text = "Created Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.tflvwClaims)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(584, 459)
        Me.tabResults.TabIndex = 1
        Me.tabResults.Text = "Results"
        '
        'tflvwClaims
        '
        Me.tflvwClaims.CanSort = True
        Me.tflvwClaims.CheckedColumnName = Nothing
        Me.tflvwClaims.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwClaims.FullRowSelect = True
        Me.tflvwClaims.HideSelection = False
        Me.tflvwClaims.Location = New System.Drawing.Point(8, 8)
        Me.tflvwClaims.MultiSelect = False
        Me.tflvwClaims.Name = "tflvwClaims"
        Me.tflvwClaims.Size = New System.Drawing.Size(568, 416)
        Me.tflvwClaims.TabIndex = 39
        Me.tflvwClaims.TFDefaultColumnWidths = ""
        Me.tflvwClaims.UseCompatibleStateImageBehavior = False
        Me.tflvwClaims.View = System.Windows.Forms.View.Details
        '
        'frmClaimSearch
        '
        Me.ClientSize = New System.Drawing.Size(608, 499)
        Me.Controls.Add(Me.tabMain)
        Me.KeyPreview = True
        Me.Name = "frmClaimSearch"
        Me.Text = "Search Claims"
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
    Friend WithEvents panMoreFilters As System.Windows.Forms.Panel
    Friend WithEvents panAddFilter As System.Windows.Forms.Panel
    Friend WithEvents lnkAddShipperFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddGeneralFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwFilters As PRILAVEX.ctlTFListview
    Friend WithEvents lblMoreFilters As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblPRONumber As System.Windows.Forms.Label
    Public WithEvents txtPONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents lblPONumber As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblPickupOrDropoffDate As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraQuickSearch As System.Windows.Forms.GroupBox
    Friend WithEvents panQuickSearch3 As System.Windows.Forms.Panel
    Friend WithEvents panQuickSearch2 As System.Windows.Forms.Panel
    Friend WithEvents panQuickSearch1 As System.Windows.Forms.Panel
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClearMoreFilters As System.Windows.Forms.LinkLabel
    Friend WithEvents datCreatedDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents datCreatedDateFrom As PRILAVEX.ctlTFDate
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkAddConsigneeFilter As System.Windows.Forms.LinkLabel
    Public WithEvents lblEquipmentTyp As System.Windows.Forms.Label
    Public WithEvents lblLoadType As System.Windows.Forms.Label
    Friend WithEvents datPickupOrDropoffDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents lnkAddClaimContactFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddAgentContactFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddDeliveryAgentContactFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddClaimLineItemDetailsFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddClaimLineItemFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddClaimWorkflowFilter As System.Windows.Forms.LinkLabel
    Public WithEvents txtAgentPRONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtAgentBillOfLadingNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtOtherReferenceNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents tfdecLoadID As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkGetShipperCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtConsigneeCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtShipperCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtClaimContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents datDropoffDateFrom As PRILAVEX.ctlTFDate
    Public WithEvents tfdecClaimTotalAmountFrom As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecClaimTotalAmountTo As PRILAVEX.ctlTFDecimal
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkGetClaimContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents cboClaimStatus As System.Windows.Forms.ComboBox
    Public WithEvents txtClaimNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwClaims As PRILAVEX.ctlTFListview
    Friend WithEvents lnkGetConsigneeCode As System.Windows.Forms.LinkLabel
End Class
