Partial Class frmRoutingGuideRuleFilter
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cboFilterType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFromValue As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtToValue As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblToValue As System.Windows.Forms.Label
    Public WithEvents lblFromValue As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboFilterType = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtFromValue = New PRILAVEX.ctlTFTextBox
        Me.txtToValue = New PRILAVEX.ctlTFTextBox
        Me.lblToValue = New System.Windows.Forms.Label
        Me.lblFromValue = New System.Windows.Forms.Label
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboFilterType
        '
        Me.cboFilterType.BackColor = System.Drawing.SystemColors.Window
        Me.cboFilterType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFilterType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFilterType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFilterType.Location = New System.Drawing.Point(120, 8)
        Me.cboFilterType.Name = "cboFilterType"
        Me.cboFilterType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFilterType.Size = New System.Drawing.Size(288, 21)
        Me.cboFilterType.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Filter Type"
        '
        'txtFromValue
        '
        Me.txtFromValue.AlwaysReadOnly = False
        Me.txtFromValue.Location = New System.Drawing.Point(120, 64)
        Me.txtFromValue.Name = "txtFromValue"
        Me.txtFromValue.Size = New System.Drawing.Size(288, 20)
        Me.txtFromValue.TabIndex = 4
        Me.txtFromValue.Text = ""
        '
        'txtToValue
        '
        Me.txtToValue.AlwaysReadOnly = False
        Me.txtToValue.Location = New System.Drawing.Point(120, 88)
        Me.txtToValue.Name = "txtToValue"
        Me.txtToValue.Size = New System.Drawing.Size(288, 20)
        Me.txtToValue.TabIndex = 6
        Me.txtToValue.Text = ""
        '
        'lblToValue
        '
        Me.lblToValue.AutoSize = True
        Me.lblToValue.Location = New System.Drawing.Point(8, 88)
        Me.lblToValue.Name = "lblToValue"
        Me.lblToValue.Size = New System.Drawing.Size(65, 16)
        Me.lblToValue.TabIndex = 5
        Me.lblToValue.Text = "TO Value(s)"
        '
        'lblFromValue
        '
        Me.lblFromValue.AutoSize = True
        Me.lblFromValue.Location = New System.Drawing.Point(8, 64)
        Me.lblFromValue.Name = "lblFromValue"
        Me.lblFromValue.Size = New System.Drawing.Size(83, 16)
        Me.lblFromValue.TabIndex = 3
        Me.lblFromValue.Text = "FROM Value(s)"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(328, 112)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(19, 16)
        Me.lnkSave.TabIndex = 7
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(363, 112)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 8
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(409, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "(FROM Value and TO Value may be *, a single value, or a comma-separated list)"
        '
        'frmRoutingGuideRuleFilter
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(418, 136)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.lblFromValue)
        Me.Controls.Add(Me.lblToValue)
        Me.Controls.Add(Me.txtToValue)
        Me.Controls.Add(Me.txtFromValue)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cboFilterType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoutingGuideRuleFilter"
        Me.Text = "Routing Rule Filters"
        Me.ResumeLayout(False)

    End Sub

End Class
