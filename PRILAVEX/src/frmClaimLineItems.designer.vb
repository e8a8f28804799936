<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClaimLineItems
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

    Public WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tflvwClaimLineItems As PRILAVEX.ctlTFListview
    Friend WithEvents fraDetails As System.Windows.Forms.GroupBox
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Public WithEvents txtOverageDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents tfdecOverageAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecOverageUnitAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecOverageWeight As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecOveragePallets As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecOveragePieces As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecDamagedAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecDamagedUnitAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecDamagedWeight As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecDamagedPallets As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecDamagedPieces As PRILAVEX.ctlTFDecimal
    Public WithEvents txtDamagedDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents tfdecShortAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecShortUnitAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecShortWeight As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecShortPallets As PRILAVEX.ctlTFDecimal
    Public WithEvents tfdecShortPieces As PRILAVEX.ctlTFDecimal
    Public WithEvents txtShortDescription As PRILAVEX.ctlTFTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.fraDetails = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tfdecDamagedAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecDamagedUnitAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecDamagedWeight = New PRILAVEX.ctlTFDecimal()
        Me.tfdecDamagedPallets = New PRILAVEX.ctlTFDecimal()
        Me.tfdecDamagedPieces = New PRILAVEX.ctlTFDecimal()
        Me.txtDamagedDescription = New PRILAVEX.ctlTFTextBox()
        Me.tfdecShortAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecShortUnitAmount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecShortWeight = New PRILAVEX.ctlTFDecimal()
        Me.tfdecShortPallets = New PRILAVEX.ctlTFDecimal()
        Me.tfdecShortPieces = New PRILAVEX.ctlTFDecimal()
        Me.txtShortDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tfdecOverageAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfdecOverageUnitAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecOverageWeight = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tfdecOveragePallets = New PRILAVEX.ctlTFDecimal()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdecOveragePieces = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOverageDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkAdd = New System.Windows.Forms.LinkLabel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tflvwClaimLineItems = New PRILAVEX.ctlTFListview()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.fraDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.fraDetails)
        Me.fraMain.Controls.Add(Me.lnkDelete)
        Me.fraMain.Controls.Add(Me.lnkEdit)
        Me.fraMain.Controls.Add(Me.lnkAdd)
        Me.fraMain.Controls.Add(Me.Label27)
        Me.fraMain.Controls.Add(Me.tflvwClaimLineItems)
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(592, 288)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Order Line Items"
        '
        'fraDetails
        '
        Me.fraDetails.Controls.Add(Me.Label11)
        Me.fraDetails.Controls.Add(Me.Label10)
        Me.fraDetails.Controls.Add(Me.Label9)
        Me.fraDetails.Controls.Add(Me.tfdecDamagedAmount)
        Me.fraDetails.Controls.Add(Me.tfdecDamagedUnitAmount)
        Me.fraDetails.Controls.Add(Me.tfdecDamagedWeight)
        Me.fraDetails.Controls.Add(Me.tfdecDamagedPallets)
        Me.fraDetails.Controls.Add(Me.tfdecDamagedPieces)
        Me.fraDetails.Controls.Add(Me.txtDamagedDescription)
        Me.fraDetails.Controls.Add(Me.tfdecShortAmount)
        Me.fraDetails.Controls.Add(Me.tfdecShortUnitAmount)
        Me.fraDetails.Controls.Add(Me.tfdecShortWeight)
        Me.fraDetails.Controls.Add(Me.tfdecShortPallets)
        Me.fraDetails.Controls.Add(Me.tfdecShortPieces)
        Me.fraDetails.Controls.Add(Me.txtShortDescription)
        Me.fraDetails.Controls.Add(Me.Label8)
        Me.fraDetails.Controls.Add(Me.tfdecOverageAmount)
        Me.fraDetails.Controls.Add(Me.Label7)
        Me.fraDetails.Controls.Add(Me.tfdecOverageUnitAmount)
        Me.fraDetails.Controls.Add(Me.Label6)
        Me.fraDetails.Controls.Add(Me.tfdecOverageWeight)
        Me.fraDetails.Controls.Add(Me.Label5)
        Me.fraDetails.Controls.Add(Me.tfdecOveragePallets)
        Me.fraDetails.Controls.Add(Me.Label4)
        Me.fraDetails.Controls.Add(Me.tfdecOveragePieces)
        Me.fraDetails.Controls.Add(Me.Label3)
        Me.fraDetails.Controls.Add(Me.txtOverageDescription)
        Me.fraDetails.Controls.Add(Me.Label2)
        Me.fraDetails.Location = New System.Drawing.Point(8, 176)
        Me.fraDetails.Name = "fraDetails"
        Me.fraDetails.Size = New System.Drawing.Size(576, 104)
        Me.fraDetails.TabIndex = 5
        Me.fraDetails.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(58, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Damaged"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(35, 17)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Short"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(52, 17)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Overage"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecDamagedAmount
        '
        Me.tfdecDamagedAmount.AcceptsReturn = True
        Me.tfdecDamagedAmount.AlwaysReadOnly = False
        Me.tfdecDamagedAmount.AutoSize = False
        Me.tfdecDamagedAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDamagedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDamagedAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDamagedAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDamagedAmount.Location = New System.Drawing.Point(496, 80)
        Me.tfdecDamagedAmount.MaxLength = 0
        Me.tfdecDamagedAmount.Name = "tfdecDamagedAmount"
        Me.tfdecDamagedAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDamagedAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecDamagedAmount.TabIndex = 27
        Me.tfdecDamagedAmount.Text = ""
        '
        'tfdecDamagedUnitAmount
        '
        Me.tfdecDamagedUnitAmount.AcceptsReturn = True
        Me.tfdecDamagedUnitAmount.AlwaysReadOnly = False
        Me.tfdecDamagedUnitAmount.AutoSize = False
        Me.tfdecDamagedUnitAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDamagedUnitAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDamagedUnitAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDamagedUnitAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDamagedUnitAmount.Location = New System.Drawing.Point(416, 80)
        Me.tfdecDamagedUnitAmount.MaxLength = 0
        Me.tfdecDamagedUnitAmount.Name = "tfdecDamagedUnitAmount"
        Me.tfdecDamagedUnitAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDamagedUnitAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecDamagedUnitAmount.TabIndex = 26
        Me.tfdecDamagedUnitAmount.Text = ""
        '
        'tfdecDamagedWeight
        '
        Me.tfdecDamagedWeight.AcceptsReturn = True
        Me.tfdecDamagedWeight.AlwaysReadOnly = False
        Me.tfdecDamagedWeight.AutoSize = False
        Me.tfdecDamagedWeight.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDamagedWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDamagedWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDamagedWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDamagedWeight.Location = New System.Drawing.Point(360, 80)
        Me.tfdecDamagedWeight.MaxLength = 0
        Me.tfdecDamagedWeight.Name = "tfdecDamagedWeight"
        Me.tfdecDamagedWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDamagedWeight.Size = New System.Drawing.Size(56, 19)
        Me.tfdecDamagedWeight.TabIndex = 25
        Me.tfdecDamagedWeight.Text = ""
        '
        'tfdecDamagedPallets
        '
        Me.tfdecDamagedPallets.AcceptsReturn = True
        Me.tfdecDamagedPallets.AlwaysReadOnly = False
        Me.tfdecDamagedPallets.AutoSize = False
        Me.tfdecDamagedPallets.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDamagedPallets.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDamagedPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDamagedPallets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDamagedPallets.Location = New System.Drawing.Point(320, 80)
        Me.tfdecDamagedPallets.MaxLength = 0
        Me.tfdecDamagedPallets.Name = "tfdecDamagedPallets"
        Me.tfdecDamagedPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDamagedPallets.Size = New System.Drawing.Size(40, 19)
        Me.tfdecDamagedPallets.TabIndex = 24
        Me.tfdecDamagedPallets.Text = ""
        '
        'tfdecDamagedPieces
        '
        Me.tfdecDamagedPieces.AcceptsReturn = True
        Me.tfdecDamagedPieces.AlwaysReadOnly = False
        Me.tfdecDamagedPieces.AutoSize = False
        Me.tfdecDamagedPieces.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDamagedPieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDamagedPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDamagedPieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDamagedPieces.Location = New System.Drawing.Point(280, 80)
        Me.tfdecDamagedPieces.MaxLength = 0
        Me.tfdecDamagedPieces.Name = "tfdecDamagedPieces"
        Me.tfdecDamagedPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDamagedPieces.Size = New System.Drawing.Size(36, 19)
        Me.tfdecDamagedPieces.TabIndex = 23
        Me.tfdecDamagedPieces.Text = ""
        '
        'txtDamagedDescription
        '
        Me.txtDamagedDescription.AcceptsReturn = True
        Me.txtDamagedDescription.AlwaysReadOnly = False
        Me.txtDamagedDescription.AutoSize = False
        Me.txtDamagedDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDamagedDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDamagedDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDamagedDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDamagedDescription.Location = New System.Drawing.Point(72, 80)
        Me.txtDamagedDescription.MaxLength = 0
        Me.txtDamagedDescription.Name = "txtDamagedDescription"
        Me.txtDamagedDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDamagedDescription.Size = New System.Drawing.Size(208, 19)
        Me.txtDamagedDescription.TabIndex = 22
        Me.txtDamagedDescription.Text = ""
        '
        'tfdecShortAmount
        '
        Me.tfdecShortAmount.AcceptsReturn = True
        Me.tfdecShortAmount.AlwaysReadOnly = False
        Me.tfdecShortAmount.AutoSize = False
        Me.tfdecShortAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecShortAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecShortAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecShortAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecShortAmount.Location = New System.Drawing.Point(496, 61)
        Me.tfdecShortAmount.MaxLength = 0
        Me.tfdecShortAmount.Name = "tfdecShortAmount"
        Me.tfdecShortAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecShortAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecShortAmount.TabIndex = 20
        Me.tfdecShortAmount.Text = ""
        '
        'tfdecShortUnitAmount
        '
        Me.tfdecShortUnitAmount.AcceptsReturn = True
        Me.tfdecShortUnitAmount.AlwaysReadOnly = False
        Me.tfdecShortUnitAmount.AutoSize = False
        Me.tfdecShortUnitAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecShortUnitAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecShortUnitAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecShortUnitAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecShortUnitAmount.Location = New System.Drawing.Point(416, 61)
        Me.tfdecShortUnitAmount.MaxLength = 0
        Me.tfdecShortUnitAmount.Name = "tfdecShortUnitAmount"
        Me.tfdecShortUnitAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecShortUnitAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecShortUnitAmount.TabIndex = 19
        Me.tfdecShortUnitAmount.Text = ""
        '
        'tfdecShortWeight
        '
        Me.tfdecShortWeight.AcceptsReturn = True
        Me.tfdecShortWeight.AlwaysReadOnly = False
        Me.tfdecShortWeight.AutoSize = False
        Me.tfdecShortWeight.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecShortWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecShortWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecShortWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecShortWeight.Location = New System.Drawing.Point(360, 61)
        Me.tfdecShortWeight.MaxLength = 0
        Me.tfdecShortWeight.Name = "tfdecShortWeight"
        Me.tfdecShortWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecShortWeight.Size = New System.Drawing.Size(56, 19)
        Me.tfdecShortWeight.TabIndex = 18
        Me.tfdecShortWeight.Text = ""
        '
        'tfdecShortPallets
        '
        Me.tfdecShortPallets.AcceptsReturn = True
        Me.tfdecShortPallets.AlwaysReadOnly = False
        Me.tfdecShortPallets.AutoSize = False
        Me.tfdecShortPallets.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecShortPallets.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecShortPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecShortPallets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecShortPallets.Location = New System.Drawing.Point(320, 61)
        Me.tfdecShortPallets.MaxLength = 0
        Me.tfdecShortPallets.Name = "tfdecShortPallets"
        Me.tfdecShortPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecShortPallets.Size = New System.Drawing.Size(40, 19)
        Me.tfdecShortPallets.TabIndex = 17
        Me.tfdecShortPallets.Text = ""
        '
        'tfdecShortPieces
        '
        Me.tfdecShortPieces.AcceptsReturn = True
        Me.tfdecShortPieces.AlwaysReadOnly = False
        Me.tfdecShortPieces.AutoSize = False
        Me.tfdecShortPieces.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecShortPieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecShortPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecShortPieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecShortPieces.Location = New System.Drawing.Point(280, 61)
        Me.tfdecShortPieces.MaxLength = 0
        Me.tfdecShortPieces.Name = "tfdecShortPieces"
        Me.tfdecShortPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecShortPieces.Size = New System.Drawing.Size(36, 19)
        Me.tfdecShortPieces.TabIndex = 16
        Me.tfdecShortPieces.Text = ""
        '
        'txtShortDescription
        '
        Me.txtShortDescription.AcceptsReturn = True
        Me.txtShortDescription.AlwaysReadOnly = False
        Me.txtShortDescription.AutoSize = False
        Me.txtShortDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtShortDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShortDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShortDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShortDescription.Location = New System.Drawing.Point(72, 61)
        Me.txtShortDescription.MaxLength = 0
        Me.txtShortDescription.Name = "txtShortDescription"
        Me.txtShortDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShortDescription.Size = New System.Drawing.Size(208, 19)
        Me.txtShortDescription.TabIndex = 15
        Me.txtShortDescription.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(288, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Claimed Amounts"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tfdecOverageAmount
        '
        Me.tfdecOverageAmount.AcceptsReturn = True
        Me.tfdecOverageAmount.AlwaysReadOnly = False
        Me.tfdecOverageAmount.AutoSize = False
        Me.tfdecOverageAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecOverageAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecOverageAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecOverageAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecOverageAmount.Location = New System.Drawing.Point(496, 40)
        Me.tfdecOverageAmount.MaxLength = 0
        Me.tfdecOverageAmount.Name = "tfdecOverageAmount"
        Me.tfdecOverageAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecOverageAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecOverageAmount.TabIndex = 13
        Me.tfdecOverageAmount.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(500, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Total Amount"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecOverageUnitAmount
        '
        Me.tfdecOverageUnitAmount.AcceptsReturn = True
        Me.tfdecOverageUnitAmount.AlwaysReadOnly = False
        Me.tfdecOverageUnitAmount.AutoSize = False
        Me.tfdecOverageUnitAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecOverageUnitAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecOverageUnitAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecOverageUnitAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecOverageUnitAmount.Location = New System.Drawing.Point(416, 40)
        Me.tfdecOverageUnitAmount.MaxLength = 0
        Me.tfdecOverageUnitAmount.Name = "tfdecOverageUnitAmount"
        Me.tfdecOverageUnitAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecOverageUnitAmount.Size = New System.Drawing.Size(76, 19)
        Me.tfdecOverageUnitAmount.TabIndex = 12
        Me.tfdecOverageUnitAmount.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(421, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Unit Amount"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecOverageWeight
        '
        Me.tfdecOverageWeight.AcceptsReturn = True
        Me.tfdecOverageWeight.AlwaysReadOnly = False
        Me.tfdecOverageWeight.AutoSize = False
        Me.tfdecOverageWeight.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecOverageWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecOverageWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecOverageWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecOverageWeight.Location = New System.Drawing.Point(360, 40)
        Me.tfdecOverageWeight.MaxLength = 0
        Me.tfdecOverageWeight.Name = "tfdecOverageWeight"
        Me.tfdecOverageWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecOverageWeight.Size = New System.Drawing.Size(56, 19)
        Me.tfdecOverageWeight.TabIndex = 11
        Me.tfdecOverageWeight.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(368, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Weight"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecOveragePallets
        '
        Me.tfdecOveragePallets.AcceptsReturn = True
        Me.tfdecOveragePallets.AlwaysReadOnly = False
        Me.tfdecOveragePallets.AutoSize = False
        Me.tfdecOveragePallets.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecOveragePallets.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecOveragePallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecOveragePallets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecOveragePallets.Location = New System.Drawing.Point(320, 40)
        Me.tfdecOveragePallets.MaxLength = 0
        Me.tfdecOveragePallets.Name = "tfdecOveragePallets"
        Me.tfdecOveragePallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecOveragePallets.Size = New System.Drawing.Size(40, 19)
        Me.tfdecOveragePallets.TabIndex = 10
        Me.tfdecOveragePallets.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(320, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(36, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Pallets"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecOveragePieces
        '
        Me.tfdecOveragePieces.AcceptsReturn = True
        Me.tfdecOveragePieces.AlwaysReadOnly = False
        Me.tfdecOveragePieces.AutoSize = False
        Me.tfdecOveragePieces.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecOveragePieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecOveragePieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecOveragePieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecOveragePieces.Location = New System.Drawing.Point(280, 40)
        Me.tfdecOveragePieces.MaxLength = 0
        Me.tfdecOveragePieces.Name = "tfdecOveragePieces"
        Me.tfdecOveragePieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecOveragePieces.Size = New System.Drawing.Size(36, 19)
        Me.tfdecOveragePieces.TabIndex = 9
        Me.tfdecOveragePieces.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(280, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(35, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Pieces"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOverageDescription
        '
        Me.txtOverageDescription.AcceptsReturn = True
        Me.txtOverageDescription.AlwaysReadOnly = False
        Me.txtOverageDescription.AutoSize = False
        Me.txtOverageDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtOverageDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOverageDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOverageDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOverageDescription.Location = New System.Drawing.Point(72, 40)
        Me.txtOverageDescription.MaxLength = 0
        Me.txtOverageDescription.Name = "txtOverageDescription"
        Me.txtOverageDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOverageDescription.Size = New System.Drawing.Size(208, 19)
        Me.txtOverageDescription.TabIndex = 8
        Me.txtOverageDescription.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(136, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(91, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Claim Description"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(528, 88)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(56, 16)
        Me.lnkDelete.TabIndex = 4
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(528, 64)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(56, 16)
        Me.lnkEdit.TabIndex = 3
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(528, 40)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(56, 16)
        Me.lnkAdd.TabIndex = 2
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(512, 24)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Enter each line item you are filing this claim for. Please enter the order number" & _
            " and amount of each item you ordered. Note this is not the amount for which you " & _
            "are filing necessarily, it is the amount you ordered for the line item."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwClaimLineItems
        '
        Me.tflvwClaimLineItems.CanSort = True
        Me.tflvwClaimLineItems.CheckedColumnName = Nothing
        Me.tflvwClaimLineItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwClaimLineItems.FullRowSelect = True
        Me.tflvwClaimLineItems.HideSelection = False
        Me.tflvwClaimLineItems.Location = New System.Drawing.Point(8, 40)
        Me.tflvwClaimLineItems.MultiSelect = False
        Me.tflvwClaimLineItems.Name = "tflvwClaimLineItems"
        Me.tflvwClaimLineItems.Size = New System.Drawing.Size(512, 128)
        Me.tflvwClaimLineItems.TabIndex = 1
        Me.tflvwClaimLineItems.View = System.Windows.Forms.View.Details
        Me.tflvwClaimLineItems.TFDefaultColumnWidths = ""
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(568, 296)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 16)
        Me.lnkClose.TabIndex = 1
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmClaimLineItems
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(608, 318)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClaimLineItems"
        Me.Text = "Line Items"
        Me.fraMain.ResumeLayout(False)
        Me.fraDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
