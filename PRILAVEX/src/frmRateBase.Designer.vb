Partial Class frmRateBase
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblValidFromDate As System.Windows.Forms.Label
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkEditRates As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cboRateBaseType As System.Windows.Forms.ComboBox
    Public WithEvents txtRateBaseDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents datRateBaseDate As PRILAVEX.ctlTFDate
    Friend WithEvents cboCzarRateBases As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.cboCzarRateBases = New System.Windows.Forms.ComboBox
        Me.datRateBaseDate = New PRILAVEX.ctlTFDate
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboRateBaseType = New System.Windows.Forms.ComboBox
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.lnkEditRates = New System.Windows.Forms.LinkLabel
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.lblValidFromDate = New System.Windows.Forms.Label
        Me.txtRateBaseDescription = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.cboCzarRateBases)
        Me.fraMain.Controls.Add(Me.datRateBaseDate)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.cboRateBaseType)
        Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
        Me.fraMain.Controls.Add(Me.lnkEditRates)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.lblValidFromDate)
        Me.fraMain.Controls.Add(Me.txtRateBaseDescription)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtAgentCode)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(445, 124)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'cboCzarRateBases
        '
        Me.cboCzarRateBases.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCzarRateBases.Location = New System.Drawing.Point(78, 68)
        Me.cboCzarRateBases.Name = "cboCzarRateBases"
        Me.cboCzarRateBases.Size = New System.Drawing.Size(362, 21)
        Me.cboCzarRateBases.TabIndex = 6
        '
        'datRateBaseDate
        '
        Me.datRateBaseDate.DateFormat = "MM/dd/yyyy"
        Me.datRateBaseDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRateBaseDate.IntValue = 20030915
        Me.datRateBaseDate.Location = New System.Drawing.Point(78, 92)
        Me.datRateBaseDate.Name = "datRateBaseDate"
        Me.datRateBaseDate.ReadOnly = False
        Me.datRateBaseDate.Size = New System.Drawing.Size(90, 21)
        Me.datRateBaseDate.TabIndex = 8
        Me.datRateBaseDate.Value = New Date(2003, 9, 15, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRateBaseType
        '
        Me.cboRateBaseType.BackColor = System.Drawing.SystemColors.Window
        Me.cboRateBaseType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRateBaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateBaseType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRateBaseType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRateBaseType.Location = New System.Drawing.Point(78, 17)
        Me.cboRateBaseType.Name = "cboRateBaseType"
        Me.cboRateBaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRateBaseType.Size = New System.Drawing.Size(128, 21)
        Me.cboRateBaseType.TabIndex = 1
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 43)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 2
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        '
        'lnkEditRates
        '
        Me.lnkEditRates.Location = New System.Drawing.Point(360, 92)
        Me.lnkEditRates.Name = "lnkEditRates"
        Me.lnkEditRates.Size = New System.Drawing.Size(77, 16)
        Me.lnkEditRates.TabIndex = 9
        Me.lnkEditRates.TabStop = True
        Me.lnkEditRates.Text = "Edit Rates"
        Me.lnkEditRates.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(150, 43)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(288, 21)
        Me.txtAgentName.TabIndex = 4
        Me.txtAgentName.TabStop = False
        '
        'lblValidFromDate
        '
        Me.lblValidFromDate.AutoSize = True
        Me.lblValidFromDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidFromDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidFromDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidFromDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidFromDate.Location = New System.Drawing.Point(8, 92)
        Me.lblValidFromDate.Name = "lblValidFromDate"
        Me.lblValidFromDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidFromDate.Size = New System.Drawing.Size(72, 13)
        Me.lblValidFromDate.TabIndex = 7
        Me.lblValidFromDate.Text = "Version Date:"
        Me.lblValidFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRateBaseDescription
        '
        Me.txtRateBaseDescription.AcceptsReturn = True
        Me.txtRateBaseDescription.AlwaysReadOnly = False
        Me.txtRateBaseDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtRateBaseDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateBaseDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateBaseDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateBaseDescription.Location = New System.Drawing.Point(78, 68)
        Me.txtRateBaseDescription.MaxLength = 0
        Me.txtRateBaseDescription.Name = "txtRateBaseDescription"
        Me.txtRateBaseDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateBaseDescription.Size = New System.Drawing.Size(360, 21)
        Me.txtRateBaseDescription.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(78, 43)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentCode.TabIndex = 3
        '
        'frmRateBase
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(461, 132)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRateBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Rate Bases"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
