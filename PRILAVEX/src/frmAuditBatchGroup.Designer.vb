Partial Class frmAuditBatchGroup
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lnkCloseout = New System.Windows.Forms.LinkLabel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtClosedOut = New PRILAVEX.ctlTFTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCreatedBy = New PRILAVEX.ctlTFTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCreatedDate = New PRILAVEX.ctlTFTextBox
        Me.tfdecAuditBatchGroupID = New PRILAVEX.ctlTFDecimal
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tfdecTotalAuditBatches = New PRILAVEX.ctlTFDecimal
        Me.txtTotalPayAmount = New PRILAVEX.ctlTFTextBox
        Me.fraResults = New System.Windows.Forms.GroupBox
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtChargeInvoiceBatchID = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCostInvoiceBatchID = New PRILAVEX.ctlTFTextBox
        Me.fraMain.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtCostInvoiceBatchID)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtChargeInvoiceBatchID)
        Me.fraMain.Controls.Add(Me.lnkClose)
        Me.fraMain.Controls.Add(Me.lnkCloseout)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.txtClosedOut)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.txtCreatedBy)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.tfdecTotalAuditBatches)
        Me.fraMain.Controls.Add(Me.txtTotalPayAmount)
        Me.fraMain.Location = New System.Drawing.Point(8, 5)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(504, 108)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(384, 37)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 13)
        Me.lnkClose.TabIndex = 19
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Done"
        '
        'lnkCloseout
        '
        Me.lnkCloseout.AutoSize = True
        Me.lnkCloseout.Location = New System.Drawing.Point(384, 13)
        Me.lnkCloseout.Name = "lnkCloseout"
        Me.lnkCloseout.Size = New System.Drawing.Size(116, 13)
        Me.lnkCloseout.TabIndex = 18
        Me.lnkCloseout.TabStop = True
        Me.lnkCloseout.Text = "Close Out Batch Group"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(168, 82)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Closed Out:"
        '
        'txtClosedOut
        '
        Me.txtClosedOut.AlwaysReadOnly = True
        Me.txtClosedOut.Location = New System.Drawing.Point(232, 82)
        Me.txtClosedOut.Name = "txtClosedOut"
        Me.txtClosedOut.ReadOnly = True
        Me.txtClosedOut.Size = New System.Drawing.Size(116, 19)
        Me.txtClosedOut.TabIndex = 13
        Me.txtClosedOut.TabStop = False
        Me.txtClosedOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Created By:"
        '
        'txtCreatedBy
        '
        Me.txtCreatedBy.AlwaysReadOnly = True
        Me.txtCreatedBy.Location = New System.Drawing.Point(232, 13)
        Me.txtCreatedBy.Name = "txtCreatedBy"
        Me.txtCreatedBy.ReadOnly = True
        Me.txtCreatedBy.Size = New System.Drawing.Size(116, 19)
        Me.txtCreatedBy.TabIndex = 3
        Me.txtCreatedBy.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(168, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Created:"
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(232, 59)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(116, 19)
        Me.txtCreatedDate.TabIndex = 11
        Me.txtCreatedDate.TabStop = False
        Me.txtCreatedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = True
        Me.tfdecAuditBatchGroupID.ClearOnZero = False
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(84, 13)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.ReadOnly = True
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(72, 19)
        Me.tfdecAuditBatchGroupID.TabIndex = 1
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.Text = "0"
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Bill To:"
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(84, 36)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(264, 19)
        Me.txtBillToName.TabIndex = 5
        Me.txtBillToName.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Batch Grp ID:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Batches:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Total Pay:"
        '
        'tfdecTotalAuditBatches
        '
        Me.tfdecTotalAuditBatches.AlwaysReadOnly = True
        Me.tfdecTotalAuditBatches.ClearOnZero = False
        Me.tfdecTotalAuditBatches.DecimalCharacter = "."
        Me.tfdecTotalAuditBatches.Location = New System.Drawing.Point(84, 59)
        Me.tfdecTotalAuditBatches.Name = "tfdecTotalAuditBatches"
        Me.tfdecTotalAuditBatches.NumberOfDecimals = 0
        Me.tfdecTotalAuditBatches.ReadOnly = True
        Me.tfdecTotalAuditBatches.Size = New System.Drawing.Size(72, 20)
        Me.tfdecTotalAuditBatches.TabIndex = 7
        Me.tfdecTotalAuditBatches.TabStop = False
        Me.tfdecTotalAuditBatches.Text = "0"
        Me.tfdecTotalAuditBatches.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalAuditBatches.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtTotalPayAmount
        '
        Me.txtTotalPayAmount.AlwaysReadOnly = True
        Me.txtTotalPayAmount.Location = New System.Drawing.Point(84, 82)
        Me.txtTotalPayAmount.Name = "txtTotalPayAmount"
        Me.txtTotalPayAmount.ReadOnly = True
        Me.txtTotalPayAmount.Size = New System.Drawing.Size(72, 20)
        Me.txtTotalPayAmount.TabIndex = 9
        Me.txtTotalPayAmount.TabStop = False
        Me.txtTotalPayAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 115)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(504, 135)
        Me.fraResults.TabIndex = 1
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Payment Batches"
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 15)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(488, 113)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(352, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "A/R IB ID:"
        '
        'txtChargeInvoiceBatchID
        '
        Me.txtChargeInvoiceBatchID.AlwaysReadOnly = True
        Me.txtChargeInvoiceBatchID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChargeInvoiceBatchID.Location = New System.Drawing.Point(415, 59)
        Me.txtChargeInvoiceBatchID.Name = "txtChargeInvoiceBatchID"
        Me.txtChargeInvoiceBatchID.ReadOnly = True
        Me.txtChargeInvoiceBatchID.Size = New System.Drawing.Size(83, 20)
        Me.txtChargeInvoiceBatchID.TabIndex = 15
        Me.txtChargeInvoiceBatchID.TabStop = False
        Me.txtChargeInvoiceBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(352, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "A/P IB ID:"
        '
        'txtCostInvoiceBatchID
        '
        Me.txtCostInvoiceBatchID.AlwaysReadOnly = True
        Me.txtCostInvoiceBatchID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCostInvoiceBatchID.Location = New System.Drawing.Point(415, 82)
        Me.txtCostInvoiceBatchID.Name = "txtCostInvoiceBatchID"
        Me.txtCostInvoiceBatchID.ReadOnly = True
        Me.txtCostInvoiceBatchID.Size = New System.Drawing.Size(83, 20)
        Me.txtCostInvoiceBatchID.TabIndex = 17
        Me.txtCostInvoiceBatchID.TabStop = False
        Me.txtCostInvoiceBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmAuditBatchGroup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 254)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.fraResults)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(528, 288)
        Me.Name = "frmAuditBatchGroup"
        Me.Text = "Payment Batch Group"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tfdecAuditBatchGroupID As ctlTFDecimal
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBillToName As ctlTFTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalPayAmount As ctlTFTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents txtCreatedBy As ctlTFTextBox
    Friend WithEvents txtCreatedDate As ctlTFTextBox
    Friend WithEvents tfdecTotalAuditBatches As ctlTFDecimal
    Friend WithEvents lnkCloseout As System.Windows.Forms.LinkLabel
    Friend WithEvents txtClosedOut As ctlTFTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCostInvoiceBatchID As ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtChargeInvoiceBatchID As ctlTFTextBox
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
End Class
