<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSearchAuditBatchGroups
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tfdecAuditBatchGroupID As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents lnkSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tfdecAuditBatchID As PRILAVEX.ctlTFDecimal
    Friend WithEvents datCreatedDateTo As PRILAVEX.ctlTFDate
    Friend WithEvents chkNotClosedOutOnly As System.Windows.Forms.CheckBox
    Friend WithEvents datCreatedDateFrom As PRILAVEX.ctlTFDate
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.chkNotClosedOutOnly = New System.Windows.Forms.CheckBox()
        Me.datCreatedDateTo = New PRILAVEX.ctlTFDate()
        Me.datCreatedDateFrom = New PRILAVEX.ctlTFDate()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox()
        Me.tfdecAuditBatchID = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkSearch = New System.Windows.Forms.LinkLabel()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tfdecAuditBatchGroupID = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkNotClosedOutOnly)
        Me.fraMain.Controls.Add(Me.datCreatedDateTo)
        Me.fraMain.Controls.Add(Me.datCreatedDateFrom)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.lnkGetBillToCode)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.txtBillToCode)
        Me.fraMain.Controls.Add(Me.tfdecAuditBatchID)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.lnkSearch)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.tfdecAuditBatchGroupID)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Location = New System.Drawing.Point(8, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(467, 220)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'chkNotClosedOutOnly
        '
        Me.chkNotClosedOutOnly.AutoSize = True
        Me.chkNotClosedOutOnly.Location = New System.Drawing.Point(344, 68)
        Me.chkNotClosedOutOnly.Name = "chkNotClosedOutOnly"
        Me.chkNotClosedOutOnly.Size = New System.Drawing.Size(122, 17)
        Me.chkNotClosedOutOnly.TabIndex = 11
        Me.chkNotClosedOutOnly.Text = "Not Closed Out Only"
        Me.chkNotClosedOutOnly.UseVisualStyleBackColor = True
        '
        'datCreatedDateTo
        '
        Me.datCreatedDateTo.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateTo.IntValue = 0
        Me.datCreatedDateTo.Location = New System.Drawing.Point(248, 64)
        Me.datCreatedDateTo.Name = "datCreatedDateTo"
        Me.datCreatedDateTo.ReadOnly = False
        Me.datCreatedDateTo.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateTo.TabIndex = 10
        Me.datCreatedDateTo.Value = New Date(0L)
        '
        'datCreatedDateFrom
        '
        Me.datCreatedDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datCreatedDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datCreatedDateFrom.IntValue = 0
        Me.datCreatedDateFrom.Location = New System.Drawing.Point(84, 64)
        Me.datCreatedDateFrom.Name = "datCreatedDateFrom"
        Me.datCreatedDateFrom.ReadOnly = False
        Me.datCreatedDateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datCreatedDateFrom.TabIndex = 8
        Me.datCreatedDateFrom.Value = New Date(0L)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(192, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "through"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.AutoSize = True
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(39, 13)
        Me.lnkGetBillToCode.TabIndex = 4
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        Me.lnkGetBillToCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(175, 40)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(161, 20)
        Me.txtBillToName.TabIndex = 6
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
        Me.txtBillToCode.Location = New System.Drawing.Point(84, 40)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(88, 21)
        Me.txtBillToCode.TabIndex = 5
        '
        'tfdecAuditBatchID
        '
        Me.tfdecAuditBatchID.AlwaysReadOnly = False
        Me.tfdecAuditBatchID.ClearOnZero = True
        Me.tfdecAuditBatchID.DecimalCharacter = "."
        Me.tfdecAuditBatchID.Location = New System.Drawing.Point(248, 16)
        Me.tfdecAuditBatchID.Name = "tfdecAuditBatchID"
        Me.tfdecAuditBatchID.NumberOfDecimals = 0
        Me.tfdecAuditBatchID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecAuditBatchID.TabIndex = 3
        Me.tfdecAuditBatchID.TabStop = False
        Me.tfdecAuditBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(192, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Batch ID:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSearch
        '
        Me.lnkSearch.AutoSize = True
        Me.lnkSearch.Location = New System.Drawing.Point(422, 16)
        Me.lnkSearch.Name = "lnkSearch"
        Me.lnkSearch.Size = New System.Drawing.Size(41, 13)
        Me.lnkSearch.TabIndex = 12
        Me.lnkSearch.TabStop = True
        Me.lnkSearch.Text = "Search"
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 96)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(376, 113)
        Me.tflvwResults.TabIndex = 13
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Created Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAuditBatchGroupID
        '
        Me.tfdecAuditBatchGroupID.AlwaysReadOnly = False
        Me.tfdecAuditBatchGroupID.ClearOnZero = True
        Me.tfdecAuditBatchGroupID.DecimalCharacter = "."
        Me.tfdecAuditBatchGroupID.Location = New System.Drawing.Point(84, 16)
        Me.tfdecAuditBatchGroupID.Name = "tfdecAuditBatchGroupID"
        Me.tfdecAuditBatchGroupID.NumberOfDecimals = 0
        Me.tfdecAuditBatchGroupID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecAuditBatchGroupID.TabIndex = 1
        Me.tfdecAuditBatchGroupID.TabStop = False
        Me.tfdecAuditBatchGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAuditBatchGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Batch Grp ID:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSearchAuditBatchGroups
        '
        Me.AcceptButton = Me.lnkSearch
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(482, 230)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(416, 264)
        Me.Name = "frmSearchAuditBatchGroups"
        Me.Text = "Search Payment Batch Groups"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
