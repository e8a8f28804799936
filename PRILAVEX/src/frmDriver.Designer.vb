<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriver
#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lnkEvents = New System.Windows.Forms.LinkLabel
		Me.lnkAvailable = New System.Windows.Forms.LinkLabel
		Me.lnkUnavailable = New System.Windows.Forms.LinkLabel
		Me.lnkChangeLocation = New System.Windows.Forms.LinkLabel
		Me.tabEquipment = New System.Windows.Forms.TabControl
		Me.tabPageGeneral = New System.Windows.Forms.TabPage
		Me.fraGeneral = New System.Windows.Forms.GroupBox
		Me.txtDriverName = New PRILAVEX.ctlTFTextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.CtlTFTextBox1 = New PRILAVEX.ctlTFTextBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.txtFuelCardNumber = New PRILAVEX.ctlTFTextBox
		Me.datDriversLicenseExpDate = New PRILAVEX.ctlTFDate
		Me.Label33 = New System.Windows.Forms.Label
		Me.chkHazmat = New System.Windows.Forms.CheckBox
		Me.chkEscrowed = New System.Windows.Forms.CheckBox
		Me.chkInsured = New System.Windows.Forms.CheckBox
		Me.chkActive = New System.Windows.Forms.CheckBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtComments = New PRILAVEX.ctlTFTextBox
		Me.txtDriverNumber = New PRILAVEX.ctlTFTextBox
		Me.txtDriverStatus = New PRILAVEX.ctlTFTextBox
		Me.lblStatus = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.txtFOID = New PRILAVEX.ctlTFTextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.txtDriverGroup = New PRILAVEX.ctlTFTextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.txtDriversLicense = New PRILAVEX.ctlTFTextBox
		Me.datPhysicalExpirationDate = New PRILAVEX.ctlTFDate
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.cboDriverCode = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.tabPageLoc = New System.Windows.Forms.TabPage
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.tfdecFuelSurcharge = New PRILAVEX.ctlTFDecimal
		Me.Label14 = New System.Windows.Forms.Label
		Me.tfdecStopRate = New PRILAVEX.ctlTFDecimal
		Me.Label24 = New System.Windows.Forms.Label
		Me.tfdecPerDiemRate = New PRILAVEX.ctlTFDecimal
		Me.Label25 = New System.Windows.Forms.Label
		Me.tfdecPayRate2 = New PRILAVEX.ctlTFDecimal
		Me.Label23 = New System.Windows.Forms.Label
		Me.tfdecPayRate1 = New PRILAVEX.ctlTFDecimal
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.cboPayType = New System.Windows.Forms.ComboBox
		Me.fraLocation = New System.Windows.Forms.GroupBox
		Me.txtLocationEventDate = New PRILAVEX.ctlTFTextBox
		Me.txtLocationContactCode = New PRILAVEX.ctlTFTextBox
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.txtLocationCountry = New PRILAVEX.ctlTFTextBox
		Me.txtLocationDescription = New PRILAVEX.ctlTFTextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtLocationZip = New PRILAVEX.ctlTFTextBox
		Me.txtLocationState = New PRILAVEX.ctlTFTextBox
		Me.txtLocationCity = New PRILAVEX.ctlTFTextBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.lnkLoadHistory = New System.Windows.Forms.LinkLabel
		Me.tabEquipment.SuspendLayout()
		Me.tabPageGeneral.SuspendLayout()
		Me.fraGeneral.SuspendLayout()
		Me.tabPageLoc.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.fraLocation.SuspendLayout()
		Me.SuspendLayout()
		'
		'lnkEvents
		'
		Me.lnkEvents.Location = New System.Drawing.Point(28, 225)
		Me.lnkEvents.Name = "lnkEvents"
		Me.lnkEvents.Size = New System.Drawing.Size(112, 16)
		Me.lnkEvents.TabIndex = 1
		Me.lnkEvents.TabStop = True
		Me.lnkEvents.Text = "Notes/Event History"
		Me.lnkEvents.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAvailable
		'
		Me.lnkAvailable.Location = New System.Drawing.Point(364, 225)
		Me.lnkAvailable.Name = "lnkAvailable"
		Me.lnkAvailable.Size = New System.Drawing.Size(112, 16)
		Me.lnkAvailable.TabIndex = 4
		Me.lnkAvailable.TabStop = True
		Me.lnkAvailable.Text = "Mark As Available"
		Me.lnkAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkUnavailable
		'
		Me.lnkUnavailable.Location = New System.Drawing.Point(252, 225)
		Me.lnkUnavailable.Name = "lnkUnavailable"
		Me.lnkUnavailable.Size = New System.Drawing.Size(112, 16)
		Me.lnkUnavailable.TabIndex = 3
		Me.lnkUnavailable.TabStop = True
		Me.lnkUnavailable.Text = "Mark As Unavailable"
		Me.lnkUnavailable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkChangeLocation
		'
		Me.lnkChangeLocation.Location = New System.Drawing.Point(140, 225)
		Me.lnkChangeLocation.Name = "lnkChangeLocation"
		Me.lnkChangeLocation.Size = New System.Drawing.Size(112, 16)
		Me.lnkChangeLocation.TabIndex = 2
		Me.lnkChangeLocation.TabStop = True
		Me.lnkChangeLocation.Text = "Change Location"
		Me.lnkChangeLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tabEquipment
		'
		Me.tabEquipment.Controls.Add(tabPageGeneral)
		Me.tabEquipment.Controls.Add(tabPageLoc)
		Me.tabEquipment.Location = New System.Drawing.Point(8, 8)
		Me.tabEquipment.Name = "tabEquipment"
		Me.tabEquipment.SelectedIndex = 0
		Me.tabEquipment.Size = New System.Drawing.Size(593, 214)
		Me.tabEquipment.TabIndex = 0
		'
		'tabPageGeneral
		'
		Me.tabPageGeneral.Controls.Add(Me.fraGeneral)
		Me.tabPageGeneral.Location = New System.Drawing.Point(4, 22)
		Me.tabPageGeneral.Name = "tabPageGeneral"
		Me.tabPageGeneral.Size = New System.Drawing.Size(585, 188)
		Me.tabPageGeneral.TabIndex = 0
		Me.tabPageGeneral.Text = "General"
		'
		'fraGeneral
		'
		Me.fraGeneral.Controls.Add(Me.txtDriverName)
		Me.fraGeneral.Controls.Add(Me.Label2)
		Me.fraGeneral.Controls.Add(Me.CtlTFTextBox1)
		Me.fraGeneral.Controls.Add(Me.Label34)
		Me.fraGeneral.Controls.Add(Me.txtFuelCardNumber)
		Me.fraGeneral.Controls.Add(Me.datDriversLicenseExpDate)
		Me.fraGeneral.Controls.Add(Me.Label33)
		Me.fraGeneral.Controls.Add(Me.chkHazmat)
		Me.fraGeneral.Controls.Add(Me.chkEscrowed)
		Me.fraGeneral.Controls.Add(Me.chkInsured)
		Me.fraGeneral.Controls.Add(Me.chkActive)
		Me.fraGeneral.Controls.Add(Me.Label7)
		Me.fraGeneral.Controls.Add(Me.txtComments)
		Me.fraGeneral.Controls.Add(Me.txtDriverNumber)
		Me.fraGeneral.Controls.Add(Me.txtDriverStatus)
		Me.fraGeneral.Controls.Add(Me.lblStatus)
		Me.fraGeneral.Controls.Add(Me.Label20)
		Me.fraGeneral.Controls.Add(Me.txtFOID)
		Me.fraGeneral.Controls.Add(Me.Label19)
		Me.fraGeneral.Controls.Add(Me.txtDriverGroup)
		Me.fraGeneral.Controls.Add(Me.Label17)
		Me.fraGeneral.Controls.Add(Me.txtDriversLicense)
		Me.fraGeneral.Controls.Add(Me.datPhysicalExpirationDate)
		Me.fraGeneral.Controls.Add(Me.Label16)
		Me.fraGeneral.Controls.Add(Me.Label9)
		Me.fraGeneral.Controls.Add(Me.cboDriverCode)
		Me.fraGeneral.Controls.Add(Me.Label1)
		Me.fraGeneral.Location = New System.Drawing.Point(8, 3)
		Me.fraGeneral.Name = "fraGeneral"
		Me.fraGeneral.Size = New System.Drawing.Size(574, 182)
		Me.fraGeneral.TabIndex = 0
		Me.fraGeneral.TabStop = False
		'
		'txtDriverName
		'
		Me.txtDriverName.AlwaysReadOnly = True
		Me.txtDriverName.Location = New System.Drawing.Point(95, 16)
		Me.txtDriverName.Name = "txtDriverName"
		Me.txtDriverName.ReadOnly = True
		Me.txtDriverName.Size = New System.Drawing.Size(277, 20)
		Me.txtDriverName.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(6, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(38, 13)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Name:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CtlTFTextBox1
		'
		Me.CtlTFTextBox1.AlwaysReadOnly = True
		Me.CtlTFTextBox1.Location = New System.Drawing.Point(270, -156)
		Me.CtlTFTextBox1.Name = "CtlTFTextBox1"
		Me.CtlTFTextBox1.ReadOnly = True
		Me.CtlTFTextBox1.Size = New System.Drawing.Size(104, 20)
		Me.CtlTFTextBox1.TabIndex = 40
		'
		'Label34
		'
		Me.Label34.AutoSize = True
		Me.Label34.Location = New System.Drawing.Point(378, 62)
		Me.Label34.Name = "Label34"
		Me.Label34.Size = New System.Drawing.Size(65, 13)
		Me.Label34.TabIndex = 14
		Me.Label34.Text = "Fuel Card #:"
		Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtFuelCardNumber
		'
		Me.txtFuelCardNumber.AlwaysReadOnly = False
		Me.txtFuelCardNumber.Location = New System.Drawing.Point(450, 62)
		Me.txtFuelCardNumber.Name = "txtFuelCardNumber"
		Me.txtFuelCardNumber.Size = New System.Drawing.Size(104, 20)
		Me.txtFuelCardNumber.TabIndex = 15
		'
		'datDriversLicenseExpDate
		'
		Me.datDriversLicenseExpDate.DateFormat = "MM/dd/yyyy"
		Me.datDriversLicenseExpDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datDriversLicenseExpDate.IntValue = 0
		Me.datDriversLicenseExpDate.Location = New System.Drawing.Point(268, 84)
		Me.datDriversLicenseExpDate.Name = "datDriversLicenseExpDate"
		Me.datDriversLicenseExpDate.ReadOnly = False
		Me.datDriversLicenseExpDate.Size = New System.Drawing.Size(90, 21)
		Me.datDriversLicenseExpDate.TabIndex = 19
		Me.datDriversLicenseExpDate.Value = New Date(CType(0, Long))
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(201, 84)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(70, 13)
		Me.Label33.TabIndex = 18
		Me.Label33.Text = "DL Exp Date:"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'chkHazmat
		'
		Me.chkHazmat.Location = New System.Drawing.Point(255, 109)
		Me.chkHazmat.Name = "chkHazmat"
		Me.chkHazmat.Size = New System.Drawing.Size(64, 19)
		Me.chkHazmat.TabIndex = 22
		Me.chkHazmat.Text = "Hazmat"
		'
		'chkEscrowed
		'
		Me.chkEscrowed.Location = New System.Drawing.Point(335, 109)
		Me.chkEscrowed.Name = "chkEscrowed"
		Me.chkEscrowed.Size = New System.Drawing.Size(64, 19)
		Me.chkEscrowed.TabIndex = 23
		Me.chkEscrowed.Text = "Escrow"
		'
		'chkInsured
		'
		Me.chkInsured.Location = New System.Drawing.Point(175, 109)
		Me.chkInsured.Name = "chkInsured"
		Me.chkInsured.Size = New System.Drawing.Size(64, 19)
		Me.chkInsured.TabIndex = 21
		Me.chkInsured.Text = "Insured"
		'
		'chkActive
		'
		Me.chkActive.Location = New System.Drawing.Point(95, 109)
		Me.chkActive.Name = "chkActive"
		Me.chkActive.Size = New System.Drawing.Size(56, 19)
		Me.chkActive.TabIndex = 20
		Me.chkActive.Text = "Active"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(6, 128)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(59, 13)
		Me.Label7.TabIndex = 24
		Me.Label7.Text = "Comments:"
		'
		'txtComments
		'
		Me.txtComments.AlwaysReadOnly = False
		Me.txtComments.Location = New System.Drawing.Point(95, 128)
		Me.txtComments.Multiline = True
		Me.txtComments.Name = "txtComments"
		Me.txtComments.Size = New System.Drawing.Size(475, 48)
		Me.txtComments.TabIndex = 25
		'
		'txtDriverNumber
		'
		Me.txtDriverNumber.AlwaysReadOnly = False
		Me.txtDriverNumber.Location = New System.Drawing.Point(95, 39)
		Me.txtDriverNumber.Name = "txtDriverNumber"
		Me.txtDriverNumber.Size = New System.Drawing.Size(106, 20)
		Me.txtDriverNumber.TabIndex = 5
		'
		'txtDriverStatus
		'
		Me.txtDriverStatus.AlwaysReadOnly = True
		Me.txtDriverStatus.Location = New System.Drawing.Point(450, 16)
		Me.txtDriverStatus.Name = "txtDriverStatus"
		Me.txtDriverStatus.ReadOnly = True
		Me.txtDriverStatus.Size = New System.Drawing.Size(104, 20)
		Me.txtDriverStatus.TabIndex = 3
		'
		'lblStatus
		'
		Me.lblStatus.AutoSize = True
		Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
		Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStatus.Location = New System.Drawing.Point(380, 16)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStatus.Size = New System.Drawing.Size(42, 13)
		Me.lblStatus.TabIndex = 2
		Me.lblStatus.Text = "Status:"
		Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(201, 62)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(35, 13)
		Me.Label20.TabIndex = 12
		Me.Label20.Text = "FOID:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtFOID
		'
		Me.txtFOID.AlwaysReadOnly = False
		Me.txtFOID.Location = New System.Drawing.Point(268, 62)
		Me.txtFOID.Name = "txtFOID"
		Me.txtFOID.Size = New System.Drawing.Size(104, 20)
		Me.txtFOID.TabIndex = 13
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(4, 62)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(39, 13)
		Me.Label19.TabIndex = 10
		Me.Label19.Text = "Group:"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtDriverGroup
		'
		Me.txtDriverGroup.AlwaysReadOnly = False
		Me.txtDriverGroup.Location = New System.Drawing.Point(95, 62)
		Me.txtDriverGroup.Name = "txtDriverGroup"
		Me.txtDriverGroup.Size = New System.Drawing.Size(106, 20)
		Me.txtDriverGroup.TabIndex = 11
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(201, 39)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(60, 13)
		Me.Label17.TabIndex = 6
		Me.Label17.Text = "Drivers Lic:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtDriversLicense
		'
		Me.txtDriversLicense.AlwaysReadOnly = False
		Me.txtDriversLicense.Location = New System.Drawing.Point(268, 39)
		Me.txtDriversLicense.Name = "txtDriversLicense"
		Me.txtDriversLicense.Size = New System.Drawing.Size(104, 20)
		Me.txtDriversLicense.TabIndex = 7
		'
		'datPhysicalExpirationDate
		'
		Me.datPhysicalExpirationDate.DateFormat = "MM/dd/yyyy"
		Me.datPhysicalExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datPhysicalExpirationDate.IntValue = 0
		Me.datPhysicalExpirationDate.Location = New System.Drawing.Point(95, 84)
		Me.datPhysicalExpirationDate.Name = "datPhysicalExpirationDate"
		Me.datPhysicalExpirationDate.ReadOnly = False
		Me.datPhysicalExpirationDate.Size = New System.Drawing.Size(90, 21)
		Me.datPhysicalExpirationDate.TabIndex = 17
		Me.datPhysicalExpirationDate.Value = New Date(CType(0, Long))
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(6, 84)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(96, 17)
		Me.Label16.TabIndex = 16
		Me.Label16.Text = "Phys. Exp Date:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(376, 39)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(66, 13)
		Me.Label9.TabIndex = 8
		Me.Label9.Text = "Driver Code:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboDriverCode
		'
		Me.cboDriverCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDriverCode.Location = New System.Drawing.Point(450, 39)
		Me.cboDriverCode.Name = "cboDriverCode"
		Me.cboDriverCode.Size = New System.Drawing.Size(104, 21)
		Me.cboDriverCode.TabIndex = 9
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(4, 39)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(78, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Driver Number:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tabPageLoc
		'
		Me.tabPageLoc.Controls.Add(Me.GroupBox1)
		Me.tabPageLoc.Controls.Add(Me.fraLocation)
		Me.tabPageLoc.Location = New System.Drawing.Point(4, 22)
		Me.tabPageLoc.Name = "tabPageLoc"
		Me.tabPageLoc.Size = New System.Drawing.Size(585, 188)
		Me.tabPageLoc.TabIndex = 1
		Me.tabPageLoc.Text = "Location/Pay Rate"
		Me.tabPageLoc.Visible = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.tfdecFuelSurcharge)
		Me.GroupBox1.Controls.Add(Me.Label14)
		Me.GroupBox1.Controls.Add(Me.tfdecStopRate)
		Me.GroupBox1.Controls.Add(Me.Label24)
		Me.GroupBox1.Controls.Add(Me.tfdecPerDiemRate)
		Me.GroupBox1.Controls.Add(Me.Label25)
		Me.GroupBox1.Controls.Add(Me.tfdecPayRate2)
		Me.GroupBox1.Controls.Add(Me.Label23)
		Me.GroupBox1.Controls.Add(Me.tfdecPayRate1)
		Me.GroupBox1.Controls.Add(Me.Label22)
		Me.GroupBox1.Controls.Add(Me.Label21)
		Me.GroupBox1.Controls.Add(Me.cboPayType)
		Me.GroupBox1.Location = New System.Drawing.Point(356, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(207, 160)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Pay Rate"
		'
		'tfdecFuelSurcharge
		'
		Me.tfdecFuelSurcharge.AlwaysReadOnly = False
		Me.tfdecFuelSurcharge.ClearOnZero = False
		Me.tfdecFuelSurcharge.DecimalCharacter = "."
		Me.tfdecFuelSurcharge.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfdecFuelSurcharge.Location = New System.Drawing.Point(110, 136)
		Me.tfdecFuelSurcharge.Name = "tfdecFuelSurcharge"
		Me.tfdecFuelSurcharge.NumberOfDecimals = 0
		Me.tfdecFuelSurcharge.Size = New System.Drawing.Size(40, 21)
		Me.tfdecFuelSurcharge.TabIndex = 11
		Me.tfdecFuelSurcharge.Text = "0"
		Me.tfdecFuelSurcharge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecFuelSurcharge.Value = New Decimal(New Integer() {0, 0, 0, 0})
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 136)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(105, 13)
		Me.Label14.TabIndex = 10
		Me.Label14.Text = "Fuel Surcharge (%):"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfdecStopRate
		'
		Me.tfdecStopRate.AlwaysReadOnly = False
		Me.tfdecStopRate.ClearOnZero = False
		Me.tfdecStopRate.DecimalCharacter = "."
		Me.tfdecStopRate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfdecStopRate.Location = New System.Drawing.Point(110, 112)
		Me.tfdecStopRate.Name = "tfdecStopRate"
		Me.tfdecStopRate.NumberOfDecimals = 2
		Me.tfdecStopRate.Size = New System.Drawing.Size(88, 21)
		Me.tfdecStopRate.TabIndex = 9
		Me.tfdecStopRate.Text = "0.00"
		Me.tfdecStopRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecStopRate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(8, 112)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(59, 13)
		Me.Label24.TabIndex = 8
		Me.Label24.Text = "Stop Rate:"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfdecPerDiemRate
		'
		Me.tfdecPerDiemRate.AlwaysReadOnly = False
		Me.tfdecPerDiemRate.ClearOnZero = False
		Me.tfdecPerDiemRate.DecimalCharacter = "."
		Me.tfdecPerDiemRate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfdecPerDiemRate.Location = New System.Drawing.Point(110, 88)
		Me.tfdecPerDiemRate.Name = "tfdecPerDiemRate"
		Me.tfdecPerDiemRate.NumberOfDecimals = 2
		Me.tfdecPerDiemRate.Size = New System.Drawing.Size(88, 21)
		Me.tfdecPerDiemRate.TabIndex = 5
		Me.tfdecPerDiemRate.Text = "0.00"
		Me.tfdecPerDiemRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecPerDiemRate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(8, 88)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(79, 13)
		Me.Label25.TabIndex = 4
		Me.Label25.Text = "Per Diem Rate:"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfdecPayRate2
		'
		Me.tfdecPayRate2.AlwaysReadOnly = False
		Me.tfdecPayRate2.ClearOnZero = False
		Me.tfdecPayRate2.DecimalCharacter = "."
		Me.tfdecPayRate2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfdecPayRate2.Location = New System.Drawing.Point(110, 64)
		Me.tfdecPayRate2.Name = "tfdecPayRate2"
		Me.tfdecPayRate2.NumberOfDecimals = 2
		Me.tfdecPayRate2.Size = New System.Drawing.Size(88, 21)
		Me.tfdecPayRate2.TabIndex = 7
		Me.tfdecPayRate2.Text = "0.00"
		Me.tfdecPayRate2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecPayRate2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(8, 64)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(64, 13)
		Me.Label23.TabIndex = 6
		Me.Label23.Text = "Pay Rate 2:"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tfdecPayRate1
		'
		Me.tfdecPayRate1.AlwaysReadOnly = False
		Me.tfdecPayRate1.ClearOnZero = False
		Me.tfdecPayRate1.DecimalCharacter = "."
		Me.tfdecPayRate1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfdecPayRate1.Location = New System.Drawing.Point(110, 40)
		Me.tfdecPayRate1.Name = "tfdecPayRate1"
		Me.tfdecPayRate1.NumberOfDecimals = 2
		Me.tfdecPayRate1.Size = New System.Drawing.Size(88, 21)
		Me.tfdecPayRate1.TabIndex = 3
		Me.tfdecPayRate1.Text = "0.00"
		Me.tfdecPayRate1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.tfdecPayRate1.Value = New Decimal(New Integer() {0, 0, 0, 131072})
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(8, 40)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(64, 13)
		Me.Label22.TabIndex = 2
		Me.Label22.Text = "Pay Rate 1:"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(8, 16)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(81, 13)
		Me.Label21.TabIndex = 0
		Me.Label21.Text = "Pay Rate Type:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'cboPayType
		'
		Me.cboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPayType.Location = New System.Drawing.Point(110, 16)
		Me.cboPayType.Name = "cboPayType"
		Me.cboPayType.Size = New System.Drawing.Size(88, 21)
		Me.cboPayType.TabIndex = 1
		'
		'fraLocation
		'
		Me.fraLocation.Controls.Add(Me.txtLocationEventDate)
		Me.fraLocation.Controls.Add(Me.txtLocationContactCode)
		Me.fraLocation.Controls.Add(Me.Label31)
		Me.fraLocation.Controls.Add(Me.Label32)
		Me.fraLocation.Controls.Add(Me.txtLocationCountry)
		Me.fraLocation.Controls.Add(Me.txtLocationDescription)
		Me.fraLocation.Controls.Add(Me.Label6)
		Me.fraLocation.Controls.Add(Me.txtLocationZip)
		Me.fraLocation.Controls.Add(Me.txtLocationState)
		Me.fraLocation.Controls.Add(Me.txtLocationCity)
		Me.fraLocation.Controls.Add(Me.Label26)
		Me.fraLocation.Controls.Add(Me.Label27)
		Me.fraLocation.Controls.Add(Me.Label28)
		Me.fraLocation.Controls.Add(Me.Label29)
		Me.fraLocation.Location = New System.Drawing.Point(8, 8)
		Me.fraLocation.Name = "fraLocation"
		Me.fraLocation.Size = New System.Drawing.Size(333, 160)
		Me.fraLocation.TabIndex = 0
		Me.fraLocation.TabStop = False
		Me.fraLocation.Text = "Last Known Location"
		'
		'txtLocationEventDate
		'
		Me.txtLocationEventDate.AlwaysReadOnly = True
		Me.txtLocationEventDate.Location = New System.Drawing.Point(248, 18)
		Me.txtLocationEventDate.Name = "txtLocationEventDate"
		Me.txtLocationEventDate.ReadOnly = True
		Me.txtLocationEventDate.Size = New System.Drawing.Size(79, 20)
		Me.txtLocationEventDate.TabIndex = 13
		'
		'txtLocationContactCode
		'
		Me.txtLocationContactCode.AlwaysReadOnly = True
		Me.txtLocationContactCode.Location = New System.Drawing.Point(56, 18)
		Me.txtLocationContactCode.Name = "txtLocationContactCode"
		Me.txtLocationContactCode.ReadOnly = True
		Me.txtLocationContactCode.Size = New System.Drawing.Size(104, 20)
		Me.txtLocationContactCode.TabIndex = 11
		'
		'Label31
		'
		Me.Label31.AutoSize = True
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label31.Location = New System.Drawing.Point(176, 18)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(65, 13)
		Me.Label31.TabIndex = 12
		Me.Label31.Text = "Event Date:"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label32.Location = New System.Drawing.Point(8, 18)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(48, 16)
		Me.Label32.TabIndex = 10
		Me.Label32.Text = "Contact:"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtLocationCountry
		'
		Me.txtLocationCountry.AlwaysReadOnly = True
		Me.txtLocationCountry.Location = New System.Drawing.Point(248, 67)
		Me.txtLocationCountry.Name = "txtLocationCountry"
		Me.txtLocationCountry.ReadOnly = True
		Me.txtLocationCountry.Size = New System.Drawing.Size(79, 20)
		Me.txtLocationCountry.TabIndex = 7
		'
		'txtLocationDescription
		'
		Me.txtLocationDescription.AlwaysReadOnly = True
		Me.txtLocationDescription.Location = New System.Drawing.Point(56, 91)
		Me.txtLocationDescription.Multiline = True
		Me.txtLocationDescription.Name = "txtLocationDescription"
		Me.txtLocationDescription.ReadOnly = True
		Me.txtLocationDescription.Size = New System.Drawing.Size(271, 58)
		Me.txtLocationDescription.TabIndex = 9
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 91)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(48, 16)
		Me.Label6.TabIndex = 8
		Me.Label6.Text = "Desc:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtLocationZip
		'
		Me.txtLocationZip.AlwaysReadOnly = True
		Me.txtLocationZip.Location = New System.Drawing.Point(56, 67)
		Me.txtLocationZip.Name = "txtLocationZip"
		Me.txtLocationZip.ReadOnly = True
		Me.txtLocationZip.Size = New System.Drawing.Size(104, 20)
		Me.txtLocationZip.TabIndex = 5
		'
		'txtLocationState
		'
		Me.txtLocationState.AlwaysReadOnly = True
		Me.txtLocationState.Location = New System.Drawing.Point(248, 43)
		Me.txtLocationState.Name = "txtLocationState"
		Me.txtLocationState.ReadOnly = True
		Me.txtLocationState.Size = New System.Drawing.Size(79, 20)
		Me.txtLocationState.TabIndex = 3
		'
		'txtLocationCity
		'
		Me.txtLocationCity.AlwaysReadOnly = True
		Me.txtLocationCity.Location = New System.Drawing.Point(56, 43)
		Me.txtLocationCity.Name = "txtLocationCity"
		Me.txtLocationCity.ReadOnly = True
		Me.txtLocationCity.Size = New System.Drawing.Size(104, 20)
		Me.txtLocationCity.TabIndex = 1
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label26.Location = New System.Drawing.Point(176, 43)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(71, 13)
		Me.Label26.TabIndex = 2
		Me.Label26.Text = "State/Locale:"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(8, 67)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(50, 13)
		Me.Label27.TabIndex = 4
		Me.Label27.Text = "Zip/Post:"
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(176, 67)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(48, 16)
		Me.Label28.TabIndex = 6
		Me.Label28.Text = "Country:"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(8, 43)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(48, 16)
		Me.Label29.TabIndex = 0
		Me.Label29.Text = "City:"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkLoadHistory
		'
		Me.lnkLoadHistory.Location = New System.Drawing.Point(482, 225)
		Me.lnkLoadHistory.Name = "lnkLoadHistory"
		Me.lnkLoadHistory.Size = New System.Drawing.Size(80, 16)
		Me.lnkLoadHistory.TabIndex = 5
		Me.lnkLoadHistory.TabStop = True
		Me.lnkLoadHistory.Text = "Load History"
		Me.lnkLoadHistory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmDriver
		'
		Me.ClientSize = New System.Drawing.Size(614, 246)
		Me.Controls.Add(Me.lnkLoadHistory)
		Me.Controls.Add(Me.tabEquipment)
		Me.Controls.Add(Me.lnkAvailable)
		Me.Controls.Add(Me.lnkUnavailable)
		Me.Controls.Add(Me.lnkChangeLocation)
		Me.Controls.Add(Me.lnkEvents)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDriver"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Driver Information"
		Me.tabEquipment.ResumeLayout(False)
		Me.tabPageGeneral.ResumeLayout(False)
		Me.fraGeneral.ResumeLayout(False)
		Me.fraGeneral.PerformLayout()
		Me.tabPageLoc.ResumeLayout(False)
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.fraLocation.ResumeLayout(False)
		Me.fraLocation.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents lnkEvents As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkAvailable As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkUnavailable As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkChangeLocation As System.Windows.Forms.LinkLabel
	Friend WithEvents tabEquipment As System.Windows.Forms.TabControl
	Friend WithEvents tabPageGeneral As System.Windows.Forms.TabPage
	Friend WithEvents fraGeneral As System.Windows.Forms.GroupBox
	Friend WithEvents tabPageLoc As System.Windows.Forms.TabPage
	Public WithEvents txtDriverStatus As PRILAVEX.ctlTFTextBox
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents txtFOID As PRILAVEX.ctlTFTextBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents txtDriverGroup As PRILAVEX.ctlTFTextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents txtDriversLicense As PRILAVEX.ctlTFTextBox
	Friend WithEvents datPhysicalExpirationDate As PRILAVEX.ctlTFDate
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents cboDriverCode As System.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtDriverNumber As PRILAVEX.ctlTFTextBox
	Friend WithEvents fraLocation As System.Windows.Forms.GroupBox
	Public WithEvents txtLocationCountry As PRILAVEX.ctlTFTextBox
	Public WithEvents txtLocationDescription As PRILAVEX.ctlTFTextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtLocationZip As PRILAVEX.ctlTFTextBox
	Public WithEvents txtLocationState As PRILAVEX.ctlTFTextBox
	Public WithEvents txtLocationCity As PRILAVEX.ctlTFTextBox
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents tfdecStopRate As PRILAVEX.ctlTFDecimal
	Public WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents tfdecPerDiemRate As PRILAVEX.ctlTFDecimal
	Public WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents tfdecPayRate2 As PRILAVEX.ctlTFDecimal
	Public WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents tfdecPayRate1 As PRILAVEX.ctlTFDecimal
	Public WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents cboPayType As System.Windows.Forms.ComboBox
	Friend WithEvents chkHazmat As System.Windows.Forms.CheckBox
	Friend WithEvents chkEscrowed As System.Windows.Forms.CheckBox
	Friend WithEvents chkInsured As System.Windows.Forms.CheckBox
	Friend WithEvents chkActive As System.Windows.Forms.CheckBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
	Friend WithEvents tfdecFuelSurcharge As PRILAVEX.ctlTFDecimal
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents txtLocationEventDate As PRILAVEX.ctlTFTextBox
	Public WithEvents txtLocationContactCode As PRILAVEX.ctlTFTextBox
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents datDriversLicenseExpDate As PRILAVEX.ctlTFDate
	Public WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents lnkLoadHistory As System.Windows.Forms.LinkLabel
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents CtlTFTextBox1 As ctlTFTextBox
	Public WithEvents txtDriverName As ctlTFTextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtFuelCardNumber As ctlTFTextBox
#End Region
End Class
