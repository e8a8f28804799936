<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCreateInvoices
    Inherits frmTFBase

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

    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As ctlTFTextBox
    Public WithEvents txtBillToCode As ctlTFTextBox
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents datPRODateFrom As ctlTFDate
    Public WithEvents lblPRODateFrom As System.Windows.Forms.Label
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentName As ctlTFTextBox
    Public WithEvents txtAgentCode As ctlTFTextBox
    Friend WithEvents fraCreateOptions As System.Windows.Forms.GroupBox
    Friend WithEvents datPRODateTo As ctlTFDate
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkGetLoadInvoices As System.Windows.Forms.LinkLabel
    Friend WithEvents datInvoiceDate As ctlTFDate
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents fraLoadInvoiceFilters As System.Windows.Forms.GroupBox
    Friend WithEvents optGroupByBillToAgent As System.Windows.Forms.RadioButton
    Friend WithEvents optGroupByLoadInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecTotalLoadInvoices As ctlTFDecimal
    Friend WithEvents tfdecTotalInvoices As ctlTFDecimal
    Friend WithEvents lnkCreateInvoices As System.Windows.Forms.LinkLabel
    Public WithEvents txtFirstInvoiceNumber As ctlTFTextBox
    Public WithEvents lblFirstInvoiceNumber As System.Windows.Forms.Label
    Public WithEvents lblInvoiceDate As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmount As ctlTFTextBox
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Public WithEvents lblFirstInvoiceNumberNote As System.Windows.Forms.Label
    Friend WithEvents lnkGetAuditBatchGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecAuditBatchGroupID As ctlTFDecimal
    Friend WithEvents chkDeliveredOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lnkAddToLoadGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecLoadID As ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents chkApprovedOnly As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraLoadInvoiceFilters = New System.Windows.Forms.GroupBox()
        Me.tfdecLoadID = New ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkDeliveredOnly = New System.Windows.Forms.CheckBox()
        Me.chkApprovedOnly = New System.Windows.Forms.CheckBox()
        Me.tfdecAuditBatchGroupID = New ctlTFDecimal()
        Me.lnkGetAuditBatchGroup = New System.Windows.Forms.LinkLabel()
        Me.datPRODateTo = New ctlTFDate()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtAgentName = New ctlTFTextBox()
        Me.txtAgentCode = New ctlTFTextBox()
        Me.datPRODateFrom = New ctlTFDate()
        Me.lblPRODateFrom = New System.Windows.Forms.Label()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New ctlTFTextBox()
        Me.txtBillToCode = New ctlTFTextBox()
        Me.lnkCreateInvoices = New System.Windows.Forms.LinkLabel()
        Me.lnkGetLoadInvoices = New System.Windows.Forms.LinkLabel()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.lnkAddToLoadGroup = New System.Windows.Forms.LinkLabel()
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel()
        Me.panTotals = New System.Windows.Forms.Panel()
        Me.tfdecTotalInvoices = New ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotalAmount = New ctlTFTextBox()
        Me.tfdecTotalLoadInvoices = New ctlTFDecimal()
        Me.lblTotalAmount = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tflvwResults = New ctlTFListview()
        Me.fraCreateOptions = New System.Windows.Forms.GroupBox()
        Me.lblFirstInvoiceNumberNote = New System.Windows.Forms.Label()
        Me.optGroupByLoadInvoice = New System.Windows.Forms.RadioButton()
        Me.optGroupByBillToAgent = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFirstInvoiceNumber = New System.Windows.Forms.Label()
        Me.txtFirstInvoiceNumber = New ctlTFTextBox()
        Me.datInvoiceDate = New ctlTFDate()
        Me.lblInvoiceDate = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.fraLoadInvoiceFilters.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.fraCreateOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLoadInvoiceFilters
        '
        Me.fraLoadInvoiceFilters.Controls.Add(Me.tfdecLoadID)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.Label3)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkDeliveredOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkApprovedOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetAuditBatchGroup)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateTo)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.Label2)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetAgentCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtAgentName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtAgentCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lblPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetBillToCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToCode)
        Me.fraLoadInvoiceFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLoadInvoiceFilters.Location = New System.Drawing.Point(8, 66)
        Me.fraLoadInvoiceFilters.Name = "fraLoadInvoiceFilters"
        Me.fraLoadInvoiceFilters.Size = New System.Drawing.Size(543, 91)
        Me.fraLoadInvoiceFilters.TabIndex = 1
        Me.fraLoadInvoiceFilters.TabStop = False
        Me.fraLoadInvoiceFilters.Text = "Freight Bill Filters"
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AlwaysReadOnly = False
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Location = New System.Drawing.Point(445, 66)
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.Size = New System.Drawing.Size(90, 21)
        Me.tfdecLoadID.TabIndex = 15
        Me.tfdecLoadID.TabStop = False
        Me.tfdecLoadID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(360, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Load ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDeliveredOnly
        '
        Me.chkDeliveredOnly.Checked = True
        Me.chkDeliveredOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeliveredOnly.Location = New System.Drawing.Point(260, 67)
        Me.chkDeliveredOnly.Name = "chkDeliveredOnly"
        Me.chkDeliveredOnly.Size = New System.Drawing.Size(97, 17)
        Me.chkDeliveredOnly.TabIndex = 9
        Me.chkDeliveredOnly.Text = "Delivered Only"
        '
        'chkApprovedOnly
        '
        Me.chkApprovedOnly.Checked = True
        Me.chkApprovedOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedOnly.Location = New System.Drawing.Point(153, 67)
        Me.chkApprovedOnly.Name = "chkApprovedOnly"
        Me.chkApprovedOnly.Size = New System.Drawing.Size(100, 17)
        Me.chkApprovedOnly.TabIndex = 8
        Me.chkApprovedOnly.Text = "Approved Only"
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = False
        Me.tfdecAuditBatchGroupID.ClearOnZero = True
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(80, 64)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(66, 21)
        Me.tfdecAuditBatchGroupID.TabIndex = 7
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkGetAuditBatchGroup
        '
        Me.lnkGetAuditBatchGroup.AutoSize = True
        Me.lnkGetAuditBatchGroup.Location = New System.Drawing.Point(8, 64)
        Me.lnkGetAuditBatchGroup.Name = "lnkGetAuditBatchGroup"
        Me.lnkGetAuditBatchGroup.Size = New System.Drawing.Size(72, 13)
        Me.lnkGetAuditBatchGroup.TabIndex = 6
        Me.lnkGetAuditBatchGroup.TabStop = True
        Me.lnkGetAuditBatchGroup.Text = "Batch Grp ID:"
        Me.lnkGetAuditBatchGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPRODateTo
        '
        Me.datPRODateTo.DateFormat = "MM/dd/yyyy"
        Me.datPRODateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateTo.IntValue = 20021220
        Me.datPRODateTo.Location = New System.Drawing.Point(445, 40)
        Me.datPRODateTo.Name = "datPRODateTo"
        Me.datPRODateTo.ReadOnly = False
        Me.datPRODateTo.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateTo.TabIndex = 13
        Me.datPRODateTo.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(360, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "PRO Date To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentCode.TabIndex = 3
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(152, 40)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(200, 21)
        Me.txtAgentName.TabIndex = 5
        Me.txtAgentName.TabStop = False
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(80, 40)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(66, 21)
        Me.txtAgentCode.TabIndex = 4
        '
        'datPRODateFrom
        '
        Me.datPRODateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateFrom.IntValue = 20021220
        Me.datPRODateFrom.Location = New System.Drawing.Point(445, 16)
        Me.datPRODateFrom.Name = "datPRODateFrom"
        Me.datPRODateFrom.ReadOnly = False
        Me.datPRODateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateFrom.TabIndex = 11
        Me.datPRODateFrom.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblPRODateFrom
        '
        Me.lblPRODateFrom.AutoSize = True
        Me.lblPRODateFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODateFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODateFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODateFrom.Location = New System.Drawing.Point(360, 16)
        Me.lblPRODateFrom.Name = "lblPRODateFrom"
        Me.lblPRODateFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODateFrom.Size = New System.Drawing.Size(85, 13)
        Me.lblPRODateFrom.TabIndex = 10
        Me.lblPRODateFrom.Text = "PRO Date From:"
        Me.lblPRODateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(38, 13)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        Me.lnkGetBillToCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(151, 16)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(200, 21)
        Me.txtBillToName.TabIndex = 2
        Me.txtBillToName.TabStop = False
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(80, 16)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(66, 21)
        Me.txtBillToCode.TabIndex = 1
        '
        'lnkCreateInvoices
        '
        Me.lnkCreateInvoices.AutoSize = True
        Me.lnkCreateInvoices.Location = New System.Drawing.Point(504, 35)
        Me.lnkCreateInvoices.Name = "lnkCreateInvoices"
        Me.lnkCreateInvoices.Size = New System.Drawing.Size(109, 13)
        Me.lnkCreateInvoices.TabIndex = 9
        Me.lnkCreateInvoices.TabStop = True
        Me.lnkCreateInvoices.Text = "Close Out Freight Bills"
        Me.lnkCreateInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetLoadInvoices
        '
        Me.lnkGetLoadInvoices.AutoSize = True
        Me.lnkGetLoadInvoices.Location = New System.Drawing.Point(504, 11)
        Me.lnkGetLoadInvoices.Name = "lnkGetLoadInvoices"
        Me.lnkGetLoadInvoices.Size = New System.Drawing.Size(109, 13)
        Me.lnkGetLoadInvoices.TabIndex = 8
        Me.lnkGetLoadInvoices.TabStop = True
        Me.lnkGetLoadInvoices.Text = "Get Open Freight Bills"
        Me.lnkGetLoadInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.lnkAddToLoadGroup)
        Me.fraResults.Controls.Add(Me.lnkDeselectAll)
        Me.fraResults.Controls.Add(Me.lnkSelectAll)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 159)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(516, 175)
        Me.fraResults.TabIndex = 2
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Open Freight Bills"
        '
        'lnkAddToLoadGroup
        '
        Me.lnkAddToLoadGroup.AutoSize = True
        Me.lnkAddToLoadGroup.Location = New System.Drawing.Point(156, 120)
        Me.lnkAddToLoadGroup.Name = "lnkAddToLoadGroup"
        Me.lnkAddToLoadGroup.Size = New System.Drawing.Size(101, 13)
        Me.lnkAddToLoadGroup.TabIndex = 5
        Me.lnkAddToLoadGroup.TabStop = True
        Me.lnkAddToLoadGroup.Text = "Add To Load Group"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(76, 120)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(63, 13)
        Me.lnkDeselectAll.TabIndex = 2
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(8, 120)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 13)
        Me.lnkSelectAll.TabIndex = 1
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'panTotals
        '
        Me.panTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTotals.Controls.Add(Me.tfdecTotalInvoices)
        Me.panTotals.Controls.Add(Me.Label1)
        Me.panTotals.Controls.Add(Me.txtTotalAmount)
        Me.panTotals.Controls.Add(Me.tfdecTotalLoadInvoices)
        Me.panTotals.Controls.Add(Me.lblTotalAmount)
        Me.panTotals.Controls.Add(Me.Label4)
        Me.panTotals.Location = New System.Drawing.Point(8, 136)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(500, 32)
        Me.panTotals.TabIndex = 3
        '
        'tfdecTotalInvoices
        '
        Me.tfdecTotalInvoices.AlwaysReadOnly = True
        Me.tfdecTotalInvoices.ClearOnZero = False
        Me.tfdecTotalInvoices.DecimalCharacter = "."
        Me.tfdecTotalInvoices.Location = New System.Drawing.Point(197, 5)
        Me.tfdecTotalInvoices.Name = "tfdecTotalInvoices"
        Me.tfdecTotalInvoices.NumberOfDecimals = 0
        Me.tfdecTotalInvoices.ReadOnly = True
        Me.tfdecTotalInvoices.Size = New System.Drawing.Size(64, 20)
        Me.tfdecTotalInvoices.TabIndex = 3
        Me.tfdecTotalInvoices.TabStop = False
        Me.tfdecTotalInvoices.Text = "0"
        Me.tfdecTotalInvoices.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalInvoices.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(144, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Invoices:"
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.AlwaysReadOnly = True
        Me.txtTotalAmount.Location = New System.Drawing.Point(323, 5)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.ReadOnly = True
        Me.txtTotalAmount.Size = New System.Drawing.Size(95, 20)
        Me.txtTotalAmount.TabIndex = 5
        Me.txtTotalAmount.TabStop = False
        Me.txtTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tfdecTotalLoadInvoices
        '
        Me.tfdecTotalLoadInvoices.AlwaysReadOnly = True
        Me.tfdecTotalLoadInvoices.ClearOnZero = False
        Me.tfdecTotalLoadInvoices.DecimalCharacter = "."
        Me.tfdecTotalLoadInvoices.Location = New System.Drawing.Point(76, 5)
        Me.tfdecTotalLoadInvoices.Name = "tfdecTotalLoadInvoices"
        Me.tfdecTotalLoadInvoices.NumberOfDecimals = 0
        Me.tfdecTotalLoadInvoices.ReadOnly = True
        Me.tfdecTotalLoadInvoices.Size = New System.Drawing.Size(64, 20)
        Me.tfdecTotalLoadInvoices.TabIndex = 1
        Me.tfdecTotalLoadInvoices.TabStop = False
        Me.tfdecTotalLoadInvoices.Text = "0"
        Me.tfdecTotalLoadInvoices.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalLoadInvoices.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.AutoSize = True
        Me.lblTotalAmount.Location = New System.Drawing.Point(265, 7)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.lblTotalAmount.Size = New System.Drawing.Size(57, 13)
        Me.lblTotalAmount.TabIndex = 4
        Me.lblTotalAmount.Text = "Total A/R:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Freight Bills:"
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckBoxes = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 15)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(500, 101)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'fraCreateOptions
        '
        Me.fraCreateOptions.Controls.Add(Me.lblFirstInvoiceNumberNote)
        Me.fraCreateOptions.Controls.Add(Me.optGroupByLoadInvoice)
        Me.fraCreateOptions.Controls.Add(Me.optGroupByBillToAgent)
        Me.fraCreateOptions.Controls.Add(Me.Label7)
        Me.fraCreateOptions.Controls.Add(Me.lblFirstInvoiceNumber)
        Me.fraCreateOptions.Controls.Add(Me.txtFirstInvoiceNumber)
        Me.fraCreateOptions.Controls.Add(Me.datInvoiceDate)
        Me.fraCreateOptions.Controls.Add(Me.lblInvoiceDate)
        Me.fraCreateOptions.Controls.Add(Me.lnkGetLoadInvoices)
        Me.fraCreateOptions.Controls.Add(Me.lnkCreateInvoices)
        Me.fraCreateOptions.Location = New System.Drawing.Point(8, 2)
        Me.fraCreateOptions.Name = "fraCreateOptions"
        Me.fraCreateOptions.Size = New System.Drawing.Size(617, 64)
        Me.fraCreateOptions.TabIndex = 0
        Me.fraCreateOptions.TabStop = False
        Me.fraCreateOptions.Text = "Create Options"
        '
        'lblFirstInvoiceNumberNote
        '
        Me.lblFirstInvoiceNumberNote.AutoSize = True
        Me.lblFirstInvoiceNumberNote.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstInvoiceNumberNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstInvoiceNumberNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstInvoiceNumberNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstInvoiceNumberNote.Location = New System.Drawing.Point(360, 16)
        Me.lblFirstInvoiceNumberNote.Name = "lblFirstInvoiceNumberNote"
        Me.lblFirstInvoiceNumberNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstInvoiceNumberNote.Size = New System.Drawing.Size(134, 13)
        Me.lblFirstInvoiceNumberNote.TabIndex = 9
        Me.lblFirstInvoiceNumberNote.Text = "(leave blank to use PRO#)"
        Me.lblFirstInvoiceNumberNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optGroupByLoadInvoice
        '
        Me.optGroupByLoadInvoice.Location = New System.Drawing.Point(210, 41)
        Me.optGroupByLoadInvoice.Name = "optGroupByLoadInvoice"
        Me.optGroupByLoadInvoice.Size = New System.Drawing.Size(165, 18)
        Me.optGroupByLoadInvoice.TabIndex = 6
        Me.optGroupByLoadInvoice.Text = "One Invoice Per Freight Bill"
        '
        'optGroupByBillToAgent
        '
        Me.optGroupByBillToAgent.Checked = True
        Me.optGroupByBillToAgent.Location = New System.Drawing.Point(96, 41)
        Me.optGroupByBillToAgent.Name = "optGroupByBillToAgent"
        Me.optGroupByBillToAgent.Size = New System.Drawing.Size(112, 18)
        Me.optGroupByBillToAgent.TabIndex = 5
        Me.optGroupByBillToAgent.TabStop = True
        Me.optGroupByBillToAgent.Text = "By Bill To/Carrier"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Group Invoices:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirstInvoiceNumber
        '
        Me.lblFirstInvoiceNumber.AutoSize = True
        Me.lblFirstInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstInvoiceNumber.Location = New System.Drawing.Point(191, 16)
        Me.lblFirstInvoiceNumber.Name = "lblFirstInvoiceNumber"
        Me.lblFirstInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstInvoiceNumber.Size = New System.Drawing.Size(81, 13)
        Me.lblFirstInvoiceNumber.TabIndex = 2
        Me.lblFirstInvoiceNumber.Text = "First Invoice #:"
        Me.lblFirstInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstInvoiceNumber
        '
        Me.txtFirstInvoiceNumber.AcceptsReturn = True
        Me.txtFirstInvoiceNumber.AlwaysReadOnly = False
        Me.txtFirstInvoiceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstInvoiceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstInvoiceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstInvoiceNumber.Location = New System.Drawing.Point(272, 16)
        Me.txtFirstInvoiceNumber.MaxLength = 0
        Me.txtFirstInvoiceNumber.Name = "txtFirstInvoiceNumber"
        Me.txtFirstInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstInvoiceNumber.Size = New System.Drawing.Size(88, 21)
        Me.txtFirstInvoiceNumber.TabIndex = 3
        '
        'datInvoiceDate
        '
        Me.datInvoiceDate.DateFormat = "MM/dd/yyyy"
        Me.datInvoiceDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInvoiceDate.IntValue = 20021220
        Me.datInvoiceDate.Location = New System.Drawing.Point(96, 16)
        Me.datInvoiceDate.Name = "datInvoiceDate"
        Me.datInvoiceDate.ReadOnly = False
        Me.datInvoiceDate.Size = New System.Drawing.Size(90, 21)
        Me.datInvoiceDate.TabIndex = 1
        Me.datInvoiceDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblInvoiceDate
        '
        Me.lblInvoiceDate.AutoSize = True
        Me.lblInvoiceDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceDate.Location = New System.Drawing.Point(8, 16)
        Me.lblInvoiceDate.Name = "lblInvoiceDate"
        Me.lblInvoiceDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceDate.Size = New System.Drawing.Size(72, 13)
        Me.lblInvoiceDate.TabIndex = 0
        Me.lblInvoiceDate.Text = "Invoice Date:"
        Me.lblInvoiceDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(578, 347)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 10
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCreateInvoices
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(630, 369)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraCreateOptions)
        Me.Controls.Add(Me.fraLoadInvoiceFilters)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(638, 348)
        Me.Name = "frmCreateInvoices"
        Me.Text = "Close Out Freight Bills/Create Invoices"
        Me.fraLoadInvoiceFilters.ResumeLayout(False)
        Me.fraLoadInvoiceFilters.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        Me.fraResults.PerformLayout()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.fraCreateOptions.ResumeLayout(False)
        Me.fraCreateOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
