<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactService
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagGeneral As System.Windows.Forms.TabPage
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cboServiceGuide As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cboContactServicesMode As System.Windows.Forms.ComboBox
    Friend WithEvents txtServiceDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pagAdvanced As System.Windows.Forms.TabPage
    Public WithEvents txtAgentContactCode As ctlTFTextBox
    Friend WithEvents txtAgentContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cboAgentContactService As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tfdecOnTimePercentage As ctlTFDecimal
    Friend WithEvents chkIsExpedited As System.Windows.Forms.CheckBox
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagGeneral = New System.Windows.Forms.TabPage()
        Me.tfdecOnTimePercentage = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboServiceGuide = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboContactServicesMode = New System.Windows.Forms.ComboBox()
        Me.txtServiceDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pagAdvanced = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboAgentContactService = New System.Windows.Forms.ComboBox()
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.chkIsExpedited = New System.Windows.Forms.CheckBox()
        Me.tabMain.SuspendLayout()
        Me.pagGeneral.SuspendLayout()
        Me.pagAdvanced.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(268, 146)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(213, 146)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagGeneral)
        Me.tabMain.Controls.Add(Me.pagAdvanced)
        Me.tabMain.Location = New System.Drawing.Point(5, 3)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(327, 138)
        Me.tabMain.TabIndex = 0
        '
        'pagGeneral
        '
        Me.pagGeneral.Controls.Add(Me.chkIsExpedited)
        Me.pagGeneral.Controls.Add(Me.tfdecOnTimePercentage)
        Me.pagGeneral.Controls.Add(Me.Label6)
        Me.pagGeneral.Controls.Add(Me.Label3)
        Me.pagGeneral.Controls.Add(Me.cboServiceGuide)
        Me.pagGeneral.Controls.Add(Me.Label2)
        Me.pagGeneral.Controls.Add(Me.cboContactServicesMode)
        Me.pagGeneral.Controls.Add(Me.txtServiceDescription)
        Me.pagGeneral.Controls.Add(Me.Label1)
        Me.pagGeneral.Location = New System.Drawing.Point(4, 22)
        Me.pagGeneral.Name = "pagGeneral"
        Me.pagGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.pagGeneral.Size = New System.Drawing.Size(319, 112)
        Me.pagGeneral.TabIndex = 0
        Me.pagGeneral.Text = "General"
        Me.pagGeneral.UseVisualStyleBackColor = True
        '
        'tfdecOnTimePercentage
        '
        Me.tfdecOnTimePercentage.AlwaysReadOnly = False
        Me.tfdecOnTimePercentage.ClearOnZero = False
        Me.tfdecOnTimePercentage.DecimalCharacter = "."
        Me.tfdecOnTimePercentage.Location = New System.Drawing.Point(253, 12)
        Me.tfdecOnTimePercentage.Name = "tfdecOnTimePercentage"
        Me.tfdecOnTimePercentage.NumberOfDecimals = 1
        Me.tfdecOnTimePercentage.Size = New System.Drawing.Size(60, 20)
        Me.tfdecOnTimePercentage.TabIndex = 3
        Me.tfdecOnTimePercentage.Text = "0.0"
        Me.tfdecOnTimePercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecOnTimePercentage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(189, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "On-Time %:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Svc. Guide:"
        '
        'cboServiceGuide
        '
        Me.cboServiceGuide.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceGuide.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceGuide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceGuide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceGuide.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceGuide.IntegralHeight = False
        Me.cboServiceGuide.Location = New System.Drawing.Point(73, 82)
        Me.cboServiceGuide.Name = "cboServiceGuide"
        Me.cboServiceGuide.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceGuide.Size = New System.Drawing.Size(240, 21)
        Me.cboServiceGuide.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Mode:"
        '
        'cboContactServicesMode
        '
        Me.cboContactServicesMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactServicesMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactServicesMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactServicesMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactServicesMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactServicesMode.IntegralHeight = False
        Me.cboContactServicesMode.Location = New System.Drawing.Point(73, 12)
        Me.cboContactServicesMode.Name = "cboContactServicesMode"
        Me.cboContactServicesMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactServicesMode.Size = New System.Drawing.Size(106, 21)
        Me.cboContactServicesMode.TabIndex = 1
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.AlwaysReadOnly = False
        Me.txtServiceDescription.Location = New System.Drawing.Point(73, 40)
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.Size = New System.Drawing.Size(240, 20)
        Me.txtServiceDescription.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Desc.:"
        '
        'pagAdvanced
        '
        Me.pagAdvanced.Controls.Add(Me.Label5)
        Me.pagAdvanced.Controls.Add(Me.Label4)
        Me.pagAdvanced.Controls.Add(Me.cboAgentContactService)
        Me.pagAdvanced.Controls.Add(Me.txtAgentContactCode)
        Me.pagAdvanced.Controls.Add(Me.txtAgentContactName)
        Me.pagAdvanced.Controls.Add(Me.lnkGetAgentCode)
        Me.pagAdvanced.Location = New System.Drawing.Point(4, 22)
        Me.pagAdvanced.Name = "pagAdvanced"
        Me.pagAdvanced.Padding = New System.Windows.Forms.Padding(3)
        Me.pagAdvanced.Size = New System.Drawing.Size(319, 112)
        Me.pagAdvanced.TabIndex = 1
        Me.pagAdvanced.Text = "Advanced"
        Me.pagAdvanced.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 32)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "If responses to bids requested for this service should be mapped to another carri" & _
            "er/service, specify here:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Service:"
        '
        'cboAgentContactService
        '
        Me.cboAgentContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboAgentContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAgentContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAgentContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAgentContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAgentContactService.IntegralHeight = False
        Me.cboAgentContactService.Location = New System.Drawing.Point(58, 66)
        Me.cboAgentContactService.Name = "cboAgentContactService"
        Me.cboAgentContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAgentContactService.Size = New System.Drawing.Size(252, 21)
        Me.cboAgentContactService.TabIndex = 5
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(57, 40)
        Me.txtAgentContactCode.MaxLength = 0
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentContactCode.TabIndex = 2
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(125, 40)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(185, 20)
        Me.txtAgentContactName.TabIndex = 3
        Me.txtAgentContactName.TabStop = False
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(5, 40)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetAgentCode.TabIndex = 1
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsExpedited
        '
        Me.chkIsExpedited.AutoSize = True
        Me.chkIsExpedited.Location = New System.Drawing.Point(74, 63)
        Me.chkIsExpedited.Name = "chkIsExpedited"
        Me.chkIsExpedited.Size = New System.Drawing.Size(112, 17)
        Me.chkIsExpedited.TabIndex = 6
        Me.chkIsExpedited.Text = "Expedited Service"
        Me.chkIsExpedited.UseVisualStyleBackColor = True
        '
        'frmContactService
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(334, 167)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactService"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contact Service"
        Me.tabMain.ResumeLayout(False)
        Me.pagGeneral.ResumeLayout(False)
        Me.pagGeneral.PerformLayout()
        Me.pagAdvanced.ResumeLayout(False)
        Me.pagAdvanced.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
