Partial Class frmRoutingGuideRuleDetail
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentName As ctlTFTextBox
    Public WithEvents cboContactService As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtAgentCode As ctlTFTextBox
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Public WithEvents cboServiceMode As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optExclude As System.Windows.Forms.RadioButton
    Friend WithEvents optInclude As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optExclude = New System.Windows.Forms.RadioButton
        Me.optInclude = New System.Windows.Forms.RadioButton
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.cboContactService = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboServiceMode = New System.Windows.Forms.ComboBox
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'optExclude
        '
        Me.optExclude.Location = New System.Drawing.Point(136, 8)
        Me.optExclude.Name = "optExclude"
        Me.optExclude.Size = New System.Drawing.Size(71, 17)
        Me.optExclude.TabIndex = 2
        Me.optExclude.Text = "Exclude"
        '
        'optInclude
        '
        Me.optInclude.Location = New System.Drawing.Point(56, 8)
        Me.optInclude.Name = "optInclude"
        Me.optInclude.Size = New System.Drawing.Size(72, 17)
        Me.optInclude.TabIndex = 1
        Me.optInclude.Text = "Include"
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.AutoSize = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(56, 32)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(74, 19)
        Me.txtAgentCode.TabIndex = 4
        Me.txtAgentCode.Text = ""
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.AutoSize = True
        Me.lnkGetAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 32)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(42, 17)
        Me.lnkGetAgentCode.TabIndex = 3
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.AutoSize = False
        Me.txtAgentName.Location = New System.Drawing.Point(136, 32)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(195, 19)
        Me.txtAgentName.TabIndex = 5
        Me.txtAgentName.TabStop = False
        Me.txtAgentName.Text = ""
        '
        'cboContactService
        '
        Me.cboContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactService.Location = New System.Drawing.Point(56, 56)
        Me.cboContactService.Name = "cboContactService"
        Me.cboContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactService.Size = New System.Drawing.Size(274, 21)
        Me.cboContactService.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(44, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Service:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboServiceMode
        '
        Me.cboServiceMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceMode.IntegralHeight = False
        Me.cboServiceMode.Location = New System.Drawing.Point(56, 80)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceMode.Size = New System.Drawing.Size(180, 21)
        Me.cboServiceMode.TabIndex = 9
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOk.Location = New System.Drawing.Point(250, 85)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(18, 17)
        Me.lnkOk.TabIndex = 10
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCancel.Location = New System.Drawing.Point(282, 85)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(37, 17)
        Me.lnkCancel.TabIndex = 11
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Mode:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRoutingGuideRuleDetail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(338, 110)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.txtAgentCode)
        Me.Controls.Add(Me.cboContactService)
        Me.Controls.Add(Me.optExclude)
        Me.Controls.Add(Me.optInclude)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboServiceMode)
        Me.Controls.Add(Me.lnkGetAgentCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAgentName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoutingGuideRuleDetail"
        Me.Text = "Routing Rule Detail"
        Me.ResumeLayout(False)

    End Sub

End Class
