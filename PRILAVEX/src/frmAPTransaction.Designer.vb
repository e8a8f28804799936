Partial Class frmAPTransaction
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tabDetails As System.Windows.Forms.TabControl
    Friend WithEvents txtAPTransactionID As ctlTFTextBox
    Friend WithEvents txtPaymentAmount As ctlTFTextBox
    Friend WithEvents txtPaymentDate As ctlTFTextBox
    Friend WithEvents txtPaymentNumber As ctlTFTextBox
    Friend WithEvents txtPaymentType As ctlTFTextBox
    Friend WithEvents txtPrintedDate As ctlTFTextBox
    Friend WithEvents txtCreatedDate As ctlTFTextBox
    Friend WithEvents tflvwInvoices As ctlTFListview
    Friend WithEvents txtIsVoided As ctlTFTextBox
    Friend WithEvents txtAgentName As ctlTFTextBox
    Friend WithEvents pagInvoices As System.Windows.Forms.TabPage
    Friend WithEvents pagDetails As System.Windows.Forms.TabPage
    Friend WithEvents tflvwDetails As ctlTFListview
    Friend WithEvents lnkPrintBatch As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAPTransactionPrintBatchID As ctlTFTextBox
    Friend WithEvents lnkAPTransactionBatch As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrintPaymentDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAPTransactionBatchID As ctlTFTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtAPTransactionBatchID = New ctlTFTextBox()
        Me.lnkAPTransactionBatch = New System.Windows.Forms.LinkLabel()
        Me.txtAPTransactionPrintBatchID = New ctlTFTextBox()
        Me.lnkPrintBatch = New System.Windows.Forms.LinkLabel()
        Me.txtPrintedDate = New ctlTFTextBox()
        Me.txtCreatedDate = New ctlTFTextBox()
        Me.txtAgentName = New ctlTFTextBox()
        Me.txtIsVoided = New ctlTFTextBox()
        Me.txtPaymentNumber = New ctlTFTextBox()
        Me.txtPaymentType = New ctlTFTextBox()
        Me.txtPaymentAmount = New ctlTFTextBox()
        Me.txtPaymentDate = New ctlTFTextBox()
        Me.txtAPTransactionID = New ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabDetails = New System.Windows.Forms.TabControl()
        Me.pagInvoices = New System.Windows.Forms.TabPage()
        Me.tflvwInvoices = New ctlTFListview()
        Me.pagDetails = New System.Windows.Forms.TabPage()
        Me.tflvwDetails = New ctlTFListview()
        Me.lnkPrintPaymentDetails = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        Me.pagInvoices.SuspendLayout()
        Me.pagDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.lnkPrintPaymentDetails)
        Me.fraMain.Controls.Add(Me.txtAPTransactionBatchID)
        Me.fraMain.Controls.Add(Me.lnkAPTransactionBatch)
        Me.fraMain.Controls.Add(Me.txtAPTransactionPrintBatchID)
        Me.fraMain.Controls.Add(Me.lnkPrintBatch)
        Me.fraMain.Controls.Add(Me.txtPrintedDate)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.txtIsVoided)
        Me.fraMain.Controls.Add(Me.txtPaymentNumber)
        Me.fraMain.Controls.Add(Me.txtPaymentType)
        Me.fraMain.Controls.Add(Me.txtPaymentAmount)
        Me.fraMain.Controls.Add(Me.txtPaymentDate)
        Me.fraMain.Controls.Add(Me.txtAPTransactionID)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.Label15)
        Me.fraMain.Controls.Add(Me.Label14)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label24)
        Me.fraMain.Location = New System.Drawing.Point(8, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(573, 114)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Check Information"
        '
        'txtAPTransactionBatchID
        '
        Me.txtAPTransactionBatchID.AlwaysReadOnly = True
        Me.txtAPTransactionBatchID.Location = New System.Drawing.Point(232, 63)
        Me.txtAPTransactionBatchID.Name = "txtAPTransactionBatchID"
        Me.txtAPTransactionBatchID.ReadOnly = True
        Me.txtAPTransactionBatchID.Size = New System.Drawing.Size(80, 19)
        Me.txtAPTransactionBatchID.TabIndex = 13
        Me.txtAPTransactionBatchID.TabStop = False
        Me.txtAPTransactionBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkAPTransactionBatch
        '
        Me.lnkAPTransactionBatch.AutoSize = True
        Me.lnkAPTransactionBatch.Location = New System.Drawing.Point(162, 63)
        Me.lnkAPTransactionBatch.Name = "lnkAPTransactionBatch"
        Me.lnkAPTransactionBatch.Size = New System.Drawing.Size(68, 13)
        Me.lnkAPTransactionBatch.TabIndex = 12
        Me.lnkAPTransactionBatch.TabStop = True
        Me.lnkAPTransactionBatch.Text = "Creation Set:"
        '
        'txtAPTransactionPrintBatchID
        '
        Me.txtAPTransactionPrintBatchID.AlwaysReadOnly = True
        Me.txtAPTransactionPrintBatchID.Location = New System.Drawing.Point(376, 64)
        Me.txtAPTransactionPrintBatchID.Name = "txtAPTransactionPrintBatchID"
        Me.txtAPTransactionPrintBatchID.ReadOnly = True
        Me.txtAPTransactionPrintBatchID.Size = New System.Drawing.Size(80, 19)
        Me.txtAPTransactionPrintBatchID.TabIndex = 19
        Me.txtAPTransactionPrintBatchID.TabStop = False
        Me.txtAPTransactionPrintBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkPrintBatch
        '
        Me.lnkPrintBatch.AutoSize = True
        Me.lnkPrintBatch.Location = New System.Drawing.Point(320, 64)
        Me.lnkPrintBatch.Name = "lnkPrintBatch"
        Me.lnkPrintBatch.Size = New System.Drawing.Size(50, 13)
        Me.lnkPrintBatch.TabIndex = 18
        Me.lnkPrintBatch.TabStop = True
        Me.lnkPrintBatch.Text = "Print Set:"
        '
        'txtPrintedDate
        '
        Me.txtPrintedDate.AlwaysReadOnly = True
        Me.txtPrintedDate.Location = New System.Drawing.Point(376, 40)
        Me.txtPrintedDate.Name = "txtPrintedDate"
        Me.txtPrintedDate.ReadOnly = True
        Me.txtPrintedDate.Size = New System.Drawing.Size(80, 19)
        Me.txtPrintedDate.TabIndex = 17
        Me.txtPrintedDate.TabStop = False
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(376, 16)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(80, 19)
        Me.txtCreatedDate.TabIndex = 15
        Me.txtCreatedDate.TabStop = False
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(232, 87)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(224, 19)
        Me.txtAgentName.TabIndex = 21
        Me.txtAgentName.TabStop = False
        '
        'txtIsVoided
        '
        Me.txtIsVoided.AlwaysReadOnly = True
        Me.txtIsVoided.Location = New System.Drawing.Point(232, 40)
        Me.txtIsVoided.Name = "txtIsVoided"
        Me.txtIsVoided.ReadOnly = True
        Me.txtIsVoided.Size = New System.Drawing.Size(80, 19)
        Me.txtIsVoided.TabIndex = 11
        Me.txtIsVoided.TabStop = False
        '
        'txtPaymentNumber
        '
        Me.txtPaymentNumber.AlwaysReadOnly = True
        Me.txtPaymentNumber.Location = New System.Drawing.Point(232, 16)
        Me.txtPaymentNumber.Name = "txtPaymentNumber"
        Me.txtPaymentNumber.ReadOnly = True
        Me.txtPaymentNumber.Size = New System.Drawing.Size(80, 19)
        Me.txtPaymentNumber.TabIndex = 9
        Me.txtPaymentNumber.TabStop = False
        '
        'txtPaymentType
        '
        Me.txtPaymentType.AlwaysReadOnly = True
        Me.txtPaymentType.Location = New System.Drawing.Point(72, 40)
        Me.txtPaymentType.Name = "txtPaymentType"
        Me.txtPaymentType.ReadOnly = True
        Me.txtPaymentType.Size = New System.Drawing.Size(80, 19)
        Me.txtPaymentType.TabIndex = 3
        Me.txtPaymentType.TabStop = False
        '
        'txtPaymentAmount
        '
        Me.txtPaymentAmount.AlwaysReadOnly = True
        Me.txtPaymentAmount.Location = New System.Drawing.Point(72, 87)
        Me.txtPaymentAmount.Name = "txtPaymentAmount"
        Me.txtPaymentAmount.ReadOnly = True
        Me.txtPaymentAmount.Size = New System.Drawing.Size(80, 19)
        Me.txtPaymentAmount.TabIndex = 7
        Me.txtPaymentAmount.TabStop = False
        '
        'txtPaymentDate
        '
        Me.txtPaymentDate.AlwaysReadOnly = True
        Me.txtPaymentDate.Location = New System.Drawing.Point(72, 63)
        Me.txtPaymentDate.Name = "txtPaymentDate"
        Me.txtPaymentDate.ReadOnly = True
        Me.txtPaymentDate.Size = New System.Drawing.Size(80, 19)
        Me.txtPaymentDate.TabIndex = 5
        Me.txtPaymentDate.TabStop = False
        '
        'txtAPTransactionID
        '
        Me.txtAPTransactionID.AlwaysReadOnly = True
        Me.txtAPTransactionID.Location = New System.Drawing.Point(72, 16)
        Me.txtAPTransactionID.Name = "txtAPTransactionID"
        Me.txtAPTransactionID.ReadOnly = True
        Me.txtAPTransactionID.Size = New System.Drawing.Size(80, 19)
        Me.txtAPTransactionID.TabIndex = 1
        Me.txtAPTransactionID.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(162, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Void Status"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(162, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Check/Ref #"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(320, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "Printed"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label7.Location = New System.Drawing.Point(162, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Carrier"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Pymt Amt"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Pymt Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Pymt Date"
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
        Me.tabDetails.Location = New System.Drawing.Point(8, 123)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.SelectedIndex = 0
        Me.tabDetails.Size = New System.Drawing.Size(462, 133)
        Me.tabDetails.TabIndex = 1
        '
        'pagInvoices
        '
        Me.pagInvoices.Controls.Add(Me.tflvwInvoices)
        Me.pagInvoices.Location = New System.Drawing.Point(4, 22)
        Me.pagInvoices.Name = "pagInvoices"
        Me.pagInvoices.Size = New System.Drawing.Size(454, 107)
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
        Me.pagDetails.Size = New System.Drawing.Size(454, 107)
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
        'lnkPrintPaymentDetails
        '
        Me.lnkPrintPaymentDetails.AutoSize = True
        Me.lnkPrintPaymentDetails.Location = New System.Drawing.Point(462, 16)
        Me.lnkPrintPaymentDetails.Name = "lnkPrintPaymentDetails"
        Me.lnkPrintPaymentDetails.Size = New System.Drawing.Size(107, 13)
        Me.lnkPrintPaymentDetails.TabIndex = 22
        Me.lnkPrintPaymentDetails.TabStop = True
        Me.lnkPrintPaymentDetails.Text = "Print Payment Details"
        '
        'frmAPTransaction
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(587, 278)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tabDetails)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(603, 316)
        Me.Name = "frmAPTransaction"
        Me.Text = "A/P Transaction"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.tabDetails.ResumeLayout(False)
        Me.pagInvoices.ResumeLayout(False)
        Me.pagDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
