<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateBaseSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Public WithEvents lblPRODate As System.Windows.Forms.Label
	Public WithEvents txtAgentCode As ctlTFTextBox
	Public WithEvents lblSearchResults As System.Windows.Forms.Label
	Friend WithEvents tflvwRateBases As PRILAVEX.ctlTFListview
	Public WithEvents lblRateBaseName As System.Windows.Forms.Label
	Friend WithEvents txtAgentName As ctlTFTextBox
	Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
	Public WithEvents cboRateBaseType As System.Windows.Forms.ComboBox
	Public WithEvents lblRateBaseType As System.Windows.Forms.Label
    Public WithEvents txtRateBaseDescription As ctlTFTextBox
    Friend WithEvents datRateBaseDate As ctlTFDate
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.lnkCancel = New System.Windows.Forms.LinkLabel()
		Me.lblRateBaseType = New System.Windows.Forms.Label()
		Me.cboRateBaseType = New System.Windows.Forms.ComboBox()
		Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
		Me.lnkFind = New System.Windows.Forms.LinkLabel()
		Me.txtAgentName = New ctlTFTextBox()
		Me.datRateBaseDate = New PRILAVEX.ctlTFDate()
		Me.lblPRODate = New System.Windows.Forms.Label()
		Me.txtAgentCode = New ctlTFTextBox()
		Me.tflvwRateBases = New PRILAVEX.ctlTFListview()
		Me.txtRateBaseDescription = New ctlTFTextBox()
		Me.lblRateBaseName = New System.Windows.Forms.Label()
		Me.lblSearchResults = New System.Windows.Forms.Label()
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.lnkCancel)
		Me.fraMain.Controls.Add(Me.lblRateBaseType)
		Me.fraMain.Controls.Add(Me.cboRateBaseType)
		Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
		Me.fraMain.Controls.Add(Me.lnkFind)
		Me.fraMain.Controls.Add(Me.txtAgentName)
		Me.fraMain.Controls.Add(Me.datRateBaseDate)
		Me.fraMain.Controls.Add(Me.lblPRODate)
		Me.fraMain.Controls.Add(Me.txtAgentCode)
		Me.fraMain.Controls.Add(Me.tflvwRateBases)
		Me.fraMain.Controls.Add(Me.txtRateBaseDescription)
		Me.fraMain.Controls.Add(Me.lblRateBaseName)
		Me.fraMain.Controls.Add(Me.lblSearchResults)
		Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 2)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(408, 286)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'lnkCancel
		'
		Me.lnkCancel.Location = New System.Drawing.Point(360, 40)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
		Me.lnkCancel.TabIndex = 8
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblRateBaseType
		'
		Me.lblRateBaseType.AutoSize = True
		Me.lblRateBaseType.BackColor = System.Drawing.SystemColors.Control
		Me.lblRateBaseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRateBaseType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRateBaseType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRateBaseType.Location = New System.Drawing.Point(191, 65)
		Me.lblRateBaseType.Name = "lblRateBaseType"
		Me.lblRateBaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRateBaseType.Size = New System.Drawing.Size(35, 13)
		Me.lblRateBaseType.TabIndex = 57
		Me.lblRateBaseType.Text = "Type:"
		Me.lblRateBaseType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboRateBaseType
		'
		Me.cboRateBaseType.BackColor = System.Drawing.SystemColors.Window
		Me.cboRateBaseType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRateBaseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRateBaseType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboRateBaseType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRateBaseType.Location = New System.Drawing.Point(229, 65)
		Me.cboRateBaseType.Name = "cboRateBaseType"
		Me.cboRateBaseType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRateBaseType.Size = New System.Drawing.Size(128, 21)
		Me.cboRateBaseType.TabIndex = 6
		'
		'lnkGetAgentCode
		'
		Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 16)
		Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
		Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
		Me.lnkGetAgentCode.TabIndex = 1
		Me.lnkGetAgentCode.TabStop = True
		Me.lnkGetAgentCode.Text = "Carrier:"
		'
		'lnkFind
		'
		Me.lnkFind.Location = New System.Drawing.Point(361, 16)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(40, 16)
		Me.lnkFind.TabIndex = 7
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtAgentName
		'
		Me.txtAgentName.AlwaysReadOnly = True
		Me.txtAgentName.Location = New System.Drawing.Point(149, 17)
		Me.txtAgentName.Name = "txtAgentName"
		Me.txtAgentName.ReadOnly = True
		Me.txtAgentName.Size = New System.Drawing.Size(208, 19)
		Me.txtAgentName.TabIndex = 3
		Me.txtAgentName.TabStop = False
		'
		'datRateBaseDate
		'
		Me.datRateBaseDate.DateFormat = "MM/dd/yyyy"
		Me.datRateBaseDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datRateBaseDate.IntValue = CType(0, Object)
		Me.datRateBaseDate.Location = New System.Drawing.Point(77, 65)
		Me.datRateBaseDate.Name = "datRateBaseDate"
		Me.datRateBaseDate.ReadOnly = False
		Me.datRateBaseDate.Size = New System.Drawing.Size(90, 21)
		Me.datRateBaseDate.TabIndex = 5
		Me.datRateBaseDate.Value = New Date(CType(0, Long))
		'
		'lblPRODate
		'
		Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
		Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPRODate.Location = New System.Drawing.Point(8, 65)
		Me.lblPRODate.Name = "lblPRODate"
		Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPRODate.Size = New System.Drawing.Size(72, 17)
		Me.lblPRODate.TabIndex = 45
		Me.lblPRODate.Text = "Version Date:"
		Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtAgentCode
		'
		Me.txtAgentCode.AcceptsReturn = True
		Me.txtAgentCode.AlwaysReadOnly = False
		Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAgentCode.Location = New System.Drawing.Point(77, 16)
		Me.txtAgentCode.MaxLength = 0
		Me.txtAgentCode.Name = "txtAgentCode"
		Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAgentCode.Size = New System.Drawing.Size(65, 19)
		Me.txtAgentCode.TabIndex = 2
		'
		'tflvwRateBases
		'
		Me.tflvwRateBases.CanSort = True
		Me.tflvwRateBases.CheckedColumnName = Nothing
		Me.tflvwRateBases.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwRateBases.FullRowSelect = True
		Me.tflvwRateBases.HideSelection = False
		Me.tflvwRateBases.Location = New System.Drawing.Point(8, 108)
		Me.tflvwRateBases.MultiSelect = False
		Me.tflvwRateBases.Name = "tflvwRateBases"
		Me.tflvwRateBases.Size = New System.Drawing.Size(392, 168)
		Me.tflvwRateBases.TabIndex = 9
		Me.tflvwRateBases.TFDefaultColumnWidths = ""
		Me.tflvwRateBases.UseCompatibleStateImageBehavior = False
		Me.tflvwRateBases.View = System.Windows.Forms.View.Details
		'
		'txtRateBaseDescription
		'
		Me.txtRateBaseDescription.AcceptsReturn = True
		Me.txtRateBaseDescription.AlwaysReadOnly = False
		Me.txtRateBaseDescription.BackColor = System.Drawing.Color.White
		Me.txtRateBaseDescription.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRateBaseDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRateBaseDescription.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRateBaseDescription.Location = New System.Drawing.Point(77, 41)
		Me.txtRateBaseDescription.MaxLength = 0
		Me.txtRateBaseDescription.Name = "txtRateBaseDescription"
		Me.txtRateBaseDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRateBaseDescription.Size = New System.Drawing.Size(280, 19)
		Me.txtRateBaseDescription.TabIndex = 4
		'
		'lblRateBaseName
		'
		Me.lblRateBaseName.AutoSize = True
		Me.lblRateBaseName.BackColor = System.Drawing.SystemColors.Control
		Me.lblRateBaseName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRateBaseName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRateBaseName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRateBaseName.Location = New System.Drawing.Point(8, 41)
		Me.lblRateBaseName.Name = "lblRateBaseName"
		Me.lblRateBaseName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRateBaseName.Size = New System.Drawing.Size(64, 13)
		Me.lblRateBaseName.TabIndex = 29
		Me.lblRateBaseName.Text = "Description:"
		Me.lblRateBaseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSearchResults
		'
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 92)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
		Me.lblSearchResults.TabIndex = 22
		Me.lblSearchResults.Text = "Search Results:"
		'
		'frmRateBaseSearch
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(424, 294)
		Me.Controls.Add(Me.fraMain)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.KeyPreview = True
		Me.MinimumSize = New System.Drawing.Size(432, 328)
		Me.Name = "frmRateBaseSearch"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Search Rate Bases"
		Me.fraMain.ResumeLayout(False)
		Me.fraMain.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
End Class
