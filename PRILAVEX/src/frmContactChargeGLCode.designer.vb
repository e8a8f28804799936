<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactChargeGLCode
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
        Me.cboChargeGLCode = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboCostGLCode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lblChargeCode = New System.Windows.Forms.Label
        Me.txtChargeCode = New PRILAVEX.ctlTFTextBox
        Me.txtChargeDescription = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboChargeGLCode
        '
        Me.cboChargeGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboChargeGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboChargeGLCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboChargeGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboChargeGLCode.Location = New System.Drawing.Point(79, 62)
        Me.cboChargeGLCode.Name = "cboChargeGLCode"
        Me.cboChargeGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboChargeGLCode.Size = New System.Drawing.Size(204, 21)
        Me.cboChargeGLCode.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(5, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "A/R GL Code:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCostGLCode
        '
        Me.cboCostGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboCostGLCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCostGLCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCostGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCostGLCode.Location = New System.Drawing.Point(79, 89)
        Me.cboCostGLCode.Name = "cboCostGLCode"
        Me.cboCostGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCostGLCode.Size = New System.Drawing.Size(204, 21)
        Me.cboCostGLCode.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "A/P GL Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(170, 118)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(64, 16)
        Me.lnkOk.TabIndex = 8
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "OK"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(219, 118)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(64, 16)
        Me.lnkClose.TabIndex = 9
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Cancel"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChargeCode
        '
        Me.lblChargeCode.AutoSize = True
        Me.lblChargeCode.Location = New System.Drawing.Point(5, 13)
        Me.lblChargeCode.Name = "lblChargeCode"
        Me.lblChargeCode.Size = New System.Drawing.Size(72, 13)
        Me.lblChargeCode.TabIndex = 0
        Me.lblChargeCode.Text = "Charge Code:"
        '
        'txtChargeCode
        '
        Me.txtChargeCode.AlwaysReadOnly = False
        Me.txtChargeCode.Location = New System.Drawing.Point(79, 10)
        Me.txtChargeCode.Name = "txtChargeCode"
        Me.txtChargeCode.Size = New System.Drawing.Size(84, 20)
        Me.txtChargeCode.TabIndex = 1
        '
        'txtChargeDescription
        '
        Me.txtChargeDescription.AlwaysReadOnly = True
        Me.txtChargeDescription.Location = New System.Drawing.Point(79, 36)
        Me.txtChargeDescription.Name = "txtChargeDescription"
        Me.txtChargeDescription.ReadOnly = True
        Me.txtChargeDescription.Size = New System.Drawing.Size(204, 20)
        Me.txtChargeDescription.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description:"
        '
        'frmContactChargeGLCode
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkClose
        Me.ClientSize = New System.Drawing.Size(292, 142)
        Me.Controls.Add(Me.txtChargeDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtChargeCode)
        Me.Controls.Add(Me.lblChargeCode)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.cboCostGLCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboChargeGLCode)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactChargeGLCode"
        Me.Text = "Charge GL Code Mapping"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cboChargeGLCode As System.Windows.Forms.ComboBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents cboCostGLCode As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lblChargeCode As System.Windows.Forms.Label
    Friend WithEvents txtChargeCode As ctlTFTextBox
    Friend WithEvents txtChargeDescription As ctlTFTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
