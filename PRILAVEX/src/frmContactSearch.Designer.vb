Partial Class frmContactSearch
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

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.chkIsExpedited = New System.Windows.Forms.CheckBox()
        Me.txtMCNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox()
        Me.txtServiceDescription = New PRILAVEX.ctlTFTextBox()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboServiceMode = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lnkClearSearch = New System.Windows.Forms.LinkLabel()
        Me.tfphoPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.tfcouCountry = New PRILAVEX.ctlTFCountry()
        Me.txtBillToParentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lnkReturnSelectedRecipients = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboContactGroup = New System.Windows.Forms.ComboBox()
        Me.lnkAddNewContact = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtZip = New PRILAVEX.ctlTFTextBox()
        Me.txtState = New PRILAVEX.ctlTFTextBox()
        Me.txtCity = New PRILAVEX.ctlTFTextBox()
        Me.txtName = New PRILAVEX.ctlTFTextBox()
        Me.txtCode = New PRILAVEX.ctlTFTextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblContactName = New System.Windows.Forms.Label()
        Me.lblContactCode = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panContactTypes = New System.Windows.Forms.Panel()
        Me.chkIsBillAs = New System.Windows.Forms.CheckBox()
        Me.chkIsAgent = New System.Windows.Forms.CheckBox()
        Me.chkIsBillTo = New System.Windows.Forms.CheckBox()
        Me.chkIsConsignee = New System.Windows.Forms.CheckBox()
        Me.chkIsShipper = New System.Windows.Forms.CheckBox()
        Me.chkIsAirline = New System.Windows.Forms.CheckBox()
        Me.tflvwContacts = New PRILAVEX.ctlTFListview()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.panContactTypes.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.panMain)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.panContactTypes)
        Me.fraMain.Controls.Add(Me.tflvwContacts)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(744, 372)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.chkIsExpedited)
        Me.panMain.Controls.Add(Me.txtMCNumber)
        Me.panMain.Controls.Add(Me.Label8)
        Me.panMain.Controls.Add(Me.chkActiveOnly)
        Me.panMain.Controls.Add(Me.txtServiceDescription)
        Me.panMain.Controls.Add(Me.fraSearchIn)
        Me.panMain.Controls.Add(Me.Label7)
        Me.panMain.Controls.Add(Me.Label6)
        Me.panMain.Controls.Add(Me.cboServiceMode)
        Me.panMain.Controls.Add(Me.Label3)
        Me.panMain.Controls.Add(Me.lnkClearSearch)
        Me.panMain.Controls.Add(Me.tfphoPhone)
        Me.panMain.Controls.Add(Me.cboEquipmentType)
        Me.panMain.Controls.Add(Me.lblPhone)
        Me.panMain.Controls.Add(Me.tfcouCountry)
        Me.panMain.Controls.Add(Me.txtBillToParentContactCode)
        Me.panMain.Controls.Add(Me.Label5)
        Me.panMain.Controls.Add(Me.lnkReturnSelectedRecipients)
        Me.panMain.Controls.Add(Me.Label4)
        Me.panMain.Controls.Add(Me.cboContactGroup)
        Me.panMain.Controls.Add(Me.lnkAddNewContact)
        Me.panMain.Controls.Add(Me.lnkCancel)
        Me.panMain.Controls.Add(Me.lnkFind)
        Me.panMain.Controls.Add(Me.Label1)
        Me.panMain.Controls.Add(Me.txtZip)
        Me.panMain.Controls.Add(Me.txtState)
        Me.panMain.Controls.Add(Me.txtCity)
        Me.panMain.Controls.Add(Me.txtName)
        Me.panMain.Controls.Add(Me.txtCode)
        Me.panMain.Controls.Add(Me.lblZip)
        Me.panMain.Controls.Add(Me.lblState)
        Me.panMain.Controls.Add(Me.lblCity)
        Me.panMain.Controls.Add(Me.lblContactName)
        Me.panMain.Controls.Add(Me.lblContactCode)
        Me.panMain.Location = New System.Drawing.Point(8, 16)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(728, 148)
        Me.panMain.TabIndex = 0
        '
        'chkIsExpedited
        '
        Me.chkIsExpedited.AutoSize = True
        Me.chkIsExpedited.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsExpedited.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsExpedited.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsExpedited.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsExpedited.Location = New System.Drawing.Point(525, 76)
        Me.chkIsExpedited.Name = "chkIsExpedited"
        Me.chkIsExpedited.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsExpedited.Size = New System.Drawing.Size(112, 17)
        Me.chkIsExpedited.TabIndex = 31
        Me.chkIsExpedited.Text = "Expedited Service"
        Me.chkIsExpedited.UseVisualStyleBackColor = False
        '
        'txtMCNumber
        '
        Me.txtMCNumber.AcceptsReturn = True
        Me.txtMCNumber.AlwaysReadOnly = False
        Me.txtMCNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtMCNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMCNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMCNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMCNumber.Location = New System.Drawing.Point(422, 51)
        Me.txtMCNumber.MaxLength = 0
        Me.txtMCNumber.Name = "txtMCNumber"
        Me.txtMCNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMCNumber.Size = New System.Drawing.Size(99, 21)
        Me.txtMCNumber.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(358, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "MC #:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.BackColor = System.Drawing.SystemColors.Control
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkActiveOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActiveOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkActiveOnly.Location = New System.Drawing.Point(169, 125)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkActiveOnly.Size = New System.Drawing.Size(81, 17)
        Me.chkActiveOnly.TabIndex = 21
        Me.chkActiveOnly.Text = "Active Only"
        Me.chkActiveOnly.UseVisualStyleBackColor = False
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.AcceptsReturn = True
        Me.txtServiceDescription.AlwaysReadOnly = False
        Me.txtServiceDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtServiceDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtServiceDescription.Location = New System.Drawing.Point(422, 123)
        Me.txtServiceDescription.MaxLength = 0
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtServiceDescription.Size = New System.Drawing.Size(152, 21)
        Me.txtServiceDescription.TabIndex = 29
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(587, 98)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(136, 46)
        Me.fraSearchIn.TabIndex = 32
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Contacts For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 27)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(119, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 11)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(358, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Service:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(358, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Mode:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboServiceMode
        '
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.Location = New System.Drawing.Point(422, 75)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.Size = New System.Drawing.Size(99, 21)
        Me.cboServiceMode.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(358, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Equipment:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkClearSearch
        '
        Me.lnkClearSearch.AutoSize = True
        Me.lnkClearSearch.Location = New System.Drawing.Point(166, 5)
        Me.lnkClearSearch.Name = "lnkClearSearch"
        Me.lnkClearSearch.Size = New System.Drawing.Size(106, 13)
        Me.lnkClearSearch.TabIndex = 2
        Me.lnkClearSearch.TabStop = True
        Me.lnkClearSearch.Text = "(Clear Search Fields)"
        '
        'tfphoPhone
        '
        Me.tfphoPhone.AlwaysReadOnly = False
        Me.tfphoPhone.Country = Nothing
        Me.tfphoPhone.Location = New System.Drawing.Point(48, 99)
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.Size = New System.Drawing.Size(112, 21)
        Me.tfphoPhone.TabIndex = 12
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.DropDownWidth = 200
        Me.cboEquipmentType.Location = New System.Drawing.Point(422, 99)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.Size = New System.Drawing.Size(152, 21)
        Me.cboEquipmentType.TabIndex = 27
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(0, 99)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(41, 13)
        Me.lblPhone.TabIndex = 11
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(244, 75)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(104, 21)
        Me.tfcouCountry.TabIndex = 18
        Me.tfcouCountry.Value = ""
        '
        'txtBillToParentContactCode
        '
        Me.txtBillToParentContactCode.AcceptsReturn = True
        Me.txtBillToParentContactCode.AlwaysReadOnly = False
        Me.txtBillToParentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToParentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToParentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToParentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToParentContactCode.Location = New System.Drawing.Point(244, 99)
        Me.txtBillToParentContactCode.MaxLength = 0
        Me.txtBillToParentContactCode.Name = "txtBillToParentContactCode"
        Me.txtBillToParentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToParentContactCode.Size = New System.Drawing.Size(104, 21)
        Me.txtBillToParentContactCode.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(168, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Bill To Code:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkReturnSelectedRecipients
        '
        Me.lnkReturnSelectedRecipients.Location = New System.Drawing.Point(376, 3)
        Me.lnkReturnSelectedRecipients.Name = "lnkReturnSelectedRecipients"
        Me.lnkReturnSelectedRecipients.Size = New System.Drawing.Size(144, 16)
        Me.lnkReturnSelectedRecipients.TabIndex = 4
        Me.lnkReturnSelectedRecipients.TabStop = True
        Me.lnkReturnSelectedRecipients.Text = "Return Selected Recipients"
        Me.lnkReturnSelectedRecipients.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lnkReturnSelectedRecipients.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(0, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Group:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContactGroup
        '
        Me.cboContactGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactGroup.Location = New System.Drawing.Point(48, 123)
        Me.cboContactGroup.Name = "cboContactGroup"
        Me.cboContactGroup.Size = New System.Drawing.Size(112, 21)
        Me.cboContactGroup.TabIndex = 14
        '
        'lnkAddNewContact
        '
        Me.lnkAddNewContact.Location = New System.Drawing.Point(272, 3)
        Me.lnkAddNewContact.Name = "lnkAddNewContact"
        Me.lnkAddNewContact.Size = New System.Drawing.Size(104, 16)
        Me.lnkAddNewContact.TabIndex = 3
        Me.lnkAddNewContact.TabStop = True
        Me.lnkAddNewContact.Text = "Add New Contact"
        Me.lnkAddNewContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(593, 27)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 31
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkFind
        '
        Me.lnkFind.AutoSize = True
        Me.lnkFind.Location = New System.Drawing.Point(593, 3)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 13)
        Me.lnkFind.TabIndex = 30
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(168, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Country:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(48, 75)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(112, 21)
        Me.txtZip.TabIndex = 10
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(244, 51)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(104, 21)
        Me.txtState.TabIndex = 16
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(48, 51)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(112, 21)
        Me.txtCity.TabIndex = 8
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(48, 27)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(300, 21)
        Me.txtName.TabIndex = 6
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.AlwaysReadOnly = False
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(48, 3)
        Me.txtCode.MaxLength = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(64, 21)
        Me.txtCode.TabIndex = 1
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.BackColor = System.Drawing.SystemColors.Control
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZip.Location = New System.Drawing.Point(0, 75)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZip.Size = New System.Drawing.Size(50, 13)
        Me.lblZip.TabIndex = 9
        Me.lblZip.Text = "Zip/Post:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.SystemColors.Control
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Location = New System.Drawing.Point(168, 51)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(73, 17)
        Me.lblState.TabIndex = 15
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(0, 51)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(30, 13)
        Me.lblCity.TabIndex = 7
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(0, 27)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(38, 13)
        Me.lblContactName.TabIndex = 5
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactCode
        '
        Me.lblContactCode.AutoSize = True
        Me.lblContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCode.Location = New System.Drawing.Point(0, 3)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactCode.Size = New System.Drawing.Size(36, 13)
        Me.lblContactCode.TabIndex = 0
        Me.lblContactCode.Text = "Code:"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(127, 173)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panContactTypes
        '
        Me.panContactTypes.Controls.Add(Me.chkIsBillAs)
        Me.panContactTypes.Controls.Add(Me.chkIsAgent)
        Me.panContactTypes.Controls.Add(Me.chkIsBillTo)
        Me.panContactTypes.Controls.Add(Me.chkIsConsignee)
        Me.panContactTypes.Controls.Add(Me.chkIsShipper)
        Me.panContactTypes.Controls.Add(Me.chkIsAirline)
        Me.panContactTypes.Location = New System.Drawing.Point(163, 169)
        Me.panContactTypes.Name = "panContactTypes"
        Me.panContactTypes.Size = New System.Drawing.Size(428, 21)
        Me.panContactTypes.TabIndex = 3
        '
        'chkIsBillAs
        '
        Me.chkIsBillAs.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillAs.Checked = True
        Me.chkIsBillAs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsBillAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillAs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillAs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillAs.Location = New System.Drawing.Point(226, 3)
        Me.chkIsBillAs.Name = "chkIsBillAs"
        Me.chkIsBillAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillAs.Size = New System.Drawing.Size(57, 17)
        Me.chkIsBillAs.TabIndex = 3
        Me.chkIsBillAs.Text = "Bill As"
        Me.chkIsBillAs.UseVisualStyleBackColor = False
        '
        'chkIsAgent
        '
        Me.chkIsAgent.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAgent.Checked = True
        Me.chkIsAgent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAgent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAgent.Location = New System.Drawing.Point(351, 3)
        Me.chkIsAgent.Name = "chkIsAgent"
        Me.chkIsAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAgent.Size = New System.Drawing.Size(66, 16)
        Me.chkIsAgent.TabIndex = 5
        Me.chkIsAgent.Text = "Carrier"
        Me.chkIsAgent.UseVisualStyleBackColor = False
        '
        'chkIsBillTo
        '
        Me.chkIsBillTo.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillTo.Checked = True
        Me.chkIsBillTo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsBillTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillTo.Location = New System.Drawing.Point(289, 3)
        Me.chkIsBillTo.Name = "chkIsBillTo"
        Me.chkIsBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillTo.Size = New System.Drawing.Size(56, 17)
        Me.chkIsBillTo.TabIndex = 4
        Me.chkIsBillTo.Text = "Bill To"
        Me.chkIsBillTo.UseVisualStyleBackColor = False
        '
        'chkIsConsignee
        '
        Me.chkIsConsignee.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsConsignee.Checked = True
        Me.chkIsConsignee.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsConsignee.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsConsignee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsConsignee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsConsignee.Location = New System.Drawing.Point(76, 3)
        Me.chkIsConsignee.Name = "chkIsConsignee"
        Me.chkIsConsignee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsConsignee.Size = New System.Drawing.Size(81, 17)
        Me.chkIsConsignee.TabIndex = 1
        Me.chkIsConsignee.Text = "Consignee"
        Me.chkIsConsignee.UseVisualStyleBackColor = False
        '
        'chkIsShipper
        '
        Me.chkIsShipper.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsShipper.Checked = True
        Me.chkIsShipper.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsShipper.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsShipper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsShipper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsShipper.Location = New System.Drawing.Point(6, 3)
        Me.chkIsShipper.Name = "chkIsShipper"
        Me.chkIsShipper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsShipper.Size = New System.Drawing.Size(64, 17)
        Me.chkIsShipper.TabIndex = 0
        Me.chkIsShipper.Text = "Shipper"
        Me.chkIsShipper.UseVisualStyleBackColor = False
        '
        'chkIsAirline
        '
        Me.chkIsAirline.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAirline.Checked = True
        Me.chkIsAirline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsAirline.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAirline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAirline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAirline.Location = New System.Drawing.Point(163, 3)
        Me.chkIsAirline.Name = "chkIsAirline"
        Me.chkIsAirline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAirline.Size = New System.Drawing.Size(57, 17)
        Me.chkIsAirline.TabIndex = 2
        Me.chkIsAirline.Text = "Airline"
        Me.chkIsAirline.UseVisualStyleBackColor = False
        '
        'tflvwContacts
        '
        Me.tflvwContacts.CanSort = True
        Me.tflvwContacts.CheckedColumnName = Nothing
        Me.tflvwContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContacts.FullRowSelect = True
        Me.tflvwContacts.HideSelection = False
        Me.tflvwContacts.Location = New System.Drawing.Point(8, 193)
        Me.tflvwContacts.MultiSelect = False
        Me.tflvwContacts.Name = "tflvwContacts"
        Me.tflvwContacts.Size = New System.Drawing.Size(576, 175)
        Me.tflvwContacts.TabIndex = 4
        Me.tflvwContacts.TFDefaultColumnWidths = ""
        Me.tflvwContacts.UseCompatibleStateImageBehavior = False
        Me.tflvwContacts.View = System.Windows.Forms.View.Details
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 173)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 1
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmContactSearch
        '
        Me.AcceptButton = Me.lnkFind
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(756, 382)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimumSize = New System.Drawing.Size(772, 420)
        Me.Name = "frmContactSearch"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Contacts"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.panContactTypes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwContacts As PRILAVEX.ctlTFListview
    Friend WithEvents panContactTypes As System.Windows.Forms.Panel
    Public WithEvents chkIsAgent As System.Windows.Forms.CheckBox
    Public WithEvents chkIsBillTo As System.Windows.Forms.CheckBox
    Public WithEvents chkIsConsignee As System.Windows.Forms.CheckBox
    Public WithEvents chkIsShipper As System.Windows.Forms.CheckBox
    Public WithEvents chkIsAirline As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents lnkClearSearch As System.Windows.Forms.LinkLabel
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents tfcouCountry As ctlTFCountry
    Public WithEvents txtBillToParentContactCode As ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkReturnSelectedRecipients As System.Windows.Forms.LinkLabel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboContactGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAddNewContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtName As ctlTFTextBox
    Public WithEvents txtCode As ctlTFTextBox
    Public WithEvents lblZip As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblContactCode As System.Windows.Forms.Label
    Public WithEvents chkIsBillAs As System.Windows.Forms.CheckBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtServiceDescription As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Public WithEvents chkIsExpedited As System.Windows.Forms.CheckBox
    Public WithEvents txtMCNumber As ctlTFTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboServiceMode As System.Windows.Forms.ComboBox
#End Region
End Class
