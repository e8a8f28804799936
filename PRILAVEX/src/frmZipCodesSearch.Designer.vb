Partial Class frmZipCodesSearch
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.lnkFind = New System.Windows.Forms.LinkLabel
		Me.tflvwZipCodes = New PRILAVEX.ctlTFListview
		Me.txtCity = New PRILAVEX.ctlTFTextBox
		Me.txtZipCode = New PRILAVEX.ctlTFTextBox
		Me.txtState = New PRILAVEX.ctlTFTextBox
		Me.lblZipCode = New System.Windows.Forms.Label
		Me.lblSearchResults = New System.Windows.Forms.Label
		Me.lblCity = New System.Windows.Forms.Label
		Me.lblState = New System.Windows.Forms.Label
		Me.tfcouCountry = New PRILAVEX.ctlTFCountry
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.tfcouCountry)
		Me.fraMain.Controls.Add(Me.Label1)
		Me.fraMain.Controls.Add(Me.lnkFind)
		Me.fraMain.Controls.Add(Me.tflvwZipCodes)
		Me.fraMain.Controls.Add(Me.txtCity)
		Me.fraMain.Controls.Add(Me.txtZipCode)
		Me.fraMain.Controls.Add(Me.txtState)
		Me.fraMain.Controls.Add(Me.lblZipCode)
		Me.fraMain.Controls.Add(Me.lblSearchResults)
		Me.fraMain.Controls.Add(Me.lblCity)
		Me.fraMain.Controls.Add(Me.lblState)
		Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 8)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(361, 305)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		Me.fraMain.Text = "Find Zip/Post Code"
		'
		'lnkFind
		'
		Me.lnkFind.Location = New System.Drawing.Point(309, 20)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(43, 16)
		Me.lnkFind.TabIndex = 8
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tflvwZipCodes
		'
		Me.tflvwZipCodes.CanSort = True
		Me.tflvwZipCodes.CheckedColumnName = Nothing
		Me.tflvwZipCodes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwZipCodes.FullRowSelect = True
		Me.tflvwZipCodes.HideSelection = False
		Me.tflvwZipCodes.Location = New System.Drawing.Point(8, 112)
		Me.tflvwZipCodes.MultiSelect = False
		Me.tflvwZipCodes.Name = "tflvwZipCodes"
		Me.tflvwZipCodes.Size = New System.Drawing.Size(344, 184)
		Me.tflvwZipCodes.TabIndex = 10
		Me.tflvwZipCodes.View = System.Windows.Forms.View.Details
		'
		'txtCity
		'
		Me.txtCity.AcceptsReturn = True
		Me.txtCity.AlwaysReadOnly = False
		Me.txtCity.AutoSize = False
		Me.txtCity.BackColor = System.Drawing.SystemColors.Window
		Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCity.Location = New System.Drawing.Point(85, 43)
		Me.txtCity.MaxLength = 40
		Me.txtCity.Name = "txtCity"
		Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCity.Size = New System.Drawing.Size(258, 19)
		Me.txtCity.TabIndex = 3
		Me.txtCity.Text = ""
		'
		'txtZipCode
		'
		Me.txtZipCode.AcceptsReturn = True
		Me.txtZipCode.AlwaysReadOnly = False
		Me.txtZipCode.AutoSize = False
		Me.txtZipCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtZipCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZipCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtZipCode.Location = New System.Drawing.Point(85, 19)
		Me.txtZipCode.MaxLength = 12
		Me.txtZipCode.Name = "txtZipCode"
		Me.txtZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZipCode.Size = New System.Drawing.Size(65, 19)
		Me.txtZipCode.TabIndex = 1
		Me.txtZipCode.Text = ""
		'
		'txtState
		'
		Me.txtState.AcceptsReturn = True
		Me.txtState.AlwaysReadOnly = False
		Me.txtState.AutoSize = False
		Me.txtState.BackColor = System.Drawing.SystemColors.Window
		Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtState.Location = New System.Drawing.Point(85, 67)
		Me.txtState.MaxLength = 2
		Me.txtState.Name = "txtState"
		Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtState.Size = New System.Drawing.Size(65, 19)
		Me.txtState.TabIndex = 5
		Me.txtState.Text = ""
		'
		'lblZipCode
		'
		Me.lblZipCode.AutoSize = True
		Me.lblZipCode.BackColor = System.Drawing.SystemColors.Control
		Me.lblZipCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblZipCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblZipCode.Location = New System.Drawing.Point(8, 19)
		Me.lblZipCode.Name = "lblZipCode"
		Me.lblZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblZipCode.Size = New System.Drawing.Size(78, 17)
		Me.lblZipCode.TabIndex = 0
		Me.lblZipCode.Text = "Zip/Post Code:"
		Me.lblZipCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblSearchResults
		'
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 96)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(112, 17)
		Me.lblSearchResults.TabIndex = 9
		Me.lblSearchResults.Text = "Search Results:"
		'
		'lblCity
		'
		Me.lblCity.BackColor = System.Drawing.SystemColors.Control
		Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCity.Location = New System.Drawing.Point(8, 43)
		Me.lblCity.Name = "lblCity"
		Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCity.Size = New System.Drawing.Size(56, 17)
		Me.lblCity.TabIndex = 2
		Me.lblCity.Text = "City:"
		Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblState
		'
		Me.lblState.AutoSize = True
		Me.lblState.BackColor = System.Drawing.SystemColors.Control
		Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblState.Location = New System.Drawing.Point(8, 67)
		Me.lblState.Name = "lblState"
		Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblState.Size = New System.Drawing.Size(70, 17)
		Me.lblState.TabIndex = 4
		Me.lblState.Text = "State/Locale:"
		Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfcouCountry
		'
		Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.tfcouCountry.DropDownWidth = 150
		Me.tfcouCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfcouCountry.ItemHeight = 13
		Me.tfcouCountry.Location = New System.Drawing.Point(207, 67)
		Me.tfcouCountry.Name = "tfcouCountry"
		Me.tfcouCountry.Size = New System.Drawing.Size(136, 21)
		Me.tfcouCountry.TabIndex = 7
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(157, 67)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(47, 17)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Country:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmZipCodesSearch
		'
		Me.AutoScale = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(375, 320)
		Me.Controls.Add(fraMain)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MinimumSize = New System.Drawing.Size(381, 352)
		Me.Name = "frmZipCodesSearch"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Search Zip/Post Codes"
		Me.fraMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents txtCity As PRILAVEX.ctlTFTextBox
	Public WithEvents txtZipCode As PRILAVEX.ctlTFTextBox
	Public WithEvents txtState As PRILAVEX.ctlTFTextBox
	Public WithEvents lblZipCode As System.Windows.Forms.Label
	Public WithEvents lblSearchResults As System.Windows.Forms.Label
	Public WithEvents lblCity As System.Windows.Forms.Label
	Public WithEvents lblState As System.Windows.Forms.Label
	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents tflvwZipCodes As PRILAVEX.ctlTFListview
	Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
	Friend WithEvents tfcouCountry As PRILAVEX.ctlTFCountry
	Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
