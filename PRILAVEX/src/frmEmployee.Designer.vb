<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployee
	Inherits frmTFBase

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.fraEmployeeRoles = New System.Windows.Forms.GroupBox()
        Me.lnkEditSalesRepDetails = New System.Windows.Forms.LinkLabel()
        Me.lnkEditDriverDetails = New System.Windows.Forms.LinkLabel()
        Me.chkIsSalesRep = New System.Windows.Forms.CheckBox()
        Me.chkIsDriver = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboRace = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboSex = New System.Windows.Forms.ComboBox()
        Me.tfphoEmployeePhone2 = New ctlTFPhoneNumber()
        Me.txtEmployeeZip = New ctlTFTextBox()
        Me.tfphoEmployeePhone1 = New ctlTFPhoneNumber()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmployeeState = New ctlTFTextBox()
        Me.tfcouEmployeeCountry = New ctlTFCountry()
        Me.txtEmployeeCity = New ctlTFTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEmployeeStreet = New ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkIsActive = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtComments = New ctlTFTextBox()
        Me.txtMiddleName = New ctlTFTextBox()
        Me.datTerminationDate = New ctlTFDate()
        Me.lblReleaseDate = New System.Windows.Forms.Label()
        Me.datHireDate = New ctlTFDate()
        Me.label111 = New System.Windows.Forms.Label()
        Me.datDOB = New ctlTFDate()
        Me.lblCargoInsuranceExpirationDate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTaxIDNumber = New ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLastName = New ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFirstName = New ctlTFTextBox()
        Me.fraMain.SuspendLayout()
        Me.fraEmployeeRoles.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.fraEmployeeRoles)
        Me.fraMain.Controls.Add(Me.Label14)
        Me.fraMain.Controls.Add(Me.cboRace)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.cboSex)
        Me.fraMain.Controls.Add(Me.tfphoEmployeePhone2)
        Me.fraMain.Controls.Add(Me.txtEmployeeZip)
        Me.fraMain.Controls.Add(Me.tfphoEmployeePhone1)
        Me.fraMain.Controls.Add(Me.Label12)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.Label30)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.txtEmployeeState)
        Me.fraMain.Controls.Add(Me.tfcouEmployeeCountry)
        Me.fraMain.Controls.Add(Me.txtEmployeeCity)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.txtEmployeeStreet)
        Me.fraMain.Controls.Add(Me.Label15)
        Me.fraMain.Controls.Add(Me.chkIsActive)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.txtComments)
        Me.fraMain.Controls.Add(Me.txtMiddleName)
        Me.fraMain.Controls.Add(Me.datTerminationDate)
        Me.fraMain.Controls.Add(Me.lblReleaseDate)
        Me.fraMain.Controls.Add(Me.datHireDate)
        Me.fraMain.Controls.Add(Me.label111)
        Me.fraMain.Controls.Add(Me.datDOB)
        Me.fraMain.Controls.Add(Me.lblCargoInsuranceExpirationDate)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtTaxIDNumber)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtLastName)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtFirstName)
        Me.fraMain.Location = New System.Drawing.Point(7, 1)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(551, 270)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'fraEmployeeRoles
        '
        Me.fraEmployeeRoles.Controls.Add(Me.lnkEditSalesRepDetails)
        Me.fraEmployeeRoles.Controls.Add(Me.lnkEditDriverDetails)
        Me.fraEmployeeRoles.Controls.Add(Me.chkIsSalesRep)
        Me.fraEmployeeRoles.Controls.Add(Me.chkIsDriver)
        Me.fraEmployeeRoles.Location = New System.Drawing.Point(70, 222)
        Me.fraEmployeeRoles.Name = "fraEmployeeRoles"
        Me.fraEmployeeRoles.Size = New System.Drawing.Size(475, 43)
        Me.fraEmployeeRoles.TabIndex = 101
        Me.fraEmployeeRoles.TabStop = False
        Me.fraEmployeeRoles.Text = "Employee Roles"
        '
        'lnkEditSalesRepDetails
        '
        Me.lnkEditSalesRepDetails.AutoSize = True
        Me.lnkEditSalesRepDetails.Location = New System.Drawing.Point(279, 21)
        Me.lnkEditSalesRepDetails.Name = "lnkEditSalesRepDetails"
        Me.lnkEditSalesRepDetails.Size = New System.Drawing.Size(112, 13)
        Me.lnkEditSalesRepDetails.TabIndex = 3
        Me.lnkEditSalesRepDetails.TabStop = True
        Me.lnkEditSalesRepDetails.Text = "Edit Sales Rep Details"
        '
        'lnkEditDriverDetails
        '
        Me.lnkEditDriverDetails.AutoSize = True
        Me.lnkEditDriverDetails.Location = New System.Drawing.Point(61, 21)
        Me.lnkEditDriverDetails.Name = "lnkEditDriverDetails"
        Me.lnkEditDriverDetails.Size = New System.Drawing.Size(91, 13)
        Me.lnkEditDriverDetails.TabIndex = 1
        Me.lnkEditDriverDetails.TabStop = True
        Me.lnkEditDriverDetails.Text = "Edit Driver Details"
        '
        'chkIsSalesRep
        '
        Me.chkIsSalesRep.Location = New System.Drawing.Point(203, 19)
        Me.chkIsSalesRep.Name = "chkIsSalesRep"
        Me.chkIsSalesRep.Size = New System.Drawing.Size(78, 19)
        Me.chkIsSalesRep.TabIndex = 2
        Me.chkIsSalesRep.Text = "Sales Rep"
        '
        'chkIsDriver
        '
        Me.chkIsDriver.Location = New System.Drawing.Point(7, 19)
        Me.chkIsDriver.Name = "chkIsDriver"
        Me.chkIsDriver.Size = New System.Drawing.Size(65, 19)
        Me.chkIsDriver.TabIndex = 0
        Me.chkIsDriver.Text = "Driver"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(362, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Race:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRace
        '
        Me.cboRace.FormattingEnabled = True
        Me.cboRace.Location = New System.Drawing.Point(434, 38)
        Me.cboRace.Name = "cboRace"
        Me.cboRace.Size = New System.Drawing.Size(104, 21)
        Me.cboRace.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(183, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Sex:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSex
        '
        Me.cboSex.FormattingEnabled = True
        Me.cboSex.Location = New System.Drawing.Point(250, 38)
        Me.cboSex.Name = "cboSex"
        Me.cboSex.Size = New System.Drawing.Size(104, 21)
        Me.cboSex.TabIndex = 4
        '
        'tfphoEmployeePhone2
        '
        Me.tfphoEmployeePhone2.AlwaysReadOnly = False
        Me.tfphoEmployeePhone2.Country = Nothing
        Me.tfphoEmployeePhone2.Location = New System.Drawing.Point(434, 109)
        Me.tfphoEmployeePhone2.Name = "tfphoEmployeePhone2"
        Me.tfphoEmployeePhone2.Size = New System.Drawing.Size(106, 20)
        Me.tfphoEmployeePhone2.TabIndex = 15
        '
        'txtEmployeeZip
        '
        Me.txtEmployeeZip.AcceptsReturn = True
        Me.txtEmployeeZip.AlwaysReadOnly = False
        Me.txtEmployeeZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeZip.Location = New System.Drawing.Point(70, 146)
        Me.txtEmployeeZip.MaxLength = 0
        Me.txtEmployeeZip.Name = "txtEmployeeZip"
        Me.txtEmployeeZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeZip.Size = New System.Drawing.Size(72, 20)
        Me.txtEmployeeZip.TabIndex = 12
        '
        'tfphoEmployeePhone1
        '
        Me.tfphoEmployeePhone1.AlwaysReadOnly = False
        Me.tfphoEmployeePhone1.Country = Nothing
        Me.tfphoEmployeePhone1.Location = New System.Drawing.Point(434, 86)
        Me.tfphoEmployeePhone1.Name = "tfphoEmployeePhone1"
        Me.tfphoEmployeePhone1.Size = New System.Drawing.Size(106, 20)
        Me.tfphoEmployeePhone1.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 125)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(28, 14)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "City:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(362, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Alt Phone:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(362, 86)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 16)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "Phone:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(178, 146)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(48, 14)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Country:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 14)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "Zip/Post:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmployeeState
        '
        Me.txtEmployeeState.AcceptsReturn = True
        Me.txtEmployeeState.AlwaysReadOnly = False
        Me.txtEmployeeState.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeState.Location = New System.Drawing.Point(298, 125)
        Me.txtEmployeeState.MaxLength = 0
        Me.txtEmployeeState.Name = "txtEmployeeState"
        Me.txtEmployeeState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeState.Size = New System.Drawing.Size(56, 20)
        Me.txtEmployeeState.TabIndex = 11
        '
        'tfcouEmployeeCountry
        '
        Me.tfcouEmployeeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouEmployeeCountry.DropDownWidth = 150
        Me.tfcouEmployeeCountry.Location = New System.Drawing.Point(226, 146)
        Me.tfcouEmployeeCountry.Name = "tfcouEmployeeCountry"
        Me.tfcouEmployeeCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouEmployeeCountry.TabIndex = 13
        Me.tfcouEmployeeCountry.Value = ""
        '
        'txtEmployeeCity
        '
        Me.txtEmployeeCity.AcceptsReturn = True
        Me.txtEmployeeCity.AlwaysReadOnly = False
        Me.txtEmployeeCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeCity.Location = New System.Drawing.Point(70, 125)
        Me.txtEmployeeCity.MaxLength = 0
        Me.txtEmployeeCity.Name = "txtEmployeeCity"
        Me.txtEmployeeCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeCity.Size = New System.Drawing.Size(120, 20)
        Me.txtEmployeeCity.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(226, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(70, 14)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "State/Locale:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmployeeStreet
        '
        Me.txtEmployeeStreet.AlwaysReadOnly = False
        Me.txtEmployeeStreet.Location = New System.Drawing.Point(70, 84)
        Me.txtEmployeeStreet.Multiline = True
        Me.txtEmployeeStreet.Name = "txtEmployeeStreet"
        Me.txtEmployeeStreet.Size = New System.Drawing.Size(284, 38)
        Me.txtEmployeeStreet.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 84)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(39, 14)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Street:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(362, 144)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(133, 19)
        Me.chkIsActive.TabIndex = 16
        Me.chkIsActive.Text = "Active Employee?"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "Comments:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.Location = New System.Drawing.Point(70, 170)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(475, 48)
        Me.txtComments.TabIndex = 17
        '
        'txtMiddleName
        '
        Me.txtMiddleName.AlwaysReadOnly = False
        Me.txtMiddleName.Location = New System.Drawing.Point(250, 16)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(104, 20)
        Me.txtMiddleName.TabIndex = 1
        '
        'datTerminationDate
        '
        Me.datTerminationDate.DateFormat = "MM/dd/yyyy"
        Me.datTerminationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datTerminationDate.IntValue = 0
        Me.datTerminationDate.Location = New System.Drawing.Point(434, 61)
        Me.datTerminationDate.Name = "datTerminationDate"
        Me.datTerminationDate.ReadOnly = False
        Me.datTerminationDate.Size = New System.Drawing.Size(90, 21)
        Me.datTerminationDate.TabIndex = 8
        Me.datTerminationDate.Value = New Date(CType(0, Long))
        '
        'lblReleaseDate
        '
        Me.lblReleaseDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblReleaseDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblReleaseDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReleaseDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblReleaseDate.Location = New System.Drawing.Point(362, 59)
        Me.lblReleaseDate.Name = "lblReleaseDate"
        Me.lblReleaseDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblReleaseDate.Size = New System.Drawing.Size(80, 17)
        Me.lblReleaseDate.TabIndex = 16
        Me.lblReleaseDate.Text = "Release Date:"
        Me.lblReleaseDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datHireDate
        '
        Me.datHireDate.DateFormat = "MM/dd/yyyy"
        Me.datHireDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datHireDate.IntValue = 0
        Me.datHireDate.Location = New System.Drawing.Point(250, 61)
        Me.datHireDate.Name = "datHireDate"
        Me.datHireDate.ReadOnly = False
        Me.datHireDate.Size = New System.Drawing.Size(90, 21)
        Me.datHireDate.TabIndex = 7
        Me.datHireDate.Value = New Date(CType(0, Long))
        '
        'label111
        '
        Me.label111.BackColor = System.Drawing.SystemColors.Control
        Me.label111.Cursor = System.Windows.Forms.Cursors.Default
        Me.label111.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.label111.Location = New System.Drawing.Point(183, 59)
        Me.label111.Name = "label111"
        Me.label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.label111.Size = New System.Drawing.Size(56, 17)
        Me.label111.TabIndex = 14
        Me.label111.Text = "Hire Date:"
        Me.label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datDOB
        '
        Me.datDOB.DateFormat = "MM/dd/yyyy"
        Me.datDOB.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDOB.IntValue = 0
        Me.datDOB.Location = New System.Drawing.Point(70, 61)
        Me.datDOB.Name = "datDOB"
        Me.datDOB.ReadOnly = False
        Me.datDOB.Size = New System.Drawing.Size(90, 21)
        Me.datDOB.TabIndex = 6
        Me.datDOB.Value = New Date(CType(0, Long))
        '
        'lblCargoInsuranceExpirationDate
        '
        Me.lblCargoInsuranceExpirationDate.AutoSize = True
        Me.lblCargoInsuranceExpirationDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargoInsuranceExpirationDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCargoInsuranceExpirationDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargoInsuranceExpirationDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCargoInsuranceExpirationDate.Location = New System.Drawing.Point(6, 61)
        Me.lblCargoInsuranceExpirationDate.Name = "lblCargoInsuranceExpirationDate"
        Me.lblCargoInsuranceExpirationDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCargoInsuranceExpirationDate.Size = New System.Drawing.Size(32, 13)
        Me.lblCargoInsuranceExpirationDate.TabIndex = 12
        Me.lblCargoInsuranceExpirationDate.Text = "DOB:"
        Me.lblCargoInsuranceExpirationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Tax ID:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTaxIDNumber
        '
        Me.txtTaxIDNumber.AlwaysReadOnly = False
        Me.txtTaxIDNumber.Location = New System.Drawing.Point(70, 38)
        Me.txtTaxIDNumber.Name = "txtTaxIDNumber"
        Me.txtTaxIDNumber.Size = New System.Drawing.Size(106, 20)
        Me.txtTaxIDNumber.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(362, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Last Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLastName
        '
        Me.txtLastName.AlwaysReadOnly = False
        Me.txtLastName.Location = New System.Drawing.Point(434, 16)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(106, 20)
        Me.txtLastName.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(180, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Middle Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "First Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstName
        '
        Me.txtFirstName.AlwaysReadOnly = False
        Me.txtFirstName.Location = New System.Drawing.Point(70, 16)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(106, 20)
        Me.txtFirstName.TabIndex = 0
        '
        'frmEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 277)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(575, 311)
        Me.Name = "frmEmployee"
        Me.Text = "Employee"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraEmployeeRoles.ResumeLayout(False)
        Me.fraEmployeeRoles.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents tfphoEmployeePhone2 As ctlTFPhoneNumber
    Friend WithEvents tfphoEmployeePhone1 As ctlTFPhoneNumber
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtComments As ctlTFTextBox
    Friend WithEvents txtMiddleName As ctlTFTextBox
    Friend WithEvents datTerminationDate As ctlTFDate
    Public WithEvents lblReleaseDate As System.Windows.Forms.Label
    Friend WithEvents datHireDate As ctlTFDate
    Public WithEvents label111 As System.Windows.Forms.Label
    Friend WithEvents datDOB As ctlTFDate
    Public WithEvents lblCargoInsuranceExpirationDate As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTaxIDNumber As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As ctlTFTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As ctlTFTextBox
    Public WithEvents txtEmployeeZip As ctlTFTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtEmployeeState As ctlTFTextBox
    Friend WithEvents tfcouEmployeeCountry As ctlTFCountry
    Public WithEvents txtEmployeeCity As ctlTFTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEmployeeStreet As ctlTFTextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboRace As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents fraEmployeeRoles As System.Windows.Forms.GroupBox
    Friend WithEvents chkIsSalesRep As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsDriver As System.Windows.Forms.CheckBox
    Friend WithEvents lnkEditSalesRepDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditDriverDetails As System.Windows.Forms.LinkLabel
End Class
