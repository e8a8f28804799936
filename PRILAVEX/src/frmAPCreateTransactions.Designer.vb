Partial Class frmAPCreateTransactions
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraInvoices As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents lblInvoicesTotalData As System.Windows.Forms.Label
    Friend WithEvents lblInvoicesTotal As System.Windows.Forms.Label
    Friend WithEvents fraCheckOptions As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblBeginningCheckNumber As System.Windows.Forms.Label
    Friend WithEvents datCheckDate As PRILAVEX.ctlTFDate
    Public WithEvents lblCheckDate As System.Windows.Forms.Label
    Friend WithEvents optGroupByPayeeBillTo As System.Windows.Forms.RadioButton
    Friend WithEvents optGroupByOnePerInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cboBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents fraFilters As System.Windows.Forms.GroupBox
    Friend WithEvents datInvoiceDateTo As PRILAVEX.ctlTFDate
    Public WithEvents lblMaxCreatedDate As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreateChecks As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetInvoices As System.Windows.Forms.LinkLabel
    Public WithEvents tfdecBeginningCheckNumber As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents optGroupByPayee As System.Windows.Forms.RadioButton
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    'the property needs to be public for the web. it can also have get and set
    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraInvoices = New System.Windows.Forms.GroupBox
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.lblInvoicesTotalData = New System.Windows.Forms.Label
        Me.lblInvoicesTotal = New System.Windows.Forms.Label
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.fraCheckOptions = New System.Windows.Forms.GroupBox
        Me.optGroupByPayee = New System.Windows.Forms.RadioButton
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkCreateChecks = New System.Windows.Forms.LinkLabel
        Me.lnkGetInvoices = New System.Windows.Forms.LinkLabel
        Me.cboBankAccount = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.optGroupByPayeeBillTo = New System.Windows.Forms.RadioButton
        Me.optGroupByOnePerInvoice = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblBeginningCheckNumber = New System.Windows.Forms.Label
        Me.tfdecBeginningCheckNumber = New PRILAVEX.ctlTFDecimal
        Me.datCheckDate = New PRILAVEX.ctlTFDate
        Me.lblCheckDate = New System.Windows.Forms.Label
        Me.fraFilters = New System.Windows.Forms.GroupBox
        Me.datInvoiceDateTo = New PRILAVEX.ctlTFDate
        Me.lblMaxCreatedDate = New System.Windows.Forms.Label
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.fraInvoices.SuspendLayout()
        Me.fraCheckOptions.SuspendLayout()
        Me.fraFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraInvoices
        '
        Me.fraInvoices.Controls.Add(Me.lnkDeselectAll)
        Me.fraInvoices.Controls.Add(Me.lnkSelectAll)
        Me.fraInvoices.Controls.Add(Me.lblInvoicesTotalData)
        Me.fraInvoices.Controls.Add(Me.lblInvoicesTotal)
        Me.fraInvoices.Controls.Add(Me.tflvwInvoices)
        Me.fraInvoices.Location = New System.Drawing.Point(8, 167)
        Me.fraInvoices.Name = "fraInvoices"
        Me.fraInvoices.Size = New System.Drawing.Size(552, 136)
        Me.fraInvoices.TabIndex = 2
        Me.fraInvoices.TabStop = False
        Me.fraInvoices.Text = "Invoices To Pay"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(422, 112)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(63, 13)
        Me.lnkDeselectAll.TabIndex = 4
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        Me.lnkDeselectAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(360, 112)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 13)
        Me.lnkSelectAll.TabIndex = 3
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        Me.lnkSelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInvoicesTotalData
        '
        Me.lblInvoicesTotalData.AutoSize = True
        Me.lblInvoicesTotalData.Location = New System.Drawing.Point(103, 112)
        Me.lblInvoicesTotalData.Name = "lblInvoicesTotalData"
        Me.lblInvoicesTotalData.Size = New System.Drawing.Size(34, 13)
        Me.lblInvoicesTotalData.TabIndex = 2
        Me.lblInvoicesTotalData.Text = "$0.00"
        Me.lblInvoicesTotalData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInvoicesTotal
        '
        Me.lblInvoicesTotal.AutoSize = True
        Me.lblInvoicesTotal.Location = New System.Drawing.Point(7, 112)
        Me.lblInvoicesTotal.Name = "lblInvoicesTotal"
        Me.lblInvoicesTotal.Size = New System.Drawing.Size(92, 13)
        Me.lblInvoicesTotal.TabIndex = 1
        Me.lblInvoicesTotal.Text = "Total Amt To Pay:"
        Me.lblInvoicesTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckBoxes = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 16)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(464, 88)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'fraCheckOptions
        '
        Me.fraCheckOptions.Controls.Add(Me.optGroupByPayee)
        Me.fraCheckOptions.Controls.Add(Me.lnkCancel)
        Me.fraCheckOptions.Controls.Add(Me.lnkCreateChecks)
        Me.fraCheckOptions.Controls.Add(Me.lnkGetInvoices)
        Me.fraCheckOptions.Controls.Add(Me.cboBankAccount)
        Me.fraCheckOptions.Controls.Add(Me.Label2)
        Me.fraCheckOptions.Controls.Add(Me.optGroupByPayeeBillTo)
        Me.fraCheckOptions.Controls.Add(Me.optGroupByOnePerInvoice)
        Me.fraCheckOptions.Controls.Add(Me.Label7)
        Me.fraCheckOptions.Controls.Add(Me.lblBeginningCheckNumber)
        Me.fraCheckOptions.Controls.Add(Me.tfdecBeginningCheckNumber)
        Me.fraCheckOptions.Controls.Add(Me.datCheckDate)
        Me.fraCheckOptions.Controls.Add(Me.lblCheckDate)
        Me.fraCheckOptions.Location = New System.Drawing.Point(8, 3)
        Me.fraCheckOptions.Name = "fraCheckOptions"
        Me.fraCheckOptions.Size = New System.Drawing.Size(552, 88)
        Me.fraCheckOptions.TabIndex = 0
        Me.fraCheckOptions.TabStop = False
        Me.fraCheckOptions.Text = "Check Creation Options"
        '
        'optGroupByPayee
        '
        Me.optGroupByPayee.Location = New System.Drawing.Point(216, 66)
        Me.optGroupByPayee.Name = "optGroupByPayee"
        Me.optGroupByPayee.Size = New System.Drawing.Size(59, 17)
        Me.optGroupByPayee.TabIndex = 8
        Me.optGroupByPayee.Text = "Payee"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(442, 60)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 12
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCreateChecks
        '
        Me.lnkCreateChecks.AutoSize = True
        Me.lnkCreateChecks.Location = New System.Drawing.Point(442, 38)
        Me.lnkCreateChecks.Name = "lnkCreateChecks"
        Me.lnkCreateChecks.Size = New System.Drawing.Size(77, 13)
        Me.lnkCreateChecks.TabIndex = 11
        Me.lnkCreateChecks.TabStop = True
        Me.lnkCreateChecks.Text = "Create Checks"
        Me.lnkCreateChecks.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetInvoices
        '
        Me.lnkGetInvoices.AutoSize = True
        Me.lnkGetInvoices.Location = New System.Drawing.Point(442, 16)
        Me.lnkGetInvoices.Name = "lnkGetInvoices"
        Me.lnkGetInvoices.Size = New System.Drawing.Size(104, 13)
        Me.lnkGetInvoices.TabIndex = 10
        Me.lnkGetInvoices.TabStop = True
        Me.lnkGetInvoices.Text = "Get Unpaid Invoices"
        Me.lnkGetInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBankAccount
        '
        Me.cboBankAccount.BackColor = System.Drawing.SystemColors.Window
        Me.cboBankAccount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.DropDownWidth = 200
        Me.cboBankAccount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBankAccount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBankAccount.Location = New System.Drawing.Point(113, 40)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBankAccount.Size = New System.Drawing.Size(279, 21)
        Me.cboBankAccount.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Funding Bank Acct:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optGroupByPayeeBillTo
        '
        Me.optGroupByPayeeBillTo.Checked = True
        Me.optGroupByPayeeBillTo.Location = New System.Drawing.Point(113, 66)
        Me.optGroupByPayeeBillTo.Name = "optGroupByPayeeBillTo"
        Me.optGroupByPayeeBillTo.Size = New System.Drawing.Size(92, 17)
        Me.optGroupByPayeeBillTo.TabIndex = 7
        Me.optGroupByPayeeBillTo.TabStop = True
        Me.optGroupByPayeeBillTo.Text = "Payee/Bill To"
        '
        'optGroupByOnePerInvoice
        '
        Me.optGroupByOnePerInvoice.Location = New System.Drawing.Point(286, 66)
        Me.optGroupByOnePerInvoice.Name = "optGroupByOnePerInvoice"
        Me.optGroupByOnePerInvoice.Size = New System.Drawing.Size(66, 16)
        Me.optGroupByOnePerInvoice.TabIndex = 9
        Me.optGroupByOnePerInvoice.Text = "Invoice"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "One Check Per:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBeginningCheckNumber
        '
        Me.lblBeginningCheckNumber.AutoSize = True
        Me.lblBeginningCheckNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblBeginningCheckNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBeginningCheckNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeginningCheckNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBeginningCheckNumber.Location = New System.Drawing.Point(240, 18)
        Me.lblBeginningCheckNumber.Name = "lblBeginningCheckNumber"
        Me.lblBeginningCheckNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBeginningCheckNumber.Size = New System.Drawing.Size(75, 13)
        Me.lblBeginningCheckNumber.TabIndex = 2
        Me.lblBeginningCheckNumber.Text = "First Check #:"
        Me.lblBeginningCheckNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecBeginningCheckNumber
        '
        Me.tfdecBeginningCheckNumber.AcceptsReturn = True
        Me.tfdecBeginningCheckNumber.AlwaysReadOnly = False
        Me.tfdecBeginningCheckNumber.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecBeginningCheckNumber.ClearOnZero = False
        Me.tfdecBeginningCheckNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecBeginningCheckNumber.DecimalCharacter = "."
        Me.tfdecBeginningCheckNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecBeginningCheckNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecBeginningCheckNumber.Location = New System.Drawing.Point(320, 16)
        Me.tfdecBeginningCheckNumber.MaxLength = 0
        Me.tfdecBeginningCheckNumber.Name = "tfdecBeginningCheckNumber"
        Me.tfdecBeginningCheckNumber.NumberOfDecimals = 0
        Me.tfdecBeginningCheckNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecBeginningCheckNumber.Size = New System.Drawing.Size(72, 21)
        Me.tfdecBeginningCheckNumber.TabIndex = 3
        Me.tfdecBeginningCheckNumber.Text = "0"
        Me.tfdecBeginningCheckNumber.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'datCheckDate
        '
        Me.datCheckDate.DateFormat = "MM/dd/yyyy"
        Me.datCheckDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCheckDate.IntValue = 20021220
        Me.datCheckDate.Location = New System.Drawing.Point(113, 16)
        Me.datCheckDate.Name = "datCheckDate"
        Me.datCheckDate.ReadOnly = False
        Me.datCheckDate.Size = New System.Drawing.Size(90, 21)
        Me.datCheckDate.TabIndex = 1
        Me.datCheckDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblCheckDate
        '
        Me.lblCheckDate.AutoSize = True
        Me.lblCheckDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCheckDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCheckDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCheckDate.Location = New System.Drawing.Point(8, 18)
        Me.lblCheckDate.Name = "lblCheckDate"
        Me.lblCheckDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCheckDate.Size = New System.Drawing.Size(66, 13)
        Me.lblCheckDate.TabIndex = 0
        Me.lblCheckDate.Text = "Check Date:"
        Me.lblCheckDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraFilters
        '
        Me.fraFilters.Controls.Add(Me.lnkGetAgentCode)
        Me.fraFilters.Controls.Add(Me.txtAgentName)
        Me.fraFilters.Controls.Add(Me.txtAgentCode)
        Me.fraFilters.Controls.Add(Me.datInvoiceDateTo)
        Me.fraFilters.Controls.Add(Me.lblMaxCreatedDate)
        Me.fraFilters.Controls.Add(Me.lnkGetBillToCode)
        Me.fraFilters.Controls.Add(Me.txtBillToName)
        Me.fraFilters.Controls.Add(Me.txtBillToCode)
        Me.fraFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFilters.Location = New System.Drawing.Point(8, 90)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Size = New System.Drawing.Size(552, 75)
        Me.fraFilters.TabIndex = 1
        Me.fraFilters.TabStop = False
        Me.fraFilters.Text = "Filters"
        '
        'datInvoiceDateTo
        '
        Me.datInvoiceDateTo.DateFormat = "MM/dd/yyyy"
        Me.datInvoiceDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInvoiceDateTo.IntValue = 20021220
        Me.datInvoiceDateTo.Location = New System.Drawing.Point(425, 16)
        Me.datInvoiceDateTo.Name = "datInvoiceDateTo"
        Me.datInvoiceDateTo.ReadOnly = False
        Me.datInvoiceDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datInvoiceDateTo.TabIndex = 4
        Me.datInvoiceDateTo.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblMaxCreatedDate
        '
        Me.lblMaxCreatedDate.AutoSize = True
        Me.lblMaxCreatedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxCreatedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxCreatedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxCreatedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxCreatedDate.Location = New System.Drawing.Point(309, 19)
        Me.lblMaxCreatedDate.Name = "lblMaxCreatedDate"
        Me.lblMaxCreatedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxCreatedDate.Size = New System.Drawing.Size(110, 13)
        Me.lblMaxCreatedDate.TabIndex = 3
        Me.lblMaxCreatedDate.Text = "Get invoices through:"
        Me.lblMaxCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtBillToName.Location = New System.Drawing.Point(127, 16)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(178, 21)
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
        Me.txtBillToCode.Location = New System.Drawing.Point(57, 16)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(64, 21)
        Me.txtBillToCode.TabIndex = 1
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 43)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(41, 13)
        Me.lnkGetAgentCode.TabIndex = 5
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Payee:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(127, 43)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(178, 21)
        Me.txtAgentName.TabIndex = 7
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
        Me.txtAgentCode.Location = New System.Drawing.Point(57, 43)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentCode.TabIndex = 6
        '
        'frmAPCreateTransactions
        '
        Me.ClientSize = New System.Drawing.Size(568, 309)
        Me.Controls.Add(Me.fraFilters)
        Me.Controls.Add(Me.fraCheckOptions)
        Me.Controls.Add(Me.fraInvoices)
        Me.MinimumSize = New System.Drawing.Size(576, 288)
        Me.Name = "frmAPCreateTransactions"
        Me.Text = "Create Checks"
        Me.fraInvoices.ResumeLayout(False)
        Me.fraInvoices.PerformLayout()
        Me.fraCheckOptions.ResumeLayout(False)
        Me.fraCheckOptions.PerformLayout()
        Me.fraFilters.ResumeLayout(False)
        Me.fraFilters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
