<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAgentAccountSearch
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
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents lblAccountNumber As System.Windows.Forms.Label
    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents lblAccountDescription As System.Windows.Forms.Label
    Public WithEvents txtAccountNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtAccountDescription As PRILAVEX.ctlTFTextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtAccountNumber = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox()
        Me.lblAccountNumber = New System.Windows.Forms.Label()
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.txtAccountDescription = New PRILAVEX.ctlTFTextBox()
        Me.lblAccountDescription = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.txtAccountNumber)
        Me.fraMain.Controls.Add(Me.lnkGetBillToCode)
        Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.txtBillToCode)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.lblAccountNumber)
        Me.fraMain.Controls.Add(Me.txtAgentCode)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtAccountDescription)
        Me.fraMain.Controls.Add(Me.lblAccountDescription)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 2)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(438, 331)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AcceptsReturn = True
        Me.txtAccountNumber.AlwaysReadOnly = False
        Me.txtAccountNumber.BackColor = System.Drawing.Color.White
        Me.txtAccountNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountNumber.Location = New System.Drawing.Point(74, 65)
        Me.txtAccountNumber.MaxLength = 0
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountNumber.Size = New System.Drawing.Size(280, 21)
        Me.txtAccountNumber.TabIndex = 7
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetBillToCode.TabIndex = 3
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Customer:"
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 0
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(393, 17)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 16)
        Me.lnkFind.TabIndex = 10
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(146, 40)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(208, 21)
        Me.txtBillToName.TabIndex = 5
        Me.txtBillToName.TabStop = False
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(74, 40)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(65, 21)
        Me.txtBillToCode.TabIndex = 4
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(146, 16)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(208, 21)
        Me.txtAgentName.TabIndex = 2
        Me.txtAgentName.TabStop = False
        '
        'lblAccountNumber
        '
        Me.lblAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblAccountNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccountNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccountNumber.Location = New System.Drawing.Point(8, 67)
        Me.lblAccountNumber.Name = "lblAccountNumber"
        Me.lblAccountNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccountNumber.Size = New System.Drawing.Size(58, 17)
        Me.lblAccountNumber.TabIndex = 6
        Me.lblAccountNumber.Text = "Acct #:"
        Me.lblAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(74, 16)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(65, 21)
        Me.txtAgentCode.TabIndex = 1
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 156)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(392, 168)
        Me.tflvwResults.TabIndex = 11
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtAccountDescription
        '
        Me.txtAccountDescription.AcceptsReturn = True
        Me.txtAccountDescription.AlwaysReadOnly = False
        Me.txtAccountDescription.BackColor = System.Drawing.Color.White
        Me.txtAccountDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAccountDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAccountDescription.Location = New System.Drawing.Point(74, 88)
        Me.txtAccountDescription.MaxLength = 0
        Me.txtAccountDescription.Name = "txtAccountDescription"
        Me.txtAccountDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAccountDescription.Size = New System.Drawing.Size(280, 21)
        Me.txtAccountDescription.TabIndex = 9
        '
        'lblAccountDescription
        '
        Me.lblAccountDescription.AutoSize = True
        Me.lblAccountDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblAccountDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAccountDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAccountDescription.Location = New System.Drawing.Point(8, 91)
        Me.lblAccountDescription.Name = "lblAccountDescription"
        Me.lblAccountDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAccountDescription.Size = New System.Drawing.Size(64, 13)
        Me.lblAccountDescription.TabIndex = 8
        Me.lblAccountDescription.Text = "Description:"
        Me.lblAccountDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 140)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
        Me.lblSearchResults.TabIndex = 13
        Me.lblSearchResults.Text = "Search Results:"
        '
        'frmContactAgentAccountSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(457, 340)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(465, 374)
        Me.Name = "frmContactAgentAccountSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Contact Agent Accounts"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
