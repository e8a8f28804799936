<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactItem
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
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tfdecHeight = New PRILAVEX.ctlTFDecimal
        Me.Label8 = New System.Windows.Forms.Label
        Me.tfdecWidth = New PRILAVEX.ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.tfdecLength = New PRILAVEX.ctlTFDecimal
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkIsStackable = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPackageType = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.tfdecActualPieceWeight = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtItemCode = New PRILAVEX.ctlTFTextBox
        Me.cboFreightClass = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtItemDescription = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkIsHazMat = New System.Windows.Forms.CheckBox
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(254, 273)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(199, 273)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkIsHazMat)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.tfdecHeight)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.tfdecWidth)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.tfdecLength)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.chkIsStackable)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.cboPackageType)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.tfdecActualPieceWeight)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtItemCode)
        Me.fraMain.Controls.Add(Me.cboFreightClass)
        Me.fraMain.Controls.Add(Me.Label16)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtItemDescription)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Location = New System.Drawing.Point(6, -1)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(304, 271)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tfdecHeight
        '
        Me.tfdecHeight.AlwaysReadOnly = False
        Me.tfdecHeight.ClearOnZero = False
        Me.tfdecHeight.DecimalCharacter = "."
        Me.tfdecHeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecHeight.Location = New System.Drawing.Point(87, 177)
        Me.tfdecHeight.Name = "tfdecHeight"
        Me.tfdecHeight.NumberOfDecimals = 1
        Me.tfdecHeight.Size = New System.Drawing.Size(63, 21)
        Me.tfdecHeight.TabIndex = 13
        Me.tfdecHeight.Text = "0.0"
        Me.tfdecHeight.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Height:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecWidth
        '
        Me.tfdecWidth.AlwaysReadOnly = False
        Me.tfdecWidth.ClearOnZero = False
        Me.tfdecWidth.DecimalCharacter = "."
        Me.tfdecWidth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecWidth.Location = New System.Drawing.Point(87, 150)
        Me.tfdecWidth.Name = "tfdecWidth"
        Me.tfdecWidth.NumberOfDecimals = 1
        Me.tfdecWidth.Size = New System.Drawing.Size(63, 21)
        Me.tfdecWidth.TabIndex = 11
        Me.tfdecWidth.Text = "0.0"
        Me.tfdecWidth.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Width:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecLength
        '
        Me.tfdecLength.AlwaysReadOnly = False
        Me.tfdecLength.ClearOnZero = False
        Me.tfdecLength.DecimalCharacter = "."
        Me.tfdecLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecLength.Location = New System.Drawing.Point(87, 123)
        Me.tfdecLength.Name = "tfdecLength"
        Me.tfdecLength.NumberOfDecimals = 1
        Me.tfdecLength.Size = New System.Drawing.Size(63, 21)
        Me.tfdecLength.TabIndex = 9
        Me.tfdecLength.Text = "0.0"
        Me.tfdecLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Length:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsStackable
        '
        Me.chkIsStackable.AutoSize = True
        Me.chkIsStackable.Location = New System.Drawing.Point(87, 232)
        Me.chkIsStackable.Name = "chkIsStackable"
        Me.chkIsStackable.Size = New System.Drawing.Size(15, 14)
        Me.chkIsStackable.TabIndex = 17
        Me.chkIsStackable.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 229)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Stackable:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPackageType
        '
        Me.cboPackageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPackageType.Location = New System.Drawing.Point(87, 204)
        Me.cboPackageType.Name = "cboPackageType"
        Me.cboPackageType.Size = New System.Drawing.Size(140, 21)
        Me.cboPackageType.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Package Type:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecActualPieceWeight
        '
        Me.tfdecActualPieceWeight.AlwaysReadOnly = False
        Me.tfdecActualPieceWeight.ClearOnZero = False
        Me.tfdecActualPieceWeight.DecimalCharacter = "."
        Me.tfdecActualPieceWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecActualPieceWeight.Location = New System.Drawing.Point(87, 97)
        Me.tfdecActualPieceWeight.Name = "tfdecActualPieceWeight"
        Me.tfdecActualPieceWeight.NumberOfDecimals = 0
        Me.tfdecActualPieceWeight.Size = New System.Drawing.Size(63, 21)
        Me.tfdecActualPieceWeight.TabIndex = 7
        Me.tfdecActualPieceWeight.Text = "0"
        Me.tfdecActualPieceWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Wgt/Pc:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemCode
        '
        Me.txtItemCode.AlwaysReadOnly = False
        Me.txtItemCode.Location = New System.Drawing.Point(87, 16)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Size = New System.Drawing.Size(212, 20)
        Me.txtItemCode.TabIndex = 1
        '
        'cboFreightClass
        '
        Me.cboFreightClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreightClass.Location = New System.Drawing.Point(87, 70)
        Me.cboFreightClass.Name = "cboFreightClass"
        Me.cboFreightClass.Size = New System.Drawing.Size(63, 21)
        Me.cboFreightClass.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Freight Class:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Item Code:"
        '
        'txtItemDescription
        '
        Me.txtItemDescription.AlwaysReadOnly = False
        Me.txtItemDescription.Location = New System.Drawing.Point(87, 43)
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.Size = New System.Drawing.Size(211, 20)
        Me.txtItemDescription.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Description:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Hazardous:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsHazMat
        '
        Me.chkIsHazMat.AutoSize = True
        Me.chkIsHazMat.Location = New System.Drawing.Point(87, 252)
        Me.chkIsHazMat.Name = "chkIsHazMat"
        Me.chkIsHazMat.Size = New System.Drawing.Size(15, 14)
        Me.chkIsHazMat.TabIndex = 19
        Me.chkIsHazMat.UseVisualStyleBackColor = True
        '
        'frmContactItem
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(317, 297)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmContactItem"
        Me.Text = "Contact Item"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtItemDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtItemCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents cboFreightClass As System.Windows.Forms.ComboBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tfdecActualPieceWeight As PRILAVEX.ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkIsStackable As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPackageType As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfdecHeight As PRILAVEX.ctlTFDecimal
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tfdecWidth As PRILAVEX.ctlTFDecimal
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecLength As PRILAVEX.ctlTFDecimal
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkIsHazMat As System.Windows.Forms.CheckBox
    Public WithEvents Label9 As System.Windows.Forms.Label
End Class
