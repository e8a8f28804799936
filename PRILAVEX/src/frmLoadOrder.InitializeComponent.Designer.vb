Partial Class frmLoadOrder
    Inherits frmTFBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox()
        Me.fraPO = New System.Windows.Forms.GroupBox()
        Me.optExport = New System.Windows.Forms.RadioButton()
        Me.optImport = New System.Windows.Forms.RadioButton()
        Me.optDomestic = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboLoadOrderReadyStatus = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tfphoOrderContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtOrderContactPersonEmail = New PRILAVEX.ctlTFTextBox()
        Me.tfphoOrderContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.lnkGetOrderContactPerson = New System.Windows.Forms.LinkLabel()
        Me.txtOrderContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.timDropoffRequestedEnd = New PRILAVEX.ctlTFTime()
        Me.timPickupRequestedEnd = New PRILAVEX.ctlTFTime()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox()
        Me.lnkEditDropoffRequestedAddress = New System.Windows.Forms.LinkLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtDropoffRequestedAddress = New PRILAVEX.ctlTFTextBox()
        Me.lnkEditPickupRequestedAddress = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPickupRequestedAddress = New PRILAVEX.ctlTFTextBox()
        Me.timDropoffRequestedBegin = New PRILAVEX.ctlTFTime()
        Me.timPickupRequestedBegin = New PRILAVEX.ctlTFTime()
        Me.datDropoffRequested = New PRILAVEX.ctlTFDate()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOrderContactName = New PRILAVEX.ctlTFContactName()
        Me.lnkGetOrderContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtOrderContactCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.datPickupRequested = New PRILAVEX.ctlTFDate()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLoadOrderStatus = New PRILAVEX.ctlTFTextBox()
        Me.tfdecFreightValue = New PRILAVEX.ctlTFDecimal()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfdecProductCostAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tfdecProductChargeAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lnkDistance = New System.Windows.Forms.LinkLabel()
        Me.tfdecTotalLength = New PRILAVEX.ctlTFDecimal()
        Me.lblTotalLength = New System.Windows.Forms.Label()
        Me.txtOrderSourceDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tfdecMileage = New PRILAVEX.ctlTFDecimal()
        Me.tfdecFreightAllowance = New PRILAVEX.ctlTFDecimal()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panTotals = New System.Windows.Forms.Panel()
        Me.lblTotalCubeData = New System.Windows.Forms.Label()
        Me.lblTotalCube = New System.Windows.Forms.Label()
        Me.lblTotalDimWeightData = New System.Windows.Forms.Label()
        Me.lblTotalDimWeight = New System.Windows.Forms.Label()
        Me.lblTotalPalletsData = New System.Windows.Forms.Label()
        Me.lblTotalPallets = New System.Windows.Forms.Label()
        Me.lblTotalPiecesData = New System.Windows.Forms.Label()
        Me.lblTotalActualWeightData = New System.Windows.Forms.Label()
        Me.lblTotalActualWeight = New System.Windows.Forms.Label()
        Me.lblTotalPieces = New System.Windows.Forms.Label()
        Me.fraActions = New System.Windows.Forms.GroupBox()
        Me.lnkToggleLoadOrderCanceled = New System.Windows.Forms.LinkLabel()
        Me.lnkRoute = New System.Windows.Forms.LinkLabel()
        Me.lnkCreateLoad = New System.Windows.Forms.LinkLabel()
        Me.lnkCreateQuote = New System.Windows.Forms.LinkLabel()
        Me.tabItems = New System.Windows.Forms.TabControl()
        Me.pagItems = New System.Windows.Forms.TabPage()
        Me.dgvItems = New System.Windows.Forms.DataGridView()
        Me.pagDetails = New System.Windows.Forms.TabPage()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraPayment = New System.Windows.Forms.GroupBox()
        Me.lnkEditBillTo = New System.Windows.Forms.LinkLabel()
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox()
        Me.opt3P = New System.Windows.Forms.RadioButton()
        Me.optCOL = New System.Windows.Forms.RadioButton()
        Me.optPPD = New System.Windows.Forms.RadioButton()
        Me.pagSpecialServices = New System.Windows.Forms.TabPage()
        Me.chkPSH = New System.Windows.Forms.CheckBox()
        Me.chkAPP = New System.Windows.Forms.CheckBox()
        Me.chkTSD = New System.Windows.Forms.CheckBox()
        Me.chkTSP = New System.Windows.Forms.CheckBox()
        Me.chkLAD = New System.Windows.Forms.CheckBox()
        Me.chkLAP = New System.Windows.Forms.CheckBox()
        Me.chkCSD = New System.Windows.Forms.CheckBox()
        Me.chkCSP = New System.Windows.Forms.CheckBox()
        Me.chkRES = New System.Windows.Forms.CheckBox()
        Me.chkREP = New System.Windows.Forms.CheckBox()
        Me.chkIDL = New System.Windows.Forms.CheckBox()
        Me.chkIPU = New System.Windows.Forms.CheckBox()
        Me.chkLFT = New System.Windows.Forms.CheckBox()
        Me.chkLGP = New System.Windows.Forms.CheckBox()
        Me.chkHAZ = New System.Windows.Forms.CheckBox()
        Me.chkAPT = New System.Windows.Forms.CheckBox()
        Me.chkAPD = New System.Windows.Forms.CheckBox()
        Me.chkMNC = New System.Windows.Forms.CheckBox()
        Me.fraPO.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.fraActions.SuspendLayout()
        Me.tabItems.SuspendLayout()
        Me.pagItems.SuspendLayout()
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pagDetails.SuspendLayout()
        Me.fraPayment.SuspendLayout()
        Me.pagSpecialServices.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(96, 208)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrderNumber.Size = New System.Drawing.Size(110, 21)
        Me.txtOrderNumber.TabIndex = 20
        '
        'fraPO
        '
        Me.fraPO.BackColor = System.Drawing.SystemColors.Control
        Me.fraPO.Controls.Add(Me.optExport)
        Me.fraPO.Controls.Add(Me.optImport)
        Me.fraPO.Controls.Add(Me.optDomestic)
        Me.fraPO.Controls.Add(Me.Label19)
        Me.fraPO.Controls.Add(Me.cboLoadOrderReadyStatus)
        Me.fraPO.Controls.Add(Me.Label18)
        Me.fraPO.Controls.Add(Me.tfphoOrderContactPersonFax)
        Me.fraPO.Controls.Add(Me.Label17)
        Me.fraPO.Controls.Add(Me.Label16)
        Me.fraPO.Controls.Add(Me.txtOrderContactPersonEmail)
        Me.fraPO.Controls.Add(Me.tfphoOrderContactPersonPhone)
        Me.fraPO.Controls.Add(Me.lnkGetOrderContactPerson)
        Me.fraPO.Controls.Add(Me.txtOrderContactPersonName)
        Me.fraPO.Controls.Add(Me.Label15)
        Me.fraPO.Controls.Add(Me.timDropoffRequestedEnd)
        Me.fraPO.Controls.Add(Me.timPickupRequestedEnd)
        Me.fraPO.Controls.Add(Me.Label9)
        Me.fraPO.Controls.Add(Me.txtReferenceNumber)
        Me.fraPO.Controls.Add(Me.Label7)
        Me.fraPO.Controls.Add(Me.Label6)
        Me.fraPO.Controls.Add(Me.txtSpecialInstructions)
        Me.fraPO.Controls.Add(Me.lnkEditDropoffRequestedAddress)
        Me.fraPO.Controls.Add(Me.Panel2)
        Me.fraPO.Controls.Add(Me.lnkEditPickupRequestedAddress)
        Me.fraPO.Controls.Add(Me.Panel1)
        Me.fraPO.Controls.Add(Me.timDropoffRequestedBegin)
        Me.fraPO.Controls.Add(Me.timPickupRequestedBegin)
        Me.fraPO.Controls.Add(Me.datDropoffRequested)
        Me.fraPO.Controls.Add(Me.Label3)
        Me.fraPO.Controls.Add(Me.txtOrderContactName)
        Me.fraPO.Controls.Add(Me.lnkGetOrderContactCode)
        Me.fraPO.Controls.Add(Me.txtOrderContactCode)
        Me.fraPO.Controls.Add(Me.lnkCancel)
        Me.fraPO.Controls.Add(Me.lnkOk)
        Me.fraPO.Controls.Add(Me.datPickupRequested)
        Me.fraPO.Controls.Add(Me.Label1)
        Me.fraPO.Controls.Add(Me.txtOrderNumber)
        Me.fraPO.Controls.Add(Me.Label14)
        Me.fraPO.Controls.Add(Me.Label13)
        Me.fraPO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPO.Location = New System.Drawing.Point(8, 2)
        Me.fraPO.Name = "fraPO"
        Me.fraPO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPO.Size = New System.Drawing.Size(528, 332)
        Me.fraPO.TabIndex = 0
        Me.fraPO.TabStop = False
        '
        'optExport
        '
        Me.optExport.AutoSize = True
        Me.optExport.Location = New System.Drawing.Point(255, 183)
        Me.optExport.Name = "optExport"
        Me.optExport.Size = New System.Drawing.Size(57, 17)
        Me.optExport.TabIndex = 18
        Me.optExport.Text = "Export"
        Me.optExport.UseVisualStyleBackColor = True
        '
        'optImport
        '
        Me.optImport.AutoSize = True
        Me.optImport.Location = New System.Drawing.Point(181, 183)
        Me.optImport.Name = "optImport"
        Me.optImport.Size = New System.Drawing.Size(57, 17)
        Me.optImport.TabIndex = 17
        Me.optImport.Text = "Import"
        Me.optImport.UseVisualStyleBackColor = True
        '
        'optDomestic
        '
        Me.optDomestic.AutoSize = True
        Me.optDomestic.Location = New System.Drawing.Point(96, 183)
        Me.optDomestic.Name = "optDomestic"
        Me.optDomestic.Size = New System.Drawing.Size(68, 17)
        Me.optDomestic.TabIndex = 16
        Me.optDomestic.Text = "Domestic"
        Me.optDomestic.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 183)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(77, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Type of Move:"
        '
        'cboLoadOrderReadyStatus
        '
        Me.cboLoadOrderReadyStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadOrderReadyStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadOrderReadyStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadOrderReadyStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadOrderReadyStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadOrderReadyStatus.Items.AddRange(New Object() {"", "Ready", "Planning"})
        Me.cboLoadOrderReadyStatus.Location = New System.Drawing.Point(304, 232)
        Me.cboLoadOrderReadyStatus.Name = "cboLoadOrderReadyStatus"
        Me.cboLoadOrderReadyStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadOrderReadyStatus.Size = New System.Drawing.Size(160, 21)
        Me.cboLoadOrderReadyStatus.TabIndex = 29
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 257)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(76, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "Req. Delivery:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoOrderContactPersonFax
        '
        Me.tfphoOrderContactPersonFax.AcceptsReturn = True
        Me.tfphoOrderContactPersonFax.AlwaysReadOnly = False
        Me.tfphoOrderContactPersonFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoOrderContactPersonFax.Country = Nothing
        Me.tfphoOrderContactPersonFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoOrderContactPersonFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoOrderContactPersonFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoOrderContactPersonFax.Location = New System.Drawing.Point(375, 63)
        Me.tfphoOrderContactPersonFax.MaxLength = 0
        Me.tfphoOrderContactPersonFax.Name = "tfphoOrderContactPersonFax"
        Me.tfphoOrderContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoOrderContactPersonFax.Size = New System.Drawing.Size(96, 21)
        Me.tfphoOrderContactPersonFax.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(336, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "Fax:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(9, 63)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "E-mail:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonEmail
        '
        Me.txtOrderContactPersonEmail.AcceptsReturn = True
        Me.txtOrderContactPersonEmail.AlwaysReadOnly = False
        Me.txtOrderContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactPersonEmail.Location = New System.Drawing.Point(96, 63)
        Me.txtOrderContactPersonEmail.MaxLength = 0
        Me.txtOrderContactPersonEmail.Name = "txtOrderContactPersonEmail"
        Me.txtOrderContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactPersonEmail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrderContactPersonEmail.Size = New System.Drawing.Size(234, 21)
        Me.txtOrderContactPersonEmail.TabIndex = 8
        '
        'tfphoOrderContactPersonPhone
        '
        Me.tfphoOrderContactPersonPhone.AcceptsReturn = True
        Me.tfphoOrderContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoOrderContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoOrderContactPersonPhone.Country = Nothing
        Me.tfphoOrderContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoOrderContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoOrderContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoOrderContactPersonPhone.Location = New System.Drawing.Point(375, 38)
        Me.tfphoOrderContactPersonPhone.MaxLength = 0
        Me.tfphoOrderContactPersonPhone.Name = "tfphoOrderContactPersonPhone"
        Me.tfphoOrderContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoOrderContactPersonPhone.Size = New System.Drawing.Size(96, 21)
        Me.tfphoOrderContactPersonPhone.TabIndex = 6
        '
        'lnkGetOrderContactPerson
        '
        Me.lnkGetOrderContactPerson.Location = New System.Drawing.Point(8, 38)
        Me.lnkGetOrderContactPerson.Name = "lnkGetOrderContactPerson"
        Me.lnkGetOrderContactPerson.Size = New System.Drawing.Size(88, 16)
        Me.lnkGetOrderContactPerson.TabIndex = 3
        Me.lnkGetOrderContactPerson.TabStop = True
        Me.lnkGetOrderContactPerson.Text = "Order Contact:"
        Me.lnkGetOrderContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonName
        '
        Me.txtOrderContactPersonName.AcceptsReturn = True
        Me.txtOrderContactPersonName.AlwaysReadOnly = False
        Me.txtOrderContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactPersonName.Location = New System.Drawing.Point(96, 38)
        Me.txtOrderContactPersonName.MaxLength = 0
        Me.txtOrderContactPersonName.Name = "txtOrderContactPersonName"
        Me.txtOrderContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactPersonName.Size = New System.Drawing.Size(234, 21)
        Me.txtOrderContactPersonName.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(336, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 5
        Me.Label15.Text = "Phone:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timDropoffRequestedEnd
        '
        Me.timDropoffRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedEnd.Location = New System.Drawing.Point(272, 255)
        Me.timDropoffRequestedEnd.Name = "timDropoffRequestedEnd"
        Me.timDropoffRequestedEnd.ReadOnly = False
        Me.timDropoffRequestedEnd.Size = New System.Drawing.Size(72, 21)
        Me.timDropoffRequestedEnd.TabIndex = 34
        Me.timDropoffRequestedEnd.Value = ""
        '
        'timPickupRequestedEnd
        '
        Me.timPickupRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedEnd.Location = New System.Drawing.Point(409, 208)
        Me.timPickupRequestedEnd.Name = "timPickupRequestedEnd"
        Me.timPickupRequestedEnd.ReadOnly = False
        Me.timPickupRequestedEnd.Size = New System.Drawing.Size(72, 21)
        Me.timPickupRequestedEnd.TabIndex = 25
        Me.timPickupRequestedEnd.Value = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 232)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Addl Ref #:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.AcceptsReturn = True
        Me.txtReferenceNumber.AlwaysReadOnly = False
        Me.txtReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceNumber.Location = New System.Drawing.Point(96, 232)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReferenceNumber.Size = New System.Drawing.Size(110, 21)
        Me.txtReferenceNumber.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Order #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 280)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(85, 31)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Additional Instructions:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpecialInstructions
        '
        Me.txtSpecialInstructions.AcceptsReturn = True
        Me.txtSpecialInstructions.AlwaysReadOnly = False
        Me.txtSpecialInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(96, 280)
        Me.txtSpecialInstructions.MaxLength = 0
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(375, 43)
        Me.txtSpecialInstructions.TabIndex = 36
        '
        'lnkEditDropoffRequestedAddress
        '
        Me.lnkEditDropoffRequestedAddress.AutoSize = True
        Me.lnkEditDropoffRequestedAddress.Location = New System.Drawing.Point(243, 85)
        Me.lnkEditDropoffRequestedAddress.Name = "lnkEditDropoffRequestedAddress"
        Me.lnkEditDropoffRequestedAddress.Size = New System.Drawing.Size(232, 13)
        Me.lnkEditDropoffRequestedAddress.TabIndex = 13
        Me.lnkEditDropoffRequestedAddress.TabStop = True
        Me.lnkEditDropoffRequestedAddress.Text = "Orig. Requested Delivery Location/Instructions"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtDropoffRequestedAddress)
        Me.Panel2.Location = New System.Drawing.Point(243, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(231, 83)
        Me.Panel2.TabIndex = 14
        '
        'txtDropoffRequestedAddress
        '
        Me.txtDropoffRequestedAddress.AlwaysReadOnly = True
        Me.txtDropoffRequestedAddress.Location = New System.Drawing.Point(5, 6)
        Me.txtDropoffRequestedAddress.Multiline = True
        Me.txtDropoffRequestedAddress.Name = "txtDropoffRequestedAddress"
        Me.txtDropoffRequestedAddress.ReadOnly = True
        Me.txtDropoffRequestedAddress.Size = New System.Drawing.Size(221, 73)
        Me.txtDropoffRequestedAddress.TabIndex = 0
        Me.txtDropoffRequestedAddress.TabStop = False
        '
        'lnkEditPickupRequestedAddress
        '
        Me.lnkEditPickupRequestedAddress.AutoSize = True
        Me.lnkEditPickupRequestedAddress.Location = New System.Drawing.Point(11, 85)
        Me.lnkEditPickupRequestedAddress.Name = "lnkEditPickupRequestedAddress"
        Me.lnkEditPickupRequestedAddress.Size = New System.Drawing.Size(223, 13)
        Me.lnkEditPickupRequestedAddress.TabIndex = 11
        Me.lnkEditPickupRequestedAddress.TabStop = True
        Me.lnkEditPickupRequestedAddress.Text = "Orig. Requested Pickup Location/Instructions"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtPickupRequestedAddress)
        Me.Panel1.Location = New System.Drawing.Point(11, 97)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 83)
        Me.Panel1.TabIndex = 12
        '
        'txtPickupRequestedAddress
        '
        Me.txtPickupRequestedAddress.AlwaysReadOnly = True
        Me.txtPickupRequestedAddress.Location = New System.Drawing.Point(5, 6)
        Me.txtPickupRequestedAddress.Multiline = True
        Me.txtPickupRequestedAddress.Name = "txtPickupRequestedAddress"
        Me.txtPickupRequestedAddress.ReadOnly = True
        Me.txtPickupRequestedAddress.Size = New System.Drawing.Size(203, 73)
        Me.txtPickupRequestedAddress.TabIndex = 0
        Me.txtPickupRequestedAddress.TabStop = False
        '
        'timDropoffRequestedBegin
        '
        Me.timDropoffRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedBegin.Location = New System.Drawing.Point(187, 255)
        Me.timDropoffRequestedBegin.Name = "timDropoffRequestedBegin"
        Me.timDropoffRequestedBegin.ReadOnly = False
        Me.timDropoffRequestedBegin.Size = New System.Drawing.Size(72, 21)
        Me.timDropoffRequestedBegin.TabIndex = 32
        Me.timDropoffRequestedBegin.Value = ""
        '
        'timPickupRequestedBegin
        '
        Me.timPickupRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedBegin.Location = New System.Drawing.Point(324, 208)
        Me.timPickupRequestedBegin.Name = "timPickupRequestedBegin"
        Me.timPickupRequestedBegin.ReadOnly = False
        Me.timPickupRequestedBegin.Size = New System.Drawing.Size(72, 21)
        Me.timPickupRequestedBegin.TabIndex = 23
        Me.timPickupRequestedBegin.Value = ""
        '
        'datDropoffRequested
        '
        Me.datDropoffRequested.DateFormat = "MM/dd/yyyy"
        Me.datDropoffRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffRequested.IntValue = 20030102
        Me.datDropoffRequested.Location = New System.Drawing.Point(96, 255)
        Me.datDropoffRequested.Name = "datDropoffRequested"
        Me.datDropoffRequested.ReadOnly = False
        Me.datDropoffRequested.Size = New System.Drawing.Size(88, 21)
        Me.datDropoffRequested.TabIndex = 31
        Me.datDropoffRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(208, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Scheduling Status:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactName
        '
        Me.txtOrderContactName.BackColor = System.Drawing.Color.MediumAquamarine
        Me.txtOrderContactName.ContactType = "Order"
        Me.txtOrderContactName.Location = New System.Drawing.Point(211, 13)
        Me.txtOrderContactName.Name = "txtOrderContactName"
        Me.txtOrderContactName.NameIsReadOnly = True
        Me.txtOrderContactName.ParentForm = Me
        Me.txtOrderContactName.ReadOnly = True
        Me.txtOrderContactName.Size = New System.Drawing.Size(260, 21)
        Me.txtOrderContactName.TabIndex = 2
        '
        'lnkGetOrderContactCode
        '
        Me.lnkGetOrderContactCode.AutoSize = True
        Me.lnkGetOrderContactCode.Location = New System.Drawing.Point(8, 13)
        Me.lnkGetOrderContactCode.Name = "lnkGetOrderContactCode"
        Me.lnkGetOrderContactCode.Size = New System.Drawing.Size(66, 13)
        Me.lnkGetOrderContactCode.TabIndex = 0
        Me.lnkGetOrderContactCode.TabStop = True
        Me.lnkGetOrderContactCode.Text = "Ordered By:"
        '
        'txtOrderContactCode
        '
        Me.txtOrderContactCode.AcceptsReturn = True
        Me.txtOrderContactCode.AlwaysReadOnly = False
        Me.txtOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderContactCode.Location = New System.Drawing.Point(96, 13)
        Me.txtOrderContactCode.MaxLength = 0
        Me.txtOrderContactCode.Name = "txtOrderContactCode"
        Me.txtOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactCode.Size = New System.Drawing.Size(110, 21)
        Me.txtOrderContactCode.TabIndex = 1
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(476, 40)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 35
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(476, 15)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(48, 16)
        Me.lnkOk.TabIndex = 34
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'datPickupRequested
        '
        Me.datPickupRequested.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequested.IntValue = 20030102
        Me.datPickupRequested.Location = New System.Drawing.Point(233, 208)
        Me.datPickupRequested.Name = "datPickupRequested"
        Me.datPickupRequested.ReadOnly = False
        Me.datPickupRequested.Size = New System.Drawing.Size(88, 21)
        Me.datPickupRequested.TabIndex = 22
        Me.datPickupRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(208, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "P/U:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(257, 259)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "to"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(394, 213)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "to"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLoadOrderStatus
        '
        Me.txtLoadOrderStatus.AlwaysReadOnly = True
        Me.txtLoadOrderStatus.Location = New System.Drawing.Point(90, 87)
        Me.txtLoadOrderStatus.Name = "txtLoadOrderStatus"
        Me.txtLoadOrderStatus.ReadOnly = True
        Me.txtLoadOrderStatus.Size = New System.Drawing.Size(110, 21)
        Me.txtLoadOrderStatus.TabIndex = 7
        Me.txtLoadOrderStatus.TabStop = False
        '
        'tfdecFreightValue
        '
        Me.tfdecFreightValue.AlwaysReadOnly = False
        Me.tfdecFreightValue.ClearOnZero = False
        Me.tfdecFreightValue.DecimalCharacter = "."
        Me.tfdecFreightValue.Location = New System.Drawing.Point(90, 38)
        Me.tfdecFreightValue.Name = "tfdecFreightValue"
        Me.tfdecFreightValue.NumberOfDecimals = 2
        Me.tfdecFreightValue.Size = New System.Drawing.Size(73, 21)
        Me.tfdecFreightValue.TabIndex = 3
        Me.tfdecFreightValue.Text = "0.00"
        Me.tfdecFreightValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecFreightValue.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Freight Value:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecProductCostAmount
        '
        Me.tfdecProductCostAmount.AlwaysReadOnly = False
        Me.tfdecProductCostAmount.ClearOnZero = False
        Me.tfdecProductCostAmount.DecimalCharacter = "."
        Me.tfdecProductCostAmount.Location = New System.Drawing.Point(266, 13)
        Me.tfdecProductCostAmount.Name = "tfdecProductCostAmount"
        Me.tfdecProductCostAmount.NumberOfDecimals = 2
        Me.tfdecProductCostAmount.Size = New System.Drawing.Size(73, 21)
        Me.tfdecProductCostAmount.TabIndex = 11
        Me.tfdecProductCostAmount.Text = "0.00"
        Me.tfdecProductCostAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecProductCostAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(168, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(73, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Product Cost:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecProductChargeAmount
        '
        Me.tfdecProductChargeAmount.AlwaysReadOnly = False
        Me.tfdecProductChargeAmount.ClearOnZero = False
        Me.tfdecProductChargeAmount.DecimalCharacter = "."
        Me.tfdecProductChargeAmount.Location = New System.Drawing.Point(90, 13)
        Me.tfdecProductChargeAmount.Name = "tfdecProductChargeAmount"
        Me.tfdecProductChargeAmount.NumberOfDecimals = 2
        Me.tfdecProductChargeAmount.Size = New System.Drawing.Size(73, 21)
        Me.tfdecProductChargeAmount.TabIndex = 1
        Me.tfdecProductChargeAmount.Text = "0.00"
        Me.tfdecProductChargeAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecProductChargeAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Sales Revenue:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Order Status:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkDistance
        '
        Me.lnkDistance.AutoSize = True
        Me.lnkDistance.Location = New System.Drawing.Point(345, 13)
        Me.lnkDistance.Name = "lnkDistance"
        Me.lnkDistance.Size = New System.Drawing.Size(47, 13)
        Me.lnkDistance.TabIndex = 14
        Me.lnkDistance.TabStop = True
        Me.lnkDistance.Text = "Mileage:"
        '
        'tfdecTotalLength
        '
        Me.tfdecTotalLength.AlwaysReadOnly = False
        Me.tfdecTotalLength.ClearOnZero = True
        Me.tfdecTotalLength.DecimalCharacter = "."
        Me.tfdecTotalLength.Location = New System.Drawing.Point(437, 37)
        Me.tfdecTotalLength.Name = "tfdecTotalLength"
        Me.tfdecTotalLength.NumberOfDecimals = 2
        Me.tfdecTotalLength.Size = New System.Drawing.Size(74, 21)
        Me.tfdecTotalLength.TabIndex = 17
        Me.tfdecTotalLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalLength.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblTotalLength
        '
        Me.lblTotalLength.AutoSize = True
        Me.lblTotalLength.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalLength.Location = New System.Drawing.Point(345, 37)
        Me.lblTotalLength.Name = "lblTotalLength"
        Me.lblTotalLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalLength.Size = New System.Drawing.Size(71, 13)
        Me.lblTotalLength.TabIndex = 16
        Me.lblTotalLength.Text = "Total Length:"
        Me.lblTotalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderSourceDescription
        '
        Me.txtOrderSourceDescription.AlwaysReadOnly = True
        Me.txtOrderSourceDescription.Location = New System.Drawing.Point(90, 63)
        Me.txtOrderSourceDescription.Name = "txtOrderSourceDescription"
        Me.txtOrderSourceDescription.ReadOnly = True
        Me.txtOrderSourceDescription.Size = New System.Drawing.Size(166, 21)
        Me.txtOrderSourceDescription.TabIndex = 5
        Me.txtOrderSourceDescription.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Order Source:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(437, 13)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 1
        Me.tfdecMileage.Size = New System.Drawing.Size(74, 21)
        Me.tfdecMileage.TabIndex = 15
        Me.tfdecMileage.Text = "0.0"
        Me.tfdecMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecFreightAllowance
        '
        Me.tfdecFreightAllowance.AlwaysReadOnly = False
        Me.tfdecFreightAllowance.ClearOnZero = False
        Me.tfdecFreightAllowance.DecimalCharacter = "."
        Me.tfdecFreightAllowance.Location = New System.Drawing.Point(266, 38)
        Me.tfdecFreightAllowance.Name = "tfdecFreightAllowance"
        Me.tfdecFreightAllowance.NumberOfDecimals = 2
        Me.tfdecFreightAllowance.Size = New System.Drawing.Size(73, 21)
        Me.tfdecFreightAllowance.TabIndex = 13
        Me.tfdecFreightAllowance.Text = "0.00"
        Me.tfdecFreightAllowance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecFreightAllowance.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(168, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Freight Allowance:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panTotals
        '
        Me.panTotals.Controls.Add(Me.lblTotalCubeData)
        Me.panTotals.Controls.Add(Me.lblTotalCube)
        Me.panTotals.Controls.Add(Me.lblTotalDimWeightData)
        Me.panTotals.Controls.Add(Me.lblTotalDimWeight)
        Me.panTotals.Controls.Add(Me.lblTotalPalletsData)
        Me.panTotals.Controls.Add(Me.lblTotalPallets)
        Me.panTotals.Controls.Add(Me.lblTotalPiecesData)
        Me.panTotals.Controls.Add(Me.lblTotalActualWeightData)
        Me.panTotals.Controls.Add(Me.lblTotalActualWeight)
        Me.panTotals.Controls.Add(Me.lblTotalPieces)
        Me.panTotals.Location = New System.Drawing.Point(6, 114)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(508, 24)
        Me.panTotals.TabIndex = 1
        '
        'lblTotalCubeData
        '
        Me.lblTotalCubeData.AutoSize = True
        Me.lblTotalCubeData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCubeData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCubeData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCubeData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCubeData.Location = New System.Drawing.Point(462, 4)
        Me.lblTotalCubeData.Name = "lblTotalCubeData"
        Me.lblTotalCubeData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCubeData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalCubeData.TabIndex = 9
        Me.lblTotalCubeData.Text = "0.0"
        Me.lblTotalCubeData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalCube
        '
        Me.lblTotalCube.AutoSize = True
        Me.lblTotalCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCube.Location = New System.Drawing.Point(414, 4)
        Me.lblTotalCube.Name = "lblTotalCube"
        Me.lblTotalCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCube.Size = New System.Drawing.Size(36, 13)
        Me.lblTotalCube.TabIndex = 8
        Me.lblTotalCube.Text = "Cube:"
        Me.lblTotalCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalDimWeightData
        '
        Me.lblTotalDimWeightData.AutoSize = True
        Me.lblTotalDimWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeightData.Location = New System.Drawing.Point(382, 4)
        Me.lblTotalDimWeightData.Name = "lblTotalDimWeightData"
        Me.lblTotalDimWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalDimWeightData.TabIndex = 7
        Me.lblTotalDimWeightData.Text = "0.0"
        Me.lblTotalDimWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalDimWeight
        '
        Me.lblTotalDimWeight.AutoSize = True
        Me.lblTotalDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalDimWeight.Location = New System.Drawing.Point(310, 4)
        Me.lblTotalDimWeight.Name = "lblTotalDimWeight"
        Me.lblTotalDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalDimWeight.Size = New System.Drawing.Size(65, 13)
        Me.lblTotalDimWeight.TabIndex = 6
        Me.lblTotalDimWeight.Text = "Dim Weight:"
        Me.lblTotalDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPalletsData
        '
        Me.lblTotalPalletsData.AutoSize = True
        Me.lblTotalPalletsData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPalletsData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPalletsData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPalletsData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPalletsData.Location = New System.Drawing.Point(78, 4)
        Me.lblTotalPalletsData.Name = "lblTotalPalletsData"
        Me.lblTotalPalletsData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPalletsData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalPalletsData.TabIndex = 1
        Me.lblTotalPalletsData.Text = "0.0"
        Me.lblTotalPalletsData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalPallets
        '
        Me.lblTotalPallets.AutoSize = True
        Me.lblTotalPallets.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPallets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPallets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPallets.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotalPallets.Location = New System.Drawing.Point(0, 4)
        Me.lblTotalPallets.Name = "lblTotalPallets"
        Me.lblTotalPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPallets.Size = New System.Drawing.Size(79, 13)
        Me.lblTotalPallets.TabIndex = 0
        Me.lblTotalPallets.Text = "Handling Units:"
        Me.lblTotalPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPiecesData
        '
        Me.lblTotalPiecesData.AutoSize = True
        Me.lblTotalPiecesData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPiecesData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPiecesData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPiecesData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPiecesData.Location = New System.Drawing.Point(166, 4)
        Me.lblTotalPiecesData.Name = "lblTotalPiecesData"
        Me.lblTotalPiecesData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPiecesData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalPiecesData.TabIndex = 3
        Me.lblTotalPiecesData.Text = "0.0"
        Me.lblTotalPiecesData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalActualWeightData
        '
        Me.lblTotalActualWeightData.AutoSize = True
        Me.lblTotalActualWeightData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeightData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeightData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeightData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeightData.Location = New System.Drawing.Point(286, 4)
        Me.lblTotalActualWeightData.Name = "lblTotalActualWeightData"
        Me.lblTotalActualWeightData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeightData.Size = New System.Drawing.Size(23, 13)
        Me.lblTotalActualWeightData.TabIndex = 5
        Me.lblTotalActualWeightData.Text = "0.0"
        Me.lblTotalActualWeightData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalActualWeight
        '
        Me.lblTotalActualWeight.AutoSize = True
        Me.lblTotalActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeight.Location = New System.Drawing.Point(198, 4)
        Me.lblTotalActualWeight.Name = "lblTotalActualWeight"
        Me.lblTotalActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeight.Size = New System.Drawing.Size(78, 13)
        Me.lblTotalActualWeight.TabIndex = 4
        Me.lblTotalActualWeight.Text = "Actual Weight:"
        Me.lblTotalActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalPieces
        '
        Me.lblTotalPieces.AutoSize = True
        Me.lblTotalPieces.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalPieces.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTotalPieces.Location = New System.Drawing.Point(118, 4)
        Me.lblTotalPieces.Name = "lblTotalPieces"
        Me.lblTotalPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalPieces.Size = New System.Drawing.Size(41, 13)
        Me.lblTotalPieces.TabIndex = 2
        Me.lblTotalPieces.Text = "Pieces:"
        Me.lblTotalPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraActions
        '
        Me.fraActions.Controls.Add(Me.lnkToggleLoadOrderCanceled)
        Me.fraActions.Controls.Add(Me.lnkRoute)
        Me.fraActions.Controls.Add(Me.lnkCreateLoad)
        Me.fraActions.Controls.Add(Me.lnkCreateQuote)
        Me.fraActions.Location = New System.Drawing.Point(8, 511)
        Me.fraActions.Name = "fraActions"
        Me.fraActions.Size = New System.Drawing.Size(528, 46)
        Me.fraActions.TabIndex = 2
        Me.fraActions.TabStop = False
        Me.fraActions.Text = "Actions"
        '
        'lnkToggleLoadOrderCanceled
        '
        Me.lnkToggleLoadOrderCanceled.AutoSize = True
        Me.lnkToggleLoadOrderCanceled.Location = New System.Drawing.Point(381, 18)
        Me.lnkToggleLoadOrderCanceled.Name = "lnkToggleLoadOrderCanceled"
        Me.lnkToggleLoadOrderCanceled.Size = New System.Drawing.Size(70, 13)
        Me.lnkToggleLoadOrderCanceled.TabIndex = 3
        Me.lnkToggleLoadOrderCanceled.TabStop = True
        Me.lnkToggleLoadOrderCanceled.Text = "Cancel Order"
        '
        'lnkRoute
        '
        Me.lnkRoute.AutoSize = True
        Me.lnkRoute.Location = New System.Drawing.Point(285, 18)
        Me.lnkRoute.Name = "lnkRoute"
        Me.lnkRoute.Size = New System.Drawing.Size(74, 13)
        Me.lnkRoute.TabIndex = 2
        Me.lnkRoute.TabStop = True
        Me.lnkRoute.Text = "Assign Carrier"
        '
        'lnkCreateLoad
        '
        Me.lnkCreateLoad.AutoSize = True
        Me.lnkCreateLoad.Location = New System.Drawing.Point(159, 18)
        Me.lnkCreateLoad.Name = "lnkCreateLoad"
        Me.lnkCreateLoad.Size = New System.Drawing.Size(112, 13)
        Me.lnkCreateLoad.TabIndex = 1
        Me.lnkCreateLoad.TabStop = True
        Me.lnkCreateLoad.Text = "Create Available Load"
        '
        'lnkCreateQuote
        '
        Me.lnkCreateQuote.AutoSize = True
        Me.lnkCreateQuote.Location = New System.Drawing.Point(48, 18)
        Me.lnkCreateQuote.Name = "lnkCreateQuote"
        Me.lnkCreateQuote.Size = New System.Drawing.Size(97, 13)
        Me.lnkCreateQuote.TabIndex = 0
        Me.lnkCreateQuote.TabStop = True
        Me.lnkCreateQuote.Text = "Create New Quote"
        '
        'tabItems
        '
        Me.tabItems.Controls.Add(Me.pagItems)
        Me.tabItems.Controls.Add(Me.pagDetails)
        Me.tabItems.Controls.Add(Me.pagSpecialServices)
        Me.tabItems.Location = New System.Drawing.Point(8, 341)
        Me.tabItems.Name = "tabItems"
        Me.tabItems.SelectedIndex = 0
        Me.tabItems.Size = New System.Drawing.Size(528, 169)
        Me.tabItems.TabIndex = 1
        '
        'pagItems
        '
        Me.pagItems.BackColor = System.Drawing.SystemColors.Control
        Me.pagItems.Controls.Add(Me.dgvItems)
        Me.pagItems.Controls.Add(Me.panTotals)
        Me.pagItems.Location = New System.Drawing.Point(4, 22)
        Me.pagItems.Name = "pagItems"
        Me.pagItems.Padding = New System.Windows.Forms.Padding(3)
        Me.pagItems.Size = New System.Drawing.Size(520, 143)
        Me.pagItems.TabIndex = 0
        Me.pagItems.Text = "Items"
        '
        'dgvItems
        '
        Me.dgvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvItems.EnableHeadersVisualStyles = False
        Me.dgvItems.Location = New System.Drawing.Point(6, 6)
        Me.dgvItems.Name = "dgvItems"
        Me.dgvItems.RowHeadersWidth = 35
        Me.dgvItems.Size = New System.Drawing.Size(508, 106)
        Me.dgvItems.TabIndex = 2
        '
        'pagDetails
        '
        Me.pagDetails.BackColor = System.Drawing.SystemColors.Control
        Me.pagDetails.Controls.Add(Me.cboEquipmentType)
        Me.pagDetails.Controls.Add(Me.Label5)
        Me.pagDetails.Controls.Add(Me.fraPayment)
        Me.pagDetails.Controls.Add(Me.Label2)
        Me.pagDetails.Controls.Add(Me.tfdecFreightAllowance)
        Me.pagDetails.Controls.Add(Me.Label4)
        Me.pagDetails.Controls.Add(Me.tfdecProductChargeAmount)
        Me.pagDetails.Controls.Add(Me.txtLoadOrderStatus)
        Me.pagDetails.Controls.Add(Me.tfdecFreightValue)
        Me.pagDetails.Controls.Add(Me.Label11)
        Me.pagDetails.Controls.Add(Me.Label12)
        Me.pagDetails.Controls.Add(Me.Label10)
        Me.pagDetails.Controls.Add(Me.lnkDistance)
        Me.pagDetails.Controls.Add(Me.tfdecProductCostAmount)
        Me.pagDetails.Controls.Add(Me.tfdecTotalLength)
        Me.pagDetails.Controls.Add(Me.lblTotalLength)
        Me.pagDetails.Controls.Add(Me.txtOrderSourceDescription)
        Me.pagDetails.Controls.Add(Me.Label8)
        Me.pagDetails.Controls.Add(Me.tfdecMileage)
        Me.pagDetails.Location = New System.Drawing.Point(4, 22)
        Me.pagDetails.Name = "pagDetails"
        Me.pagDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.pagDetails.Size = New System.Drawing.Size(520, 143)
        Me.pagDetails.TabIndex = 1
        Me.pagDetails.Text = "Addl Details"
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(90, 110)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(166, 21)
        Me.cboEquipmentType.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Equip. Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraPayment
        '
        Me.fraPayment.Controls.Add(Me.lnkEditBillTo)
        Me.fraPayment.Controls.Add(Me.txtBillToContactName)
        Me.fraPayment.Controls.Add(Me.txtBillToContactCode)
        Me.fraPayment.Controls.Add(Me.opt3P)
        Me.fraPayment.Controls.Add(Me.optCOL)
        Me.fraPayment.Controls.Add(Me.optPPD)
        Me.fraPayment.Location = New System.Drawing.Point(263, 64)
        Me.fraPayment.Name = "fraPayment"
        Me.fraPayment.Size = New System.Drawing.Size(248, 69)
        Me.fraPayment.TabIndex = 18
        Me.fraPayment.TabStop = False
        Me.fraPayment.Text = "Freight Payment Terms"
        '
        'lnkEditBillTo
        '
        Me.lnkEditBillTo.AutoSize = True
        Me.lnkEditBillTo.Location = New System.Drawing.Point(114, 18)
        Me.lnkEditBillTo.Name = "lnkEditBillTo"
        Me.lnkEditBillTo.Size = New System.Drawing.Size(96, 13)
        Me.lnkEditBillTo.TabIndex = 9
        Me.lnkEditBillTo.TabStop = True
        Me.lnkEditBillTo.Text = "Edit Billing Address"
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(117, 46)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(118, 21)
        Me.txtBillToContactName.TabIndex = 4
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AcceptsReturn = True
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToContactCode.Location = New System.Drawing.Point(49, 46)
        Me.txtBillToContactCode.MaxLength = 0
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtBillToContactCode.TabIndex = 3
        '
        'opt3P
        '
        Me.opt3P.Location = New System.Drawing.Point(8, 46)
        Me.opt3P.Name = "opt3P"
        Me.opt3P.Size = New System.Drawing.Size(48, 16)
        Me.opt3P.TabIndex = 2
        Me.opt3P.Text = "3P"
        '
        'optCOL
        '
        Me.optCOL.Location = New System.Drawing.Point(8, 30)
        Me.optCOL.Name = "optCOL"
        Me.optCOL.Size = New System.Drawing.Size(112, 16)
        Me.optCOL.TabIndex = 1
        Me.optCOL.Text = "COL"
        '
        'optPPD
        '
        Me.optPPD.Location = New System.Drawing.Point(8, 15)
        Me.optPPD.Name = "optPPD"
        Me.optPPD.Size = New System.Drawing.Size(112, 16)
        Me.optPPD.TabIndex = 0
        Me.optPPD.Text = "PPD"
        '
        'pagSpecialServices
        '
        Me.pagSpecialServices.Controls.Add(Me.chkMNC)
        Me.pagSpecialServices.Controls.Add(Me.chkPSH)
        Me.pagSpecialServices.Controls.Add(Me.chkAPP)
        Me.pagSpecialServices.Controls.Add(Me.chkTSD)
        Me.pagSpecialServices.Controls.Add(Me.chkTSP)
        Me.pagSpecialServices.Controls.Add(Me.chkLAD)
        Me.pagSpecialServices.Controls.Add(Me.chkLAP)
        Me.pagSpecialServices.Controls.Add(Me.chkCSD)
        Me.pagSpecialServices.Controls.Add(Me.chkCSP)
        Me.pagSpecialServices.Controls.Add(Me.chkRES)
        Me.pagSpecialServices.Controls.Add(Me.chkREP)
        Me.pagSpecialServices.Controls.Add(Me.chkIDL)
        Me.pagSpecialServices.Controls.Add(Me.chkIPU)
        Me.pagSpecialServices.Controls.Add(Me.chkLFT)
        Me.pagSpecialServices.Controls.Add(Me.chkLGP)
        Me.pagSpecialServices.Controls.Add(Me.chkHAZ)
        Me.pagSpecialServices.Controls.Add(Me.chkAPT)
        Me.pagSpecialServices.Controls.Add(Me.chkAPD)
        Me.pagSpecialServices.Location = New System.Drawing.Point(4, 22)
        Me.pagSpecialServices.Name = "pagSpecialServices"
        Me.pagSpecialServices.Size = New System.Drawing.Size(520, 143)
        Me.pagSpecialServices.TabIndex = 2
        Me.pagSpecialServices.Text = "Special Services"
        Me.pagSpecialServices.UseVisualStyleBackColor = True
        '
        'chkPSH
        '
        Me.chkPSH.Location = New System.Drawing.Point(18, 119)
        Me.chkPSH.Name = "chkPSH"
        Me.chkPSH.Size = New System.Drawing.Size(142, 18)
        Me.chkPSH.TabIndex = 16
        Me.chkPSH.Text = "Protect From Freezing"
        '
        'chkAPP
        '
        Me.chkAPP.Location = New System.Drawing.Point(430, 94)
        Me.chkAPP.Name = "chkAPP"
        Me.chkAPP.Size = New System.Drawing.Size(126, 18)
        Me.chkAPP.TabIndex = 15
        Me.chkAPP.Text = "Airport Pickup"
        '
        'chkTSD
        '
        Me.chkTSD.Location = New System.Drawing.Point(430, 46)
        Me.chkTSD.Name = "chkTSD"
        Me.chkTSD.Size = New System.Drawing.Size(155, 18)
        Me.chkTSD.TabIndex = 13
        Me.chkTSD.Text = "Trade Show Delivery"
        '
        'chkTSP
        '
        Me.chkTSP.Location = New System.Drawing.Point(430, 22)
        Me.chkTSP.Name = "chkTSP"
        Me.chkTSP.Size = New System.Drawing.Size(148, 18)
        Me.chkTSP.TabIndex = 12
        Me.chkTSP.Text = "Trade Show Pickup"
        '
        'chkLAD
        '
        Me.chkLAD.Location = New System.Drawing.Point(278, 46)
        Me.chkLAD.Name = "chkLAD"
        Me.chkLAD.Size = New System.Drawing.Size(155, 18)
        Me.chkLAD.TabIndex = 9
        Me.chkLAD.Text = "Limited Access Delivery"
        '
        'chkLAP
        '
        Me.chkLAP.Location = New System.Drawing.Point(278, 22)
        Me.chkLAP.Name = "chkLAP"
        Me.chkLAP.Size = New System.Drawing.Size(148, 18)
        Me.chkLAP.TabIndex = 8
        Me.chkLAP.Text = "Limited Access Pickup"
        '
        'chkCSD
        '
        Me.chkCSD.Location = New System.Drawing.Point(278, 94)
        Me.chkCSD.Name = "chkCSD"
        Me.chkCSD.Size = New System.Drawing.Size(155, 18)
        Me.chkCSD.TabIndex = 11
        Me.chkCSD.Text = "Construction Site Delivery"
        '
        'chkCSP
        '
        Me.chkCSP.Location = New System.Drawing.Point(278, 70)
        Me.chkCSP.Name = "chkCSP"
        Me.chkCSP.Size = New System.Drawing.Size(148, 18)
        Me.chkCSP.TabIndex = 10
        Me.chkCSP.Text = "Construction Site Pickup"
        '
        'chkRES
        '
        Me.chkRES.Location = New System.Drawing.Point(152, 94)
        Me.chkRES.Name = "chkRES"
        Me.chkRES.Size = New System.Drawing.Size(122, 18)
        Me.chkRES.TabIndex = 7
        Me.chkRES.Text = "Residential Delivery"
        '
        'chkREP
        '
        Me.chkREP.Location = New System.Drawing.Point(152, 70)
        Me.chkREP.Name = "chkREP"
        Me.chkREP.Size = New System.Drawing.Size(119, 18)
        Me.chkREP.TabIndex = 6
        Me.chkREP.Text = "Residential Pickup"
        '
        'chkIDL
        '
        Me.chkIDL.Location = New System.Drawing.Point(18, 94)
        Me.chkIDL.Name = "chkIDL"
        Me.chkIDL.Size = New System.Drawing.Size(101, 18)
        Me.chkIDL.TabIndex = 3
        Me.chkIDL.Text = "Inside Delivery"
        '
        'chkIPU
        '
        Me.chkIPU.Location = New System.Drawing.Point(18, 70)
        Me.chkIPU.Name = "chkIPU"
        Me.chkIPU.Size = New System.Drawing.Size(99, 18)
        Me.chkIPU.TabIndex = 2
        Me.chkIPU.Text = "Inside Pickup"
        '
        'chkLFT
        '
        Me.chkLFT.Location = New System.Drawing.Point(152, 46)
        Me.chkLFT.Name = "chkLFT"
        Me.chkLFT.Size = New System.Drawing.Size(113, 18)
        Me.chkLFT.TabIndex = 5
        Me.chkLFT.Text = "Lift Gate Delivery"
        '
        'chkLGP
        '
        Me.chkLGP.Location = New System.Drawing.Point(152, 22)
        Me.chkLGP.Name = "chkLGP"
        Me.chkLGP.Size = New System.Drawing.Size(102, 18)
        Me.chkLGP.TabIndex = 4
        Me.chkLGP.Text = "Lift Gate Pickup"
        '
        'chkHAZ
        '
        Me.chkHAZ.Location = New System.Drawing.Point(430, 69)
        Me.chkHAZ.Name = "chkHAZ"
        Me.chkHAZ.Size = New System.Drawing.Size(126, 18)
        Me.chkHAZ.TabIndex = 14
        Me.chkHAZ.Text = "Hazardous Materials"
        '
        'chkAPT
        '
        Me.chkAPT.Location = New System.Drawing.Point(18, 22)
        Me.chkAPT.Name = "chkAPT"
        Me.chkAPT.Size = New System.Drawing.Size(128, 18)
        Me.chkAPT.TabIndex = 0
        Me.chkAPT.Text = "Appointment Pickup"
        '
        'chkAPD
        '
        Me.chkAPD.AutoSize = True
        Me.chkAPD.Location = New System.Drawing.Point(18, 46)
        Me.chkAPD.Name = "chkAPD"
        Me.chkAPD.Size = New System.Drawing.Size(129, 17)
        Me.chkAPD.TabIndex = 1
        Me.chkAPD.Text = "Appointment Delivery"
        '
        'chkMNC
        '
        Me.chkMNC.Location = New System.Drawing.Point(152, 118)
        Me.chkMNC.Name = "chkMNC"
        Me.chkMNC.Size = New System.Drawing.Size(142, 18)
        Me.chkMNC.TabIndex = 17
        Me.chkMNC.Text = "Notify Consignee"
        '
        'frmLoadOrder
        '
        Me.ClientSize = New System.Drawing.Size(542, 562)
        Me.Controls.Add(Me.tabItems)
        Me.Controls.Add(Me.fraActions)
        Me.Controls.Add(Me.fraPO)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(558, 600)
        Me.Name = "frmLoadOrder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Order Information"
        Me.fraPO.ResumeLayout(False)
        Me.fraPO.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.fraActions.ResumeLayout(False)
        Me.fraActions.PerformLayout()
        Me.tabItems.ResumeLayout(False)
        Me.pagItems.ResumeLayout(False)
        CType(Me.dgvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pagDetails.ResumeLayout(False)
        Me.pagDetails.PerformLayout()
        Me.fraPayment.ResumeLayout(False)
        Me.fraPayment.PerformLayout()
        Me.pagSpecialServices.ResumeLayout(False)
        Me.pagSpecialServices.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
