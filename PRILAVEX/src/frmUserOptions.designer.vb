Partial Class frmUserOptions
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pagLoadType = New System.Windows.Forms.TabPage()
        Me.panLoadTypePreferences = New System.Windows.Forms.Panel()
        Me.pagMain = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboSendWebOrderCreatedNotification = New System.Windows.Forms.ComboBox()
        Me.chkUseDigitalSignature = New System.Windows.Forms.CheckBox()
        Me.txtDATPhoneNumber = New ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDATSubAccountNumber = New ctlTFTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDATUserName = New ctlTFTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDATPassword = New ctlTFTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDATAccountNumber = New ctlTFTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtGetLoadedEmailAddress = New ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtGetLoadedUserName = New ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboSendWebQuoteRequestNotification = New System.Windows.Forms.ComboBox()
        Me.cboUseWizardForNewLoads = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDefaultBillToContactCode = New ctlTFTextBox()
        Me.lnkGetDefaultBillToContact = New System.Windows.Forms.LinkLabel()
        Me.txtInternetTruckstopAccountNumber = New ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfcouDefaultCountry = New ctlTFCountry()
        Me.cboSystemOfMeasurement = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLoadType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkTFConnector = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTFConnector = New ctlTFTextBox()
        Me.pnlDigitalSignature = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.picDigitalSignature = New System.Windows.Forms.PictureBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblDigitalSignature = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.txt104UserName = New ctlTFTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txt104Password = New ctlTFTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pagLoadType.SuspendLayout()
        Me.pagMain.SuspendLayout()
        Me.pnlDigitalSignature.SuspendLayout()
        CType(Me.picDigitalSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pagLoadType
        '
        Me.pagLoadType.BackColor = System.Drawing.SystemColors.Control
        Me.pagLoadType.Controls.Add(Me.panLoadTypePreferences)
        Me.pagLoadType.Location = New System.Drawing.Point(4, 22)
        Me.pagLoadType.Name = "pagLoadType"
        Me.pagLoadType.Padding = New System.Windows.Forms.Padding(3)
        Me.pagLoadType.Size = New System.Drawing.Size(606, 378)
        Me.pagLoadType.TabIndex = 1
        Me.pagLoadType.Text = "Load Type Preferences"
        '
        'panLoadTypePreferences
        '
        Me.panLoadTypePreferences.AutoScroll = True
        Me.panLoadTypePreferences.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLoadTypePreferences.Location = New System.Drawing.Point(-4, 2)
        Me.panLoadTypePreferences.Name = "panLoadTypePreferences"
        Me.panLoadTypePreferences.Size = New System.Drawing.Size(614, 357)
        Me.panLoadTypePreferences.TabIndex = 0
        '
        'pagMain
        '
        Me.pagMain.BackColor = System.Drawing.SystemColors.Control
        Me.pagMain.Controls.Add(Me.txt104Password)
        Me.pagMain.Controls.Add(Me.Label18)
        Me.pagMain.Controls.Add(Me.txt104UserName)
        Me.pagMain.Controls.Add(Me.Label17)
        Me.pagMain.Controls.Add(Me.Label16)
        Me.pagMain.Controls.Add(Me.cboSendWebOrderCreatedNotification)
        Me.pagMain.Controls.Add(Me.chkUseDigitalSignature)
        Me.pagMain.Controls.Add(Me.txtDATPhoneNumber)
        Me.pagMain.Controls.Add(Me.Label15)
        Me.pagMain.Controls.Add(Me.txtDATSubAccountNumber)
        Me.pagMain.Controls.Add(Me.Label14)
        Me.pagMain.Controls.Add(Me.txtDATUserName)
        Me.pagMain.Controls.Add(Me.Label13)
        Me.pagMain.Controls.Add(Me.txtDATPassword)
        Me.pagMain.Controls.Add(Me.Label11)
        Me.pagMain.Controls.Add(Me.txtDATAccountNumber)
        Me.pagMain.Controls.Add(Me.Label12)
        Me.pagMain.Controls.Add(Me.txtGetLoadedEmailAddress)
        Me.pagMain.Controls.Add(Me.Label10)
        Me.pagMain.Controls.Add(Me.txtGetLoadedUserName)
        Me.pagMain.Controls.Add(Me.Label5)
        Me.pagMain.Controls.Add(Me.Label4)
        Me.pagMain.Controls.Add(Me.cboSendWebQuoteRequestNotification)
        Me.pagMain.Controls.Add(Me.cboUseWizardForNewLoads)
        Me.pagMain.Controls.Add(Me.Label9)
        Me.pagMain.Controls.Add(Me.txtDefaultBillToContactCode)
        Me.pagMain.Controls.Add(Me.lnkGetDefaultBillToContact)
        Me.pagMain.Controls.Add(Me.txtInternetTruckstopAccountNumber)
        Me.pagMain.Controls.Add(Me.Label7)
        Me.pagMain.Controls.Add(Me.tfcouDefaultCountry)
        Me.pagMain.Controls.Add(Me.cboSystemOfMeasurement)
        Me.pagMain.Controls.Add(Me.Label6)
        Me.pagMain.Controls.Add(Me.cboEquipmentType)
        Me.pagMain.Controls.Add(Me.Label3)
        Me.pagMain.Controls.Add(Me.cboLoadType)
        Me.pagMain.Controls.Add(Me.Label2)
        Me.pagMain.Controls.Add(Me.lnkTFConnector)
        Me.pagMain.Controls.Add(Me.Label1)
        Me.pagMain.Controls.Add(Me.txtTFConnector)
        Me.pagMain.Controls.Add(Me.pnlDigitalSignature)
        Me.pagMain.Location = New System.Drawing.Point(4, 22)
        Me.pagMain.Name = "pagMain"
        Me.pagMain.Padding = New System.Windows.Forms.Padding(3)
        Me.pagMain.Size = New System.Drawing.Size(606, 398)
        Me.pagMain.TabIndex = 0
        Me.pagMain.Text = "Main Options"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(11, 187)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(163, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "Web Order Created Notification:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Visible = False
        '
        'cboSendWebOrderCreatedNotification
        '
        Me.cboSendWebOrderCreatedNotification.BackColor = System.Drawing.SystemColors.Window
        Me.cboSendWebOrderCreatedNotification.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSendWebOrderCreatedNotification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendWebOrderCreatedNotification.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSendWebOrderCreatedNotification.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSendWebOrderCreatedNotification.ItemHeight = 13
        Me.cboSendWebOrderCreatedNotification.Location = New System.Drawing.Point(183, 187)
        Me.cboSendWebOrderCreatedNotification.Name = "cboSendWebOrderCreatedNotification"
        Me.cboSendWebOrderCreatedNotification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSendWebOrderCreatedNotification.Size = New System.Drawing.Size(128, 21)
        Me.cboSendWebOrderCreatedNotification.TabIndex = 15
        Me.cboSendWebOrderCreatedNotification.Visible = False
        '
        'chkUseDigitalSignature
        '
        Me.chkUseDigitalSignature.AutoSize = True
        Me.chkUseDigitalSignature.Location = New System.Drawing.Point(239, 262)
        Me.chkUseDigitalSignature.Name = "chkUseDigitalSignature"
        Me.chkUseDigitalSignature.Size = New System.Drawing.Size(125, 17)
        Me.chkUseDigitalSignature.TabIndex = 34
        Me.chkUseDigitalSignature.Text = "Use Digital Signature"
        Me.chkUseDigitalSignature.UseVisualStyleBackColor = True
        '
        'txtDATPhoneNumber
        '
        Me.txtDATPhoneNumber.AlwaysReadOnly = False
        Me.txtDATPhoneNumber.Location = New System.Drawing.Point(474, 186)
        Me.txtDATPhoneNumber.Name = "txtDATPhoneNumber"
        Me.txtDATPhoneNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtDATPhoneNumber.TabIndex = 33
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(319, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "DAT Phone Number:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATSubAccountNumber
        '
        Me.txtDATSubAccountNumber.AlwaysReadOnly = False
        Me.txtDATSubAccountNumber.Location = New System.Drawing.Point(474, 162)
        Me.txtDATSubAccountNumber.Name = "txtDATSubAccountNumber"
        Me.txtDATSubAccountNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtDATSubAccountNumber.TabIndex = 31
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(319, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(134, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "DAT Sub Account Number:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATUserName
        '
        Me.txtDATUserName.AlwaysReadOnly = False
        Me.txtDATUserName.Location = New System.Drawing.Point(474, 89)
        Me.txtDATUserName.Name = "txtDATUserName"
        Me.txtDATUserName.Size = New System.Drawing.Size(128, 20)
        Me.txtDATUserName.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(319, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "DAT User Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATPassword
        '
        Me.txtDATPassword.AlwaysReadOnly = False
        Me.txtDATPassword.Location = New System.Drawing.Point(474, 114)
        Me.txtDATPassword.Name = "txtDATPassword"
        Me.txtDATPassword.Size = New System.Drawing.Size(128, 20)
        Me.txtDATPassword.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(319, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "DAT Password:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDATAccountNumber
        '
        Me.txtDATAccountNumber.AlwaysReadOnly = False
        Me.txtDATAccountNumber.Location = New System.Drawing.Point(474, 138)
        Me.txtDATAccountNumber.Name = "txtDATAccountNumber"
        Me.txtDATAccountNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtDATAccountNumber.TabIndex = 29
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(318, 138)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "DAT Account Number:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGetLoadedEmailAddress
        '
        Me.txtGetLoadedEmailAddress.AlwaysReadOnly = False
        Me.txtGetLoadedEmailAddress.Location = New System.Drawing.Point(474, 65)
        Me.txtGetLoadedEmailAddress.Name = "txtGetLoadedEmailAddress"
        Me.txtGetLoadedEmailAddress.Size = New System.Drawing.Size(128, 20)
        Me.txtGetLoadedEmailAddress.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(319, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(136, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "GetLoaded E-mail Address:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGetLoadedUserName
        '
        Me.txtGetLoadedUserName.AlwaysReadOnly = False
        Me.txtGetLoadedUserName.Location = New System.Drawing.Point(474, 41)
        Me.txtGetLoadedUserName.Name = "txtGetLoadedUserName"
        Me.txtGetLoadedUserName.Size = New System.Drawing.Size(128, 20)
        Me.txtGetLoadedUserName.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(318, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(118, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "GetLoaded User Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(11, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(166, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Web Quote Request Notification:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'cboSendWebQuoteRequestNotification
        '
        Me.cboSendWebQuoteRequestNotification.BackColor = System.Drawing.SystemColors.Window
        Me.cboSendWebQuoteRequestNotification.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSendWebQuoteRequestNotification.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSendWebQuoteRequestNotification.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSendWebQuoteRequestNotification.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSendWebQuoteRequestNotification.ItemHeight = 13
        Me.cboSendWebQuoteRequestNotification.Location = New System.Drawing.Point(183, 211)
        Me.cboSendWebQuoteRequestNotification.Name = "cboSendWebQuoteRequestNotification"
        Me.cboSendWebQuoteRequestNotification.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSendWebQuoteRequestNotification.Size = New System.Drawing.Size(128, 21)
        Me.cboSendWebQuoteRequestNotification.TabIndex = 17
        Me.cboSendWebQuoteRequestNotification.Visible = False
        '
        'cboUseWizardForNewLoads
        '
        Me.cboUseWizardForNewLoads.BackColor = System.Drawing.SystemColors.Window
        Me.cboUseWizardForNewLoads.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUseWizardForNewLoads.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUseWizardForNewLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUseWizardForNewLoads.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUseWizardForNewLoads.ItemHeight = 13
        Me.cboUseWizardForNewLoads.Location = New System.Drawing.Point(183, 163)
        Me.cboUseWizardForNewLoads.Name = "cboUseWizardForNewLoads"
        Me.cboUseWizardForNewLoads.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUseWizardForNewLoads.Size = New System.Drawing.Size(128, 21)
        Me.cboUseWizardForNewLoads.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(11, 162)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(134, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Use Wizard For New Load:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefaultBillToContactCode
        '
        Me.txtDefaultBillToContactCode.AlwaysReadOnly = False
        Me.txtDefaultBillToContactCode.Location = New System.Drawing.Point(183, 41)
        Me.txtDefaultBillToContactCode.Name = "txtDefaultBillToContactCode"
        Me.txtDefaultBillToContactCode.Size = New System.Drawing.Size(128, 20)
        Me.txtDefaultBillToContactCode.TabIndex = 3
        '
        'lnkGetDefaultBillToContact
        '
        Me.lnkGetDefaultBillToContact.AutoSize = True
        Me.lnkGetDefaultBillToContact.Location = New System.Drawing.Point(4, 41)
        Me.lnkGetDefaultBillToContact.Name = "lnkGetDefaultBillToContact"
        Me.lnkGetDefaultBillToContact.Size = New System.Drawing.Size(116, 13)
        Me.lnkGetDefaultBillToContact.TabIndex = 2
        Me.lnkGetDefaultBillToContact.TabStop = True
        Me.lnkGetDefaultBillToContact.Text = "Default Bill-To Contact:"
        Me.lnkGetDefaultBillToContact.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtInternetTruckstopAccountNumber
        '
        Me.txtInternetTruckstopAccountNumber.AlwaysReadOnly = False
        Me.txtInternetTruckstopAccountNumber.Location = New System.Drawing.Point(474, 17)
        Me.txtInternetTruckstopAccountNumber.Name = "txtInternetTruckstopAccountNumber"
        Me.txtInternetTruckstopAccountNumber.Size = New System.Drawing.Size(128, 20)
        Me.txtInternetTruckstopAccountNumber.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(318, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(154, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Internet Truckstop Account #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouDefaultCountry
        '
        Me.tfcouDefaultCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouDefaultCountry.DropDownWidth = 150
        Me.tfcouDefaultCountry.Location = New System.Drawing.Point(183, 17)
        Me.tfcouDefaultCountry.Name = "tfcouDefaultCountry"
        Me.tfcouDefaultCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouDefaultCountry.TabIndex = 1
        Me.tfcouDefaultCountry.Value = ""
        '
        'cboSystemOfMeasurement
        '
        Me.cboSystemOfMeasurement.BackColor = System.Drawing.SystemColors.Window
        Me.cboSystemOfMeasurement.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSystemOfMeasurement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemOfMeasurement.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSystemOfMeasurement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSystemOfMeasurement.Location = New System.Drawing.Point(183, 89)
        Me.cboSystemOfMeasurement.Name = "cboSystemOfMeasurement"
        Me.cboSystemOfMeasurement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSystemOfMeasurement.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemOfMeasurement.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(167, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Default System Of Measurement:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.ItemHeight = 13
        Me.cboEquipmentType.Location = New System.Drawing.Point(183, 138)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(128, 21)
        Me.cboEquipmentType.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(126, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Default Equipment Type:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(183, 114)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(128, 21)
        Me.cboLoadType.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Default Load Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkTFConnector
        '
        Me.lnkTFConnector.AutoSize = True
        Me.lnkTFConnector.Location = New System.Drawing.Point(4, 65)
        Me.lnkTFConnector.Name = "lnkTFConnector"
        Me.lnkTFConnector.Size = New System.Drawing.Size(109, 13)
        Me.lnkTFConnector.TabIndex = 4
        Me.lnkTFConnector.TabStop = True
        Me.lnkTFConnector.Text = "Default TFConnector:"
        Me.lnkTFConnector.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Default Country:"
        '
        'txtTFConnector
        '
        Me.txtTFConnector.AlwaysReadOnly = True
        Me.txtTFConnector.Location = New System.Drawing.Point(183, 65)
        Me.txtTFConnector.Name = "txtTFConnector"
        Me.txtTFConnector.ReadOnly = True
        Me.txtTFConnector.Size = New System.Drawing.Size(128, 20)
        Me.txtTFConnector.TabIndex = 5
        '
        'pnlDigitalSignature
        '
        Me.pnlDigitalSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDigitalSignature.Controls.Add(Me.Label8)
        Me.pnlDigitalSignature.Controls.Add(Me.picDigitalSignature)
        Me.pnlDigitalSignature.Controls.Add(Me.cmdBrowse)
        Me.pnlDigitalSignature.Controls.Add(Me.lblDigitalSignature)
        Me.pnlDigitalSignature.Location = New System.Drawing.Point(56, 267)
        Me.pnlDigitalSignature.Name = "pnlDigitalSignature"
        Me.pnlDigitalSignature.Size = New System.Drawing.Size(485, 113)
        Me.pnlDigitalSignature.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(66, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(333, 13)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "Graphic should have a transparent background and be 300x50 pixels"
        '
        'picDigitalSignature
        '
        Me.picDigitalSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picDigitalSignature.Location = New System.Drawing.Point(83, 32)
        Me.picDigitalSignature.Name = "picDigitalSignature"
        Me.picDigitalSignature.Size = New System.Drawing.Size(300, 50)
        Me.picDigitalSignature.TabIndex = 89
        Me.picDigitalSignature.TabStop = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(387, 33)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(65, 23)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "Browse"
        '
        'lblDigitalSignature
        '
        Me.lblDigitalSignature.AutoSize = True
        Me.lblDigitalSignature.Location = New System.Drawing.Point(25, 33)
        Me.lblDigitalSignature.Name = "lblDigitalSignature"
        Me.lblDigitalSignature.Size = New System.Drawing.Size(52, 13)
        Me.lblDigitalSignature.TabIndex = 0
        Me.lblDigitalSignature.Text = "Signature"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagMain)
        Me.tabMain.Controls.Add(Me.pagLoadType)
        Me.tabMain.Location = New System.Drawing.Point(12, 12)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(614, 424)
        Me.tabMain.TabIndex = 1
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(536, 450)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 13)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(582, 450)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt104UserName
        '
        Me.txt104UserName.AlwaysReadOnly = False
        Me.txt104UserName.Location = New System.Drawing.Point(474, 211)
        Me.txt104UserName.Name = "txt104UserName"
        Me.txt104UserName.Size = New System.Drawing.Size(128, 20)
        Me.txt104UserName.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(319, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(88, 13)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "10-4 User Name:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt104Password
        '
        Me.txt104Password.AlwaysReadOnly = False
        Me.txt104Password.Location = New System.Drawing.Point(474, 235)
        Me.txt104Password.Name = "txt104Password"
        Me.txt104Password.Size = New System.Drawing.Size(128, 20)
        Me.txt104Password.TabIndex = 39
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(319, 235)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(82, 13)
        Me.Label18.TabIndex = 38
        Me.Label18.Text = "10-4 Password:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUserOptions
        '
        Me.ClientSize = New System.Drawing.Size(638, 472)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(344, 256)
        Me.Name = "frmUserOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Options"
        Me.pagLoadType.ResumeLayout(False)
        Me.pagMain.ResumeLayout(False)
        Me.pagMain.PerformLayout()
        Me.pnlDigitalSignature.ResumeLayout(False)
        Me.pnlDigitalSignature.PerformLayout()
        CType(Me.picDigitalSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pagLoadType As System.Windows.Forms.TabPage
    Friend WithEvents pagMain As System.Windows.Forms.TabPage
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents panLoadTypePreferences As System.Windows.Forms.Panel
    Friend WithEvents txtDATPhoneNumber As ctlTFTextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDATSubAccountNumber As ctlTFTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDATUserName As ctlTFTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDATPassword As ctlTFTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDATAccountNumber As ctlTFTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtGetLoadedEmailAddress As ctlTFTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGetLoadedUserName As ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cboSendWebQuoteRequestNotification As System.Windows.Forms.ComboBox
    Public WithEvents cboUseWizardForNewLoads As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDefaultBillToContactCode As ctlTFTextBox
    Friend WithEvents lnkGetDefaultBillToContact As System.Windows.Forms.LinkLabel
    Friend WithEvents txtInternetTruckstopAccountNumber As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfcouDefaultCountry As ctlTFCountry
    Public WithEvents cboSystemOfMeasurement As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkTFConnector As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTFConnector As ctlTFTextBox
    Friend WithEvents chkUseDigitalSignature As CheckBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlDigitalSignature As Panel
    Friend WithEvents picDigitalSignature As PictureBox
    Friend WithEvents cmdBrowse As Button
    Friend WithEvents lblDigitalSignature As Label
    Friend WithEvents Label8 As Label
    Public WithEvents Label16 As Label
    Public WithEvents cboSendWebOrderCreatedNotification As ComboBox
    Friend WithEvents txt104Password As ctlTFTextBox
    Public WithEvents Label18 As Label
    Friend WithEvents txt104UserName As ctlTFTextBox
    Public WithEvents Label17 As Label
#End Region
End Class
