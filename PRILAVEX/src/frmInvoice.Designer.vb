<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoice
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice = New System.Windows.Forms.LinkLabel
        Me.lnkPrintPaySheet = New System.Windows.Forms.LinkLabel
        Me.txtInvoicePrintBatchID = New ctlTFTextBox
        Me.lnkPrintBatch = New System.Windows.Forms.LinkLabel
        Me.txtInvoiceBatchID = New ctlTFTextBox
        Me.lnkInvoiceSet = New System.Windows.Forms.LinkLabel
        Me.txtInvoiceDate = New ctlTFTextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCreatedDate = New ctlTFTextBox
        Me.txtPaymentTerms = New ctlTFTextBox
        Me.txtInvoiceBalance = New ctlTFTextBox
        Me.txtInvoiceAmount = New ctlTFTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtExportedDate = New ctlTFTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPrintedDate = New ctlTFTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtInvoiceNumber = New ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtBillAs = New ctlTFTextBox
        Me.txtBillTo = New ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagCharges = New System.Windows.Forms.TabPage
        Me.tflvwCharges = New ctlTFListview
        Me.pagAdjustments = New System.Windows.Forms.TabPage
        Me.tflvwAdjustments = New ctlTFListview
        Me.pagPayments = New System.Windows.Forms.TabPage
        Me.tflvwPayments = New ctlTFListview
        Me.lnkCloseOutARorAP = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pagCharges.SuspendLayout()
        Me.pagAdjustments.SuspendLayout()
        Me.pagPayments.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.lnkCloseOutARorAP)
        Me.fraMain.Controls.Add(Me.lnkRemoveInvoicePrintBatchIDFromInvoice)
        Me.fraMain.Controls.Add(Me.lnkPrintPaySheet)
        Me.fraMain.Controls.Add(Me.txtInvoicePrintBatchID)
        Me.fraMain.Controls.Add(Me.lnkPrintBatch)
        Me.fraMain.Controls.Add(Me.txtInvoiceBatchID)
        Me.fraMain.Controls.Add(Me.lnkInvoiceSet)
        Me.fraMain.Controls.Add(Me.txtInvoiceDate)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.txtPaymentTerms)
        Me.fraMain.Controls.Add(Me.txtInvoiceBalance)
        Me.fraMain.Controls.Add(Me.txtInvoiceAmount)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.txtExportedDate)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.txtPrintedDate)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtInvoiceNumber)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtBillAs)
        Me.fraMain.Controls.Add(Me.txtBillTo)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(565, 120)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkRemoveInvoicePrintBatchIDFromInvoice
        '
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.AutoSize = True
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.Location = New System.Drawing.Point(333, 99)
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.Name = "lnkRemoveInvoicePrintBatchIDFromInvoice"
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.Size = New System.Drawing.Size(31, 13)
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.TabIndex = 16
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.TabStop = True
        Me.lnkRemoveInvoicePrintBatchIDFromInvoice.Text = "Clear"
        '
        'lnkPrintPaySheet
        '
        Me.lnkPrintPaySheet.AutoSize = True
        Me.lnkPrintPaySheet.Location = New System.Drawing.Point(476, 96)
        Me.lnkPrintPaySheet.Name = "lnkPrintPaySheet"
        Me.lnkPrintPaySheet.Size = New System.Drawing.Size(80, 13)
        Me.lnkPrintPaySheet.TabIndex = 26
        Me.lnkPrintPaySheet.TabStop = True
        Me.lnkPrintPaySheet.Text = "Print Pay Sheet"
        '
        'txtInvoicePrintBatchID
        '
        Me.txtInvoicePrintBatchID.AlwaysReadOnly = True
        Me.txtInvoicePrintBatchID.Location = New System.Drawing.Point(242, 96)
        Me.txtInvoicePrintBatchID.Name = "txtInvoicePrintBatchID"
        Me.txtInvoicePrintBatchID.ReadOnly = True
        Me.txtInvoicePrintBatchID.Size = New System.Drawing.Size(90, 20)
        Me.txtInvoicePrintBatchID.TabIndex = 15
        Me.txtInvoicePrintBatchID.TabStop = False
        Me.txtInvoicePrintBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkPrintBatch
        '
        Me.lnkPrintBatch.AutoSize = True
        Me.lnkPrintBatch.Location = New System.Drawing.Point(169, 96)
        Me.lnkPrintBatch.Name = "lnkPrintBatch"
        Me.lnkPrintBatch.Size = New System.Drawing.Size(50, 13)
        Me.lnkPrintBatch.TabIndex = 14
        Me.lnkPrintBatch.TabStop = True
        Me.lnkPrintBatch.Text = "Print Set:"
        '
        'txtInvoiceBatchID
        '
        Me.txtInvoiceBatchID.AlwaysReadOnly = True
        Me.txtInvoiceBatchID.Location = New System.Drawing.Point(80, 95)
        Me.txtInvoiceBatchID.Name = "txtInvoiceBatchID"
        Me.txtInvoiceBatchID.ReadOnly = True
        Me.txtInvoiceBatchID.Size = New System.Drawing.Size(85, 20)
        Me.txtInvoiceBatchID.TabIndex = 13
        Me.txtInvoiceBatchID.TabStop = False
        Me.txtInvoiceBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkInvoiceSet
        '
        Me.lnkInvoiceSet.AutoSize = True
        Me.lnkInvoiceSet.Location = New System.Drawing.Point(7, 95)
        Me.lnkInvoiceSet.Name = "lnkInvoiceSet"
        Me.lnkInvoiceSet.Size = New System.Drawing.Size(73, 13)
        Me.lnkInvoiceSet.TabIndex = 12
        Me.lnkInvoiceSet.TabStop = True
        Me.lnkInvoiceSet.Text = "Inv. Batch ID:"
        '
        'txtInvoiceDate
        '
        Me.txtInvoiceDate.AlwaysReadOnly = True
        Me.txtInvoiceDate.Location = New System.Drawing.Point(242, 53)
        Me.txtInvoiceDate.Name = "txtInvoiceDate"
        Me.txtInvoiceDate.ReadOnly = True
        Me.txtInvoiceDate.Size = New System.Drawing.Size(90, 20)
        Me.txtInvoiceDate.TabIndex = 7
        Me.txtInvoiceDate.TabStop = False
        Me.txtInvoiceDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(342, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Created:"
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(400, 11)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(95, 20)
        Me.txtCreatedDate.TabIndex = 18
        Me.txtCreatedDate.TabStop = False
        '
        'txtPaymentTerms
        '
        Me.txtPaymentTerms.AlwaysReadOnly = True
        Me.txtPaymentTerms.Location = New System.Drawing.Point(400, 74)
        Me.txtPaymentTerms.Name = "txtPaymentTerms"
        Me.txtPaymentTerms.ReadOnly = True
        Me.txtPaymentTerms.Size = New System.Drawing.Size(96, 20)
        Me.txtPaymentTerms.TabIndex = 24
        Me.txtPaymentTerms.TabStop = False
        Me.txtPaymentTerms.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInvoiceBalance
        '
        Me.txtInvoiceBalance.AlwaysReadOnly = True
        Me.txtInvoiceBalance.Location = New System.Drawing.Point(242, 74)
        Me.txtInvoiceBalance.Name = "txtInvoiceBalance"
        Me.txtInvoiceBalance.ReadOnly = True
        Me.txtInvoiceBalance.Size = New System.Drawing.Size(90, 20)
        Me.txtInvoiceBalance.TabIndex = 11
        Me.txtInvoiceBalance.TabStop = False
        Me.txtInvoiceBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInvoiceAmount
        '
        Me.txtInvoiceAmount.AlwaysReadOnly = True
        Me.txtInvoiceAmount.Location = New System.Drawing.Point(80, 74)
        Me.txtInvoiceAmount.Name = "txtInvoiceAmount"
        Me.txtInvoiceAmount.ReadOnly = True
        Me.txtInvoiceAmount.Size = New System.Drawing.Size(85, 20)
        Me.txtInvoiceAmount.TabIndex = 9
        Me.txtInvoiceAmount.TabStop = False
        Me.txtInvoiceAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(342, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Exported:"
        '
        'txtExportedDate
        '
        Me.txtExportedDate.AlwaysReadOnly = True
        Me.txtExportedDate.Location = New System.Drawing.Point(400, 53)
        Me.txtExportedDate.Name = "txtExportedDate"
        Me.txtExportedDate.ReadOnly = True
        Me.txtExportedDate.Size = New System.Drawing.Size(95, 20)
        Me.txtExportedDate.TabIndex = 22
        Me.txtExportedDate.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(342, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Printed:"
        '
        'txtPrintedDate
        '
        Me.txtPrintedDate.AlwaysReadOnly = True
        Me.txtPrintedDate.Location = New System.Drawing.Point(400, 32)
        Me.txtPrintedDate.Name = "txtPrintedDate"
        Me.txtPrintedDate.ReadOnly = True
        Me.txtPrintedDate.Size = New System.Drawing.Size(95, 20)
        Me.txtPrintedDate.TabIndex = 20
        Me.txtPrintedDate.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(342, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Terms:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Invoice Date:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Invoice #:"
        '
        'txtInvoiceNumber
        '
        Me.txtInvoiceNumber.AlwaysReadOnly = True
        Me.txtInvoiceNumber.Location = New System.Drawing.Point(80, 53)
        Me.txtInvoiceNumber.Name = "txtInvoiceNumber"
        Me.txtInvoiceNumber.ReadOnly = True
        Me.txtInvoiceNumber.Size = New System.Drawing.Size(85, 20)
        Me.txtInvoiceNumber.TabIndex = 5
        Me.txtInvoiceNumber.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(169, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Balance:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Amount:"
        '
        'txtBillAs
        '
        Me.txtBillAs.AlwaysReadOnly = True
        Me.txtBillAs.Location = New System.Drawing.Point(80, 32)
        Me.txtBillAs.Name = "txtBillAs"
        Me.txtBillAs.ReadOnly = True
        Me.txtBillAs.Size = New System.Drawing.Size(252, 20)
        Me.txtBillAs.TabIndex = 3
        Me.txtBillAs.TabStop = False
        '
        'txtBillTo
        '
        Me.txtBillTo.AlwaysReadOnly = True
        Me.txtBillTo.Location = New System.Drawing.Point(80, 11)
        Me.txtBillTo.Name = "txtBillTo"
        Me.txtBillTo.ReadOnly = True
        Me.txtBillTo.Size = New System.Drawing.Size(252, 20)
        Me.txtBillTo.TabIndex = 1
        Me.txtBillTo.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Remit To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bill To:"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagCharges)
        Me.tabMain.Controls.Add(Me.pagAdjustments)
        Me.tabMain.Controls.Add(Me.pagPayments)
        Me.tabMain.Location = New System.Drawing.Point(8, 125)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(502, 176)
        Me.tabMain.TabIndex = 1
        '
        'pagCharges
        '
        Me.pagCharges.Controls.Add(Me.tflvwCharges)
        Me.pagCharges.Location = New System.Drawing.Point(4, 22)
        Me.pagCharges.Name = "pagCharges"
        Me.pagCharges.Size = New System.Drawing.Size(494, 150)
        Me.pagCharges.TabIndex = 0
        Me.pagCharges.Text = "Charges"
        '
        'tflvwCharges
        '
        Me.tflvwCharges.CanSort = True
        Me.tflvwCharges.CheckedColumnName = Nothing
        Me.tflvwCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCharges.FullRowSelect = True
        Me.tflvwCharges.HideSelection = False
        Me.tflvwCharges.Location = New System.Drawing.Point(8, 8)
        Me.tflvwCharges.MultiSelect = False
        Me.tflvwCharges.Name = "tflvwCharges"
        Me.tflvwCharges.Size = New System.Drawing.Size(456, 136)
        Me.tflvwCharges.TabIndex = 1
        Me.tflvwCharges.TFDefaultColumnWidths = ""
        Me.tflvwCharges.UseCompatibleStateImageBehavior = False
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'pagAdjustments
        '
        Me.pagAdjustments.Controls.Add(Me.tflvwAdjustments)
        Me.pagAdjustments.Location = New System.Drawing.Point(4, 22)
        Me.pagAdjustments.Name = "pagAdjustments"
        Me.pagAdjustments.Size = New System.Drawing.Size(494, 150)
        Me.pagAdjustments.TabIndex = 1
        Me.pagAdjustments.Text = "Adjustments"
        '
        'tflvwAdjustments
        '
        Me.tflvwAdjustments.CanSort = True
        Me.tflvwAdjustments.CheckedColumnName = Nothing
        Me.tflvwAdjustments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAdjustments.FullRowSelect = True
        Me.tflvwAdjustments.HideSelection = False
        Me.tflvwAdjustments.Location = New System.Drawing.Point(8, 7)
        Me.tflvwAdjustments.MultiSelect = False
        Me.tflvwAdjustments.Name = "tflvwAdjustments"
        Me.tflvwAdjustments.Size = New System.Drawing.Size(424, 136)
        Me.tflvwAdjustments.TabIndex = 2
        Me.tflvwAdjustments.TFDefaultColumnWidths = ""
        Me.tflvwAdjustments.UseCompatibleStateImageBehavior = False
        Me.tflvwAdjustments.View = System.Windows.Forms.View.Details
        '
        'pagPayments
        '
        Me.pagPayments.Controls.Add(Me.tflvwPayments)
        Me.pagPayments.Location = New System.Drawing.Point(4, 22)
        Me.pagPayments.Name = "pagPayments"
        Me.pagPayments.Size = New System.Drawing.Size(494, 150)
        Me.pagPayments.TabIndex = 2
        Me.pagPayments.Text = "Payments"
        '
        'tflvwPayments
        '
        Me.tflvwPayments.CanSort = True
        Me.tflvwPayments.CheckedColumnName = Nothing
        Me.tflvwPayments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPayments.FullRowSelect = True
        Me.tflvwPayments.HideSelection = False
        Me.tflvwPayments.Location = New System.Drawing.Point(8, 7)
        Me.tflvwPayments.MultiSelect = False
        Me.tflvwPayments.Name = "tflvwPayments"
        Me.tflvwPayments.Size = New System.Drawing.Size(424, 136)
        Me.tflvwPayments.TabIndex = 2
        Me.tflvwPayments.TFDefaultColumnWidths = ""
        Me.tflvwPayments.UseCompatibleStateImageBehavior = False
        Me.tflvwPayments.View = System.Windows.Forms.View.Details
        '
        'lnkCloseOutARorAP
        '
        Me.lnkCloseOutARorAP.AutoSize = True
        Me.lnkCloseOutARorAP.Location = New System.Drawing.Point(400, 96)
        Me.lnkCloseOutARorAP.Name = "lnkCloseOutARorAP"
        Me.lnkCloseOutARorAP.Size = New System.Drawing.Size(75, 13)
        Me.lnkCloseOutARorAP.TabIndex = 25
        Me.lnkCloseOutARorAP.TabStop = True
        Me.lnkCloseOutARorAP.Text = "Close Out A/P"
        '
        'frmInvoice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(572, 307)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(510, 323)
        Me.Name = "frmInvoice"
        Me.Text = "Invoice"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.pagCharges.ResumeLayout(False)
        Me.pagAdjustments.ResumeLayout(False)
        Me.pagPayments.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagCharges As System.Windows.Forms.TabPage
    Friend WithEvents pagAdjustments As System.Windows.Forms.TabPage
    Friend WithEvents pagPayments As System.Windows.Forms.TabPage
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBillTo As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtBillAs As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCreatedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtInvoiceBalance As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtInvoiceAmount As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtExportedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPrintedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtInvoiceNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwCharges As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwAdjustments As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwPayments As PRILAVEX.ctlTFListview
    Friend WithEvents txtPaymentTerms As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtInvoiceDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkInvoiceSet As System.Windows.Forms.LinkLabel
    Friend WithEvents txtInvoiceBatchID As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtInvoicePrintBatchID As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkPrintPaySheet As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRemoveInvoicePrintBatchIDFromInvoice As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCloseOutARorAP As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrintBatch As System.Windows.Forms.LinkLabel
#End Region
End Class
