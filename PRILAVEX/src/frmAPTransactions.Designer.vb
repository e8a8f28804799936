Partial Class frmAPTransactions
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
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
        Me.fraAvailableFunds = New System.Windows.Forms.GroupBox
        Me.cboBankAccount = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblReason = New System.Windows.Forms.Label
        Me.cboCMReasons = New System.Windows.Forms.ComboBox
        Me.txtPaymentNumber = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPaymentType = New System.Windows.Forms.ComboBox
        Me.tfdecPaymentAmount = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPaymentNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datPaymentDate = New PRILAVEX.ctlTFDate
        Me.lnkDeleteTransaction = New System.Windows.Forms.LinkLabel
        Me.lnkAddTransaction = New System.Windows.Forms.LinkLabel
        Me.tflvwTransactions = New PRILAVEX.ctlTFListview
        Me.fraOpenInvoices = New System.Windows.Forms.GroupBox
        Me.lblInvoicesTotalSelectedData = New System.Windows.Forms.Label
        Me.lblInvoicesTotalSelected = New System.Windows.Forms.Label
        Me.lnkCreateMemo = New System.Windows.Forms.LinkLabel
        Me.tfdecAmountToApply = New PRILAVEX.ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.datPostDate = New PRILAVEX.ctlTFDate
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.lnkApplyFunds = New System.Windows.Forms.LinkLabel
        Me.tfdecRemainingBalance = New PRILAVEX.ctlTFDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.fraCustomer = New System.Windows.Forms.GroupBox
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lnkGetAentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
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
        Me.fraAvailableFunds.Controls.Add(Me.txtPaymentNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label5)
        Me.fraAvailableFunds.Controls.Add(Me.cboPaymentType)
        Me.fraAvailableFunds.Controls.Add(Me.tfdecPaymentAmount)
        Me.fraAvailableFunds.Controls.Add(Me.Label3)
        Me.fraAvailableFunds.Controls.Add(Me.lblPaymentNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label1)
        Me.fraAvailableFunds.Controls.Add(Me.datPaymentDate)
        Me.fraAvailableFunds.Controls.Add(Me.lnkDeleteTransaction)
        Me.fraAvailableFunds.Controls.Add(Me.lnkAddTransaction)
        Me.fraAvailableFunds.Controls.Add(Me.tflvwTransactions)
        Me.fraAvailableFunds.Location = New System.Drawing.Point(5, 50)
        Me.fraAvailableFunds.Name = "fraAvailableFunds"
        Me.fraAvailableFunds.Size = New System.Drawing.Size(483, 190)
        Me.fraAvailableFunds.TabIndex = 0
        Me.fraAvailableFunds.TabStop = False
        Me.fraAvailableFunds.Text = "Available Funds to Apply"
        '
        'cboBankAccount
        '
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.DropDownWidth = 200
        Me.cboBankAccount.Location = New System.Drawing.Point(331, 68)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.Size = New System.Drawing.Size(88, 21)
        Me.cboBankAccount.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(238, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Funding Bank Acct"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReason
        '
        Me.lblReason.AutoSize = True
        Me.lblReason.Location = New System.Drawing.Point(8, 68)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(44, 13)
        Me.lblReason.TabIndex = 8
        Me.lblReason.Text = "Reason"
        Me.lblReason.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboCMReasons
        '
        Me.cboCMReasons.Location = New System.Drawing.Point(96, 68)
        Me.cboCMReasons.Name = "cboCMReasons"
        Me.cboCMReasons.Size = New System.Drawing.Size(136, 21)
        Me.cboCMReasons.TabIndex = 9
        '
        'txtPaymentNumber
        '
        Me.txtPaymentNumber.AlwaysReadOnly = False
        Me.txtPaymentNumber.Location = New System.Drawing.Point(96, 45)
        Me.txtPaymentNumber.Name = "txtPaymentNumber"
        Me.txtPaymentNumber.Size = New System.Drawing.Size(136, 19)
        Me.txtPaymentNumber.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Payment Type"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentType
        '
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.Location = New System.Drawing.Point(96, 21)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(136, 21)
        Me.cboPaymentType.TabIndex = 1
        '
        'tfdecPaymentAmount
        '
        Me.tfdecPaymentAmount.AlwaysReadOnly = False
        Me.tfdecPaymentAmount.ClearOnZero = True
        Me.tfdecPaymentAmount.DecimalCharacter = "."
        Me.tfdecPaymentAmount.Location = New System.Drawing.Point(331, 45)
        Me.tfdecPaymentAmount.Name = "tfdecPaymentAmount"
        Me.tfdecPaymentAmount.NumberOfDecimals = 2
        Me.tfdecPaymentAmount.Size = New System.Drawing.Size(88, 19)
        Me.tfdecPaymentAmount.TabIndex = 7
        Me.tfdecPaymentAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPaymentAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(238, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Payment Amt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaymentNumber
        '
        Me.lblPaymentNumber.AutoSize = True
        Me.lblPaymentNumber.Location = New System.Drawing.Point(8, 45)
        Me.lblPaymentNumber.Name = "lblPaymentNumber"
        Me.lblPaymentNumber.Size = New System.Drawing.Size(65, 13)
        Me.lblPaymentNumber.TabIndex = 4
        Me.lblPaymentNumber.Text = "Payment No"
        Me.lblPaymentNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(238, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Payment Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPaymentDate
        '
        Me.datPaymentDate.DateFormat = "MM/dd/yyyy"
        Me.datPaymentDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaymentDate.IntValue = 20031118
        Me.datPaymentDate.Location = New System.Drawing.Point(331, 21)
        Me.datPaymentDate.Name = "datPaymentDate"
        Me.datPaymentDate.ReadOnly = False
        Me.datPaymentDate.Size = New System.Drawing.Size(90, 21)
        Me.datPaymentDate.TabIndex = 3
        Me.datPaymentDate.Value = New Date(2003, 11, 18, 0, 0, 0, 0)
        '
        'lnkDeleteTransaction
        '
        Me.lnkDeleteTransaction.Location = New System.Drawing.Point(432, 43)
        Me.lnkDeleteTransaction.Name = "lnkDeleteTransaction"
        Me.lnkDeleteTransaction.Size = New System.Drawing.Size(40, 16)
        Me.lnkDeleteTransaction.TabIndex = 13
        Me.lnkDeleteTransaction.TabStop = True
        Me.lnkDeleteTransaction.Text = "Delete"
        Me.lnkDeleteTransaction.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddTransaction
        '
        Me.lnkAddTransaction.Location = New System.Drawing.Point(432, 21)
        Me.lnkAddTransaction.Name = "lnkAddTransaction"
        Me.lnkAddTransaction.Size = New System.Drawing.Size(40, 16)
        Me.lnkAddTransaction.TabIndex = 12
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
        Me.tflvwTransactions.Location = New System.Drawing.Point(8, 96)
        Me.tflvwTransactions.MultiSelect = False
        Me.tflvwTransactions.Name = "tflvwTransactions"
        Me.tflvwTransactions.Size = New System.Drawing.Size(464, 88)
        Me.tflvwTransactions.TabIndex = 14
        Me.tflvwTransactions.TFDefaultColumnWidths = ""
        Me.tflvwTransactions.UseCompatibleStateImageBehavior = False
        Me.tflvwTransactions.View = System.Windows.Forms.View.Details
        '
        'fraOpenInvoices
        '
        Me.fraOpenInvoices.Controls.Add(Me.lblInvoicesTotalSelectedData)
        Me.fraOpenInvoices.Controls.Add(Me.lblInvoicesTotalSelected)
        Me.fraOpenInvoices.Controls.Add(Me.lnkCreateMemo)
        Me.fraOpenInvoices.Controls.Add(Me.tfdecAmountToApply)
        Me.fraOpenInvoices.Controls.Add(Me.Label7)
        Me.fraOpenInvoices.Controls.Add(Me.Label6)
        Me.fraOpenInvoices.Controls.Add(Me.datPostDate)
        Me.fraOpenInvoices.Controls.Add(Me.tflvwInvoices)
        Me.fraOpenInvoices.Controls.Add(Me.lnkApplyFunds)
        Me.fraOpenInvoices.Controls.Add(Me.tfdecRemainingBalance)
        Me.fraOpenInvoices.Controls.Add(Me.Label4)
        Me.fraOpenInvoices.Location = New System.Drawing.Point(5, 248)
        Me.fraOpenInvoices.Name = "fraOpenInvoices"
        Me.fraOpenInvoices.Size = New System.Drawing.Size(483, 184)
        Me.fraOpenInvoices.TabIndex = 2
        Me.fraOpenInvoices.TabStop = False
        Me.fraOpenInvoices.Text = "Open Invoices"
        '
        'lblInvoicesTotalSelectedData
        '
        Me.lblInvoicesTotalSelectedData.AutoSize = True
        Me.lblInvoicesTotalSelectedData.Location = New System.Drawing.Point(296, 160)
        Me.lblInvoicesTotalSelectedData.Name = "lblInvoicesTotalSelectedData"
        Me.lblInvoicesTotalSelectedData.Size = New System.Drawing.Size(34, 13)
        Me.lblInvoicesTotalSelectedData.TabIndex = 10
        Me.lblInvoicesTotalSelectedData.Text = "$0.00"
        Me.lblInvoicesTotalSelectedData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInvoicesTotalSelected
        '
        Me.lblInvoicesTotalSelected.AutoSize = True
        Me.lblInvoicesTotalSelected.Location = New System.Drawing.Point(207, 160)
        Me.lblInvoicesTotalSelected.Name = "lblInvoicesTotalSelected"
        Me.lblInvoicesTotalSelected.Size = New System.Drawing.Size(79, 13)
        Me.lblInvoicesTotalSelected.TabIndex = 9
        Me.lblInvoicesTotalSelected.Text = "Total Selected:"
        Me.lblInvoicesTotalSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCreateMemo
        '
        Me.lnkCreateMemo.AutoSize = True
        Me.lnkCreateMemo.Location = New System.Drawing.Point(267, 43)
        Me.lnkCreateMemo.Name = "lnkCreateMemo"
        Me.lnkCreateMemo.Size = New System.Drawing.Size(70, 13)
        Me.lnkCreateMemo.TabIndex = 7
        Me.lnkCreateMemo.TabStop = True
        Me.lnkCreateMemo.Text = "Create Memo"
        Me.lnkCreateMemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tfdecAmountToApply
        '
        Me.tfdecAmountToApply.AlwaysReadOnly = False
        Me.tfdecAmountToApply.ClearOnZero = True
        Me.tfdecAmountToApply.DecimalCharacter = "."
        Me.tfdecAmountToApply.Location = New System.Drawing.Point(96, 40)
        Me.tfdecAmountToApply.Name = "tfdecAmountToApply"
        Me.tfdecAmountToApply.NumberOfDecimals = 2
        Me.tfdecAmountToApply.Size = New System.Drawing.Size(88, 19)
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
        Me.tflvwInvoices.Size = New System.Drawing.Size(464, 88)
        Me.tflvwInvoices.TabIndex = 8
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'lnkApplyFunds
        '
        Me.lnkApplyFunds.Location = New System.Drawing.Point(206, 43)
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
        Me.tfdecRemainingBalance.Size = New System.Drawing.Size(88, 19)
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
        Me.fraCustomer.Controls.Add(Me.txtAgentName)
        Me.fraCustomer.Controls.Add(Me.lnkClose)
        Me.fraCustomer.Controls.Add(Me.lnkGetAentCode)
        Me.fraCustomer.Controls.Add(Me.txtAgentCode)
        Me.fraCustomer.Location = New System.Drawing.Point(5, 3)
        Me.fraCustomer.Name = "fraCustomer"
        Me.fraCustomer.Size = New System.Drawing.Size(483, 45)
        Me.fraCustomer.TabIndex = 0
        Me.fraCustomer.TabStop = False
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(102, 16)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(306, 19)
        Me.txtAgentName.TabIndex = 2
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(432, 16)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(40, 16)
        Me.lnkClose.TabIndex = 3
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Done"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkGetAentCode
        '
        Me.lnkGetAentCode.AutoSize = True
        Me.lnkGetAentCode.Location = New System.Drawing.Point(8, -1)
        Me.lnkGetAentCode.Name = "lnkGetAentCode"
        Me.lnkGetAentCode.Size = New System.Drawing.Size(37, 13)
        Me.lnkGetAentCode.TabIndex = 0
        Me.lnkGetAentCode.TabStop = True
        Me.lnkGetAentCode.Text = "Carrier"
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.Location = New System.Drawing.Point(8, 16)
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.Size = New System.Drawing.Size(88, 19)
        Me.txtAgentCode.TabIndex = 1
        '
        'frmAPTransactions
        '
        Me.ClientSize = New System.Drawing.Size(496, 446)
        Me.Controls.Add(Me.fraCustomer)
        Me.Controls.Add(Me.fraOpenInvoices)
        Me.Controls.Add(Me.fraAvailableFunds)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(504, 392)
        Me.Name = "frmAPTransactions"
        Me.Text = "A/P Transactions"
        Me.fraAvailableFunds.ResumeLayout(False)
        Me.fraAvailableFunds.PerformLayout()
        Me.fraOpenInvoices.ResumeLayout(False)
        Me.fraOpenInvoices.PerformLayout()
        Me.fraCustomer.ResumeLayout(False)
        Me.fraCustomer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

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
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents txtPaymentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents datPaymentDate As PRILAVEX.ctlTFDate
    Friend WithEvents tfdecPaymentAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecRemainingBalance As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkApplyFunds As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents datPostDate As PRILAVEX.ctlTFDate
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecAmountToApply As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblPaymentNumber As System.Windows.Forms.Label
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetAentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents cboCMReasons As System.Windows.Forms.ComboBox
    Friend WithEvents lnkCreateMemo As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInvoicesTotalSelectedData As System.Windows.Forms.Label
    Friend WithEvents lblInvoicesTotalSelected As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBankAccount As System.Windows.Forms.ComboBox
End Class
