Partial Class frmClaimLineItem
    Inherits frmTFBase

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tfdecFAK = New ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.tfdecFreightClass = New ctlTFDecimal
        Me.Label6 = New System.Windows.Forms.Label
        Me.tfdecActualWeight = New ctlTFDecimal
        Me.tfdecPallets = New ctlTFDecimal
        Me.tfdecPieces = New ctlTFDecimal
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtItemDescription = New ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOrderNumber = New ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkOK = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(480, 92)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tfdecFAK)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.tfdecFreightClass)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.tfdecActualWeight)
        Me.fraMain.Controls.Add(Me.tfdecPallets)
        Me.fraMain.Controls.Add(Me.tfdecPieces)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtItemDescription)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtOrderNumber)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(504, 88)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tfdecFAK
        '
        Me.tfdecFAK.AcceptsReturn = True
        Me.tfdecFAK.AlwaysReadOnly = False
        Me.tfdecFAK.AutoSize = False
        Me.tfdecFAK.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecFAK.ClearOnZero = False
        Me.tfdecFAK.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecFAK.DecimalCharacter = "."
        Me.tfdecFAK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecFAK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecFAK.Location = New System.Drawing.Point(188, 64)
        Me.tfdecFAK.MaxLength = 0
        Me.tfdecFAK.Name = "tfdecFAK"
        Me.tfdecFAK.NumberOfDecimals = 2
        Me.tfdecFAK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecFAK.Size = New System.Drawing.Size(48, 19)
        Me.tfdecFAK.TabIndex = 8
        Me.tfdecFAK.Text = "0.00"
        Me.tfdecFAK.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(156, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(28, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "FAK:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecFreightClass
        '
        Me.tfdecFreightClass.AcceptsReturn = True
        Me.tfdecFreightClass.AlwaysReadOnly = False
        Me.tfdecFreightClass.AutoSize = False
        Me.tfdecFreightClass.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecFreightClass.ClearOnZero = False
        Me.tfdecFreightClass.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecFreightClass.DecimalCharacter = "."
        Me.tfdecFreightClass.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecFreightClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecFreightClass.Location = New System.Drawing.Point(104, 64)
        Me.tfdecFreightClass.MaxLength = 0
        Me.tfdecFreightClass.Name = "tfdecFreightClass"
        Me.tfdecFreightClass.NumberOfDecimals = 2
        Me.tfdecFreightClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecFreightClass.Size = New System.Drawing.Size(48, 19)
        Me.tfdecFreightClass.TabIndex = 7
        Me.tfdecFreightClass.Text = "0.00"
        Me.tfdecFreightClass.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(72, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Freight Class:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecActualWeight
        '
        Me.tfdecActualWeight.AcceptsReturn = True
        Me.tfdecActualWeight.AlwaysReadOnly = False
        Me.tfdecActualWeight.AutoSize = False
        Me.tfdecActualWeight.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecActualWeight.ClearOnZero = False
        Me.tfdecActualWeight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecActualWeight.DecimalCharacter = "."
        Me.tfdecActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecActualWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecActualWeight.Location = New System.Drawing.Point(432, 40)
        Me.tfdecActualWeight.MaxLength = 0
        Me.tfdecActualWeight.Name = "tfdecActualWeight"
        Me.tfdecActualWeight.NumberOfDecimals = 2
        Me.tfdecActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecActualWeight.Size = New System.Drawing.Size(56, 19)
        Me.tfdecActualWeight.TabIndex = 6
        Me.tfdecActualWeight.Text = "0.00"
        Me.tfdecActualWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecPallets
        '
        Me.tfdecPallets.AcceptsReturn = True
        Me.tfdecPallets.AlwaysReadOnly = False
        Me.tfdecPallets.AutoSize = False
        Me.tfdecPallets.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecPallets.ClearOnZero = False
        Me.tfdecPallets.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecPallets.DecimalCharacter = "."
        Me.tfdecPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecPallets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecPallets.Location = New System.Drawing.Point(392, 40)
        Me.tfdecPallets.MaxLength = 0
        Me.tfdecPallets.Name = "tfdecPallets"
        Me.tfdecPallets.NumberOfDecimals = 0
        Me.tfdecPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecPallets.Size = New System.Drawing.Size(40, 19)
        Me.tfdecPallets.TabIndex = 5
        Me.tfdecPallets.Text = "0"
        Me.tfdecPallets.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecPieces
        '
        Me.tfdecPieces.AcceptsReturn = True
        Me.tfdecPieces.AlwaysReadOnly = False
        Me.tfdecPieces.AutoSize = False
        Me.tfdecPieces.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecPieces.ClearOnZero = False
        Me.tfdecPieces.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecPieces.DecimalCharacter = "."
        Me.tfdecPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecPieces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecPieces.Location = New System.Drawing.Point(352, 40)
        Me.tfdecPieces.MaxLength = 0
        Me.tfdecPieces.Name = "tfdecPieces"
        Me.tfdecPieces.NumberOfDecimals = 0
        Me.tfdecPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecPieces.Size = New System.Drawing.Size(36, 19)
        Me.tfdecPieces.TabIndex = 4
        Me.tfdecPieces.Text = "0"
        Me.tfdecPieces.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(360, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(120, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Ordered Amounts"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(440, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(39, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Weight"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(394, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(36, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Pallets"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(352, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(35, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Pieces"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemDescription
        '
        Me.txtItemDescription.AcceptsReturn = True
        Me.txtItemDescription.AlwaysReadOnly = False
        Me.txtItemDescription.AutoSize = False
        Me.txtItemDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItemDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItemDescription.Location = New System.Drawing.Point(104, 40)
        Me.txtItemDescription.MaxLength = 0
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemDescription.Size = New System.Drawing.Size(232, 19)
        Me.txtItemDescription.TabIndex = 3
        Me.txtItemDescription.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Item Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.AutoSize = False
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(104, 16)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.Size = New System.Drawing.Size(80, 19)
        Me.txtOrderNumber.TabIndex = 1
        Me.txtOrderNumber.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Order #:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOK
        '
        Me.lnkOK.AutoSize = True
        Me.lnkOK.Location = New System.Drawing.Point(456, 92)
        Me.lnkOK.Name = "lnkOK"
        Me.lnkOK.Size = New System.Drawing.Size(21, 16)
        Me.lnkOK.TabIndex = 1
        Me.lnkOK.TabStop = True
        Me.lnkOK.Text = "OK"
        Me.lnkOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmClaimLineItem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 112)
        Me.Controls.Add(Me.lnkOK)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClaimLineItem"
        Me.Text = "Line Item"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents tfdecActualWeight As ctlTFDecimal
    Public WithEvents tfdecPallets As ctlTFDecimal
    Public WithEvents tfdecPieces As ctlTFDecimal
    Public WithEvents txtItemDescription As ctlTFTextBox
    Public WithEvents txtOrderNumber As ctlTFTextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOK As System.Windows.Forms.LinkLabel
    Public WithEvents tfdecFreightClass As ctlTFDecimal
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents tfdecFAK As ctlTFDecimal
End Class
