<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAgentPRONumber
    Inherits PRILAVEX.frmTFBase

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
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNextPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.lnkAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtMaxPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkRequiresTerminalPrefix = New System.Windows.Forms.CheckBox()
        Me.chkRequiresCheckDigit = New System.Windows.Forms.CheckBox()
        Me.txtCharacterAfterPrefix = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fraCarrierPRONumbers = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkAdd = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tflvwTerminals = New PRILAVEX.ctlTFListview()
        Me.txtTerminalMaxPRO = New PRILAVEX.ctlTFTextBox()
        Me.txtTerminalNextPRO = New PRILAVEX.ctlTFTextBox()
        Me.txtTerminalCode = New PRILAVEX.ctlTFTextBox()
        Me.chkIsByTerminal = New System.Windows.Forms.CheckBox()
        Me.txtStartPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfdatIssuedDate = New PRILAVEX.ctlTFDate()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.fraCarrierPRONumbers.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(71, 35)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(244, 20)
        Me.txtAgentContactName.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name:"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.Location = New System.Drawing.Point(71, 9)
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.Size = New System.Drawing.Size(84, 20)
        Me.txtAgentContactCode.TabIndex = 1
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(314, 7)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(52, 16)
        Me.lnkOk.TabIndex = 13
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "OK"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(314, 31)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(52, 16)
        Me.lnkClose.TabIndex = 14
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Cancel"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(9, 89)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Next PRO:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNextPRONumber
        '
        Me.txtNextPRONumber.AlwaysReadOnly = False
        Me.txtNextPRONumber.Location = New System.Drawing.Point(71, 87)
        Me.txtNextPRONumber.MaxLength = 20
        Me.txtNextPRONumber.Name = "txtNextPRONumber"
        Me.txtNextPRONumber.Size = New System.Drawing.Size(84, 20)
        Me.txtNextPRONumber.TabIndex = 9
        '
        'lnkAgentCode
        '
        Me.lnkAgentCode.AutoSize = True
        Me.lnkAgentCode.Location = New System.Drawing.Point(6, 9)
        Me.lnkAgentCode.Name = "lnkAgentCode"
        Me.lnkAgentCode.Size = New System.Drawing.Size(40, 13)
        Me.lnkAgentCode.TabIndex = 0
        Me.lnkAgentCode.TabStop = True
        Me.lnkAgentCode.Text = "Carrier:"
        Me.lnkAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaxPRONumber
        '
        Me.txtMaxPRONumber.AlwaysReadOnly = False
        Me.txtMaxPRONumber.Location = New System.Drawing.Point(225, 87)
        Me.txtMaxPRONumber.MaxLength = 20
        Me.txtMaxPRONumber.Name = "txtMaxPRONumber"
        Me.txtMaxPRONumber.Size = New System.Drawing.Size(90, 20)
        Me.txtMaxPRONumber.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(160, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Max PRO:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkRequiresTerminalPrefix
        '
        Me.chkRequiresTerminalPrefix.AutoSize = True
        Me.chkRequiresTerminalPrefix.Location = New System.Drawing.Point(12, 137)
        Me.chkRequiresTerminalPrefix.Name = "chkRequiresTerminalPrefix"
        Me.chkRequiresTerminalPrefix.Size = New System.Drawing.Size(141, 17)
        Me.chkRequiresTerminalPrefix.TabIndex = 13
        Me.chkRequiresTerminalPrefix.Text = "Terminal Prefix Required"
        Me.chkRequiresTerminalPrefix.UseVisualStyleBackColor = True
        '
        'chkRequiresCheckDigit
        '
        Me.chkRequiresCheckDigit.AutoSize = True
        Me.chkRequiresCheckDigit.Location = New System.Drawing.Point(12, 115)
        Me.chkRequiresCheckDigit.Name = "chkRequiresCheckDigit"
        Me.chkRequiresCheckDigit.Size = New System.Drawing.Size(127, 17)
        Me.chkRequiresCheckDigit.TabIndex = 12
        Me.chkRequiresCheckDigit.Text = "Check Digit Required"
        Me.chkRequiresCheckDigit.UseVisualStyleBackColor = True
        '
        'txtCharacterAfterPrefix
        '
        Me.txtCharacterAfterPrefix.AlwaysReadOnly = False
        Me.txtCharacterAfterPrefix.Location = New System.Drawing.Point(225, 137)
        Me.txtCharacterAfterPrefix.MaxLength = 1
        Me.txtCharacterAfterPrefix.Name = "txtCharacterAfterPrefix"
        Me.txtCharacterAfterPrefix.Size = New System.Drawing.Size(29, 20)
        Me.txtCharacterAfterPrefix.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(160, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Char. After:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraCarrierPRONumbers
        '
        Me.fraCarrierPRONumbers.Controls.Add(Me.Panel1)
        Me.fraCarrierPRONumbers.Controls.Add(Me.tflvwTerminals)
        Me.fraCarrierPRONumbers.Location = New System.Drawing.Point(5, 181)
        Me.fraCarrierPRONumbers.Name = "fraCarrierPRONumbers"
        Me.fraCarrierPRONumbers.Size = New System.Drawing.Size(355, 221)
        Me.fraCarrierPRONumbers.TabIndex = 17
        Me.fraCarrierPRONumbers.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkDelete)
        Me.Panel1.Controls.Add(Me.lnkAdd)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(8, 173)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 44)
        Me.Panel1.TabIndex = 1
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(279, 23)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(56, 16)
        Me.lnkDelete.TabIndex = 4
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(279, 3)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(56, 16)
        Me.lnkAdd.TabIndex = 3
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(3, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Terminal Code"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(188, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Max PRO"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(95, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Next PRO"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwTerminals
        '
        Me.tflvwTerminals.CanSort = True
        Me.tflvwTerminals.CheckedColumnName = Nothing
        Me.tflvwTerminals.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwTerminals.FullRowSelect = True
        Me.tflvwTerminals.HideSelection = False
        Me.tflvwTerminals.Location = New System.Drawing.Point(8, 16)
        Me.tflvwTerminals.MultiSelect = False
        Me.tflvwTerminals.Name = "tflvwTerminals"
        Me.tflvwTerminals.Size = New System.Drawing.Size(340, 154)
        Me.tflvwTerminals.TabIndex = 0
        Me.tflvwTerminals.TFDefaultColumnWidths = ""
        Me.tflvwTerminals.UseCompatibleStateImageBehavior = False
        Me.tflvwTerminals.View = System.Windows.Forms.View.Details
        '
        'txtTerminalMaxPRO
        '
        Me.txtTerminalMaxPRO.AlwaysReadOnly = False
        Me.txtTerminalMaxPRO.Location = New System.Drawing.Point(188, 21)
        Me.txtTerminalMaxPRO.MaxLength = 20
        Me.txtTerminalMaxPRO.Name = "txtTerminalMaxPRO"
        Me.txtTerminalMaxPRO.Size = New System.Drawing.Size(84, 20)
        Me.txtTerminalMaxPRO.TabIndex = 5
        '
        'txtTerminalNextPRO
        '
        Me.txtTerminalNextPRO.AlwaysReadOnly = False
        Me.txtTerminalNextPRO.Location = New System.Drawing.Point(95, 21)
        Me.txtTerminalNextPRO.MaxLength = 20
        Me.txtTerminalNextPRO.Name = "txtTerminalNextPRO"
        Me.txtTerminalNextPRO.Size = New System.Drawing.Size(84, 20)
        Me.txtTerminalNextPRO.TabIndex = 3
        '
        'txtTerminalCode
        '
        Me.txtTerminalCode.AlwaysReadOnly = False
        Me.txtTerminalCode.Location = New System.Drawing.Point(3, 21)
        Me.txtTerminalCode.MaxLength = 20
        Me.txtTerminalCode.Name = "txtTerminalCode"
        Me.txtTerminalCode.Size = New System.Drawing.Size(84, 20)
        Me.txtTerminalCode.TabIndex = 1
        '
        'chkIsByTerminal
        '
        Me.chkIsByTerminal.AutoSize = True
        Me.chkIsByTerminal.Location = New System.Drawing.Point(12, 159)
        Me.chkIsByTerminal.Name = "chkIsByTerminal"
        Me.chkIsByTerminal.Size = New System.Drawing.Size(160, 17)
        Me.chkIsByTerminal.TabIndex = 16
        Me.chkIsByTerminal.Text = "Use Terminal-Specific PROs"
        Me.chkIsByTerminal.UseVisualStyleBackColor = True
        '
        'txtStartPRONumber
        '
        Me.txtStartPRONumber.AlwaysReadOnly = False
        Me.txtStartPRONumber.Location = New System.Drawing.Point(71, 61)
        Me.txtStartPRONumber.MaxLength = 20
        Me.txtStartPRONumber.Name = "txtStartPRONumber"
        Me.txtStartPRONumber.Size = New System.Drawing.Size(84, 20)
        Me.txtStartPRONumber.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Start PRO:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdatIssuedDate
        '
        Me.tfdatIssuedDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatIssuedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatIssuedDate.IntValue = 20021220
        Me.tfdatIssuedDate.Location = New System.Drawing.Point(225, 61)
        Me.tfdatIssuedDate.Name = "tfdatIssuedDate"
        Me.tfdatIssuedDate.ReadOnly = False
        Me.tfdatIssuedDate.Size = New System.Drawing.Size(90, 21)
        Me.tfdatIssuedDate.TabIndex = 7
        Me.tfdatIssuedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(160, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(43, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Issued:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmContactAgentPRONumber
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkClose
        Me.ClientSize = New System.Drawing.Size(364, 404)
        Me.Controls.Add(Me.tfdatIssuedDate)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtStartPRONumber)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkIsByTerminal)
        Me.Controls.Add(Me.fraCarrierPRONumbers)
        Me.Controls.Add(Me.txtCharacterAfterPrefix)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkRequiresCheckDigit)
        Me.Controls.Add(Me.chkRequiresTerminalPrefix)
        Me.Controls.Add(Me.txtMaxPRONumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkAgentCode)
        Me.Controls.Add(Me.txtNextPRONumber)
        Me.Controls.Add(Me.txtAgentContactName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAgentContactCode)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmContactAgentPRONumber"
        Me.Text = "Carrier PRO Number"
        Me.fraCarrierPRONumbers.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAgentContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNextPRONumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtMaxPRONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkRequiresTerminalPrefix As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequiresCheckDigit As System.Windows.Forms.CheckBox
    Friend WithEvents txtCharacterAfterPrefix As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fraCarrierPRONumbers As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents txtTerminalMaxPRO As PRILAVEX.ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTerminalNextPRO As PRILAVEX.ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTerminalCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tflvwTerminals As PRILAVEX.ctlTFListview
    Friend WithEvents chkIsByTerminal As System.Windows.Forms.CheckBox
    Friend WithEvents txtStartPRONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdatIssuedDate As PRILAVEX.ctlTFDate
    Public WithEvents Label16 As System.Windows.Forms.Label
End Class
