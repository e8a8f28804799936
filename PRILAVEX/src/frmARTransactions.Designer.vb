<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARTransactions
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
    Friend WithEvents fraAvailableFunds As System.Windows.Forms.GroupBox
    Friend WithEvents fraOpenInvoices As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwTransactions As PRILAVEX.ctlTFListview
    Friend WithEvents lnkAddTransaction As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteTransaction As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fraCustomer As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents cboReceiptType As System.Windows.Forms.ComboBox
    Friend WithEvents txtReceiptNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents datReceiptDate As PRILAVEX.ctlTFDate
    Friend WithEvents tfdecReceiptAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecRemainingBalance As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkApplyFunds As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreateMemo As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents datPostDate As PRILAVEX.ctlTFDate
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecAmountToApply As PRILAVEX.ctlTFDecimal
    Friend WithEvents cboCMReasons As System.Windows.Forms.ComboBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblReceiptNumber As System.Windows.Forms.Label
    Friend WithEvents lblInvoicesTotalSelectedData As System.Windows.Forms.Label
    Friend WithEvents lblInvoicesTotalSelected As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBankAccount As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraAvailableFunds = New System.Windows.Forms.GroupBox
        Me.cboBankAccount = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblReason = New System.Windows.Forms.Label
        Me.cboCMReasons = New System.Windows.Forms.ComboBox
        Me.txtReceiptNumber = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboReceiptType = New System.Windows.Forms.ComboBox
        Me.tfdecReceiptAmount = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblReceiptNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datReceiptDate = New PRILAVEX.ctlTFDate
        Me.lnkDeleteTransaction = New System.Windows.Forms.LinkLabel
        Me.lnkAddTransaction = New System.Windows.Forms.LinkLabel
        Me.tflvwTransactions = New PRILAVEX.ctlTFListview
        Me.fraOpenInvoices = New System.Windows.Forms.GroupBox
        Me.lblInvoicesTotalSelectedData = New System.Windows.Forms.Label
        Me.lblInvoicesTotalSelected = New System.Windows.Forms.Label
        Me.tfdecAmountToApply = New PRILAVEX.ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.datPostDate = New PRILAVEX.ctlTFDate
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.lnkCreateMemo = New System.Windows.Forms.LinkLabel
        Me.lnkApplyFunds = New System.Windows.Forms.LinkLabel
        Me.tfdecRemainingBalance = New PRILAVEX.ctlTFDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.fraCustomer = New System.Windows.Forms.GroupBox
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox
        Me.fraAvailableFunds.SuspendLayout()
        Me.fraOpenInvoices.SuspendLayout()
        Me.fraCustomer.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAvailableFunds
        '
        Me.fraAvailableFunds.Controls.Add(Me.cboBankAccount)
        Me.fraAvailableFunds.Controls.Add(Me.Label2)
        Me.fraAvailableFunds.Controls.Add(Me.lblReason)
        Me.fraAvailableFunds.Controls.Add(Me.cboCMReasons)
        Me.fraAvailableFunds.Controls.Add(Me.txtReceiptNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label5)
        Me.fraAvailableFunds.Controls.Add(Me.cboReceiptType)
        Me.fraAvailableFunds.Controls.Add(Me.tfdecReceiptAmount)
        Me.fraAvailableFunds.Controls.Add(Me.Label3)
        Me.fraAvailableFunds.Controls.Add(Me.lblReceiptNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label1)
        Me.fraAvailableFunds.Controls.Add(Me.datReceiptDate)
        Me.fraAvailableFunds.Controls.Add(Me.lnkDeleteTransaction)
        Me.fraAvailableFunds.Controls.Add(Me.lnkAddTransaction)
        Me.fraAvailableFunds.Controls.Add(Me.tflvwTransactions)
        Me.fraAvailableFunds.Location = New System.Drawing.Point(5, 50)
        Me.fraAvailableFunds.Name = "fraAvailableFunds"
        Me.fraAvailableFunds.Size = New System.Drawing.Size(483, 168)
        Me.fraAvailableFunds.TabIndex = 1
        Me.fraAvailableFunds.TabStop = False
        Me.fraAvailableFunds.Text = "Available Funds to Apply"
        '
        'cboBankAccount
        '
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.Location = New System.Drawing.Point(328, 66)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.Size = New System.Drawing.Size(88, 21)
        Me.cboBankAccount.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(240, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Credit Bank Acct"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(8, 66)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 2
        Me.lblReason.Text = "Reason"
        Me.lblReason.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCMReasons
        '
        Me.cboCMReasons.Location = New System.Drawing.Point(96, 66)
        Me.cboCMReasons.Name = "cboCMReasons"
        Me.cboCMReasons.Size = New System.Drawing.Size(136, 21)
        Me.cboCMReasons.TabIndex = 3
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.AlwaysReadOnly = False
        Me.txtReceiptNumber.Location = New System.Drawing.Point(96, 45)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(136, 20)
        Me.txtReceiptNumber.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Receipt Type"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboReceiptType
        '
        Me.cboReceiptType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiptType.Location = New System.Drawing.Point(96, 21)
        Me.cboReceiptType.Name = "cboReceiptType"
        Me.cboReceiptType.Size = New System.Drawing.Size(136, 21)
        Me.cboReceiptType.TabIndex = 1
        '
        'tfdecReceiptAmount
        '
        Me.tfdecReceiptAmount.AlwaysReadOnly = False
        Me.tfdecReceiptAmount.ClearOnZero = True
        Me.tfdecReceiptAmount.DecimalCharacter = "."
        Me.tfdecReceiptAmount.Location = New System.Drawing.Point(328, 45)
        Me.tfdecReceiptAmount.Name = "tfdecReceiptAmount"
        Me.tfdecReceiptAmount.NumberOfDecimals = 2
        Me.tfdecReceiptAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecReceiptAmount.TabIndex = 8
        Me.tfdecReceiptAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecReceiptAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(240, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Receipt Amt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReceiptNumber
        '
        Me.lblReceiptNumber.AutoSize = True
        Me.lblReceiptNumber.Location = New System.Drawing.Point(8, 45)
        Me.lblReceiptNumber.Name = "lblReceiptNumber"
        Me.lblReceiptNumber.Size = New System.Drawing.Size(61, 13)
        Me.lblReceiptNumber.TabIndex = 2
        Me.lblReceiptNumber.Text = "Receipt No"
        Me.lblReceiptNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(240, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Receipt Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datReceiptDate
        '
        Me.datReceiptDate.DateFormat = "MM/dd/yyyy"
        Me.datReceiptDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReceiptDate.IntValue = 20031118
        Me.datReceiptDate.Location = New System.Drawing.Point(328, 21)
        Me.datReceiptDate.Name = "datReceiptDate"
        Me.datReceiptDate.ReadOnly = False
        Me.datReceiptDate.Size = New System.Drawing.Size(90, 21)
        Me.datReceiptDate.TabIndex = 6
        Me.datReceiptDate.Value = New Date(2003, 11, 18, 0, 0, 0, 0)
        '
        'lnkDeleteTransaction
        '
        Me.lnkDeleteTransaction.Location = New System.Drawing.Point(432, 43)
        Me.lnkDeleteTransaction.Name = "lnkDeleteTransaction"
        Me.lnkDeleteTransaction.Size = New System.Drawing.Size(40, 16)
        Me.lnkDeleteTransaction.TabIndex = 10
        Me.lnkDeleteTransaction.TabStop = True
        Me.lnkDeleteTransaction.Text = "Delete"
        Me.lnkDeleteTransaction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddTransaction
        '
        Me.lnkAddTransaction.Location = New System.Drawing.Point(432, 21)
        Me.lnkAddTransaction.Name = "lnkAddTransaction"
        Me.lnkAddTransaction.Size = New System.Drawing.Size(40, 16)
        Me.lnkAddTransaction.TabIndex = 9
        Me.lnkAddTransaction.TabStop = True
        Me.lnkAddTransaction.Text = "Add"
        Me.lnkAddTransaction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwTransactions
        '
        Me.tflvwTransactions.CanSort = True
        Me.tflvwTransactions.CheckedColumnName = Nothing
        Me.tflvwTransactions.FullRowSelect = True
        Me.tflvwTransactions.HideSelection = False
        Me.tflvwTransactions.Location = New System.Drawing.Point(8, 93)
        Me.tflvwTransactions.MultiSelect = False
        Me.tflvwTransactions.Name = "tflvwTransactions"
        Me.tflvwTransactions.Size = New System.Drawing.Size(464, 64)
        Me.tflvwTransactions.TabIndex = 11
        Me.tflvwTransactions.TFDefaultColumnWidths = ""
        Me.tflvwTransactions.UseCompatibleStateImageBehavior = False
        Me.tflvwTransactions.View = System.Windows.Forms.View.Details
        '
        'fraOpenInvoices
        '
        Me.fraOpenInvoices.Controls.Add(Me.lblInvoicesTotalSelectedData)
        Me.fraOpenInvoices.Controls.Add(Me.lblInvoicesTotalSelected)
        Me.fraOpenInvoices.Controls.Add(Me.tfdecAmountToApply)
        Me.fraOpenInvoices.Controls.Add(Me.Label7)
        Me.fraOpenInvoices.Controls.Add(Me.Label6)
        Me.fraOpenInvoices.Controls.Add(Me.datPostDate)
        Me.fraOpenInvoices.Controls.Add(Me.tflvwInvoices)
        Me.fraOpenInvoices.Controls.Add(Me.lnkCreateMemo)
        Me.fraOpenInvoices.Controls.Add(Me.lnkApplyFunds)
        Me.fraOpenInvoices.Controls.Add(Me.tfdecRemainingBalance)
        Me.fraOpenInvoices.Controls.Add(Me.Label4)
        Me.fraOpenInvoices.Location = New System.Drawing.Point(5, 221)
        Me.fraOpenInvoices.Name = "fraOpenInvoices"
        Me.fraOpenInvoices.Size = New System.Drawing.Size(483, 171)
        Me.fraOpenInvoices.TabIndex = 2
        Me.fraOpenInvoices.TabStop = False
        Me.fraOpenInvoices.Text = "Open Invoices"
        '
        'lblInvoicesTotalSelectedData
        '
        Me.lblInvoicesTotalSelectedData.AutoSize = True
        Me.lblInvoicesTotalSelectedData.Location = New System.Drawing.Point(269, 136)
        Me.lblInvoicesTotalSelectedData.Name = "lblInvoicesTotalSelectedData"
        Me.lblInvoicesTotalSelectedData.Size = New System.Drawing.Size(34, 13)
        Me.lblInvoicesTotalSelectedData.TabIndex = 12
        Me.lblInvoicesTotalSelectedData.Text = "$0.00"
        Me.lblInvoicesTotalSelectedData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInvoicesTotalSelected
        '
        Me.lblInvoicesTotalSelected.AutoSize = True
        Me.lblInvoicesTotalSelected.Location = New System.Drawing.Point(180, 136)
        Me.lblInvoicesTotalSelected.Name = "lblInvoicesTotalSelected"
        Me.lblInvoicesTotalSelected.Size = New System.Drawing.Size(79, 13)
        Me.lblInvoicesTotalSelected.TabIndex = 11
        Me.lblInvoicesTotalSelected.Text = "Total Selected:"
        Me.lblInvoicesTotalSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tfdecAmountToApply
        '
        Me.tfdecAmountToApply.AlwaysReadOnly = False
        Me.tfdecAmountToApply.ClearOnZero = True
        Me.tfdecAmountToApply.DecimalCharacter = "."
        Me.tfdecAmountToApply.Location = New System.Drawing.Point(96, 40)
        Me.tfdecAmountToApply.Name = "tfdecAmountToApply"
        Me.tfdecAmountToApply.NumberOfDecimals = 2
        Me.tfdecAmountToApply.Size = New System.Drawing.Size(88, 20)
        Me.tfdecAmountToApply.TabIndex = 3
        Me.tfdecAmountToApply.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Amt to Apply"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(206, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Post Date"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'datPostDate
        '
        Me.datPostDate.DateFormat = "MM/dd/yyyy"
        Me.datPostDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPostDate.IntValue = 20031118
        Me.datPostDate.Location = New System.Drawing.Point(267, 18)
        Me.datPostDate.Name = "datPostDate"
        Me.datPostDate.ReadOnly = False
        Me.datPostDate.Size = New System.Drawing.Size(90, 21)
        Me.datPostDate.TabIndex = 5
        Me.datPostDate.Value = New Date(2003, 11, 18, 0, 0, 0, 0)
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 72)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(464, 56)
        Me.tflvwInvoices.TabIndex = 8
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'lnkCreateMemo
        '
        Me.lnkCreateMemo.AutoSize = True
        Me.lnkCreateMemo.Location = New System.Drawing.Point(267, 42)
        Me.lnkCreateMemo.Name = "lnkCreateMemo"
        Me.lnkCreateMemo.Size = New System.Drawing.Size(70, 13)
        Me.lnkCreateMemo.TabIndex = 7
        Me.lnkCreateMemo.TabStop = True
        Me.lnkCreateMemo.Text = "Create Memo"
        Me.lnkCreateMemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkApplyFunds
        '
        Me.lnkApplyFunds.Location = New System.Drawing.Point(206, 42)
        Me.lnkApplyFunds.Name = "lnkApplyFunds"
        Me.lnkApplyFunds.Size = New System.Drawing.Size(40, 16)
        Me.lnkApplyFunds.TabIndex = 6
        Me.lnkApplyFunds.TabStop = True
        Me.lnkApplyFunds.Text = "Apply"
        Me.lnkApplyFunds.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tfdecRemainingBalance
        '
        Me.tfdecRemainingBalance.AlwaysReadOnly = True
        Me.tfdecRemainingBalance.ClearOnZero = True
        Me.tfdecRemainingBalance.DecimalCharacter = "."
        Me.tfdecRemainingBalance.Location = New System.Drawing.Point(97, 18)
        Me.tfdecRemainingBalance.Name = "tfdecRemainingBalance"
        Me.tfdecRemainingBalance.NumberOfDecimals = 2
        Me.tfdecRemainingBalance.ReadOnly = True
        Me.tfdecRemainingBalance.Size = New System.Drawing.Size(88, 20)
        Me.tfdecRemainingBalance.TabIndex = 1
        Me.tfdecRemainingBalance.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Available Funds"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraCustomer
        '
        Me.fraCustomer.Controls.Add(Me.txtBillToName)
        Me.fraCustomer.Controls.Add(Me.lnkClose)
        Me.fraCustomer.Controls.Add(Me.lnkGetBillToCode)
        Me.fraCustomer.Controls.Add(Me.txtBillToCode)
        Me.fraCustomer.Location = New System.Drawing.Point(5, 3)
        Me.fraCustomer.Name = "fraCustomer"
        Me.fraCustomer.Size = New System.Drawing.Size(483, 45)
        Me.fraCustomer.TabIndex = 0
        Me.fraCustomer.TabStop = False
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(102, 17)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(306, 20)
        Me.txtBillToName.TabIndex = 2
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(432, 17)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(40, 16)
        Me.lnkClose.TabIndex = 3
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Done"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 0)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(36, 13)
        Me.lnkGetBillToCode.TabIndex = 0
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To"
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.Location = New System.Drawing.Point(8, 17)
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 20)
        Me.txtBillToCode.TabIndex = 1
        '
        'frmARTransactions
        '
        Me.ClientSize = New System.Drawing.Size(496, 398)
        Me.Controls.Add(Me.fraCustomer)
        Me.Controls.Add(Me.fraOpenInvoices)
        Me.Controls.Add(Me.fraAvailableFunds)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(504, 392)
        Me.Name = "frmARTransactions"
        Me.Text = "A/R Transactions"
        Me.fraAvailableFunds.ResumeLayout(False)
        Me.fraAvailableFunds.PerformLayout()
        Me.fraOpenInvoices.ResumeLayout(False)
        Me.fraOpenInvoices.PerformLayout()
        Me.fraCustomer.ResumeLayout(False)
        Me.fraCustomer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
