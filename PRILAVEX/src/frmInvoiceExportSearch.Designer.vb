<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceExportSearch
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
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tfdecInvoiceExportID = New PRILAVEX.ctlTFDecimal
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraSearchIn = New System.Windows.Forms.GroupBox
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton
        Me.tfdecInvoiceExportBatchID = New PRILAVEX.ctlTFDecimal
        Me.Label1 = New System.Windows.Forms.Label
        Me.datExportDateTo = New PRILAVEX.ctlTFDate
        Me.Label5 = New System.Windows.Forms.Label
        Me.datExportDateFrom = New PRILAVEX.ctlTFDate
        Me.lblCloseoutDate = New System.Windows.Forms.Label
        Me.lnkFind = New System.Windows.Forms.LinkLabel
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tfdecInvoiceExportID)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.tfdecInvoiceExportBatchID)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.datExportDateTo)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.datExportDateFrom)
        Me.fraMain.Controls.Add(Me.lblCloseoutDate)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(432, 240)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tfdecInvoiceExportID
        '
        Me.tfdecInvoiceExportID.AcceptsReturn = True
        Me.tfdecInvoiceExportID.AlwaysReadOnly = False
        Me.tfdecInvoiceExportID.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecInvoiceExportID.ClearOnZero = True
        Me.tfdecInvoiceExportID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecInvoiceExportID.DecimalCharacter = "."
        Me.tfdecInvoiceExportID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecInvoiceExportID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecInvoiceExportID.Location = New System.Drawing.Point(96, 35)
        Me.tfdecInvoiceExportID.MaxLength = 0
        Me.tfdecInvoiceExportID.Name = "tfdecInvoiceExportID"
        Me.tfdecInvoiceExportID.NumberOfDecimals = 0
        Me.tfdecInvoiceExportID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecInvoiceExportID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecInvoiceExportID.TabIndex = 3
        Me.tfdecInvoiceExportID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Export ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSearchIn.Location = New System.Drawing.Point(216, 8)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 58)
        Me.fraSearchIn.TabIndex = 8
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Exports For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(127, 17)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 15)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'tfdecInvoiceExportBatchID
        '
        Me.tfdecInvoiceExportBatchID.AcceptsReturn = True
        Me.tfdecInvoiceExportBatchID.AlwaysReadOnly = False
        Me.tfdecInvoiceExportBatchID.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecInvoiceExportBatchID.ClearOnZero = True
        Me.tfdecInvoiceExportBatchID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecInvoiceExportBatchID.DecimalCharacter = "."
        Me.tfdecInvoiceExportBatchID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecInvoiceExportBatchID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecInvoiceExportBatchID.Location = New System.Drawing.Point(96, 13)
        Me.tfdecInvoiceExportBatchID.MaxLength = 0
        Me.tfdecInvoiceExportBatchID.Name = "tfdecInvoiceExportBatchID"
        Me.tfdecInvoiceExportBatchID.NumberOfDecimals = 0
        Me.tfdecInvoiceExportBatchID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecInvoiceExportBatchID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecInvoiceExportBatchID.TabIndex = 1
        Me.tfdecInvoiceExportBatchID.Value = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Export Batch ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datExportDateTo
        '
        Me.datExportDateTo.DateFormat = "MM/dd/yyyy"
        Me.datExportDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datExportDateTo.IntValue = CType(0, Object)
        Me.datExportDateTo.Location = New System.Drawing.Point(96, 81)
        Me.datExportDateTo.Name = "datExportDateTo"
        Me.datExportDateTo.ReadOnly = False
        Me.datExportDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datExportDateTo.TabIndex = 7
        Me.datExportDateTo.Value = New Date(CType(0, Long))
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(24, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "through:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datExportDateFrom
        '
        Me.datExportDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datExportDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datExportDateFrom.IntValue = CType(0, Object)
        Me.datExportDateFrom.Location = New System.Drawing.Point(96, 57)
        Me.datExportDateFrom.Name = "datExportDateFrom"
        Me.datExportDateFrom.ReadOnly = False
        Me.datExportDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datExportDateFrom.TabIndex = 5
        Me.datExportDateFrom.Value = New Date(CType(0, Long))
        '
        'lblCloseoutDate
        '
        Me.lblCloseoutDate.AutoSize = True
        Me.lblCloseoutDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCloseoutDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCloseoutDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloseoutDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCloseoutDate.Location = New System.Drawing.Point(8, 57)
        Me.lblCloseoutDate.Name = "lblCloseoutDate"
        Me.lblCloseoutDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCloseoutDate.Size = New System.Drawing.Size(69, 13)
        Me.lblCloseoutDate.TabIndex = 4
        Me.lblCloseoutDate.Text = "Export Date:"
        Me.lblCloseoutDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(381, 10)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(43, 16)
        Me.lnkFind.TabIndex = 9
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 112)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(416, 120)
        Me.tflvwResults.TabIndex = 10
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'frmInvoiceExportSearch
        '
        Me.ClientSize = New System.Drawing.Size(448, 246)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(456, 280)
        Me.Name = "frmInvoiceExportSearch"
        Me.Text = "Search Invoice Exports"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblCloseoutDate As System.Windows.Forms.Label
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents datExportDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents datExportDateFrom As PRILAVEX.ctlTFDate
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents tfdecInvoiceExportBatchID As PRILAVEX.ctlTFDecimal
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents tfdecInvoiceExportID As PRILAVEX.ctlTFDecimal
    Public WithEvents Label2 As System.Windows.Forms.Label
End Class
