<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.txtPRONumber = New ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lnkPrintSelected = New System.Windows.Forms.LinkLabel
        Me.tfdecLoadID = New ctlTFDecimal
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.chkReturnCosts = New System.Windows.Forms.CheckBox
        Me.chkReturnCharges = New System.Windows.Forms.CheckBox
        Me.chkBalanceDueOnly = New System.Windows.Forms.CheckBox
        Me.datInvoiceDateTo = New ctlTFDate
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkGetBillAsCode = New System.Windows.Forms.LinkLabel
        Me.txtBillAsName = New ctlTFTextBox
        Me.txtBillAsCode = New ctlTFTextBox
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lblInvoicePrintStatus = New System.Windows.Forms.Label
        Me.cboPrintStatus = New System.Windows.Forms.ComboBox
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.lnkFind = New System.Windows.Forms.LinkLabel
        Me.txtBillToName = New ctlTFTextBox
        Me.datInvoiceDateFrom = New ctlTFDate
        Me.lblInvoiceDateFrom = New System.Windows.Forms.Label
        Me.txtBillToCode = New ctlTFTextBox
        Me.tflvwResults = New ctlTFListview
        Me.txtInvoiceNumber = New ctlTFTextBox
        Me.lblInvoiceNumber = New System.Windows.Forms.Label
        Me.lblSearchResults = New System.Windows.Forms.Label
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkDeselectAll)
        Me.fraMain.Controls.Add(Me.lnkSelectAll)
        Me.fraMain.Controls.Add(Me.txtPRONumber)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.lnkPrintSelected)
        Me.fraMain.Controls.Add(Me.tfdecLoadID)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.chkReturnCosts)
        Me.fraMain.Controls.Add(Me.chkReturnCharges)
        Me.fraMain.Controls.Add(Me.chkBalanceDueOnly)
        Me.fraMain.Controls.Add(Me.datInvoiceDateTo)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.lnkGetBillAsCode)
        Me.fraMain.Controls.Add(Me.txtBillAsName)
        Me.fraMain.Controls.Add(Me.txtBillAsCode)
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lblInvoicePrintStatus)
        Me.fraMain.Controls.Add(Me.cboPrintStatus)
        Me.fraMain.Controls.Add(Me.lnkGetBillToCode)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.datInvoiceDateFrom)
        Me.fraMain.Controls.Add(Me.lblInvoiceDateFrom)
        Me.fraMain.Controls.Add(Me.txtBillToCode)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtInvoiceNumber)
        Me.fraMain.Controls.Add(Me.lblInvoiceNumber)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 2)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(608, 319)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(67, 297)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(62, 13)
        Me.lnkDeselectAll.TabIndex = 28
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(9, 297)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(50, 13)
        Me.lnkSelectAll.TabIndex = 27
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AcceptsReturn = True
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.BackColor = System.Drawing.Color.White
        Me.txtPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumber.Location = New System.Drawing.Point(275, 103)
        Me.txtPRONumber.MaxLength = 0
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumber.Size = New System.Drawing.Size(88, 21)
        Me.txtPRONumber.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(227, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "PRO #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkPrintSelected
        '
        Me.lnkPrintSelected.AutoSize = True
        Me.lnkPrintSelected.Location = New System.Drawing.Point(407, 111)
        Me.lnkPrintSelected.Name = "lnkPrintSelected"
        Me.lnkPrintSelected.Size = New System.Drawing.Size(116, 13)
        Me.lnkPrintSelected.TabIndex = 22
        Me.lnkPrintSelected.TabStop = True
        Me.lnkPrintSelected.Text = "Print Selected Invoices"
        Me.lnkPrintSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.tfdecLoadID.Location = New System.Drawing.Point(86, 103)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 21)
        Me.tfdecLoadID.TabIndex = 11
        Me.tfdecLoadID.Tag = "Load\LoadID\="
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Load ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearchIn.Location = New System.Drawing.Point(373, 9)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 58)
        Me.fraSearchIn.TabIndex = 18
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Invoices For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 15)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'chkReturnCosts
        '
        Me.chkReturnCosts.Location = New System.Drawing.Point(525, 80)
        Me.chkReturnCosts.Name = "chkReturnCosts"
        Me.chkReturnCosts.Size = New System.Drawing.Size(44, 16)
        Me.chkReturnCosts.TabIndex = 21
        Me.chkReturnCosts.Text = "A/P"
        '
        'chkReturnCharges
        '
        Me.chkReturnCharges.Location = New System.Drawing.Point(479, 80)
        Me.chkReturnCharges.Name = "chkReturnCharges"
        Me.chkReturnCharges.Size = New System.Drawing.Size(44, 16)
        Me.chkReturnCharges.TabIndex = 20
        Me.chkReturnCharges.Text = "A/R"
        '
        'chkBalanceDueOnly
        '
        Me.chkBalanceDueOnly.Location = New System.Drawing.Point(372, 80)
        Me.chkBalanceDueOnly.Name = "chkBalanceDueOnly"
        Me.chkBalanceDueOnly.Size = New System.Drawing.Size(113, 16)
        Me.chkBalanceDueOnly.TabIndex = 19
        Me.chkBalanceDueOnly.Text = "Balance Due Only"
        '
        'datInvoiceDateTo
        '
        Me.datInvoiceDateTo.DateFormat = "MM/dd/yyyy"
        Me.datInvoiceDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInvoiceDateTo.IntValue = 0
        Me.datInvoiceDateTo.Location = New System.Drawing.Point(275, 80)
        Me.datInvoiceDateTo.Name = "datInvoiceDateTo"
        Me.datInvoiceDateTo.ReadOnly = False
        Me.datInvoiceDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datInvoiceDateTo.TabIndex = 15
        Me.datInvoiceDateTo.Value = New Date(CType(0, Long))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(221, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "through:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillAsCode
        '
        Me.lnkGetBillAsCode.Location = New System.Drawing.Point(8, 37)
        Me.lnkGetBillAsCode.Name = "lnkGetBillAsCode"
        Me.lnkGetBillAsCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetBillAsCode.TabIndex = 3
        Me.lnkGetBillAsCode.TabStop = True
        Me.lnkGetBillAsCode.Text = "Remit To:"
        '
        'txtBillAsName
        '
        Me.txtBillAsName.AlwaysReadOnly = True
        Me.txtBillAsName.Location = New System.Drawing.Point(179, 37)
        Me.txtBillAsName.Name = "txtBillAsName"
        Me.txtBillAsName.ReadOnly = True
        Me.txtBillAsName.Size = New System.Drawing.Size(184, 21)
        Me.txtBillAsName.TabIndex = 5
        Me.txtBillAsName.TabStop = False
        '
        'txtBillAsCode
        '
        Me.txtBillAsCode.AcceptsReturn = True
        Me.txtBillAsCode.AlwaysReadOnly = False
        Me.txtBillAsCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillAsCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillAsCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillAsCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillAsCode.Location = New System.Drawing.Point(86, 37)
        Me.txtBillAsCode.MaxLength = 0
        Me.txtBillAsCode.Name = "txtBillAsCode"
        Me.txtBillAsCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillAsCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillAsCode.TabIndex = 4
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(552, 37)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 24
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInvoicePrintStatus
        '
        Me.lblInvoicePrintStatus.AutoSize = True
        Me.lblInvoicePrintStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoicePrintStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoicePrintStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoicePrintStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoicePrintStatus.Location = New System.Drawing.Point(8, 80)
        Me.lblInvoicePrintStatus.Name = "lblInvoicePrintStatus"
        Me.lblInvoicePrintStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoicePrintStatus.Size = New System.Drawing.Size(67, 13)
        Me.lblInvoicePrintStatus.TabIndex = 8
        Me.lblInvoicePrintStatus.Text = "Print Status:"
        Me.lblInvoicePrintStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPrintStatus
        '
        Me.cboPrintStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPrintStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPrintStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrintStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPrintStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPrintStatus.Location = New System.Drawing.Point(86, 80)
        Me.cboPrintStatus.Name = "cboPrintStatus"
        Me.cboPrintStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPrintStatus.Size = New System.Drawing.Size(90, 21)
        Me.cboPrintStatus.TabIndex = 9
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 15)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(552, 15)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 16)
        Me.lnkFind.TabIndex = 23
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(179, 15)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(184, 21)
        Me.txtBillToName.TabIndex = 2
        Me.txtBillToName.TabStop = False
        '
        'datInvoiceDateFrom
        '
        Me.datInvoiceDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datInvoiceDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInvoiceDateFrom.IntValue = 0
        Me.datInvoiceDateFrom.Location = New System.Drawing.Point(275, 58)
        Me.datInvoiceDateFrom.Name = "datInvoiceDateFrom"
        Me.datInvoiceDateFrom.ReadOnly = False
        Me.datInvoiceDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datInvoiceDateFrom.TabIndex = 13
        Me.datInvoiceDateFrom.Value = New Date(CType(0, Long))
        '
        'lblInvoiceDateFrom
        '
        Me.lblInvoiceDateFrom.AutoSize = True
        Me.lblInvoiceDateFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceDateFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceDateFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceDateFrom.Location = New System.Drawing.Point(192, 58)
        Me.lblInvoiceDateFrom.Name = "lblInvoiceDateFrom"
        Me.lblInvoiceDateFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceDateFrom.Size = New System.Drawing.Size(77, 13)
        Me.lblInvoiceDateFrom.TabIndex = 12
        Me.lblInvoiceDateFrom.Text = "Invoice Dates:"
        Me.lblInvoiceDateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(86, 15)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillToCode.TabIndex = 1
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckBoxes = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 143)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(590, 148)
        Me.tflvwResults.TabIndex = 26
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtInvoiceNumber
        '
        Me.txtInvoiceNumber.AcceptsReturn = True
        Me.txtInvoiceNumber.AlwaysReadOnly = False
        Me.txtInvoiceNumber.BackColor = System.Drawing.Color.White
        Me.txtInvoiceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceNumber.Location = New System.Drawing.Point(86, 58)
        Me.txtInvoiceNumber.MaxLength = 0
        Me.txtInvoiceNumber.Name = "txtInvoiceNumber"
        Me.txtInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceNumber.Size = New System.Drawing.Size(88, 21)
        Me.txtInvoiceNumber.TabIndex = 7
        '
        'lblInvoiceNumber
        '
        Me.lblInvoiceNumber.AutoSize = True
        Me.lblInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceNumber.Location = New System.Drawing.Point(8, 58)
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.lblInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceNumber.Size = New System.Drawing.Size(57, 13)
        Me.lblInvoiceNumber.TabIndex = 6
        Me.lblInvoiceNumber.Text = "Invoice #:"
        Me.lblInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 127)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
        Me.lblSearchResults.TabIndex = 25
        Me.lblSearchResults.Text = "Search Results:"
        '
        'frmInvoiceSearch
        '
        Me.ClientSize = New System.Drawing.Size(624, 333)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(632, 345)
        Me.Name = "frmInvoiceSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Invoices"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As ctlTFTextBox
    Public WithEvents txtBillToCode As ctlTFTextBox
    Friend WithEvents lnkGetBillAsCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillAsName As ctlTFTextBox
    Public WithEvents txtBillAsCode As ctlTFTextBox
    Public WithEvents lblInvoiceDateFrom As System.Windows.Forms.Label
    Public WithEvents txtInvoiceNumber As ctlTFTextBox
    Public WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblInvoicePrintStatus As System.Windows.Forms.Label
    Friend WithEvents datInvoiceDateTo As ctlTFDate
    Public WithEvents cboPrintStatus As System.Windows.Forms.ComboBox
    Friend WithEvents datInvoiceDateFrom As ctlTFDate
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents chkBalanceDueOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkReturnCharges As System.Windows.Forms.CheckBox
    Friend WithEvents chkReturnCosts As System.Windows.Forms.CheckBox
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Public WithEvents tfdecLoadID As ctlTFDecimal
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkPrintSelected As System.Windows.Forms.LinkLabel
    Public WithEvents txtPRONumber As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
End Class
