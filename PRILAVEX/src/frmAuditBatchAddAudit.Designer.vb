<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditBatchAddAudit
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

    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents tfdecTotalBatches As ctlTFDecimal
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotalPayAmount As ctlTFTextBox
    Friend WithEvents tfdecTotalAudits As ctlTFDecimal
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.fraResults.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.lnkDeselectAll)
        Me.fraResults.Controls.Add(Me.lnkSelectAll)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(8, 4)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(424, 176)
        Me.fraResults.TabIndex = 0
        Me.fraResults.TabStop = False
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(72, 120)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectAll.TabIndex = 2
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(8, 120)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 16)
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
        Me.tfdecTotalBatches.NumberOfDecimals = CType(0, Short)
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
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Batches:"
        '
        'txtTotalPayAmount
        '
        Me.txtTotalPayAmount.AlwaysReadOnly = True
        Me.txtTotalPayAmount.Location = New System.Drawing.Point(293, 5)
        Me.txtTotalPayAmount.Name = "txtTotalPayAmount"
        Me.txtTotalPayAmount.ReadOnly = True
        Me.txtTotalPayAmount.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalPayAmount.TabIndex = 5
        Me.txtTotalPayAmount.TabStop = False
        Me.txtTotalPayAmount.Text = ""
        Me.txtTotalPayAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tfdecTotalAudits
        '
        Me.tfdecTotalAudits.AlwaysReadOnly = True
        Me.tfdecTotalAudits.ClearOnZero = False
        Me.tfdecTotalAudits.DecimalCharacter = "."
        Me.tfdecTotalAudits.Location = New System.Drawing.Point(50, 5)
        Me.tfdecTotalAudits.Name = "tfdecTotalAudits"
        Me.tfdecTotalAudits.NumberOfDecimals = CType(0, Short)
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
        Me.Label5.Size = New System.Drawing.Size(55, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Total Pay:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 16)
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
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(264, 184)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(106, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Add Selected Audits"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(384, 184)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'frmAuditBatchAddAudit
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(440, 206)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraResults)
        Me.MinimumSize = New System.Drawing.Size(448, 240)
        Me.Name = "frmAuditBatchAddAudit"
        Me.Text = "Add Audits To Payment Batch"
        Me.fraResults.ResumeLayout(False)
        Me.panTotals.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
