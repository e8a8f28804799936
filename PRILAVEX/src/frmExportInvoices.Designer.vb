<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportInvoices
    Inherits frmTFBase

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

    Friend WithEvents dlgSaveFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lnkExport As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraFileType As System.Windows.Forms.GroupBox
    Friend WithEvents optFileTypePeachtreeCSV As System.Windows.Forms.RadioButton
    Friend WithEvents optFileTypeIIF As System.Windows.Forms.RadioButton
    Friend WithEvents chkAPInvoices As System.Windows.Forms.CheckBox
    Friend WithEvents panAPInvoices As System.Windows.Forms.Panel
    Friend WithEvents tflvwAPInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDeselectAPInvoices As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAPInvoices As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedTotalAPInvoices As System.Windows.Forms.Label
    Friend WithEvents panAPPayments As System.Windows.Forms.Panel
    Friend WithEvents tflvwAPPayments As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDeselectAPPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAPPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedTotalAPPayments As System.Windows.Forms.Label
    Friend WithEvents panARReceipts As System.Windows.Forms.Panel
    Friend WithEvents tflvwARReceipts As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDeselectARReceipts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectARReceipts As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedTotalARReceipts As System.Windows.Forms.Label
    Friend WithEvents panARInvoices As System.Windows.Forms.Panel
    Friend WithEvents tflvwARInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDeselectARInvoices As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectARInvoices As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSelectedTotalARInvoices As System.Windows.Forms.Label
    Friend WithEvents chkARInvoices As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPPayments As System.Windows.Forms.CheckBox
    Friend WithEvents chkARReceipts As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents lnkBrowseSaveFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents panAPLine As System.Windows.Forms.Panel
    Friend WithEvents panARLine As System.Windows.Forms.Panel
    Friend WithEvents panAPInvoicesButtons As System.Windows.Forms.Panel
    Friend WithEvents panAPPaymentsButtons As System.Windows.Forms.Panel
    Friend WithEvents panARReceiptsButtons As System.Windows.Forms.Panel
    Friend WithEvents panARInvoicesButtons As System.Windows.Forms.Panel
    Friend WithEvents lblAP As System.Windows.Forms.Label
    Friend WithEvents lblAR As System.Windows.Forms.Label
    Friend WithEvents fraOutputLocation As System.Windows.Forms.GroupBox
    Friend WithEvents lnkGetAPTransactionBatch As System.Windows.Forms.LinkLabel
    Friend WithEvents optFileTypeQBXML As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkExport = New System.Windows.Forms.LinkLabel()
        Me.dlgSaveFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblAP = New System.Windows.Forms.Label()
        Me.panAPLine = New System.Windows.Forms.Panel()
        Me.panARLine = New System.Windows.Forms.Panel()
        Me.lblAR = New System.Windows.Forms.Label()
        Me.chkAPInvoices = New System.Windows.Forms.CheckBox()
        Me.panAPInvoices = New System.Windows.Forms.Panel()
        Me.panAPInvoicesButtons = New System.Windows.Forms.Panel()
        Me.lnkSelectAPInvoices = New System.Windows.Forms.LinkLabel()
        Me.lblSelectedTotalAPInvoices = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkDeselectAPInvoices = New System.Windows.Forms.LinkLabel()
        Me.tflvwAPInvoices = New PRILAVEX.ctlTFListview()
        Me.panAPPayments = New System.Windows.Forms.Panel()
        Me.panAPPaymentsButtons = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkDeselectAPPayments = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectAPPayments = New System.Windows.Forms.LinkLabel()
        Me.lblSelectedTotalAPPayments = New System.Windows.Forms.Label()
        Me.tflvwAPPayments = New PRILAVEX.ctlTFListview()
        Me.panARReceipts = New System.Windows.Forms.Panel()
        Me.panARReceiptsButtons = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lnkDeselectARReceipts = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectARReceipts = New System.Windows.Forms.LinkLabel()
        Me.lblSelectedTotalARReceipts = New System.Windows.Forms.Label()
        Me.tflvwARReceipts = New PRILAVEX.ctlTFListview()
        Me.panARInvoices = New System.Windows.Forms.Panel()
        Me.panARInvoicesButtons = New System.Windows.Forms.Panel()
        Me.lnkDeselectARInvoices = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectARInvoices = New System.Windows.Forms.LinkLabel()
        Me.lblSelectedTotalARInvoices = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tflvwARInvoices = New PRILAVEX.ctlTFListview()
        Me.chkARInvoices = New System.Windows.Forms.CheckBox()
        Me.chkAPPayments = New System.Windows.Forms.CheckBox()
        Me.chkARReceipts = New System.Windows.Forms.CheckBox()
        Me.fraFileType = New System.Windows.Forms.GroupBox()
        Me.optFileTypePeachtreeCSV = New System.Windows.Forms.RadioButton()
        Me.optFileTypeIIF = New System.Windows.Forms.RadioButton()
        Me.optFileTypeQBXML = New System.Windows.Forms.RadioButton()
        Me.fraOutputLocation = New System.Windows.Forms.GroupBox()
        Me.lnkBrowseSaveFolder = New System.Windows.Forms.LinkLabel()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkGetAPTransactionBatch = New System.Windows.Forms.LinkLabel()
        Me.panAPInvoices.SuspendLayout()
        Me.panAPInvoicesButtons.SuspendLayout()
        Me.panAPPayments.SuspendLayout()
        Me.panAPPaymentsButtons.SuspendLayout()
        Me.panARReceipts.SuspendLayout()
        Me.panARReceiptsButtons.SuspendLayout()
        Me.panARInvoices.SuspendLayout()
        Me.panARInvoicesButtons.SuspendLayout()
        Me.fraFileType.SuspendLayout()
        Me.fraOutputLocation.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkExport
        '
        Me.lnkExport.AutoSize = True
        Me.lnkExport.Location = New System.Drawing.Point(656, 431)
        Me.lnkExport.Name = "lnkExport"
        Me.lnkExport.Size = New System.Drawing.Size(39, 13)
        Me.lnkExport.TabIndex = 4
        Me.lnkExport.TabStop = True
        Me.lnkExport.Text = "Export"
        Me.lnkExport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAP
        '
        Me.lblAP.AutoSize = True
        Me.lblAP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAP.Location = New System.Drawing.Point(8, 10)
        Me.lblAP.Name = "lblAP"
        Me.lblAP.Size = New System.Drawing.Size(107, 13)
        Me.lblAP.TabIndex = 8
        Me.lblAP.Text = "Accounts Payable"
        '
        'panAPLine
        '
        Me.panAPLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAPLine.Location = New System.Drawing.Point(8, 24)
        Me.panAPLine.Name = "panAPLine"
        Me.panAPLine.Size = New System.Drawing.Size(680, 1)
        Me.panAPLine.TabIndex = 9
        '
        'panARLine
        '
        Me.panARLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panARLine.Location = New System.Drawing.Point(8, 224)
        Me.panARLine.Name = "panARLine"
        Me.panARLine.Size = New System.Drawing.Size(680, 1)
        Me.panARLine.TabIndex = 13
        '
        'lblAR
        '
        Me.lblAR.AutoSize = True
        Me.lblAR.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAR.Location = New System.Drawing.Point(8, 208)
        Me.lblAR.Name = "lblAR"
        Me.lblAR.Size = New System.Drawing.Size(124, 13)
        Me.lblAR.TabIndex = 12
        Me.lblAR.Text = "Accounts Receivable"
        '
        'chkAPInvoices
        '
        Me.chkAPInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAPInvoices.Location = New System.Drawing.Point(10, 30)
        Me.chkAPInvoices.Name = "chkAPInvoices"
        Me.chkAPInvoices.Size = New System.Drawing.Size(96, 16)
        Me.chkAPInvoices.TabIndex = 5
        Me.chkAPInvoices.Text = "Invoices"
        '
        'panAPInvoices
        '
        Me.panAPInvoices.Controls.Add(Me.panAPInvoicesButtons)
        Me.panAPInvoices.Controls.Add(Me.tflvwAPInvoices)
        Me.panAPInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panAPInvoices.Location = New System.Drawing.Point(4, 48)
        Me.panAPInvoices.Name = "panAPInvoices"
        Me.panAPInvoices.Size = New System.Drawing.Size(344, 152)
        Me.panAPInvoices.TabIndex = 11
        '
        'panAPInvoicesButtons
        '
        Me.panAPInvoicesButtons.Controls.Add(Me.lnkSelectAPInvoices)
        Me.panAPInvoicesButtons.Controls.Add(Me.lblSelectedTotalAPInvoices)
        Me.panAPInvoicesButtons.Controls.Add(Me.Label6)
        Me.panAPInvoicesButtons.Controls.Add(Me.lnkDeselectAPInvoices)
        Me.panAPInvoicesButtons.Location = New System.Drawing.Point(8, 104)
        Me.panAPInvoicesButtons.Name = "panAPInvoicesButtons"
        Me.panAPInvoicesButtons.Size = New System.Drawing.Size(328, 16)
        Me.panAPInvoicesButtons.TabIndex = 9
        '
        'lnkSelectAPInvoices
        '
        Me.lnkSelectAPInvoices.Location = New System.Drawing.Point(16, 2)
        Me.lnkSelectAPInvoices.Name = "lnkSelectAPInvoices"
        Me.lnkSelectAPInvoices.Size = New System.Drawing.Size(64, 16)
        Me.lnkSelectAPInvoices.TabIndex = 4
        Me.lnkSelectAPInvoices.TabStop = True
        Me.lnkSelectAPInvoices.Text = "Select All"
        Me.lnkSelectAPInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelectedTotalAPInvoices
        '
        Me.lblSelectedTotalAPInvoices.AutoSize = True
        Me.lblSelectedTotalAPInvoices.Location = New System.Drawing.Point(248, 2)
        Me.lblSelectedTotalAPInvoices.Name = "lblSelectedTotalAPInvoices"
        Me.lblSelectedTotalAPInvoices.Size = New System.Drawing.Size(35, 13)
        Me.lblSelectedTotalAPInvoices.TabIndex = 8
        Me.lblSelectedTotalAPInvoices.Text = "$0.00"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(168, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Selected Total:"
        '
        'lnkDeselectAPInvoices
        '
        Me.lnkDeselectAPInvoices.Location = New System.Drawing.Point(80, 2)
        Me.lnkDeselectAPInvoices.Name = "lnkDeselectAPInvoices"
        Me.lnkDeselectAPInvoices.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectAPInvoices.TabIndex = 5
        Me.lnkDeselectAPInvoices.TabStop = True
        Me.lnkDeselectAPInvoices.Text = "Deselect All"
        Me.lnkDeselectAPInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwAPInvoices
        '
        Me.tflvwAPInvoices.CanSort = True
        Me.tflvwAPInvoices.CheckBoxes = True
        Me.tflvwAPInvoices.CheckedColumnName = Nothing
        Me.tflvwAPInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAPInvoices.FullRowSelect = True
        Me.tflvwAPInvoices.HideSelection = False
        Me.tflvwAPInvoices.Location = New System.Drawing.Point(8, 4)
        Me.tflvwAPInvoices.MultiSelect = False
        Me.tflvwAPInvoices.Name = "tflvwAPInvoices"
        Me.tflvwAPInvoices.Size = New System.Drawing.Size(328, 60)
        Me.tflvwAPInvoices.TabIndex = 6
        Me.tflvwAPInvoices.TFDefaultColumnWidths = ""
        Me.tflvwAPInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwAPInvoices.View = System.Windows.Forms.View.Details
        '
        'panAPPayments
        '
        Me.panAPPayments.Controls.Add(Me.panAPPaymentsButtons)
        Me.panAPPayments.Controls.Add(Me.tflvwAPPayments)
        Me.panAPPayments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panAPPayments.Location = New System.Drawing.Point(360, 48)
        Me.panAPPayments.Name = "panAPPayments"
        Me.panAPPayments.Size = New System.Drawing.Size(344, 152)
        Me.panAPPayments.TabIndex = 14
        '
        'panAPPaymentsButtons
        '
        Me.panAPPaymentsButtons.Controls.Add(Me.Label1)
        Me.panAPPaymentsButtons.Controls.Add(Me.lnkDeselectAPPayments)
        Me.panAPPaymentsButtons.Controls.Add(Me.lnkSelectAPPayments)
        Me.panAPPaymentsButtons.Controls.Add(Me.lblSelectedTotalAPPayments)
        Me.panAPPaymentsButtons.Location = New System.Drawing.Point(8, 96)
        Me.panAPPaymentsButtons.Name = "panAPPaymentsButtons"
        Me.panAPPaymentsButtons.Size = New System.Drawing.Size(328, 16)
        Me.panAPPaymentsButtons.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(168, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Selected Total:"
        '
        'lnkDeselectAPPayments
        '
        Me.lnkDeselectAPPayments.Location = New System.Drawing.Point(80, 2)
        Me.lnkDeselectAPPayments.Name = "lnkDeselectAPPayments"
        Me.lnkDeselectAPPayments.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectAPPayments.TabIndex = 5
        Me.lnkDeselectAPPayments.TabStop = True
        Me.lnkDeselectAPPayments.Text = "Deselect All"
        Me.lnkDeselectAPPayments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSelectAPPayments
        '
        Me.lnkSelectAPPayments.Location = New System.Drawing.Point(16, 2)
        Me.lnkSelectAPPayments.Name = "lnkSelectAPPayments"
        Me.lnkSelectAPPayments.Size = New System.Drawing.Size(64, 16)
        Me.lnkSelectAPPayments.TabIndex = 4
        Me.lnkSelectAPPayments.TabStop = True
        Me.lnkSelectAPPayments.Text = "Select All"
        Me.lnkSelectAPPayments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelectedTotalAPPayments
        '
        Me.lblSelectedTotalAPPayments.AutoSize = True
        Me.lblSelectedTotalAPPayments.Location = New System.Drawing.Point(248, 2)
        Me.lblSelectedTotalAPPayments.Name = "lblSelectedTotalAPPayments"
        Me.lblSelectedTotalAPPayments.Size = New System.Drawing.Size(35, 13)
        Me.lblSelectedTotalAPPayments.TabIndex = 8
        Me.lblSelectedTotalAPPayments.Text = "$0.00"
        '
        'tflvwAPPayments
        '
        Me.tflvwAPPayments.CanSort = True
        Me.tflvwAPPayments.CheckBoxes = True
        Me.tflvwAPPayments.CheckedColumnName = Nothing
        Me.tflvwAPPayments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAPPayments.FullRowSelect = True
        Me.tflvwAPPayments.HideSelection = False
        Me.tflvwAPPayments.Location = New System.Drawing.Point(8, 4)
        Me.tflvwAPPayments.MultiSelect = False
        Me.tflvwAPPayments.Name = "tflvwAPPayments"
        Me.tflvwAPPayments.Size = New System.Drawing.Size(328, 60)
        Me.tflvwAPPayments.TabIndex = 6
        Me.tflvwAPPayments.TFDefaultColumnWidths = ""
        Me.tflvwAPPayments.UseCompatibleStateImageBehavior = False
        Me.tflvwAPPayments.View = System.Windows.Forms.View.Details
        '
        'panARReceipts
        '
        Me.panARReceipts.Controls.Add(Me.panARReceiptsButtons)
        Me.panARReceipts.Controls.Add(Me.tflvwARReceipts)
        Me.panARReceipts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panARReceipts.Location = New System.Drawing.Point(360, 248)
        Me.panARReceipts.Name = "panARReceipts"
        Me.panARReceipts.Size = New System.Drawing.Size(344, 152)
        Me.panARReceipts.TabIndex = 16
        '
        'panARReceiptsButtons
        '
        Me.panARReceiptsButtons.Controls.Add(Me.Label7)
        Me.panARReceiptsButtons.Controls.Add(Me.lnkDeselectARReceipts)
        Me.panARReceiptsButtons.Controls.Add(Me.lnkSelectARReceipts)
        Me.panARReceiptsButtons.Controls.Add(Me.lblSelectedTotalARReceipts)
        Me.panARReceiptsButtons.Location = New System.Drawing.Point(8, 64)
        Me.panARReceiptsButtons.Name = "panARReceiptsButtons"
        Me.panARReceiptsButtons.Size = New System.Drawing.Size(328, 16)
        Me.panARReceiptsButtons.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(168, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Selected Total:"
        '
        'lnkDeselectARReceipts
        '
        Me.lnkDeselectARReceipts.Location = New System.Drawing.Point(80, 2)
        Me.lnkDeselectARReceipts.Name = "lnkDeselectARReceipts"
        Me.lnkDeselectARReceipts.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectARReceipts.TabIndex = 5
        Me.lnkDeselectARReceipts.TabStop = True
        Me.lnkDeselectARReceipts.Text = "Deselect All"
        Me.lnkDeselectARReceipts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSelectARReceipts
        '
        Me.lnkSelectARReceipts.Location = New System.Drawing.Point(16, 2)
        Me.lnkSelectARReceipts.Name = "lnkSelectARReceipts"
        Me.lnkSelectARReceipts.Size = New System.Drawing.Size(64, 16)
        Me.lnkSelectARReceipts.TabIndex = 4
        Me.lnkSelectARReceipts.TabStop = True
        Me.lnkSelectARReceipts.Text = "Select All"
        Me.lnkSelectARReceipts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelectedTotalARReceipts
        '
        Me.lblSelectedTotalARReceipts.AutoSize = True
        Me.lblSelectedTotalARReceipts.Location = New System.Drawing.Point(248, 2)
        Me.lblSelectedTotalARReceipts.Name = "lblSelectedTotalARReceipts"
        Me.lblSelectedTotalARReceipts.Size = New System.Drawing.Size(35, 13)
        Me.lblSelectedTotalARReceipts.TabIndex = 8
        Me.lblSelectedTotalARReceipts.Text = "$0.00"
        '
        'tflvwARReceipts
        '
        Me.tflvwARReceipts.CanSort = True
        Me.tflvwARReceipts.CheckBoxes = True
        Me.tflvwARReceipts.CheckedColumnName = Nothing
        Me.tflvwARReceipts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwARReceipts.FullRowSelect = True
        Me.tflvwARReceipts.HideSelection = False
        Me.tflvwARReceipts.Location = New System.Drawing.Point(8, 4)
        Me.tflvwARReceipts.MultiSelect = False
        Me.tflvwARReceipts.Name = "tflvwARReceipts"
        Me.tflvwARReceipts.Size = New System.Drawing.Size(328, 52)
        Me.tflvwARReceipts.TabIndex = 6
        Me.tflvwARReceipts.TFDefaultColumnWidths = ""
        Me.tflvwARReceipts.UseCompatibleStateImageBehavior = False
        Me.tflvwARReceipts.View = System.Windows.Forms.View.Details
        '
        'panARInvoices
        '
        Me.panARInvoices.Controls.Add(Me.panARInvoicesButtons)
        Me.panARInvoices.Controls.Add(Me.tflvwARInvoices)
        Me.panARInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panARInvoices.Location = New System.Drawing.Point(4, 248)
        Me.panARInvoices.Name = "panARInvoices"
        Me.panARInvoices.Size = New System.Drawing.Size(344, 152)
        Me.panARInvoices.TabIndex = 15
        '
        'panARInvoicesButtons
        '
        Me.panARInvoicesButtons.Controls.Add(Me.lnkDeselectARInvoices)
        Me.panARInvoicesButtons.Controls.Add(Me.lnkSelectARInvoices)
        Me.panARInvoicesButtons.Controls.Add(Me.lblSelectedTotalARInvoices)
        Me.panARInvoicesButtons.Controls.Add(Me.Label9)
        Me.panARInvoicesButtons.Location = New System.Drawing.Point(8, 64)
        Me.panARInvoicesButtons.Name = "panARInvoicesButtons"
        Me.panARInvoicesButtons.Size = New System.Drawing.Size(328, 16)
        Me.panARInvoicesButtons.TabIndex = 10
        '
        'lnkDeselectARInvoices
        '
        Me.lnkDeselectARInvoices.Location = New System.Drawing.Point(80, 2)
        Me.lnkDeselectARInvoices.Name = "lnkDeselectARInvoices"
        Me.lnkDeselectARInvoices.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectARInvoices.TabIndex = 5
        Me.lnkDeselectARInvoices.TabStop = True
        Me.lnkDeselectARInvoices.Text = "Deselect All"
        Me.lnkDeselectARInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSelectARInvoices
        '
        Me.lnkSelectARInvoices.Location = New System.Drawing.Point(16, 2)
        Me.lnkSelectARInvoices.Name = "lnkSelectARInvoices"
        Me.lnkSelectARInvoices.Size = New System.Drawing.Size(64, 16)
        Me.lnkSelectARInvoices.TabIndex = 4
        Me.lnkSelectARInvoices.TabStop = True
        Me.lnkSelectARInvoices.Text = "Select All"
        Me.lnkSelectARInvoices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelectedTotalARInvoices
        '
        Me.lblSelectedTotalARInvoices.AutoSize = True
        Me.lblSelectedTotalARInvoices.Location = New System.Drawing.Point(248, 2)
        Me.lblSelectedTotalARInvoices.Name = "lblSelectedTotalARInvoices"
        Me.lblSelectedTotalARInvoices.Size = New System.Drawing.Size(35, 13)
        Me.lblSelectedTotalARInvoices.TabIndex = 8
        Me.lblSelectedTotalARInvoices.Text = "$0.00"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(168, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Selected Total:"
        '
        'tflvwARInvoices
        '
        Me.tflvwARInvoices.CanSort = True
        Me.tflvwARInvoices.CheckBoxes = True
        Me.tflvwARInvoices.CheckedColumnName = Nothing
        Me.tflvwARInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwARInvoices.FullRowSelect = True
        Me.tflvwARInvoices.HideSelection = False
        Me.tflvwARInvoices.Location = New System.Drawing.Point(8, 4)
        Me.tflvwARInvoices.MultiSelect = False
        Me.tflvwARInvoices.Name = "tflvwARInvoices"
        Me.tflvwARInvoices.Size = New System.Drawing.Size(328, 44)
        Me.tflvwARInvoices.TabIndex = 6
        Me.tflvwARInvoices.TFDefaultColumnWidths = ""
        Me.tflvwARInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwARInvoices.View = System.Windows.Forms.View.Details
        '
        'chkARInvoices
        '
        Me.chkARInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkARInvoices.Location = New System.Drawing.Point(10, 230)
        Me.chkARInvoices.Name = "chkARInvoices"
        Me.chkARInvoices.Size = New System.Drawing.Size(96, 16)
        Me.chkARInvoices.TabIndex = 17
        Me.chkARInvoices.Text = "Invoices"
        '
        'chkAPPayments
        '
        Me.chkAPPayments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAPPayments.Location = New System.Drawing.Point(368, 30)
        Me.chkAPPayments.Name = "chkAPPayments"
        Me.chkAPPayments.Size = New System.Drawing.Size(96, 16)
        Me.chkAPPayments.TabIndex = 18
        Me.chkAPPayments.Text = "Payments"
        '
        'chkARReceipts
        '
        Me.chkARReceipts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkARReceipts.Location = New System.Drawing.Point(368, 230)
        Me.chkARReceipts.Name = "chkARReceipts"
        Me.chkARReceipts.Size = New System.Drawing.Size(208, 16)
        Me.chkARReceipts.TabIndex = 19
        Me.chkARReceipts.Text = "Receipts"
        '
        'fraFileType
        '
        Me.fraFileType.Controls.Add(Me.optFileTypePeachtreeCSV)
        Me.fraFileType.Controls.Add(Me.optFileTypeIIF)
        Me.fraFileType.Controls.Add(Me.optFileTypeQBXML)
        Me.fraFileType.Location = New System.Drawing.Point(8, 408)
        Me.fraFileType.Name = "fraFileType"
        Me.fraFileType.Size = New System.Drawing.Size(336, 40)
        Me.fraFileType.TabIndex = 20
        Me.fraFileType.TabStop = False
        Me.fraFileType.Text = "File Type"
        '
        'optFileTypePeachtreeCSV
        '
        Me.optFileTypePeachtreeCSV.Location = New System.Drawing.Point(104, 16)
        Me.optFileTypePeachtreeCSV.Name = "optFileTypePeachtreeCSV"
        Me.optFileTypePeachtreeCSV.Size = New System.Drawing.Size(96, 16)
        Me.optFileTypePeachtreeCSV.TabIndex = 2
        Me.optFileTypePeachtreeCSV.Text = "Peachtree CSV"
        '
        'optFileTypeIIF
        '
        Me.optFileTypeIIF.Checked = True
        Me.optFileTypeIIF.Location = New System.Drawing.Point(8, 16)
        Me.optFileTypeIIF.Name = "optFileTypeIIF"
        Me.optFileTypeIIF.Size = New System.Drawing.Size(120, 16)
        Me.optFileTypeIIF.TabIndex = 1
        Me.optFileTypeIIF.TabStop = True
        Me.optFileTypeIIF.Text = "QuickBooks IIF"
        '
        'optFileTypeQBXML
        '
        Me.optFileTypeQBXML.Location = New System.Drawing.Point(208, 16)
        Me.optFileTypeQBXML.Name = "optFileTypeQBXML"
        Me.optFileTypeQBXML.Size = New System.Drawing.Size(104, 16)
        Me.optFileTypeQBXML.TabIndex = 3
        Me.optFileTypeQBXML.Text = "QuickBooks XML"
        '
        'fraOutputLocation
        '
        Me.fraOutputLocation.Controls.Add(Me.lnkBrowseSaveFolder)
        Me.fraOutputLocation.Controls.Add(Me.txtSaveFolder)
        Me.fraOutputLocation.Controls.Add(Me.Label2)
        Me.fraOutputLocation.Location = New System.Drawing.Point(368, 408)
        Me.fraOutputLocation.Name = "fraOutputLocation"
        Me.fraOutputLocation.Size = New System.Drawing.Size(247, 40)
        Me.fraOutputLocation.TabIndex = 21
        Me.fraOutputLocation.TabStop = False
        Me.fraOutputLocation.Text = "Output Location For Files"
        '
        'lnkBrowseSaveFolder
        '
        Me.lnkBrowseSaveFolder.AutoSize = True
        Me.lnkBrowseSaveFolder.Location = New System.Drawing.Point(216, 16)
        Me.lnkBrowseSaveFolder.Name = "lnkBrowseSaveFolder"
        Me.lnkBrowseSaveFolder.Size = New System.Drawing.Size(19, 13)
        Me.lnkBrowseSaveFolder.TabIndex = 10
        Me.lnkBrowseSaveFolder.TabStop = True
        Me.lnkBrowseSaveFolder.Text = "..."
        Me.lnkBrowseSaveFolder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.Location = New System.Drawing.Point(56, 16)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(152, 21)
        Me.txtSaveFolder.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Folder:"
        '
        'lnkGetAPTransactionBatch
        '
        Me.lnkGetAPTransactionBatch.AutoSize = True
        Me.lnkGetAPTransactionBatch.Location = New System.Drawing.Point(144, 5)
        Me.lnkGetAPTransactionBatch.Name = "lnkGetAPTransactionBatch"
        Me.lnkGetAPTransactionBatch.Size = New System.Drawing.Size(145, 13)
        Me.lnkGetAPTransactionBatch.TabIndex = 22
        Me.lnkGetAPTransactionBatch.TabStop = True
        Me.lnkGetAPTransactionBatch.Text = "Create Export For Check Set"
        Me.lnkGetAPTransactionBatch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmExportInvoices
        '
        Me.ClientSize = New System.Drawing.Size(712, 454)
        Me.Controls.Add(Me.lnkGetAPTransactionBatch)
        Me.Controls.Add(Me.fraOutputLocation)
        Me.Controls.Add(Me.fraFileType)
        Me.Controls.Add(Me.chkARReceipts)
        Me.Controls.Add(Me.chkAPPayments)
        Me.Controls.Add(Me.chkARInvoices)
        Me.Controls.Add(Me.panARReceipts)
        Me.Controls.Add(Me.panARInvoices)
        Me.Controls.Add(Me.panAPPayments)
        Me.Controls.Add(Me.panARLine)
        Me.Controls.Add(Me.lblAR)
        Me.Controls.Add(Me.panAPInvoices)
        Me.Controls.Add(Me.panAPLine)
        Me.Controls.Add(Me.lblAP)
        Me.Controls.Add(Me.lnkExport)
        Me.Controls.Add(Me.chkAPInvoices)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(720, 488)
        Me.Name = "frmExportInvoices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Export Invoices"
        Me.panAPInvoices.ResumeLayout(False)
        Me.panAPInvoicesButtons.ResumeLayout(False)
        Me.panAPInvoicesButtons.PerformLayout()
        Me.panAPPayments.ResumeLayout(False)
        Me.panAPPaymentsButtons.ResumeLayout(False)
        Me.panAPPaymentsButtons.PerformLayout()
        Me.panARReceipts.ResumeLayout(False)
        Me.panARReceiptsButtons.ResumeLayout(False)
        Me.panARReceiptsButtons.PerformLayout()
        Me.panARInvoices.ResumeLayout(False)
        Me.panARInvoicesButtons.ResumeLayout(False)
        Me.panARInvoicesButtons.PerformLayout()
        Me.fraFileType.ResumeLayout(False)
        Me.fraOutputLocation.ResumeLayout(False)
        Me.fraOutputLocation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
