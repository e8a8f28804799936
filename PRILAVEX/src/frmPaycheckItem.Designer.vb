<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPaycheckItem
    Inherits frmTFBase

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
        Me.txtEmployeeName = New PRILAVEX.ctlTFTextBox()
        Me.tfdecEmployeeID = New PRILAVEX.ctlTFDecimal()
        Me.lnkGetEmployee = New System.Windows.Forms.LinkLabel()
        Me.cboItemUnits = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecItemUnitQuantity = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tfdecItemAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfdecItemUnitAmount = New PRILAVEX.ctlTFDecimal()
        Me.txtItemComments = New PRILAVEX.ctlTFTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboGLCode = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.cboPaycheckItemType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtEmployeeName
        '
        Me.txtEmployeeName.AlwaysReadOnly = True
        Me.txtEmployeeName.Location = New System.Drawing.Point(175, 12)
        Me.txtEmployeeName.Name = "txtEmployeeName"
        Me.txtEmployeeName.ReadOnly = True
        Me.txtEmployeeName.Size = New System.Drawing.Size(186, 20)
        Me.txtEmployeeName.TabIndex = 2
        Me.txtEmployeeName.TabStop = False
        '
        'tfdecEmployeeID
        '
        Me.tfdecEmployeeID.AlwaysReadOnly = False
        Me.tfdecEmployeeID.ClearOnZero = True
        Me.tfdecEmployeeID.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecEmployeeID.Location = New System.Drawing.Point(81, 12)
        Me.tfdecEmployeeID.Name = "tfdecEmployeeID"
        Me.tfdecEmployeeID.NumberOfDecimals = 0
        Me.tfdecEmployeeID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecEmployeeID.TabIndex = 1
        Me.tfdecEmployeeID.Value = 0.0R
        '
        'lnkGetEmployee
        '
        Me.lnkGetEmployee.Location = New System.Drawing.Point(6, 12)
        Me.lnkGetEmployee.Name = "lnkGetEmployee"
        Me.lnkGetEmployee.Size = New System.Drawing.Size(80, 16)
        Me.lnkGetEmployee.TabIndex = 0
        Me.lnkGetEmployee.TabStop = True
        Me.lnkGetEmployee.Text = "Employee ID:"
        '
        'cboItemUnits
        '
        Me.cboItemUnits.BackColor = System.Drawing.SystemColors.Window
        Me.cboItemUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboItemUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItemUnits.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboItemUnits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboItemUnits.Location = New System.Drawing.Point(81, 67)
        Me.cboItemUnits.Name = "cboItemUnits"
        Me.cboItemUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboItemUnits.Size = New System.Drawing.Size(128, 21)
        Me.cboItemUnits.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Pay Units:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecItemUnitQuantity
        '
        Me.tfdecItemUnitQuantity.AlwaysReadOnly = False
        Me.tfdecItemUnitQuantity.ClearOnZero = True
        Me.tfdecItemUnitQuantity.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecItemUnitQuantity.Location = New System.Drawing.Point(273, 69)
        Me.tfdecItemUnitQuantity.Name = "tfdecItemUnitQuantity"
        Me.tfdecItemUnitQuantity.NumberOfDecimals = 2
        Me.tfdecItemUnitQuantity.Size = New System.Drawing.Size(88, 20)
        Me.tfdecItemUnitQuantity.TabIndex = 8
        Me.tfdecItemUnitQuantity.Value = 0.0R
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(217, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Unit Qty:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(217, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Pay Amt:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecItemAmount
        '
        Me.tfdecItemAmount.AlwaysReadOnly = True
        Me.tfdecItemAmount.ClearOnZero = True
        Me.tfdecItemAmount.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecItemAmount.Location = New System.Drawing.Point(273, 95)
        Me.tfdecItemAmount.Name = "tfdecItemAmount"
        Me.tfdecItemAmount.NumberOfDecimals = 2
        Me.tfdecItemAmount.ReadOnly = True
        Me.tfdecItemAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecItemAmount.TabIndex = 12
        Me.tfdecItemAmount.Value = 0.0R
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Pay Per Unit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecItemUnitAmount
        '
        Me.tfdecItemUnitAmount.AlwaysReadOnly = False
        Me.tfdecItemUnitAmount.ClearOnZero = True
        Me.tfdecItemUnitAmount.DecimalCharacter = Global.Microsoft.VisualBasic.ChrW(46)
        Me.tfdecItemUnitAmount.Location = New System.Drawing.Point(81, 94)
        Me.tfdecItemUnitAmount.Name = "tfdecItemUnitAmount"
        Me.tfdecItemUnitAmount.NumberOfDecimals = 2
        Me.tfdecItemUnitAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecItemUnitAmount.TabIndex = 10
        Me.tfdecItemUnitAmount.Value = 0.0R
        '
        'txtItemComments
        '
        Me.txtItemComments.AcceptsReturn = True
        Me.txtItemComments.AlwaysReadOnly = False
        Me.txtItemComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItemComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItemComments.Location = New System.Drawing.Point(81, 121)
        Me.txtItemComments.MaxLength = 0
        Me.txtItemComments.Multiline = True
        Me.txtItemComments.Name = "txtItemComments"
        Me.txtItemComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemComments.Size = New System.Drawing.Size(280, 45)
        Me.txtItemComments.TabIndex = 14
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 121)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Notes:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboGLCode
        '
        Me.cboGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboGLCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboGLCode.Location = New System.Drawing.Point(81, 172)
        Me.cboGLCode.Name = "cboGLCode"
        Me.cboGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboGLCode.Size = New System.Drawing.Size(128, 21)
        Me.cboGLCode.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 175)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "GL Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(306, 180)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 18
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(274, 180)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 17
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPaycheckItemType
        '
        Me.cboPaycheckItemType.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaycheckItemType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaycheckItemType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaycheckItemType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaycheckItemType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaycheckItemType.Location = New System.Drawing.Point(81, 39)
        Me.cboPaycheckItemType.Name = "cboPaycheckItemType"
        Me.cboPaycheckItemType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaycheckItemType.Size = New System.Drawing.Size(128, 21)
        Me.cboPaycheckItemType.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Pay Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPaycheckItem
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(368, 204)
        Me.Controls.Add(Me.cboPaycheckItemType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.cboGLCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtItemComments)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tfdecItemUnitAmount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tfdecItemAmount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tfdecItemUnitQuantity)
        Me.Controls.Add(Me.cboItemUnits)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtEmployeeName)
        Me.Controls.Add(Me.tfdecEmployeeID)
        Me.Controls.Add(Me.lnkGetEmployee)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaycheckItem"
        Me.Text = "Paycheck Item"
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents txtEmployeeName As ctlTFTextBox
    Friend WithEvents tfdecEmployeeID As ctlTFDecimal
    Friend WithEvents lnkGetEmployee As LinkLabel
    Public WithEvents cboItemUnits As ComboBox
    Public WithEvents Label6 As Label
    Friend WithEvents tfdecItemUnitQuantity As ctlTFDecimal
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Friend WithEvents tfdecItemAmount As ctlTFDecimal
    Public WithEvents Label3 As Label
    Friend WithEvents tfdecItemUnitAmount As ctlTFDecimal
    Public WithEvents txtItemComments As ctlTFTextBox
    Public WithEvents Label21 As Label
    Public WithEvents cboGLCode As ComboBox
    Public WithEvents Label4 As Label
    Friend WithEvents lnkCancel As LinkLabel
    Friend WithEvents lnkOk As LinkLabel
    Public WithEvents cboPaycheckItemType As ComboBox
    Public WithEvents Label5 As Label
End Class
