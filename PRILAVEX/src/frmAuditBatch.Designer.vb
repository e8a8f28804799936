<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditBatch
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.panAudits = New System.Windows.Forms.Panel()
        Me.lnkRemoveAudit = New System.Windows.Forms.LinkLabel()
        Me.lnkAddAudit = New System.Windows.Forms.LinkLabel()
        Me.panTotals = New System.Windows.Forms.Panel()
        Me.txtTotalPayAmount = New PRILAVEX.ctlTFTextBox()
        Me.tfdecTotalAudits = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.datFundDate = New ctlTFDate()
        Me.datPayDate = New ctlTFDate()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPayReferenceNumber = New ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCreatedBy = New PRILAVEX.ctlTFTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCreatedDate = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFundReferenceNumber = New ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox()
        Me.tfdecAuditBatchGroupID = New PRILAVEX.ctlTFDecimal()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.tfdecAuditBatchID = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraResults.SuspendLayout()
        Me.panAudits.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.panAudits)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 121)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(470, 176)
        Me.fraResults.TabIndex = 1
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Audits"
        '
        'panAudits
        '
        Me.panAudits.Controls.Add(Me.lnkRemoveAudit)
        Me.panAudits.Controls.Add(Me.lnkAddAudit)
        Me.panAudits.Location = New System.Drawing.Point(364, 15)
        Me.panAudits.Name = "panAudits"
        Me.panAudits.Size = New System.Drawing.Size(60, 46)
        Me.panAudits.TabIndex = 1
        '
        'lnkRemoveAudit
        '
        Me.lnkRemoveAudit.Location = New System.Drawing.Point(6, 24)
        Me.lnkRemoveAudit.Name = "lnkRemoveAudit"
        Me.lnkRemoveAudit.Size = New System.Drawing.Size(47, 16)
        Me.lnkRemoveAudit.TabIndex = 1
        Me.lnkRemoveAudit.TabStop = True
        Me.lnkRemoveAudit.Text = "Remove"
        Me.lnkRemoveAudit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddAudit
        '
        Me.lnkAddAudit.Location = New System.Drawing.Point(6, 5)
        Me.lnkAddAudit.Name = "lnkAddAudit"
        Me.lnkAddAudit.Size = New System.Drawing.Size(47, 16)
        Me.lnkAddAudit.TabIndex = 0
        Me.lnkAddAudit.TabStop = True
        Me.lnkAddAudit.Text = "Add"
        Me.lnkAddAudit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panTotals
        '
        Me.panTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTotals.Controls.Add(Me.txtTotalPayAmount)
        Me.panTotals.Controls.Add(Me.tfdecTotalAudits)
        Me.panTotals.Controls.Add(Me.Label5)
        Me.panTotals.Controls.Add(Me.Label4)
        Me.panTotals.Location = New System.Drawing.Point(8, 136)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(415, 32)
        Me.panTotals.TabIndex = 2
        '
        'txtTotalPayAmount
        '
        Me.txtTotalPayAmount.AlwaysReadOnly = True
        Me.txtTotalPayAmount.Location = New System.Drawing.Point(184, 5)
        Me.txtTotalPayAmount.Name = "txtTotalPayAmount"
        Me.txtTotalPayAmount.ReadOnly = True
        Me.txtTotalPayAmount.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalPayAmount.TabIndex = 3
        Me.txtTotalPayAmount.TabStop = False
        Me.txtTotalPayAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tfdecTotalAudits
        '
        Me.tfdecTotalAudits.AlwaysReadOnly = True
        Me.tfdecTotalAudits.ClearOnZero = False
        Me.tfdecTotalAudits.DecimalCharacter = "."
        Me.tfdecTotalAudits.Location = New System.Drawing.Point(50, 5)
        Me.tfdecTotalAudits.Name = "tfdecTotalAudits"
        Me.tfdecTotalAudits.NumberOfDecimals = 0
        Me.tfdecTotalAudits.ReadOnly = True
        Me.tfdecTotalAudits.Size = New System.Drawing.Size(64, 20)
        Me.tfdecTotalAudits.TabIndex = 1
        Me.tfdecTotalAudits.TabStop = False
        Me.tfdecTotalAudits.Text = "0"
        Me.tfdecTotalAudits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalAudits.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(126, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Total Pay:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Audits:"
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
        Me.tflvwResults.Size = New System.Drawing.Size(336, 113)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.datFundDate)
        Me.fraMain.Controls.Add(Me.datPayDate)
        Me.fraMain.Controls.Add(Me.Label12)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.txtPayReferenceNumber)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.txtCreatedBy)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.txtFundReferenceNumber)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.tfdecAuditBatchID)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Location = New System.Drawing.Point(8, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(470, 115)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'datFundDate
        '
        Me.datFundDate.DateFormat = "MM/dd/yyyy"
        Me.datFundDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFundDate.IntValue = 0
        Me.datFundDate.Location = New System.Drawing.Point(372, 88)
        Me.datFundDate.Name = "datFundDate"
        Me.datFundDate.ReadOnly = False
        Me.datFundDate.Size = New System.Drawing.Size(90, 21)
        Me.datFundDate.TabIndex = 19
        Me.datFundDate.Value = New Date(CType(0, Long))
        '
        'datPayDate
        '
        Me.datPayDate.DateFormat = "MM/dd/yyyy"
        Me.datPayDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPayDate.IntValue = 0
        Me.datPayDate.Location = New System.Drawing.Point(372, 40)
        Me.datPayDate.Name = "datPayDate"
        Me.datPayDate.ReadOnly = False
        Me.datPayDate.Size = New System.Drawing.Size(90, 21)
        Me.datPayDate.TabIndex = 15
        Me.datPayDate.Value = New Date(CType(0, Long))
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(298, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Fund Date:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(298, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Pay Date:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(298, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Fund Ref #:"
        '
        'txtPayReferenceNumber
        '
        Me.txtPayReferenceNumber.AlwaysReadOnly = False
        Me.txtPayReferenceNumber.Location = New System.Drawing.Point(372, 16)
        Me.txtPayReferenceNumber.Name = "txtPayReferenceNumber"
        Me.txtPayReferenceNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtPayReferenceNumber.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(136, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Created By:"
        '
        'txtCreatedBy
        '
        Me.txtCreatedBy.AlwaysReadOnly = True
        Me.txtCreatedBy.Location = New System.Drawing.Point(200, 88)
        Me.txtCreatedBy.Name = "txtCreatedBy"
        Me.txtCreatedBy.ReadOnly = True
        Me.txtCreatedBy.Size = New System.Drawing.Size(88, 19)
        Me.txtCreatedBy.TabIndex = 11
        Me.txtCreatedBy.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Created:"
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(65, 88)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(64, 19)
        Me.txtCreatedDate.TabIndex = 9
        Me.txtCreatedDate.TabStop = False
        Me.txtCreatedDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(298, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Pay Ref #:"
        '
        'txtFundReferenceNumber
        '
        Me.txtFundReferenceNumber.AlwaysReadOnly = False
        Me.txtFundReferenceNumber.Location = New System.Drawing.Point(372, 64)
        Me.txtFundReferenceNumber.Name = "txtFundReferenceNumber"
        Me.txtFundReferenceNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtFundReferenceNumber.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Carrier:"
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(65, 64)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(224, 19)
        Me.txtAgentName.TabIndex = 7
        Me.txtAgentName.TabStop = False
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = True
        Me.tfdecAuditBatchGroupID.ClearOnZero = False
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(225, 16)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.ReadOnly = True
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(64, 19)
        Me.tfdecAuditBatchGroupID.TabIndex = 3
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.Text = "0"
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Bill To:"
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(65, 40)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(224, 19)
        Me.txtBillToName.TabIndex = 5
        Me.txtBillToName.TabStop = False
        '
        'tfdecAuditBatchID
        '
        Me.tfdecAuditBatchID.AlwaysReadOnly = True
        Me.tfdecAuditBatchID.ClearOnZero = False
        Me.tfdecAuditBatchID.DecimalCharacter = "."
        Me.tfdecAuditBatchID.Location = New System.Drawing.Point(65, 16)
        Me.tfdecAuditBatchID.Name = "tfdecAuditBatchID"
        Me.tfdecAuditBatchID.NumberOfDecimals = 0
        Me.tfdecAuditBatchID.ReadOnly = True
        Me.tfdecAuditBatchID.Size = New System.Drawing.Size(64, 19)
        Me.tfdecAuditBatchID.TabIndex = 1
        Me.tfdecAuditBatchID.TabStop = False
        Me.tfdecAuditBatchID.Text = "0"
        Me.tfdecAuditBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(137, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Batch Group ID:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Batch ID:"
        '
        'frmAuditBatch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(490, 302)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(480, 336)
        Me.Name = "frmAuditBatch"
        Me.Text = "Payment Batch"
        Me.fraResults.ResumeLayout(False)
        Me.panAudits.ResumeLayout(False)
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents txtTotalPayAmount As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecTotalAudits As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tfdecAuditBatchGroupID As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecAuditBatchID As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtCreatedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtCreatedBy As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraMain As GroupBox
    Friend WithEvents panAudits As Panel
    Friend WithEvents lnkAddAudit As LinkLabel
    Friend WithEvents lnkRemoveAudit As LinkLabel
    Friend WithEvents txtPayReferenceNumber As ctlTFTextBox
    Friend WithEvents txtFundReferenceNumber As ctlTFTextBox
    Friend WithEvents datPayDate As ctlTFDate
    Friend WithEvents datFundDate As ctlTFDate
End Class
