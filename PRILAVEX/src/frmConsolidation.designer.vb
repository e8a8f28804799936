<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsolidation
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

    Friend WithEvents panTop As System.Windows.Forms.Panel
    Friend WithEvents panBottom As System.Windows.Forms.Panel
    Friend WithEvents tabSources As System.Windows.Forms.TabControl
    Friend WithEvents pagQuotes As System.Windows.Forms.TabPage
    Friend WithEvents tflvwQuotes As PRILAVEX.ctlTFListview
    Friend WithEvents panQuotesParams As System.Windows.Forms.Panel
    Friend WithEvents lnkSearchQuotes As System.Windows.Forms.LinkLabel
    Public WithEvents txtQuoteConsigneeState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtQuoteShipperState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkQuoteOrderContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtQuoteOrderContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents radLoaded As System.Windows.Forms.RadioButton
    Friend WithEvents radNotLoaded As System.Windows.Forms.RadioButton
    Friend WithEvents pagOrders As System.Windows.Forms.TabPage
    Friend WithEvents tflvwOrders As PRILAVEX.ctlTFListview
    Friend WithEvents panOrdersParams As System.Windows.Forms.Panel
    Friend WithEvents lnkSearchOrders As System.Windows.Forms.LinkLabel
    Public WithEvents txtOrderConsigneeState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtOrderShipperState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkOrderOrderContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtOrderOrderContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraLoads As System.Windows.Forms.GroupBox
    Friend WithEvents chkNeedsACarrier As System.Windows.Forms.CheckBox
    Public WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Public WithEvents lblLoadType As System.Windows.Forms.Label
    Friend WithEvents spltrMain As System.Windows.Forms.Splitter
    Friend WithEvents panLoadParams As System.Windows.Forms.Panel
    Friend WithEvents tflvwLoads As PRILAVEX.ctlTFListview
    Friend WithEvents lnkSearchLoads As System.Windows.Forms.LinkLabel
    Public WithEvents txtLoadOrderContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLoadAgentContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkLoadAgentContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLoadOrderContactCode As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panTop = New System.Windows.Forms.Panel
        Me.tabSources = New System.Windows.Forms.TabControl
        Me.pagQuotes = New System.Windows.Forms.TabPage
        Me.tflvwQuotes = New PRILAVEX.ctlTFListview
        Me.panQuotesParams = New System.Windows.Forms.Panel
        Me.lnkSearchQuotes = New System.Windows.Forms.LinkLabel
        Me.txtQuoteConsigneeState = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtQuoteShipperState = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lnkQuoteOrderContactCode = New System.Windows.Forms.LinkLabel
        Me.txtQuoteOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.radLoaded = New System.Windows.Forms.RadioButton
        Me.radNotLoaded = New System.Windows.Forms.RadioButton
        Me.pagOrders = New System.Windows.Forms.TabPage
        Me.spltrMain = New System.Windows.Forms.Splitter
        Me.panBottom = New System.Windows.Forms.Panel
        Me.fraLoads = New System.Windows.Forms.GroupBox
        Me.tflvwLoads = New PRILAVEX.ctlTFListview
        Me.panLoadParams = New System.Windows.Forms.Panel
        Me.lnkLoadAgentContactCode = New System.Windows.Forms.LinkLabel
        Me.txtLoadAgentContactCode = New PRILAVEX.ctlTFTextBox
        Me.lnkLoadOrderContactCode = New System.Windows.Forms.LinkLabel
        Me.txtLoadOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.cboLoadType = New System.Windows.Forms.ComboBox
        Me.lblLoadType = New System.Windows.Forms.Label
        Me.chkNeedsACarrier = New System.Windows.Forms.CheckBox
        Me.lnkSearchLoads = New System.Windows.Forms.LinkLabel
        Me.tflvwOrders = New PRILAVEX.ctlTFListview
        Me.panOrdersParams = New System.Windows.Forms.Panel
        Me.lnkSearchOrders = New System.Windows.Forms.LinkLabel
        Me.txtOrderConsigneeState = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtOrderShipperState = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lnkOrderOrderContactCode = New System.Windows.Forms.LinkLabel
        Me.txtOrderOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.panTop.SuspendLayout()
        Me.tabSources.SuspendLayout()
        Me.pagQuotes.SuspendLayout()
        Me.panQuotesParams.SuspendLayout()
        Me.pagOrders.SuspendLayout()
        Me.panBottom.SuspendLayout()
        Me.fraLoads.SuspendLayout()
        Me.panLoadParams.SuspendLayout()
        Me.panOrdersParams.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTop
        '
        Me.panTop.Controls.Add(Me.tabSources)
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(696, 236)
        Me.panTop.TabIndex = 0
        '
        'tabSources
        '
        Me.tabSources.Controls.Add(Me.pagQuotes)
        Me.tabSources.Controls.Add(Me.pagOrders)
        Me.tabSources.Location = New System.Drawing.Point(6, 6)
        Me.tabSources.Name = "tabSources"
        Me.tabSources.SelectedIndex = 0
        Me.tabSources.Size = New System.Drawing.Size(683, 224)
        Me.tabSources.TabIndex = 0
        '
        'pagQuotes
        '
        Me.pagQuotes.Controls.Add(Me.tflvwQuotes)
        Me.pagQuotes.Controls.Add(Me.panQuotesParams)
        Me.pagQuotes.Location = New System.Drawing.Point(4, 22)
        Me.pagQuotes.Name = "pagQuotes"
        Me.pagQuotes.Padding = New System.Windows.Forms.Padding(3)
        Me.pagQuotes.Size = New System.Drawing.Size(675, 198)
        Me.pagQuotes.TabIndex = 0
        Me.pagQuotes.Text = "Quotes"
        Me.pagQuotes.UseVisualStyleBackColor = True
        '
        'tflvwQuotes
        '
        Me.tflvwQuotes.CanSort = True
        Me.tflvwQuotes.CheckedColumnName = Nothing
        Me.tflvwQuotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwQuotes.FullRowSelect = True
        Me.tflvwQuotes.GridLines = True
        Me.tflvwQuotes.HideSelection = False
        Me.tflvwQuotes.Location = New System.Drawing.Point(7, 29)
        Me.tflvwQuotes.MultiSelect = False
        Me.tflvwQuotes.Name = "tflvwQuotes"
        Me.tflvwQuotes.Size = New System.Drawing.Size(662, 166)
        Me.tflvwQuotes.TabIndex = 1
        Me.tflvwQuotes.TFDefaultColumnWidths = ""
        Me.tflvwQuotes.UseCompatibleStateImageBehavior = False
        Me.tflvwQuotes.View = System.Windows.Forms.View.Details
        '
        'panQuotesParams
        '
        Me.panQuotesParams.Controls.Add(Me.lnkSearchQuotes)
        Me.panQuotesParams.Controls.Add(Me.txtQuoteConsigneeState)
        Me.panQuotesParams.Controls.Add(Me.Label1)
        Me.panQuotesParams.Controls.Add(Me.txtQuoteShipperState)
        Me.panQuotesParams.Controls.Add(Me.Label6)
        Me.panQuotesParams.Controls.Add(Me.lnkQuoteOrderContactCode)
        Me.panQuotesParams.Controls.Add(Me.txtQuoteOrderContactCode)
        Me.panQuotesParams.Controls.Add(Me.radLoaded)
        Me.panQuotesParams.Controls.Add(Me.radNotLoaded)
        Me.panQuotesParams.Location = New System.Drawing.Point(6, 3)
        Me.panQuotesParams.Name = "panQuotesParams"
        Me.panQuotesParams.Size = New System.Drawing.Size(664, 24)
        Me.panQuotesParams.TabIndex = 0
        '
        'lnkSearchQuotes
        '
        Me.lnkSearchQuotes.AutoSize = True
        Me.lnkSearchQuotes.Location = New System.Drawing.Point(610, 2)
        Me.lnkSearchQuotes.Name = "lnkSearchQuotes"
        Me.lnkSearchQuotes.Size = New System.Drawing.Size(41, 13)
        Me.lnkSearchQuotes.TabIndex = 8
        Me.lnkSearchQuotes.TabStop = True
        Me.lnkSearchQuotes.Text = "Search"
        Me.lnkSearchQuotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtQuoteConsigneeState
        '
        Me.txtQuoteConsigneeState.AlwaysReadOnly = False
        Me.txtQuoteConsigneeState.Location = New System.Drawing.Point(543, 0)
        Me.txtQuoteConsigneeState.Name = "txtQuoteConsigneeState"
        Me.txtQuoteConsigneeState.Size = New System.Drawing.Size(56, 20)
        Me.txtQuoteConsigneeState.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(463, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dest St/Locale:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQuoteShipperState
        '
        Me.txtQuoteShipperState.AlwaysReadOnly = False
        Me.txtQuoteShipperState.Location = New System.Drawing.Point(403, 0)
        Me.txtQuoteShipperState.Name = "txtQuoteShipperState"
        Me.txtQuoteShipperState.Size = New System.Drawing.Size(56, 20)
        Me.txtQuoteShipperState.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(315, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Origin St/Locale:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkQuoteOrderContactCode
        '
        Me.lnkQuoteOrderContactCode.AutoSize = True
        Me.lnkQuoteOrderContactCode.Location = New System.Drawing.Point(168, 3)
        Me.lnkQuoteOrderContactCode.Name = "lnkQuoteOrderContactCode"
        Me.lnkQuoteOrderContactCode.Size = New System.Drawing.Size(77, 13)
        Me.lnkQuoteOrderContactCode.TabIndex = 2
        Me.lnkQuoteOrderContactCode.TabStop = True
        Me.lnkQuoteOrderContactCode.Text = "Requested By:"
        '
        'txtQuoteOrderContactCode
        '
        Me.txtQuoteOrderContactCode.AcceptsReturn = True
        Me.txtQuoteOrderContactCode.AlwaysReadOnly = False
        Me.txtQuoteOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuoteOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQuoteOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuoteOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQuoteOrderContactCode.Location = New System.Drawing.Point(248, 0)
        Me.txtQuoteOrderContactCode.MaxLength = 0
        Me.txtQuoteOrderContactCode.Name = "txtQuoteOrderContactCode"
        Me.txtQuoteOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQuoteOrderContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtQuoteOrderContactCode.TabIndex = 3
        '
        'radLoaded
        '
        Me.radLoaded.Location = New System.Drawing.Point(100, 2)
        Me.radLoaded.Name = "radLoaded"
        Me.radLoaded.Size = New System.Drawing.Size(72, 16)
        Me.radLoaded.TabIndex = 1
        Me.radLoaded.Text = "On a load"
        '
        'radNotLoaded
        '
        Me.radNotLoaded.Checked = True
        Me.radNotLoaded.Location = New System.Drawing.Point(8, 2)
        Me.radNotLoaded.Name = "radNotLoaded"
        Me.radNotLoaded.Size = New System.Drawing.Size(96, 16)
        Me.radNotLoaded.TabIndex = 0
        Me.radNotLoaded.TabStop = True
        Me.radNotLoaded.Text = "Not on a load"
        '
        'pagOrders
        '
        Me.pagOrders.Controls.Add(Me.tflvwOrders)
        Me.pagOrders.Controls.Add(Me.panOrdersParams)
        Me.pagOrders.Location = New System.Drawing.Point(4, 22)
        Me.pagOrders.Name = "pagOrders"
        Me.pagOrders.Padding = New System.Windows.Forms.Padding(3)
        Me.pagOrders.Size = New System.Drawing.Size(675, 198)
        Me.pagOrders.TabIndex = 1
        Me.pagOrders.Text = "Orders"
        Me.pagOrders.UseVisualStyleBackColor = True
        '
        'spltrMain
        '
        Me.spltrMain.BackColor = System.Drawing.SystemColors.GrayText
        Me.spltrMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spltrMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.spltrMain.Location = New System.Drawing.Point(0, 236)
        Me.spltrMain.Name = "spltrMain"
        Me.spltrMain.Size = New System.Drawing.Size(696, 3)
        Me.spltrMain.TabIndex = 1
        Me.spltrMain.TabStop = False
        '
        'panBottom
        '
        Me.panBottom.Controls.Add(Me.fraLoads)
        Me.panBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panBottom.Location = New System.Drawing.Point(0, 239)
        Me.panBottom.Name = "panBottom"
        Me.panBottom.Size = New System.Drawing.Size(696, 255)
        Me.panBottom.TabIndex = 1
        '
        'fraLoads
        '
        Me.fraLoads.Controls.Add(Me.tflvwLoads)
        Me.fraLoads.Controls.Add(Me.panLoadParams)
        Me.fraLoads.Location = New System.Drawing.Point(8, 8)
        Me.fraLoads.Name = "fraLoads"
        Me.fraLoads.Size = New System.Drawing.Size(680, 240)
        Me.fraLoads.TabIndex = 0
        Me.fraLoads.TabStop = False
        Me.fraLoads.Text = "Current Loads"
        '
        'tflvwLoads
        '
        Me.tflvwLoads.AllowDrop = True
        Me.tflvwLoads.CanSort = True
        Me.tflvwLoads.CheckedColumnName = Nothing
        Me.tflvwLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoads.FullRowSelect = True
        Me.tflvwLoads.GridLines = True
        Me.tflvwLoads.HideSelection = False
        Me.tflvwLoads.Location = New System.Drawing.Point(8, 48)
        Me.tflvwLoads.MultiSelect = False
        Me.tflvwLoads.Name = "tflvwLoads"
        Me.tflvwLoads.Size = New System.Drawing.Size(664, 184)
        Me.tflvwLoads.TabIndex = 0
        Me.tflvwLoads.TFDefaultColumnWidths = ""
        Me.tflvwLoads.UseCompatibleStateImageBehavior = False
        Me.tflvwLoads.View = System.Windows.Forms.View.Details
        '
        'panLoadParams
        '
        Me.panLoadParams.Controls.Add(Me.lnkLoadAgentContactCode)
        Me.panLoadParams.Controls.Add(Me.txtLoadAgentContactCode)
        Me.panLoadParams.Controls.Add(Me.lnkLoadOrderContactCode)
        Me.panLoadParams.Controls.Add(Me.txtLoadOrderContactCode)
        Me.panLoadParams.Controls.Add(Me.cboLoadType)
        Me.panLoadParams.Controls.Add(Me.lblLoadType)
        Me.panLoadParams.Controls.Add(Me.chkNeedsACarrier)
        Me.panLoadParams.Controls.Add(Me.lnkSearchLoads)
        Me.panLoadParams.Location = New System.Drawing.Point(8, 16)
        Me.panLoadParams.Name = "panLoadParams"
        Me.panLoadParams.Size = New System.Drawing.Size(664, 24)
        Me.panLoadParams.TabIndex = 1
        '
        'lnkLoadAgentContactCode
        '
        Me.lnkLoadAgentContactCode.Location = New System.Drawing.Point(424, 0)
        Me.lnkLoadAgentContactCode.Name = "lnkLoadAgentContactCode"
        Me.lnkLoadAgentContactCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkLoadAgentContactCode.TabIndex = 5
        Me.lnkLoadAgentContactCode.TabStop = True
        Me.lnkLoadAgentContactCode.Text = "Carrier:"
        '
        'txtLoadAgentContactCode
        '
        Me.txtLoadAgentContactCode.AcceptsReturn = True
        Me.txtLoadAgentContactCode.AlwaysReadOnly = False
        Me.txtLoadAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadAgentContactCode.Location = New System.Drawing.Point(480, 0)
        Me.txtLoadAgentContactCode.MaxLength = 0
        Me.txtLoadAgentContactCode.Name = "txtLoadAgentContactCode"
        Me.txtLoadAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadAgentContactCode.Size = New System.Drawing.Size(88, 21)
        Me.txtLoadAgentContactCode.TabIndex = 6
        Me.txtLoadAgentContactCode.Tag = "CarrierInvoiceAgent\ContactCode\="
        '
        'lnkLoadOrderContactCode
        '
        Me.lnkLoadOrderContactCode.AutoSize = True
        Me.lnkLoadOrderContactCode.Location = New System.Drawing.Point(128, 0)
        Me.lnkLoadOrderContactCode.Name = "lnkLoadOrderContactCode"
        Me.lnkLoadOrderContactCode.Size = New System.Drawing.Size(63, 13)
        Me.lnkLoadOrderContactCode.TabIndex = 1
        Me.lnkLoadOrderContactCode.TabStop = True
        Me.lnkLoadOrderContactCode.Text = "Ordered By:"
        '
        'txtLoadOrderContactCode
        '
        Me.txtLoadOrderContactCode.AcceptsReturn = True
        Me.txtLoadOrderContactCode.AlwaysReadOnly = False
        Me.txtLoadOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadOrderContactCode.Location = New System.Drawing.Point(192, 0)
        Me.txtLoadOrderContactCode.MaxLength = 0
        Me.txtLoadOrderContactCode.Name = "txtLoadOrderContactCode"
        Me.txtLoadOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadOrderContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtLoadOrderContactCode.TabIndex = 2
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.DropDownWidth = 150
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(328, 0)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(88, 21)
        Me.cboLoadType.TabIndex = 4
        Me.cboLoadType.Tag = "Load\LoadTypeID\="
        '
        'lblLoadType
        '
        Me.lblLoadType.AutoSize = True
        Me.lblLoadType.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoadType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoadType.Location = New System.Drawing.Point(264, 0)
        Me.lblLoadType.Name = "lblLoadType"
        Me.lblLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoadType.Size = New System.Drawing.Size(61, 13)
        Me.lblLoadType.TabIndex = 3
        Me.lblLoadType.Text = "Load Type:"
        Me.lblLoadType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkNeedsACarrier
        '
        Me.chkNeedsACarrier.Location = New System.Drawing.Point(16, 0)
        Me.chkNeedsACarrier.Name = "chkNeedsACarrier"
        Me.chkNeedsACarrier.Size = New System.Drawing.Size(112, 18)
        Me.chkNeedsACarrier.TabIndex = 0
        Me.chkNeedsACarrier.Text = "Only unassigned"
        '
        'lnkSearchLoads
        '
        Me.lnkSearchLoads.AutoSize = True
        Me.lnkSearchLoads.Location = New System.Drawing.Point(613, 0)
        Me.lnkSearchLoads.Name = "lnkSearchLoads"
        Me.lnkSearchLoads.Size = New System.Drawing.Size(41, 13)
        Me.lnkSearchLoads.TabIndex = 7
        Me.lnkSearchLoads.TabStop = True
        Me.lnkSearchLoads.Text = "Search"
        Me.lnkSearchLoads.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = True
        Me.tflvwOrders.CheckedColumnName = Nothing
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = True
        Me.tflvwOrders.GridLines = True
        Me.tflvwOrders.HideSelection = False
        Me.tflvwOrders.Location = New System.Drawing.Point(6, 29)
        Me.tflvwOrders.MultiSelect = False
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(662, 166)
        Me.tflvwOrders.TabIndex = 1
        Me.tflvwOrders.TFDefaultColumnWidths = ""
        Me.tflvwOrders.UseCompatibleStateImageBehavior = False
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'panOrdersParams
        '
        Me.panOrdersParams.Controls.Add(Me.lnkSearchOrders)
        Me.panOrdersParams.Controls.Add(Me.txtOrderConsigneeState)
        Me.panOrdersParams.Controls.Add(Me.Label2)
        Me.panOrdersParams.Controls.Add(Me.txtOrderShipperState)
        Me.panOrdersParams.Controls.Add(Me.Label3)
        Me.panOrdersParams.Controls.Add(Me.lnkOrderOrderContactCode)
        Me.panOrdersParams.Controls.Add(Me.txtOrderOrderContactCode)
        Me.panOrdersParams.Location = New System.Drawing.Point(5, 3)
        Me.panOrdersParams.Name = "panOrdersParams"
        Me.panOrdersParams.Size = New System.Drawing.Size(664, 24)
        Me.panOrdersParams.TabIndex = 0
        '
        'lnkSearchOrders
        '
        Me.lnkSearchOrders.AutoSize = True
        Me.lnkSearchOrders.Location = New System.Drawing.Point(449, 2)
        Me.lnkSearchOrders.Name = "lnkSearchOrders"
        Me.lnkSearchOrders.Size = New System.Drawing.Size(41, 13)
        Me.lnkSearchOrders.TabIndex = 6
        Me.lnkSearchOrders.TabStop = True
        Me.lnkSearchOrders.Text = "Search"
        Me.lnkSearchOrders.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOrderConsigneeState
        '
        Me.txtOrderConsigneeState.AlwaysReadOnly = False
        Me.txtOrderConsigneeState.Location = New System.Drawing.Point(382, 0)
        Me.txtOrderConsigneeState.Name = "txtOrderConsigneeState"
        Me.txtOrderConsigneeState.Size = New System.Drawing.Size(56, 20)
        Me.txtOrderConsigneeState.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(302, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Dest St/Locale:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderShipperState
        '
        Me.txtOrderShipperState.AlwaysReadOnly = False
        Me.txtOrderShipperState.Location = New System.Drawing.Point(242, 0)
        Me.txtOrderShipperState.Name = "txtOrderShipperState"
        Me.txtOrderShipperState.Size = New System.Drawing.Size(56, 20)
        Me.txtOrderShipperState.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(154, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Origin St/Locale:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOrderOrderContactCode
        '
        Me.lnkOrderOrderContactCode.AutoSize = True
        Me.lnkOrderOrderContactCode.Location = New System.Drawing.Point(7, 3)
        Me.lnkOrderOrderContactCode.Name = "lnkOrderOrderContactCode"
        Me.lnkOrderOrderContactCode.Size = New System.Drawing.Size(77, 13)
        Me.lnkOrderOrderContactCode.TabIndex = 0
        Me.lnkOrderOrderContactCode.TabStop = True
        Me.lnkOrderOrderContactCode.Text = "Requested By:"
        '
        'txtOrderOrderContactCode
        '
        Me.txtOrderOrderContactCode.AcceptsReturn = True
        Me.txtOrderOrderContactCode.AlwaysReadOnly = False
        Me.txtOrderOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderOrderContactCode.Location = New System.Drawing.Point(87, 0)
        Me.txtOrderOrderContactCode.MaxLength = 0
        Me.txtOrderOrderContactCode.Name = "txtOrderOrderContactCode"
        Me.txtOrderOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderOrderContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtOrderOrderContactCode.TabIndex = 1
        '
        'frmConsolidation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 494)
        Me.Controls.Add(Me.panBottom)
        Me.Controls.Add(Me.spltrMain)
        Me.Controls.Add(Me.panTop)
        Me.MinimumSize = New System.Drawing.Size(704, 522)
        Me.Name = "frmConsolidation"
        Me.Text = "Consolidation"
        Me.panTop.ResumeLayout(False)
        Me.tabSources.ResumeLayout(False)
        Me.pagQuotes.ResumeLayout(False)
        Me.panQuotesParams.ResumeLayout(False)
        Me.panQuotesParams.PerformLayout()
        Me.pagOrders.ResumeLayout(False)
        Me.panBottom.ResumeLayout(False)
        Me.fraLoads.ResumeLayout(False)
        Me.panLoadParams.ResumeLayout(False)
        Me.panLoadParams.PerformLayout()
        Me.panOrdersParams.ResumeLayout(False)
        Me.panOrdersParams.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
