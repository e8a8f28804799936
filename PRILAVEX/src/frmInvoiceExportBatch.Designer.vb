<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceExportBatch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents tflvwResults As ctlTFListview
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtInvoiceExportBatchID As ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtInvoiceExportBatchID = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtInvoiceExportBatchID)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(432, 152)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'txtInvoiceExportBatchID
        '
        Me.txtInvoiceExportBatchID.AlwaysReadOnly = True
        Me.txtInvoiceExportBatchID.AutoSize = False
        Me.txtInvoiceExportBatchID.Location = New System.Drawing.Point(96, 13)
        Me.txtInvoiceExportBatchID.Name = "txtInvoiceExportBatchID"
        Me.txtInvoiceExportBatchID.ReadOnly = True
        Me.txtInvoiceExportBatchID.Size = New System.Drawing.Size(96, 19)
        Me.txtInvoiceExportBatchID.TabIndex = 16
        Me.txtInvoiceExportBatchID.TabStop = False
        Me.txtInvoiceExportBatchID.Text = ""
        Me.txtInvoiceExportBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Export Batch ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 40)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(416, 104)
        Me.tflvwResults.TabIndex = 10
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmInvoiceExportBatch
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 158)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(456, 192)
        Me.Name = "frmInvoiceExportBatch"
        Me.Text = "Invoice Export Batch"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
