<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateAuditBatches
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
        Me.fraParameters = New System.Windows.Forms.GroupBox()
        Me.lnkCreateBatches = New System.Windows.Forms.LinkLabel()
        Me.lnkGetAudits = New System.Windows.Forms.LinkLabel()
        Me.datCreatedDateTo = New PRILAVEX.ctlTFDate()
        Me.lblMaxCreatedDate = New System.Windows.Forms.Label()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel()
        Me.panTotals = New System.Windows.Forms.Panel()
        Me.tfdecTotalBatches = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotalPayAmount = New PRILAVEX.ctlTFTextBox()
        Me.tfdecTotalAudits = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.fraParameters.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraParameters
        '
        Me.fraParameters.Controls.Add(Me.lnkCreateBatches)
        Me.fraParameters.Controls.Add(Me.lnkGetAudits)
        Me.fraParameters.Controls.Add(Me.datCreatedDateTo)
        Me.fraParameters.Controls.Add(Me.lblMaxCreatedDate)
        Me.fraParameters.Controls.Add(Me.lnkGetBillToCode)
        Me.fraParameters.Controls.Add(Me.txtBillToName)
        Me.fraParameters.Controls.Add(Me.txtBillToCode)
        Me.fraParameters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraParameters.Location = New System.Drawing.Point(7, 4)
        Me.fraParameters.Name = "fraParameters"
        Me.fraParameters.Size = New System.Drawing.Size(425, 68)
        Me.fraParameters.TabIndex = 0
        Me.fraParameters.TabStop = False
        '
        'lnkCreateBatches
        '
        Me.lnkCreateBatches.AutoSize = True
        Me.lnkCreateBatches.Location = New System.Drawing.Point(336, 40)
        Me.lnkCreateBatches.Name = "lnkCreateBatches"
        Me.lnkCreateBatches.Size = New System.Drawing.Size(81, 13)
        Me.lnkCreateBatches.TabIndex = 6
        Me.lnkCreateBatches.TabStop = True
        Me.lnkCreateBatches.Text = "Create Batches"
        Me.lnkCreateBatches.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetAudits
        '
        Me.lnkGetAudits.AutoSize = True
        Me.lnkGetAudits.Location = New System.Drawing.Point(335, 16)
        Me.lnkGetAudits.Name = "lnkGetAudits"
        Me.lnkGetAudits.Size = New System.Drawing.Size(57, 13)
        Me.lnkGetAudits.TabIndex = 5
        Me.lnkGetAudits.TabStop = True
        Me.lnkGetAudits.Text = "Get Audits"
        Me.lnkGetAudits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datCreatedDateTo
        '
        Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateTo.IntValue = 20021220
        Me.datCreatedDateTo.Location = New System.Drawing.Point(239, 40)
        Me.datCreatedDateTo.Name = "datCreatedDateTo"
        Me.datCreatedDateTo.ReadOnly = False
        Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateTo.TabIndex = 4
        Me.datCreatedDateTo.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblMaxCreatedDate
        '
        Me.lblMaxCreatedDate.AutoSize = True
        Me.lblMaxCreatedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxCreatedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxCreatedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxCreatedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxCreatedDate.Location = New System.Drawing.Point(8, 40)
        Me.lblMaxCreatedDate.Name = "lblMaxCreatedDate"
        Me.lblMaxCreatedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxCreatedDate.Size = New System.Drawing.Size(196, 13)
        Me.lblMaxCreatedDate.TabIndex = 3
        Me.lblMaxCreatedDate.Text = "Get unbatched audits entered through:"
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
        Me.txtBillToName.Size = New System.Drawing.Size(200, 19)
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
        Me.txtBillToCode.Size = New System.Drawing.Size(64, 19)
        Me.txtBillToCode.TabIndex = 1
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.lnkDeselectAll)
        Me.fraResults.Controls.Add(Me.lnkSelectAll)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 74)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(424, 176)
        Me.fraResults.TabIndex = 1
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Audits"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(72, 120)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(63, 13)
        Me.lnkDeselectAll.TabIndex = 2
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(8, 120)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 13)
        Me.lnkSelectAll.TabIndex = 1
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'panTotals
        '
        Me.panTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTotals.Controls.Add(Me.tfdecTotalBatches)
        Me.panTotals.Controls.Add(Me.Label1)
        Me.panTotals.Controls.Add(Me.txtTotalPayAmount)
        Me.panTotals.Controls.Add(Me.tfdecTotalAudits)
        Me.panTotals.Controls.Add(Me.Label5)
        Me.panTotals.Controls.Add(Me.Label4)
        Me.panTotals.Location = New System.Drawing.Point(8, 136)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(392, 32)
        Me.panTotals.TabIndex = 3
        '
        'tfdecTotalBatches
        '
        Me.tfdecTotalBatches.AlwaysReadOnly = True
        Me.tfdecTotalBatches.ClearOnZero = False
        Me.tfdecTotalBatches.DecimalCharacter = "."
        Me.tfdecTotalBatches.Location = New System.Drawing.Point(168, 5)
        Me.tfdecTotalBatches.Name = "tfdecTotalBatches"
        Me.tfdecTotalBatches.NumberOfDecimals = 0
        Me.tfdecTotalBatches.ReadOnly = True
        Me.tfdecTotalBatches.Size = New System.Drawing.Size(64, 20)
        Me.tfdecTotalBatches.TabIndex = 3
        Me.tfdecTotalBatches.TabStop = False
        Me.tfdecTotalBatches.Text = "0"
        Me.tfdecTotalBatches.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalBatches.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Batches:"
        '
        'txtTotalPayAmount
        '
        Me.txtTotalPayAmount.AlwaysReadOnly = True
        Me.txtTotalPayAmount.Location = New System.Drawing.Point(293, 5)
        Me.txtTotalPayAmount.Name = "txtTotalPayAmount"
        Me.txtTotalPayAmount.ReadOnly = True
        Me.txtTotalPayAmount.Size = New System.Drawing.Size(91, 20)
        Me.txtTotalPayAmount.TabIndex = 5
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
        Me.Label5.Location = New System.Drawing.Point(235, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 4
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
        Me.tflvwResults.CheckBoxes = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 15)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(392, 101)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmCreateAuditBatches
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 256)
        Me.Controls.Add(Me.fraParameters)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(448, 290)
        Me.Name = "frmCreateAuditBatches"
        Me.Text = "Create Audit Payment Batches"
        Me.fraParameters.ResumeLayout(False)
        Me.fraParameters.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        Me.fraResults.PerformLayout()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lblMaxCreatedDate As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfdecTotalAudits As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtTotalPayAmount As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecTotalBatches As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lnkGetAudits As System.Windows.Forms.LinkLabel
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCreateBatches As System.Windows.Forms.LinkLabel
    Friend WithEvents datCreatedDateTo As PRILAVEX.ctlTFDate
End Class
