Partial Class ctlNewLoadWizard_Invoice
    Inherits ctlTFWizardControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Public WithEvents txtNotes As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProNumber As System.Windows.Forms.Label
    Public WithEvents txtProNumber As PRILAVEX.ctlTFTextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblHeaderMessage As System.Windows.Forms.Label
    Friend WithEvents panCarrier As System.Windows.Forms.Panel
    Friend WithEvents radCharges As System.Windows.Forms.RadioButton
    Friend WithEvents radNoCharges As System.Windows.Forms.RadioButton
    Friend WithEvents txtName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents grdCharges As System.Windows.Forms.DataGrid
    Friend WithEvents panCharges As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeaderMessage = New System.Windows.Forms.Label
        Me.panCarrier = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.panCharges = New System.Windows.Forms.Panel
        Me.grdCharges = New System.Windows.Forms.DataGrid
        Me.txtName = New ctlTFTextBox
        Me.lnkGetCode = New System.Windows.Forms.LinkLabel
        Me.txtCode = New ctlTFTextBox
        Me.radCharges = New System.Windows.Forms.RadioButton
        Me.radNoCharges = New System.Windows.Forms.RadioButton
        Me.txtNotes = New ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblProNumber = New System.Windows.Forms.Label
        Me.txtProNumber = New ctlTFTextBox
        Me.panCarrier.SuspendLayout()
        Me.panCharges.SuspendLayout()
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeaderMessage
        '
        Me.lblHeaderMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderMessage.Name = "lblHeaderMessage"
        Me.lblHeaderMessage.Size = New System.Drawing.Size(360, 20)
        Me.lblHeaderMessage.TabIndex = 0
        Me.lblHeaderMessage.Text = "header message"
        '
        'panCarrier
        '
        Me.panCarrier.Controls.Add(Me.lnkHelp)
        Me.panCarrier.Controls.Add(Me.panCharges)
        Me.panCarrier.Controls.Add(Me.radCharges)
        Me.panCarrier.Controls.Add(Me.radNoCharges)
        Me.panCarrier.Location = New System.Drawing.Point(0, 24)
        Me.panCarrier.Name = "panCarrier"
        Me.panCarrier.Size = New System.Drawing.Size(384, 244)
        Me.panCarrier.TabIndex = 1
        '
        'lnkHelp
        '
        Me.lnkHelp.AutoSize = True
        Me.lnkHelp.Location = New System.Drawing.Point(285, 4)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(96, 13)
        Me.lnkHelp.TabIndex = 1
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Help me find a rate"
        '
        'panCharges
        '
        Me.panCharges.Controls.Add(Me.txtNotes)
        Me.panCharges.Controls.Add(Me.Label1)
        Me.panCharges.Controls.Add(Me.lblProNumber)
        Me.panCharges.Controls.Add(Me.txtProNumber)
        Me.panCharges.Controls.Add(Me.grdCharges)
        Me.panCharges.Controls.Add(Me.txtName)
        Me.panCharges.Controls.Add(Me.lnkGetCode)
        Me.panCharges.Controls.Add(Me.txtCode)
        Me.panCharges.Location = New System.Drawing.Point(8, 40)
        Me.panCharges.Name = "panCharges"
        Me.panCharges.Size = New System.Drawing.Size(376, 201)
        Me.panCharges.TabIndex = 3
        '
        'grdCharges
        '
        Me.grdCharges.CaptionVisible = False
        Me.grdCharges.DataMember = ""
        Me.grdCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdCharges.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCharges.Location = New System.Drawing.Point(6, 32)
        Me.grdCharges.Name = "grdCharges"
        Me.grdCharges.Size = New System.Drawing.Size(368, 112)
        Me.grdCharges.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.AlwaysReadOnly = True
        Me.txtName.Location = New System.Drawing.Point(166, 8)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(208, 20)
        Me.txtName.TabIndex = 2
        Me.txtName.TabStop = False
        '
        'lnkGetCode
        '
        Me.lnkGetCode.AutoSize = True
        Me.lnkGetCode.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetCode.Name = "lnkGetCode"
        Me.lnkGetCode.Size = New System.Drawing.Size(35, 13)
        Me.lnkGetCode.TabIndex = 0
        Me.lnkGetCode.TabStop = True
        Me.lnkGetCode.Text = "Code:"
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.AlwaysReadOnly = False
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(56, 8)
        Me.txtCode.MaxLength = 0
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(104, 21)
        Me.txtCode.TabIndex = 1
        '
        'radCharges
        '
        Me.radCharges.Location = New System.Drawing.Point(4, 20)
        Me.radCharges.Name = "radCharges"
        Me.radCharges.Size = New System.Drawing.Size(360, 16)
        Me.radCharges.TabIndex = 2
        Me.radCharges.Text = "y"
        '
        'radNoCharges
        '
        Me.radNoCharges.Checked = True
        Me.radNoCharges.Location = New System.Drawing.Point(4, 4)
        Me.radNoCharges.Name = "radNoCharges"
        Me.radNoCharges.Size = New System.Drawing.Size(275, 16)
        Me.radNoCharges.TabIndex = 0
        Me.radNoCharges.TabStop = True
        Me.radNoCharges.Text = "x"
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.AlwaysReadOnly = False
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(85, 173)
        Me.txtNotes.MaxLength = 0
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNotes.Size = New System.Drawing.Size(286, 21)
        Me.txtNotes.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Notes:"
        '
        'lblProNumber
        '
        Me.lblProNumber.AutoSize = True
        Me.lblProNumber.Location = New System.Drawing.Point(6, 153)
        Me.lblProNumber.Name = "lblProNumber"
        Me.lblProNumber.Size = New System.Drawing.Size(73, 13)
        Me.lblProNumber.TabIndex = 4
        Me.lblProNumber.Text = "PRO Number:"
        '
        'txtProNumber
        '
        Me.txtProNumber.AcceptsReturn = True
        Me.txtProNumber.AlwaysReadOnly = False
        Me.txtProNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtProNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProNumber.Location = New System.Drawing.Point(85, 150)
        Me.txtProNumber.MaxLength = 0
        Me.txtProNumber.Name = "txtProNumber"
        Me.txtProNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProNumber.Size = New System.Drawing.Size(112, 21)
        Me.txtProNumber.TabIndex = 5
        '
        'ctlNewLoadWizard_Invoice
        '
        Me.Controls.Add(Me.panCarrier)
        Me.Controls.Add(Me.lblHeaderMessage)
        Me.Name = "ctlNewLoadWizard_Invoice"
        Me.Size = New System.Drawing.Size(384, 271)
        Me.panCarrier.ResumeLayout(False)
        Me.panCarrier.PerformLayout()
        Me.panCharges.ResumeLayout(False)
        Me.panCharges.PerformLayout()
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
