<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARTransaction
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
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtCreatedDate = New ctlTFTextBox()
        Me.txtBillToName = New ctlTFTextBox()
        Me.txtReceiptNumber = New ctlTFTextBox()
        Me.txtReceiptType = New ctlTFTextBox()
        Me.txtReceiptAmount = New ctlTFTextBox()
        Me.txtReceiptDate = New ctlTFTextBox()
        Me.txtTransactionDate = New ctlTFTextBox()
        Me.txtARTransactionID = New ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.pagInvoices = New System.Windows.Forms.TabPage()
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview()
        Me.pagDetails = New System.Windows.Forms.TabPage()
        Me.tflvwDetails = New ctlTFListview()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoadID = New ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.pagInvoices.SuspendLayout()
        Me.pagDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtLoadID)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.txtReceiptNumber)
        Me.fraMain.Controls.Add(Me.txtReceiptType)
        Me.fraMain.Controls.Add(Me.txtReceiptAmount)
        Me.fraMain.Controls.Add(Me.txtReceiptDate)
        Me.fraMain.Controls.Add(Me.txtTransactionDate)
        Me.fraMain.Controls.Add(Me.txtARTransactionID)
        Me.fraMain.Controls.Add(Me.Label15)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label24)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(463, 116)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Check Information"
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(376, 16)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(80, 20)
        Me.txtCreatedDate.TabIndex = 15
        Me.txtCreatedDate.TabStop = False
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(232, 63)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(224, 20)
        Me.txtBillToName.TabIndex = 13
        Me.txtBillToName.TabStop = False
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.AlwaysReadOnly = True
        Me.txtReceiptNumber.Location = New System.Drawing.Point(232, 40)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.ReadOnly = True
        Me.txtReceiptNumber.Size = New System.Drawing.Size(80, 20)
        Me.txtReceiptNumber.TabIndex = 11
        Me.txtReceiptNumber.TabStop = False
        '
        'txtReceiptType
        '
        Me.txtReceiptType.AlwaysReadOnly = True
        Me.txtReceiptType.Location = New System.Drawing.Point(232, 16)
        Me.txtReceiptType.Name = "txtReceiptType"
        Me.txtReceiptType.ReadOnly = True
        Me.txtReceiptType.Size = New System.Drawing.Size(80, 20)
        Me.txtReceiptType.TabIndex = 9
        Me.txtReceiptType.TabStop = False
        '
        'txtReceiptAmount
        '
        Me.txtReceiptAmount.AlwaysReadOnly = True
        Me.txtReceiptAmount.Location = New System.Drawing.Point(72, 88)
        Me.txtReceiptAmount.Name = "txtReceiptAmount"
        Me.txtReceiptAmount.ReadOnly = True
        Me.txtReceiptAmount.Size = New System.Drawing.Size(80, 20)
        Me.txtReceiptAmount.TabIndex = 7
        Me.txtReceiptAmount.TabStop = False
        '
        'txtReceiptDate
        '
        Me.txtReceiptDate.AlwaysReadOnly = True
        Me.txtReceiptDate.Location = New System.Drawing.Point(72, 63)
        Me.txtReceiptDate.Name = "txtReceiptDate"
        Me.txtReceiptDate.ReadOnly = True
        Me.txtReceiptDate.Size = New System.Drawing.Size(80, 20)
        Me.txtReceiptDate.TabIndex = 5
        Me.txtReceiptDate.TabStop = False
        '
        'txtTransactionDate
        '
        Me.txtTransactionDate.AlwaysReadOnly = True
        Me.txtTransactionDate.Location = New System.Drawing.Point(72, 40)
        Me.txtTransactionDate.Name = "txtTransactionDate"
        Me.txtTransactionDate.ReadOnly = True
        Me.txtTransactionDate.Size = New System.Drawing.Size(80, 20)
        Me.txtTransactionDate.TabIndex = 3
        Me.txtTransactionDate.TabStop = False
        '
        'txtARTransactionID
        '
        Me.txtARTransactionID.AlwaysReadOnly = True
        Me.txtARTransactionID.Location = New System.Drawing.Point(72, 16)
        Me.txtARTransactionID.Name = "txtARTransactionID"
        Me.txtARTransactionID.ReadOnly = True
        Me.txtARTransactionID.Size = New System.Drawing.Size(80, 20)
        Me.txtARTransactionID.TabIndex = 1
        Me.txtARTransactionID.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(162, 40)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Check/Ref #"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(320, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Created"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(162, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Paid By"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Recpt Amt"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Txn Date"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(162, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Recpt Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Recpt Date"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Txn ID"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.pagInvoices)
        Me.tabDetails.Controls.Add(Me.pagDetails)
        Me.tabDetails.Location = New System.Drawing.Point(8, 120)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(463, 133)
        Me.tabDetails.TabIndex = 1
        '
        'pagInvoices
        '
        Me.pagInvoices.Controls.Add(Me.tflvwInvoices)
        Me.pagInvoices.Location = New System.Drawing.Point(4, 22)
        Me.pagInvoices.Name = "pagInvoices"
        Me.pagInvoices.Size = New System.Drawing.Size(455, 107)
        Me.pagInvoices.TabIndex = 0
        Me.pagInvoices.Text = "Invoices"
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 8)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(440, 96)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'pagDetails
        '
        Me.pagDetails.Controls.Add(Me.tflvwDetails)
        Me.pagDetails.Location = New System.Drawing.Point(4, 22)
        Me.pagDetails.Name = "pagDetails"
        Me.pagDetails.Size = New System.Drawing.Size(455, 107)
        Me.pagDetails.TabIndex = 4
        Me.pagDetails.Text = "Details"
        Me.pagDetails.Visible = False
        '
        'tflvwDetails
        '
        Me.tflvwDetails.CanSort = True
        Me.tflvwDetails.CheckedColumnName = Nothing
        Me.tflvwDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDetails.FullRowSelect = True
        Me.tflvwDetails.HideSelection = False
        Me.tflvwDetails.Location = New System.Drawing.Point(8, 8)
        Me.tflvwDetails.MultiSelect = False
        Me.tflvwDetails.Name = "tflvwDetails"
        Me.tflvwDetails.Size = New System.Drawing.Size(440, 96)
        Me.tflvwDetails.TabIndex = 12
        Me.tflvwDetails.TFDefaultColumnWidths = ""
        Me.tflvwDetails.UseCompatibleStateImageBehavior = False
        Me.tflvwDetails.View = System.Windows.Forms.View.Details
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(162, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Load ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoadID
        '
        Me.txtLoadID.AlwaysReadOnly = True
        Me.txtLoadID.Location = New System.Drawing.Point(232, 88)
        Me.txtLoadID.Name = "txtLoadID"
        Me.txtLoadID.ReadOnly = True
        Me.txtLoadID.Size = New System.Drawing.Size(80, 20)
        Me.txtLoadID.TabIndex = 17
        Me.txtLoadID.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(320, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "(advances only)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmARTransaction
        '
        Me.ClientSize = New System.Drawing.Size(477, 277)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tabDetails)
        Me.Name = "frmARTransaction"
        Me.Text = "A/R Transaction"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.pagInvoices.ResumeLayout(False)
        Me.pagDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtCreatedDate As ctlTFTextBox
    Friend WithEvents txtTransactionDate As ctlTFTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tabDetails As System.Windows.Forms.TabControl
    Friend WithEvents pagInvoices As System.Windows.Forms.TabPage
    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents pagDetails As System.Windows.Forms.TabPage
    Friend WithEvents tflvwDetails As ctlTFListview
    Friend WithEvents txtReceiptType As ctlTFTextBox
    Friend WithEvents txtReceiptAmount As ctlTFTextBox
    Friend WithEvents txtReceiptDate As ctlTFTextBox
    Friend WithEvents txtBillToName As ctlTFTextBox
    Friend WithEvents txtARTransactionID As ctlTFTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtLoadID As ctlTFTextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtReceiptNumber As ctlTFTextBox
End Class
