<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateSearch
	Inherits frmTFBase

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents lblSearchResults As System.Windows.Forms.Label
	Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
	Public WithEvents cboRateType As System.Windows.Forms.ComboBox
	Friend WithEvents tflvwRates As PRILAVEX.ctlTFListview
	Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
	Friend WithEvents panDestination As System.Windows.Forms.Panel
	Public WithEvents cboDestinationPointType As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtDestinationPoint As PRILAVEX.ctlTFTextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents panOrigin As System.Windows.Forms.Panel
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents cboOriginPointType As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtOriginPoint As PRILAVEX.ctlTFTextBox
	Public WithEvents lblOriginPoint As System.Windows.Forms.Label
	Public WithEvents lblDestinationCountry As System.Windows.Forms.Label
	Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
	Friend WithEvents tfcouOriginCountry As PRILAVEX.ctlTFCountry
	Friend WithEvents tfcouDestinationCountry As PRILAVEX.ctlTFCountry
	Friend WithEvents lnkClearSearch As System.Windows.Forms.LinkLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox()
		Me.lnkClearSearch = New System.Windows.Forms.LinkLabel()
		Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
		Me.panDestination = New System.Windows.Forms.Panel()
		Me.tfcouDestinationCountry = New PRILAVEX.ctlTFCountry()
		Me.lblDestinationCountry = New System.Windows.Forms.Label()
		Me.cboDestinationPointType = New System.Windows.Forms.ComboBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.txtDestinationPoint = New PRILAVEX.ctlTFTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.panOrigin = New System.Windows.Forms.Panel()
		Me.tfcouOriginCountry = New PRILAVEX.ctlTFCountry()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.cboOriginPointType = New System.Windows.Forms.ComboBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtOriginPoint = New PRILAVEX.ctlTFTextBox()
		Me.lblOriginPoint = New System.Windows.Forms.Label()
		Me.lnkFind = New System.Windows.Forms.LinkLabel()
		Me.txtAgentCode = New PRILAVEX.ctlTFTextBox()
		Me.txtAgentName = New PRILAVEX.ctlTFTextBox()
		Me.cboRateType = New System.Windows.Forms.ComboBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.tflvwRates = New PRILAVEX.ctlTFListview()
		Me.lblSearchResults = New System.Windows.Forms.Label()
		Me.fraMain.SuspendLayout()
		Me.panDestination.SuspendLayout()
		Me.panOrigin.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.lnkClearSearch)
		Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
		Me.fraMain.Controls.Add(Me.panDestination)
		Me.fraMain.Controls.Add(Me.panOrigin)
		Me.fraMain.Controls.Add(Me.lnkFind)
		Me.fraMain.Controls.Add(Me.txtAgentCode)
		Me.fraMain.Controls.Add(Me.txtAgentName)
		Me.fraMain.Controls.Add(Me.cboRateType)
		Me.fraMain.Controls.Add(Me.Label4)
		Me.fraMain.Controls.Add(Me.tflvwRates)
		Me.fraMain.Controls.Add(Me.lblSearchResults)
		Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(536, 344)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'lnkClearSearch
		'
		Me.lnkClearSearch.AutoSize = True
		Me.lnkClearSearch.Location = New System.Drawing.Point(416, 40)
		Me.lnkClearSearch.Name = "lnkClearSearch"
		Me.lnkClearSearch.Size = New System.Drawing.Size(108, 17)
		Me.lnkClearSearch.TabIndex = 8
		Me.lnkClearSearch.TabStop = True
		Me.lnkClearSearch.Text = "(Clear Search Fields)"
		Me.lnkClearSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lnkGetAgentCode
		'
		Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 17)
		Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
		Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
		Me.lnkGetAgentCode.TabIndex = 0
		Me.lnkGetAgentCode.TabStop = True
		Me.lnkGetAgentCode.Text = "Carrier:"
		'
		'panDestination
		'
		Me.panDestination.Controls.Add(Me.tfcouDestinationCountry)
		Me.panDestination.Controls.Add(Me.lblDestinationCountry)
		Me.panDestination.Controls.Add(Me.cboDestinationPointType)
		Me.panDestination.Controls.Add(Me.Label3)
		Me.panDestination.Controls.Add(Me.txtDestinationPoint)
		Me.panDestination.Controls.Add(Me.Label1)
		Me.panDestination.Location = New System.Drawing.Point(256, 62)
		Me.panDestination.Name = "panDestination"
		Me.panDestination.Size = New System.Drawing.Size(272, 72)
		Me.panDestination.TabIndex = 6
		'
		'tfcouDestinationCountry
		'
		Me.tfcouDestinationCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.tfcouDestinationCountry.DropDownWidth = 150
		Me.tfcouDestinationCountry.Location = New System.Drawing.Point(72, 48)
		Me.tfcouDestinationCountry.Name = "tfcouDestinationCountry"
		Me.tfcouDestinationCountry.Size = New System.Drawing.Size(128, 21)
		Me.tfcouDestinationCountry.TabIndex = 5
		'
		'lblDestinationCountry
		'
		Me.lblDestinationCountry.AutoSize = True
		Me.lblDestinationCountry.BackColor = System.Drawing.SystemColors.Control
		Me.lblDestinationCountry.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDestinationCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestinationCountry.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDestinationCountry.Location = New System.Drawing.Point(8, 50)
		Me.lblDestinationCountry.Name = "lblDestinationCountry"
		Me.lblDestinationCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDestinationCountry.Size = New System.Drawing.Size(47, 17)
		Me.lblDestinationCountry.TabIndex = 4
		Me.lblDestinationCountry.Text = "Country:"
		Me.lblDestinationCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboDestinationPointType
		'
		Me.cboDestinationPointType.BackColor = System.Drawing.SystemColors.Window
		Me.cboDestinationPointType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDestinationPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDestinationPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDestinationPointType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDestinationPointType.Location = New System.Drawing.Point(72, 26)
		Me.cboDestinationPointType.Name = "cboDestinationPointType"
		Me.cboDestinationPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDestinationPointType.Size = New System.Drawing.Size(128, 21)
		Me.cboDestinationPointType.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 26)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(33, 17)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Type:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtDestinationPoint
		'
		Me.txtDestinationPoint.AcceptsReturn = True
		Me.txtDestinationPoint.AlwaysReadOnly = False
		Me.txtDestinationPoint.AutoSize = False
		Me.txtDestinationPoint.BackColor = System.Drawing.Color.White
		Me.txtDestinationPoint.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDestinationPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDestinationPoint.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDestinationPoint.Location = New System.Drawing.Point(72, 2)
		Me.txtDestinationPoint.MaxLength = 0
		Me.txtDestinationPoint.Name = "txtDestinationPoint"
		Me.txtDestinationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDestinationPoint.Size = New System.Drawing.Size(128, 19)
		Me.txtDestinationPoint.TabIndex = 1
		Me.txtDestinationPoint.Text = ""
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 2)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(63, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Dest. Point:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'panOrigin
		'
		Me.panOrigin.Controls.Add(Me.tfcouOriginCountry)
		Me.panOrigin.Controls.Add(Me.Label6)
		Me.panOrigin.Controls.Add(Me.cboOriginPointType)
		Me.panOrigin.Controls.Add(Me.Label2)
		Me.panOrigin.Controls.Add(Me.txtOriginPoint)
		Me.panOrigin.Controls.Add(Me.lblOriginPoint)
		Me.panOrigin.Location = New System.Drawing.Point(5, 62)
		Me.panOrigin.Name = "panOrigin"
		Me.panOrigin.Size = New System.Drawing.Size(256, 72)
		Me.panOrigin.TabIndex = 5
		'
		'tfcouOriginCountry
		'
		Me.tfcouOriginCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.tfcouOriginCountry.DropDownWidth = 150
		Me.tfcouOriginCountry.Location = New System.Drawing.Point(68, 48)
		Me.tfcouOriginCountry.Name = "tfcouOriginCountry"
		Me.tfcouOriginCountry.Size = New System.Drawing.Size(128, 21)
		Me.tfcouOriginCountry.TabIndex = 5
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(4, 50)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(47, 17)
		Me.Label6.TabIndex = 4
		Me.Label6.Text = "Country:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboOriginPointType
		'
		Me.cboOriginPointType.BackColor = System.Drawing.SystemColors.Window
		Me.cboOriginPointType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboOriginPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboOriginPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboOriginPointType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboOriginPointType.Location = New System.Drawing.Point(68, 26)
		Me.cboOriginPointType.Name = "cboOriginPointType"
		Me.cboOriginPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboOriginPointType.Size = New System.Drawing.Size(128, 21)
		Me.cboOriginPointType.TabIndex = 3
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(4, 26)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(33, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Type:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtOriginPoint
		'
		Me.txtOriginPoint.AcceptsReturn = True
		Me.txtOriginPoint.AlwaysReadOnly = False
		Me.txtOriginPoint.AutoSize = False
		Me.txtOriginPoint.BackColor = System.Drawing.Color.White
		Me.txtOriginPoint.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtOriginPoint.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOriginPoint.Location = New System.Drawing.Point(68, 2)
		Me.txtOriginPoint.MaxLength = 0
		Me.txtOriginPoint.Name = "txtOriginPoint"
		Me.txtOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOriginPoint.Size = New System.Drawing.Size(124, 19)
		Me.txtOriginPoint.TabIndex = 1
		Me.txtOriginPoint.Text = ""
		'
		'lblOriginPoint
		'
		Me.lblOriginPoint.AutoSize = True
		Me.lblOriginPoint.BackColor = System.Drawing.SystemColors.Control
		Me.lblOriginPoint.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblOriginPoint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOriginPoint.Location = New System.Drawing.Point(4, 2)
		Me.lblOriginPoint.Name = "lblOriginPoint"
		Me.lblOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOriginPoint.Size = New System.Drawing.Size(67, 17)
		Me.lblOriginPoint.TabIndex = 0
		Me.lblOriginPoint.Text = "Origin Point:"
		Me.lblOriginPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkFind
		'
		Me.lnkFind.AutoSize = True
		Me.lnkFind.Location = New System.Drawing.Point(486, 16)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(38, 17)
		Me.lnkFind.TabIndex = 7
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
		Me.txtAgentCode.Location = New System.Drawing.Point(73, 16)
		Me.txtAgentCode.MaxLength = 0
		Me.txtAgentCode.Name = "txtAgentCode"
		Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAgentCode.Size = New System.Drawing.Size(80, 19)
		Me.txtAgentCode.TabIndex = 1
		Me.txtAgentCode.Text = ""
		'
		'txtAgentName
		'
		Me.txtAgentName.AlwaysReadOnly = True
		Me.txtAgentName.Location = New System.Drawing.Point(160, 16)
		Me.txtAgentName.Name = "txtAgentName"
		Me.txtAgentName.ReadOnly = True
		Me.txtAgentName.Size = New System.Drawing.Size(248, 21)
		Me.txtAgentName.TabIndex = 2
		Me.txtAgentName.TabStop = False
		Me.txtAgentName.Text = ""
		'
		'cboRateType
		'
		Me.cboRateType.BackColor = System.Drawing.SystemColors.Window
		Me.cboRateType.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboRateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboRateType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboRateType.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboRateType.Location = New System.Drawing.Point(72, 40)
		Me.cboRateType.Name = "cboRateType"
		Me.cboRateType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboRateType.Size = New System.Drawing.Size(128, 21)
		Me.cboRateType.TabIndex = 4
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 40)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(59, 17)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Rate Type:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tflvwRates
		'
		Me.tflvwRates.CanSort = True
		Me.tflvwRates.CheckedColumnName = Nothing
		Me.tflvwRates.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwRates.FullRowSelect = True
		Me.tflvwRates.HideSelection = False
		Me.tflvwRates.Location = New System.Drawing.Point(8, 152)
		Me.tflvwRates.MultiSelect = False
		Me.tflvwRates.Name = "tflvwRates"
		Me.tflvwRates.Size = New System.Drawing.Size(520, 184)
		Me.tflvwRates.TabIndex = 10
		Me.tflvwRates.View = System.Windows.Forms.View.Details
		'
		'lblSearchResults
		'
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 136)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
		Me.lblSearchResults.TabIndex = 9
		Me.lblSearchResults.Text = "Search Results:"
		'
		'frmRateSearch
		'
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(552, 350)
		Me.Controls.Add(Me.fraMain)
		Me.MinimumSize = New System.Drawing.Size(560, 384)
		Me.Name = "frmRateSearch"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Search Manual Rates"
		Me.fraMain.ResumeLayout(False)
		Me.panDestination.ResumeLayout(False)
		Me.panOrigin.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
