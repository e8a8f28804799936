<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSalesRepPaymentsCreate
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraCreateOptions = New System.Windows.Forms.GroupBox
        Me.optGroupByLoadInvoice = New System.Windows.Forms.RadioButton
        Me.optGroupBySalesRep = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblFirstInvoiceNumber = New System.Windows.Forms.Label
        Me.txtFirstPaymentNumber = New PRILAVEX.ctlTFTextBox
        Me.datPaymentDate = New PRILAVEX.ctlTFDate
        Me.lblPaymentDate = New System.Windows.Forms.Label
        Me.lnkGetOpenCommissions = New System.Windows.Forms.LinkLabel
        Me.lnkCreatePayments = New System.Windows.Forms.LinkLabel
        Me.fraLoadInvoiceFilters = New System.Windows.Forms.GroupBox
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkDeliveredOnly = New System.Windows.Forms.CheckBox
        Me.chkApprovedOnly = New System.Windows.Forms.CheckBox
        Me.tfdecSalesRepID = New PRILAVEX.ctlTFDecimal
        Me.datPRODateTo = New PRILAVEX.ctlTFDate
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkGetSalesRep = New System.Windows.Forms.LinkLabel
        Me.txtSalesRepName = New PRILAVEX.ctlTFTextBox
        Me.datPRODateFrom = New PRILAVEX.ctlTFDate
        Me.lblPRODateFrom = New System.Windows.Forms.Label
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox
        Me.fraResults = New System.Windows.Forms.GroupBox
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.panTotals = New System.Windows.Forms.Panel
        Me.tfdecTotalInvoices = New PRILAVEX.ctlTFDecimal
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotalProfit = New PRILAVEX.ctlTFTextBox
        Me.tfdecTotalLoadInvoices = New PRILAVEX.ctlTFDecimal
        Me.lblTotalAmount = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.fraCreateOptions.SuspendLayout()
        Me.fraLoadInvoiceFilters.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCreateOptions
        '
        Me.fraCreateOptions.Controls.Add(Me.optGroupByLoadInvoice)
        Me.fraCreateOptions.Controls.Add(Me.optGroupBySalesRep)
        Me.fraCreateOptions.Controls.Add(Me.Label7)
        Me.fraCreateOptions.Controls.Add(Me.lblFirstInvoiceNumber)
        Me.fraCreateOptions.Controls.Add(Me.txtFirstPaymentNumber)
        Me.fraCreateOptions.Controls.Add(Me.datPaymentDate)
        Me.fraCreateOptions.Controls.Add(Me.lblPaymentDate)
        Me.fraCreateOptions.Controls.Add(Me.lnkGetOpenCommissions)
        Me.fraCreateOptions.Controls.Add(Me.lnkCreatePayments)
        Me.fraCreateOptions.Location = New System.Drawing.Point(6, 2)
        Me.fraCreateOptions.Name = "fraCreateOptions"
        Me.fraCreateOptions.Size = New System.Drawing.Size(543, 64)
        Me.fraCreateOptions.TabIndex = 0
        Me.fraCreateOptions.TabStop = False
        Me.fraCreateOptions.Text = "Create Options"
        '
        'optGroupByLoadInvoice
        '
        Me.optGroupByLoadInvoice.Enabled = False
        Me.optGroupByLoadInvoice.Location = New System.Drawing.Point(199, 41)
        Me.optGroupByLoadInvoice.Name = "optGroupByLoadInvoice"
        Me.optGroupByLoadInvoice.Size = New System.Drawing.Size(165, 18)
        Me.optGroupByLoadInvoice.TabIndex = 6
        Me.optGroupByLoadInvoice.Text = "One Payment Per Freight Bill"
        '
        'optGroupBySalesRep
        '
        Me.optGroupBySalesRep.Checked = True
        Me.optGroupBySalesRep.Location = New System.Drawing.Point(96, 41)
        Me.optGroupBySalesRep.Name = "optGroupBySalesRep"
        Me.optGroupBySalesRep.Size = New System.Drawing.Size(112, 18)
        Me.optGroupBySalesRep.TabIndex = 5
        Me.optGroupBySalesRep.TabStop = True
        Me.optGroupBySalesRep.Text = "By Sales Rep"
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
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Group Pymts:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirstInvoiceNumber
        '
        Me.lblFirstInvoiceNumber.AutoSize = True
        Me.lblFirstInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstInvoiceNumber.Location = New System.Drawing.Point(198, 20)
        Me.lblFirstInvoiceNumber.Name = "lblFirstInvoiceNumber"
        Me.lblFirstInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstInvoiceNumber.Size = New System.Drawing.Size(75, 13)
        Me.lblFirstInvoiceNumber.TabIndex = 2
        Me.lblFirstInvoiceNumber.Text = "First Check #:"
        Me.lblFirstInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstPaymentNumber
        '
        Me.txtFirstPaymentNumber.AcceptsReturn = True
        Me.txtFirstPaymentNumber.AlwaysReadOnly = False
        Me.txtFirstPaymentNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstPaymentNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstPaymentNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstPaymentNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstPaymentNumber.Location = New System.Drawing.Point(279, 16)
        Me.txtFirstPaymentNumber.MaxLength = 0
        Me.txtFirstPaymentNumber.Name = "txtFirstPaymentNumber"
        Me.txtFirstPaymentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstPaymentNumber.Size = New System.Drawing.Size(88, 21)
        Me.txtFirstPaymentNumber.TabIndex = 3
        '
        'datPaymentDate
        '
        Me.datPaymentDate.DateFormat = "MM/dd/yyyy"
        Me.datPaymentDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaymentDate.IntValue = 20021220
        Me.datPaymentDate.Location = New System.Drawing.Point(96, 16)
        Me.datPaymentDate.Name = "datPaymentDate"
        Me.datPaymentDate.ReadOnly = False
        Me.datPaymentDate.Size = New System.Drawing.Size(90, 21)
        Me.datPaymentDate.TabIndex = 1
        Me.datPaymentDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblPaymentDate
        '
        Me.lblPaymentDate.AutoSize = True
        Me.lblPaymentDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPaymentDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPaymentDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaymentDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPaymentDate.Location = New System.Drawing.Point(8, 20)
        Me.lblPaymentDate.Name = "lblPaymentDate"
        Me.lblPaymentDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPaymentDate.Size = New System.Drawing.Size(66, 13)
        Me.lblPaymentDate.TabIndex = 0
        Me.lblPaymentDate.Text = "Check Date:"
        Me.lblPaymentDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetOpenCommissions
        '
        Me.lnkGetOpenCommissions.AutoSize = True
        Me.lnkGetOpenCommissions.Location = New System.Drawing.Point(411, 11)
        Me.lnkGetOpenCommissions.Name = "lnkGetOpenCommissions"
        Me.lnkGetOpenCommissions.Size = New System.Drawing.Size(116, 13)
        Me.lnkGetOpenCommissions.TabIndex = 7
        Me.lnkGetOpenCommissions.TabStop = True
        Me.lnkGetOpenCommissions.Text = "Get Open Commissions"
        Me.lnkGetOpenCommissions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCreatePayments
        '
        Me.lnkCreatePayments.AutoSize = True
        Me.lnkCreatePayments.Location = New System.Drawing.Point(411, 35)
        Me.lnkCreatePayments.Name = "lnkCreatePayments"
        Me.lnkCreatePayments.Size = New System.Drawing.Size(87, 13)
        Me.lnkCreatePayments.TabIndex = 8
        Me.lnkCreatePayments.TabStop = True
        Me.lnkCreatePayments.Text = "Create Payments"
        Me.lnkCreatePayments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraLoadInvoiceFilters
        '
        Me.fraLoadInvoiceFilters.Controls.Add(Me.tfdecLoadID)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.Label3)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkDeliveredOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkApprovedOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.tfdecSalesRepID)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateTo)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.Label2)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetSalesRep)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtSalesRepName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lblPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetBillToCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToCode)
        Me.fraLoadInvoiceFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLoadInvoiceFilters.Location = New System.Drawing.Point(6, 66)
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
        Me.tfdecLoadID.Enabled = False
        Me.tfdecLoadID.Location = New System.Drawing.Point(80, 66)
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.Size = New System.Drawing.Size(66, 21)
        Me.tfdecLoadID.TabIndex = 11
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
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Load ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkDeliveredOnly
        '
        Me.chkDeliveredOnly.AutoSize = True
        Me.chkDeliveredOnly.Checked = True
        Me.chkDeliveredOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeliveredOnly.Enabled = False
        Me.chkDeliveredOnly.Location = New System.Drawing.Point(260, 67)
        Me.chkDeliveredOnly.Name = "chkDeliveredOnly"
        Me.chkDeliveredOnly.Size = New System.Drawing.Size(105, 17)
        Me.chkDeliveredOnly.TabIndex = 13
        Me.chkDeliveredOnly.Text = "No balances due"
        '
        'chkApprovedOnly
        '
        Me.chkApprovedOnly.Checked = True
        Me.chkApprovedOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedOnly.Enabled = False
        Me.chkApprovedOnly.Location = New System.Drawing.Point(153, 67)
        Me.chkApprovedOnly.Name = "chkApprovedOnly"
        Me.chkApprovedOnly.Size = New System.Drawing.Size(100, 17)
        Me.chkApprovedOnly.TabIndex = 12
        Me.chkApprovedOnly.Text = "A/P closed out"
        '
        'tfdecSalesRepID
        '
        Me.tfdecSalesRepID.AlwaysReadOnly = False
        Me.tfdecSalesRepID.ClearOnZero = True
        Me.tfdecSalesRepID.DecimalCharacter = "."
        Me.tfdecSalesRepID.Location = New System.Drawing.Point(80, 40)
        Me.tfdecSalesRepID.Name = "tfdecSalesRepID"
        Me.tfdecSalesRepID.NumberOfDecimals = 0
        Me.tfdecSalesRepID.Size = New System.Drawing.Size(66, 21)
        Me.tfdecSalesRepID.TabIndex = 6
        Me.tfdecSalesRepID.TabStop = False
        Me.tfdecSalesRepID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecSalesRepID.Value = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.datPRODateTo.TabIndex = 9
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
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "PRO Date To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetSalesRep
        '
        Me.lnkGetSalesRep.AutoSize = True
        Me.lnkGetSalesRep.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetSalesRep.Name = "lnkGetSalesRep"
        Me.lnkGetSalesRep.Size = New System.Drawing.Size(58, 13)
        Me.lnkGetSalesRep.TabIndex = 5
        Me.lnkGetSalesRep.TabStop = True
        Me.lnkGetSalesRep.Text = "Sales Rep:"
        Me.lnkGetSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSalesRepName
        '
        Me.txtSalesRepName.AlwaysReadOnly = True
        Me.txtSalesRepName.Location = New System.Drawing.Point(152, 40)
        Me.txtSalesRepName.Name = "txtSalesRepName"
        Me.txtSalesRepName.ReadOnly = True
        Me.txtSalesRepName.Size = New System.Drawing.Size(200, 21)
        Me.txtSalesRepName.TabIndex = 7
        Me.txtSalesRepName.TabStop = False
        '
        'datPRODateFrom
        '
        Me.datPRODateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPRODateFrom.Enabled = False
        Me.datPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateFrom.IntValue = 20021220
        Me.datPRODateFrom.Location = New System.Drawing.Point(445, 16)
        Me.datPRODateFrom.Name = "datPRODateFrom"
        Me.datPRODateFrom.ReadOnly = False
        Me.datPRODateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateFrom.TabIndex = 4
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
        Me.lblPRODateFrom.TabIndex = 3
        Me.lblPRODateFrom.Text = "PRO Date From:"
        Me.lblPRODateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Enabled = False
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
        Me.txtBillToCode.Enabled = False
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(80, 16)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(66, 21)
        Me.txtBillToCode.TabIndex = 1
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.lnkDeselectAll)
        Me.fraResults.Controls.Add(Me.lnkSelectAll)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(6, 159)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(535, 175)
        Me.fraResults.TabIndex = 2
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Open Commissions"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Enabled = False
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
        Me.lnkSelectAll.Enabled = False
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
        Me.panTotals.Controls.Add(Me.txtTotalProfit)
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
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Payments:"
        '
        'txtTotalProfit
        '
        Me.txtTotalProfit.AlwaysReadOnly = True
        Me.txtTotalProfit.Location = New System.Drawing.Point(325, 5)
        Me.txtTotalProfit.Name = "txtTotalProfit"
        Me.txtTotalProfit.ReadOnly = True
        Me.txtTotalProfit.Size = New System.Drawing.Size(89, 20)
        Me.txtTotalProfit.TabIndex = 5
        Me.txtTotalProfit.TabStop = False
        Me.txtTotalProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.lblTotalAmount.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalAmount.TabIndex = 4
        Me.lblTotalAmount.Text = "Total Profit:"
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
        'frmSalesRepPaymentsCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(556, 338)
        Me.Controls.Add(Me.fraCreateOptions)
        Me.Controls.Add(Me.fraLoadInvoiceFilters)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(572, 376)
        Me.Name = "frmSalesRepPaymentsCreate"
        Me.Text = "Create Sales Rep Payments"
        Me.fraCreateOptions.ResumeLayout(False)
        Me.fraCreateOptions.PerformLayout()
        Me.fraLoadInvoiceFilters.ResumeLayout(False)
        Me.fraLoadInvoiceFilters.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        Me.fraResults.PerformLayout()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraCreateOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optGroupByLoadInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents optGroupBySalesRep As System.Windows.Forms.RadioButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblFirstInvoiceNumber As System.Windows.Forms.Label
    Public WithEvents txtFirstPaymentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPaymentDate As PRILAVEX.ctlTFDate
    Public WithEvents lblPaymentDate As System.Windows.Forms.Label
    Friend WithEvents lnkGetOpenCommissions As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreatePayments As System.Windows.Forms.LinkLabel
    Friend WithEvents fraLoadInvoiceFilters As System.Windows.Forms.GroupBox
    Friend WithEvents tfdecLoadID As PRILAVEX.ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkDeliveredOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkApprovedOnly As System.Windows.Forms.CheckBox
    Friend WithEvents tfdecSalesRepID As PRILAVEX.ctlTFDecimal
    Friend WithEvents datPRODateTo As PRILAVEX.ctlTFDate
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkGetSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents txtSalesRepName As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPRODateFrom As PRILAVEX.ctlTFDate
    Public WithEvents lblPRODateFrom As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents tfdecTotalInvoices As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotalProfit As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecTotalLoadInvoices As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
End Class
