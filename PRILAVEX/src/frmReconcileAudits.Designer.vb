<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReconcileAudits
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagFilters = New System.Windows.Forms.TabPage()
        Me.fraLoadInvoiceFilters = New System.Windows.Forms.GroupBox()
        Me.chkDeliveredOnly = New System.Windows.Forms.CheckBox()
        Me.chkApprovedOnly = New System.Windows.Forms.CheckBox()
        Me.tfdecAuditBatchGroupID = New PRILAVEX.ctlTFDecimal()
        Me.lnkGetAuditBatchGroup = New System.Windows.Forms.LinkLabel()
        Me.datPRODateTo = New PRILAVEX.ctlTFDate()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.datPRODateFrom = New PRILAVEX.ctlTFDate()
        Me.lblPRODateFrom = New System.Windows.Forms.Label()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox()
        Me.pagResults = New System.Windows.Forms.TabPage()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.tabMain.SuspendLayout()
        Me.pagFilters.SuspendLayout()
        Me.fraLoadInvoiceFilters.SuspendLayout()
        Me.pagResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagFilters)
        Me.tabMain.Controls.Add(Me.pagResults)
        Me.tabMain.Location = New System.Drawing.Point(2, 5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(565, 359)
        Me.tabMain.TabIndex = 0
        '
        'pagFilters
        '
        Me.pagFilters.Controls.Add(Me.fraLoadInvoiceFilters)
        Me.pagFilters.Location = New System.Drawing.Point(4, 22)
        Me.pagFilters.Name = "pagFilters"
        Me.pagFilters.Padding = New System.Windows.Forms.Padding(3)
        Me.pagFilters.Size = New System.Drawing.Size(557, 333)
        Me.pagFilters.TabIndex = 0
        Me.pagFilters.Text = "Options"
        Me.pagFilters.UseVisualStyleBackColor = True
        '
        'fraLoadInvoiceFilters
        '
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkDeliveredOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.chkApprovedOnly)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetAuditBatchGroup)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateTo)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.Label2)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetAgentCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtAgentName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtAgentCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.datPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lblPRODateFrom)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.lnkGetBillToCode)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToName)
        Me.fraLoadInvoiceFilters.Controls.Add(Me.txtBillToCode)
        Me.fraLoadInvoiceFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLoadInvoiceFilters.Location = New System.Drawing.Point(6, 72)
        Me.fraLoadInvoiceFilters.Name = "fraLoadInvoiceFilters"
        Me.fraLoadInvoiceFilters.Size = New System.Drawing.Size(543, 91)
        Me.fraLoadInvoiceFilters.TabIndex = 10
        Me.fraLoadInvoiceFilters.TabStop = False
        Me.fraLoadInvoiceFilters.Text = "Load Filters"
        '
        'chkDeliveredOnly
        '
        Me.chkDeliveredOnly.Checked = True
        Me.chkDeliveredOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDeliveredOnly.Location = New System.Drawing.Point(260, 67)
        Me.chkDeliveredOnly.Name = "chkDeliveredOnly"
        Me.chkDeliveredOnly.Size = New System.Drawing.Size(97, 17)
        Me.chkDeliveredOnly.TabIndex = 9
        Me.chkDeliveredOnly.Text = "Delivered Only"
        '
        'chkApprovedOnly
        '
        Me.chkApprovedOnly.Checked = True
        Me.chkApprovedOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApprovedOnly.Location = New System.Drawing.Point(153, 67)
        Me.chkApprovedOnly.Name = "chkApprovedOnly"
        Me.chkApprovedOnly.Size = New System.Drawing.Size(100, 17)
        Me.chkApprovedOnly.TabIndex = 8
        Me.chkApprovedOnly.Text = "Approved Only"
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = False
        Me.tfdecAuditBatchGroupID.ClearOnZero = True
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(80, 64)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(66, 21)
        Me.tfdecAuditBatchGroupID.TabIndex = 7
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkGetAuditBatchGroup
        '
        Me.lnkGetAuditBatchGroup.AutoSize = True
        Me.lnkGetAuditBatchGroup.Location = New System.Drawing.Point(8, 64)
        Me.lnkGetAuditBatchGroup.Name = "lnkGetAuditBatchGroup"
        Me.lnkGetAuditBatchGroup.Size = New System.Drawing.Size(72, 13)
        Me.lnkGetAuditBatchGroup.TabIndex = 6
        Me.lnkGetAuditBatchGroup.TabStop = True
        Me.lnkGetAuditBatchGroup.Text = "Batch Grp ID:"
        Me.lnkGetAuditBatchGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPRODateTo
        '
        Me.datPRODateTo.DateFormat = "MM/dd/yyyy"
        Me.datPRODateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateTo.IntValue = CType(20021220, Object)
        Me.datPRODateTo.Location = New System.Drawing.Point(445, 40)
        Me.datPRODateTo.Name = "datPRODateTo"
        Me.datPRODateTo.ReadOnly = False
        Me.datPRODateTo.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateTo.TabIndex = 13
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
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "PRO Date To:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentCode.TabIndex = 3
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(152, 40)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(200, 21)
        Me.txtAgentName.TabIndex = 5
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
        Me.txtAgentCode.Location = New System.Drawing.Point(80, 40)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(66, 21)
        Me.txtAgentCode.TabIndex = 4
        '
        'datPRODateFrom
        '
        Me.datPRODateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateFrom.IntValue = CType(20021220, Object)
        Me.datPRODateFrom.Location = New System.Drawing.Point(445, 16)
        Me.datPRODateFrom.Name = "datPRODateFrom"
        Me.datPRODateFrom.ReadOnly = False
        Me.datPRODateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateFrom.TabIndex = 11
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
        Me.lblPRODateFrom.TabIndex = 10
        Me.lblPRODateFrom.Text = "PRO Date From:"
        Me.lblPRODateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(80, 16)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(66, 21)
        Me.txtBillToCode.TabIndex = 1
        '
        'pagResults
        '
        Me.pagResults.Controls.Add(Me.tflvwResults)
        Me.pagResults.Location = New System.Drawing.Point(4, 22)
        Me.pagResults.Name = "pagResults"
        Me.pagResults.Padding = New System.Windows.Forms.Padding(3)
        Me.pagResults.Size = New System.Drawing.Size(557, 333)
        Me.pagResults.TabIndex = 1
        Me.pagResults.Text = "Reconcile"
        Me.pagResults.UseVisualStyleBackColor = True
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(6, 7)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(432, 320)
        Me.tflvwResults.TabIndex = 1
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmReconcileAudits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 368)
        Me.Controls.Add(Me.tabMain)
        Me.Name = "frmReconcileAudits"
        Me.Text = "Audit Reconciliation"
        Me.tabMain.ResumeLayout(False)
        Me.pagFilters.ResumeLayout(False)
        Me.fraLoadInvoiceFilters.ResumeLayout(False)
        Me.fraLoadInvoiceFilters.PerformLayout()
        Me.pagResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagFilters As System.Windows.Forms.TabPage
    Friend WithEvents pagResults As System.Windows.Forms.TabPage
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents fraLoadInvoiceFilters As System.Windows.Forms.GroupBox
    Friend WithEvents chkDeliveredOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkApprovedOnly As System.Windows.Forms.CheckBox
    Friend WithEvents tfdecAuditBatchGroupID As ctlTFDecimal
    Friend WithEvents lnkGetAuditBatchGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents datPRODateTo As ctlTFDate
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentName As ctlTFTextBox
    Public WithEvents txtAgentCode As ctlTFTextBox
    Friend WithEvents datPRODateFrom As ctlTFDate
    Public WithEvents lblPRODateFrom As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As ctlTFTextBox
    Public WithEvents txtBillToCode As ctlTFTextBox
End Class
