Partial Class frmAirportSearch
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.txtCountry = New PRILAVEX.ctlTFTextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.lnkFind = New System.Windows.Forms.LinkLabel
		Me.tflvwAirports = New PRILAVEX.ctlTFListview
		Me.txtState = New PRILAVEX.ctlTFTextBox
		Me.txtCity = New PRILAVEX.ctlTFTextBox
		Me.txtAirportCode = New PRILAVEX.ctlTFTextBox
		Me.txtAirportName = New PRILAVEX.ctlTFTextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblSearchResults = New System.Windows.Forms.Label
		Me.lblAirportCode = New System.Windows.Forms.Label
		Me.lblAirportName = New System.Windows.Forms.Label
		Me.fraMain.SuspendLayout()
		Me.SuspendLayout()
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(txtCountry)
		Me.fraMain.Controls.Add(Label3)
		Me.fraMain.Controls.Add(lnkFind)
		Me.fraMain.Controls.Add(tflvwAirports)
		Me.fraMain.Controls.Add(txtState)
		Me.fraMain.Controls.Add(txtCity)
		Me.fraMain.Controls.Add(txtAirportCode)
		Me.fraMain.Controls.Add(txtAirportName)
		Me.fraMain.Controls.Add(Label2)
		Me.fraMain.Controls.Add(Label1)
		Me.fraMain.Controls.Add(lblSearchResults)
		Me.fraMain.Controls.Add(lblAirportCode)
		Me.fraMain.Controls.Add(lblAirportName)
		Me.fraMain.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(8, 8)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(385, 336)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		Me.fraMain.Text = "Find Airport"
		Me.txtCountry.AcceptsReturn = True
		Me.txtCountry.AlwaysReadOnly = False
		Me.txtCountry.AutoSize = False
		Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
		Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCountry.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCountry.Location = New System.Drawing.Point(128, 112)
		Me.txtCountry.MaxLength = 40
		Me.txtCountry.Name = "txtCountry"
		Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCountry.Size = New System.Drawing.Size(80, 19)
		Me.txtCountry.TabIndex = 5
		Me.txtCountry.Text = ""
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 112)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(43, 16)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Country"
		Me.lnkFind.Location = New System.Drawing.Point(320, 16)
		Me.lnkFind.Name = "lnkFind"
		Me.lnkFind.Size = New System.Drawing.Size(56, 16)
		Me.lnkFind.TabIndex = 6
		Me.lnkFind.TabStop = True
		Me.lnkFind.Text = "Search"
		Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.tflvwAirports.CanSort = True
		Me.tflvwAirports.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwAirports.FullRowSelect = True
		Me.tflvwAirports.HideSelection = False
		Me.tflvwAirports.Location = New System.Drawing.Point(8, 160)
		Me.tflvwAirports.MultiSelect = False
		Me.tflvwAirports.Name = "tflvwAirports"
		Me.tflvwAirports.Size = New System.Drawing.Size(368, 168)
		Me.tflvwAirports.TabIndex = 6
		Me.tflvwAirports.View = System.Windows.Forms.View.Details
		Me.txtState.AcceptsReturn = True
		Me.txtState.AlwaysReadOnly = False
		Me.txtState.AutoSize = False
		Me.txtState.BackColor = System.Drawing.SystemColors.Window
		Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtState.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtState.Location = New System.Drawing.Point(128, 88)
		Me.txtState.MaxLength = 40
		Me.txtState.Name = "txtState"
		Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtState.Size = New System.Drawing.Size(80, 19)
		Me.txtState.TabIndex = 4
		Me.txtState.Text = ""
		Me.txtCity.AcceptsReturn = True
		Me.txtCity.AlwaysReadOnly = False
		Me.txtCity.AutoSize = False
		Me.txtCity.BackColor = System.Drawing.SystemColors.Window
		Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCity.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCity.Location = New System.Drawing.Point(128, 64)
		Me.txtCity.MaxLength = 40
		Me.txtCity.Name = "txtCity"
		Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCity.Size = New System.Drawing.Size(169, 19)
		Me.txtCity.TabIndex = 3
		Me.txtCity.Text = ""
		Me.txtAirportCode.AcceptsReturn = True
		Me.txtAirportCode.AlwaysReadOnly = False
		Me.txtAirportCode.AutoSize = False
		Me.txtAirportCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtAirportCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAirportCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAirportCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAirportCode.Location = New System.Drawing.Point(128, 16)
		Me.txtAirportCode.MaxLength = 12
		Me.txtAirportCode.Name = "txtAirportCode"
		Me.txtAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAirportCode.Size = New System.Drawing.Size(80, 19)
		Me.txtAirportCode.TabIndex = 1
		Me.txtAirportCode.Text = ""
		Me.txtAirportName.AcceptsReturn = True
		Me.txtAirportName.AlwaysReadOnly = False
		Me.txtAirportName.AutoSize = False
		Me.txtAirportName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAirportName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAirportName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAirportName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAirportName.Location = New System.Drawing.Point(128, 40)
		Me.txtAirportName.MaxLength = 40
		Me.txtAirportName.Name = "txtAirportName"
		Me.txtAirportName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAirportName.Size = New System.Drawing.Size(169, 19)
		Me.txtAirportName.TabIndex = 2
		Me.txtAirportName.Text = ""
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 88)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(65, 16)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "State/Locale"
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 64)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(23, 16)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "City"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
		Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSearchResults.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSearchResults.Location = New System.Drawing.Point(8, 136)
		Me.lblSearchResults.Name = "lblSearchResults"
		Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
		Me.lblSearchResults.TabIndex = 9
		Me.lblSearchResults.Text = "Search Results:"
		Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblAirportCode.BackColor = System.Drawing.SystemColors.Control
		Me.lblAirportCode.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAirportCode.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAirportCode.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAirportCode.Location = New System.Drawing.Point(16, 16)
		Me.lblAirportCode.Name = "lblAirportCode"
		Me.lblAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAirportCode.Size = New System.Drawing.Size(73, 17)
		Me.lblAirportCode.TabIndex = 8
		Me.lblAirportCode.Text = "Airport Code"
		Me.lblAirportCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblAirportName.AutoSize = True
		Me.lblAirportName.BackColor = System.Drawing.SystemColors.Control
		Me.lblAirportName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAirportName.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAirportName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAirportName.Location = New System.Drawing.Point(16, 40)
		Me.lblAirportName.Name = "lblAirportName"
		Me.lblAirportName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAirportName.Size = New System.Drawing.Size(72, 16)
		Me.lblAirportName.TabIndex = 7
		Me.lblAirportName.Text = "Airport Name "
		Me.lblAirportName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
		Me.ClientSize = New System.Drawing.Size(400, 352)
		Me.Controls.Add(fraMain)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MinimumSize = New System.Drawing.Size(406, 384)
		Me.Name = "frmAirportSearch"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Search Airports"
		Me.fraMain.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region 
    Public WithEvents txtState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtAirportCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtAirportName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents lblAirportCode As System.Windows.Forms.Label
    Public WithEvents lblAirportName As System.Windows.Forms.Label
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwAirports As PRILAVEX.ctlTFListview
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents txtCountry As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
End Class
