Partial Class frmLoadOrderDownload
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraShipper = New System.Windows.Forms.GroupBox
        Me.lnkNewShipperContact = New System.Windows.Forms.LinkLabel
        Me.txtShipperZip = New PRILAVEX.ctlTFTextBox
        Me.txtShipperCountry = New PRILAVEX.ctlTFTextBox
        Me.txtShipperState = New PRILAVEX.ctlTFTextBox
        Me.txtShipperCity = New PRILAVEX.ctlTFTextBox
        Me.txtShipperStreet = New PRILAVEX.ctlTFTextBox
        Me.txtShipperName = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblContactName = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtShipperContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetShipperContactCode = New System.Windows.Forms.LinkLabel
        Me.txtShipperContactCode = New PRILAVEX.ctlTFTextBox
        Me.fraGeneralInfo = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.lnkRerate = New System.Windows.Forms.LinkLabel
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtQuotedCarrierRate = New PRILAVEX.ctlTFTextBox
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.txtPickup = New PRILAVEX.ctlTFTextBox
        Me.txtDelivery = New PRILAVEX.ctlTFTextBox
        Me.lblPickup = New System.Windows.Forms.Label
        Me.lblDelivery = New System.Windows.Forms.Label
        Me.txtShipmentType = New PRILAVEX.ctlTFTextBox
        Me.txtInboundOrOutbound = New PRILAVEX.ctlTFTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblInboundOrOutbound = New System.Windows.Forms.Label
        Me.fraItems = New System.Windows.Forms.GroupBox
        Me.tfdecPallets = New PRILAVEX.ctlTFDecimal
        Me.lblPallets = New System.Windows.Forms.Label
        Me.tfdecPieces = New PRILAVEX.ctlTFDecimal
        Me.grdItems = New System.Windows.Forms.DataGrid
        Me.tfdecWeight = New PRILAVEX.ctlTFDecimal
        Me.lblWeight = New System.Windows.Forms.Label
        Me.lblPieces = New System.Windows.Forms.Label
        Me.fraConsignee = New System.Windows.Forms.GroupBox
        Me.lnkNewConsigneeContact = New System.Windows.Forms.LinkLabel
        Me.txtConsigneeZip = New PRILAVEX.ctlTFTextBox
        Me.txtConsigneeCountry = New PRILAVEX.ctlTFTextBox
        Me.txtConsigneeState = New PRILAVEX.ctlTFTextBox
        Me.txtConsigneeCity = New PRILAVEX.ctlTFTextBox
        Me.txtConsigneeStreet = New PRILAVEX.ctlTFTextBox
        Me.txtConsigneeName = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtConsigneeContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetConsigneeContactCode = New System.Windows.Forms.LinkLabel
        Me.txtConsigneeContactCode = New PRILAVEX.ctlTFTextBox
        Me.fraBillTo = New System.Windows.Forms.GroupBox
        Me.lnkNewBillToContact = New System.Windows.Forms.LinkLabel
        Me.txtBillToZip = New PRILAVEX.ctlTFTextBox
        Me.txtBillToCountry = New PRILAVEX.ctlTFTextBox
        Me.txtBillToState = New PRILAVEX.ctlTFTextBox
        Me.txtBillToCity = New PRILAVEX.ctlTFTextBox
        Me.txtBillToStreet = New PRILAVEX.ctlTFTextBox
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox
        Me.lnkShopCarriers = New System.Windows.Forms.LinkLabel
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboRateToUse = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtEquipmentType = New PRILAVEX.ctlTFTextBox
        Me.fraShipper.SuspendLayout()
        Me.fraGeneralInfo.SuspendLayout()
        Me.fraItems.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraConsignee.SuspendLayout()
        Me.fraBillTo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraShipper
        '
        Me.fraShipper.BackColor = System.Drawing.SystemColors.Control
        Me.fraShipper.Controls.Add(Me.lnkNewShipperContact)
        Me.fraShipper.Controls.Add(Me.txtShipperZip)
        Me.fraShipper.Controls.Add(Me.txtShipperCountry)
        Me.fraShipper.Controls.Add(Me.txtShipperState)
        Me.fraShipper.Controls.Add(Me.txtShipperCity)
        Me.fraShipper.Controls.Add(Me.txtShipperStreet)
        Me.fraShipper.Controls.Add(Me.txtShipperName)
        Me.fraShipper.Controls.Add(Me.Label1)
        Me.fraShipper.Controls.Add(Me.lblContactName)
        Me.fraShipper.Controls.Add(Me.lblAddress1)
        Me.fraShipper.Controls.Add(Me.lblCity)
        Me.fraShipper.Controls.Add(Me.lblState)
        Me.fraShipper.Controls.Add(Me.lblZip)
        Me.fraShipper.Controls.Add(Me.txtShipperContactName)
        Me.fraShipper.Controls.Add(Me.lnkGetShipperContactCode)
        Me.fraShipper.Controls.Add(Me.txtShipperContactCode)
        Me.fraShipper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraShipper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraShipper.Location = New System.Drawing.Point(8, 8)
        Me.fraShipper.Name = "fraShipper"
        Me.fraShipper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraShipper.Size = New System.Drawing.Size(368, 192)
        Me.fraShipper.TabIndex = 0
        Me.fraShipper.TabStop = False
        Me.fraShipper.Text = "Shipper"
        '
        'lnkNewShipperContact
        '
        Me.lnkNewShipperContact.AutoSize = True
        Me.lnkNewShipperContact.Location = New System.Drawing.Point(248, 16)
        Me.lnkNewShipperContact.Name = "lnkNewShipperContact"
        Me.lnkNewShipperContact.Size = New System.Drawing.Size(109, 17)
        Me.lnkNewShipperContact.TabIndex = 3
        Me.lnkNewShipperContact.TabStop = True
        Me.lnkNewShipperContact.Text = "New Shipper Contact"
        '
        'txtShipperZip
        '
        Me.txtShipperZip.AlwaysReadOnly = True
        Me.txtShipperZip.Location = New System.Drawing.Point(280, 160)
        Me.txtShipperZip.Name = "txtShipperZip"
        Me.txtShipperZip.ReadOnly = True
        Me.txtShipperZip.Size = New System.Drawing.Size(80, 21)
        Me.txtShipperZip.TabIndex = 10
        Me.txtShipperZip.TabStop = False
        Me.txtShipperZip.Text = ""
        '
        'txtShipperCountry
        '
        Me.txtShipperCountry.AlwaysReadOnly = True
        Me.txtShipperCountry.Location = New System.Drawing.Point(72, 160)
        Me.txtShipperCountry.Name = "txtShipperCountry"
        Me.txtShipperCountry.ReadOnly = True
        Me.txtShipperCountry.Size = New System.Drawing.Size(120, 21)
        Me.txtShipperCountry.TabIndex = 9
        Me.txtShipperCountry.TabStop = False
        Me.txtShipperCountry.Text = ""
        '
        'txtShipperState
        '
        Me.txtShipperState.AlwaysReadOnly = True
        Me.txtShipperState.Location = New System.Drawing.Point(280, 136)
        Me.txtShipperState.Name = "txtShipperState"
        Me.txtShipperState.ReadOnly = True
        Me.txtShipperState.Size = New System.Drawing.Size(80, 21)
        Me.txtShipperState.TabIndex = 8
        Me.txtShipperState.TabStop = False
        Me.txtShipperState.Text = ""
        '
        'txtShipperCity
        '
        Me.txtShipperCity.AlwaysReadOnly = True
        Me.txtShipperCity.Location = New System.Drawing.Point(72, 136)
        Me.txtShipperCity.Name = "txtShipperCity"
        Me.txtShipperCity.ReadOnly = True
        Me.txtShipperCity.Size = New System.Drawing.Size(120, 21)
        Me.txtShipperCity.TabIndex = 7
        Me.txtShipperCity.TabStop = False
        Me.txtShipperCity.Text = ""
        '
        'txtShipperStreet
        '
        Me.txtShipperStreet.AlwaysReadOnly = True
        Me.txtShipperStreet.Location = New System.Drawing.Point(72, 88)
        Me.txtShipperStreet.Multiline = True
        Me.txtShipperStreet.Name = "txtShipperStreet"
        Me.txtShipperStreet.ReadOnly = True
        Me.txtShipperStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtShipperStreet.TabIndex = 6
        Me.txtShipperStreet.TabStop = False
        Me.txtShipperStreet.Text = ""
        '
        'txtShipperName
        '
        Me.txtShipperName.AlwaysReadOnly = True
        Me.txtShipperName.Location = New System.Drawing.Point(72, 64)
        Me.txtShipperName.Name = "txtShipperName"
        Me.txtShipperName.ReadOnly = True
        Me.txtShipperName.Size = New System.Drawing.Size(288, 21)
        Me.txtShipperName.TabIndex = 5
        Me.txtShipperName.TabStop = False
        Me.txtShipperName.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Country:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(8, 64)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(48, 17)
        Me.lblContactName.TabIndex = 54
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress1.Location = New System.Drawing.Point(8, 88)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress1.Size = New System.Drawing.Size(48, 17)
        Me.lblAddress1.TabIndex = 53
        Me.lblAddress1.Text = "Street:"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(8, 136)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(48, 17)
        Me.lblCity.TabIndex = 52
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
        Me.lblState.Location = New System.Drawing.Point(200, 136)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(70, 17)
        Me.lblState.TabIndex = 51
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.BackColor = System.Drawing.SystemColors.Control
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZip.Location = New System.Drawing.Point(200, 160)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZip.Size = New System.Drawing.Size(78, 17)
        Me.lblZip.TabIndex = 50
        Me.lblZip.Text = "Zip/Post Code:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipperContactName
        '
        Me.txtShipperContactName.AlwaysReadOnly = True
        Me.txtShipperContactName.Location = New System.Drawing.Point(72, 40)
        Me.txtShipperContactName.Name = "txtShipperContactName"
        Me.txtShipperContactName.ReadOnly = True
        Me.txtShipperContactName.Size = New System.Drawing.Size(288, 21)
        Me.txtShipperContactName.TabIndex = 4
        Me.txtShipperContactName.TabStop = False
        Me.txtShipperContactName.Text = ""
        '
        'lnkGetShipperContactCode
        '
        Me.lnkGetShipperContactCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetShipperContactCode.Name = "lnkGetShipperContactCode"
        Me.lnkGetShipperContactCode.Size = New System.Drawing.Size(64, 16)
        Me.lnkGetShipperContactCode.TabIndex = 1
        Me.lnkGetShipperContactCode.TabStop = True
        Me.lnkGetShipperContactCode.Text = "Contact:"
        '
        'txtShipperContactCode
        '
        Me.txtShipperContactCode.AcceptsReturn = True
        Me.txtShipperContactCode.AlwaysReadOnly = False
        Me.txtShipperContactCode.AutoSize = False
        Me.txtShipperContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperContactCode.Location = New System.Drawing.Point(72, 16)
        Me.txtShipperContactCode.MaxLength = 0
        Me.txtShipperContactCode.Name = "txtShipperContactCode"
        Me.txtShipperContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperContactCode.Size = New System.Drawing.Size(88, 19)
        Me.txtShipperContactCode.TabIndex = 2
        Me.txtShipperContactCode.Text = ""
        '
        'fraGeneralInfo
        '
        Me.fraGeneralInfo.Controls.Add(Me.txtEquipmentType)
        Me.fraGeneralInfo.Controls.Add(Me.Label19)
        Me.fraGeneralInfo.Controls.Add(Me.lnkRerate)
        Me.fraGeneralInfo.Controls.Add(Me.txtOrderNumber)
        Me.fraGeneralInfo.Controls.Add(Me.Label16)
        Me.fraGeneralInfo.Controls.Add(Me.Label15)
        Me.fraGeneralInfo.Controls.Add(Me.txtQuotedCarrierRate)
        Me.fraGeneralInfo.Controls.Add(Me.txtComments)
        Me.fraGeneralInfo.Controls.Add(Me.txtPickup)
        Me.fraGeneralInfo.Controls.Add(Me.txtDelivery)
        Me.fraGeneralInfo.Controls.Add(Me.lblPickup)
        Me.fraGeneralInfo.Controls.Add(Me.lblDelivery)
        Me.fraGeneralInfo.Controls.Add(Me.txtShipmentType)
        Me.fraGeneralInfo.Controls.Add(Me.txtInboundOrOutbound)
        Me.fraGeneralInfo.Controls.Add(Me.Label14)
        Me.fraGeneralInfo.Controls.Add(Me.lblInboundOrOutbound)
        Me.fraGeneralInfo.Location = New System.Drawing.Point(8, 392)
        Me.fraGeneralInfo.Name = "fraGeneralInfo"
        Me.fraGeneralInfo.Size = New System.Drawing.Size(568, 112)
        Me.fraGeneralInfo.TabIndex = 0
        Me.fraGeneralInfo.TabStop = False
        Me.fraGeneralInfo.Text = "General Information"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(144, 64)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(62, 17)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Equipment:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkRerate
        '
        Me.lnkRerate.AutoSize = True
        Me.lnkRerate.Location = New System.Drawing.Point(280, 88)
        Me.lnkRerate.Name = "lnkRerate"
        Me.lnkRerate.Size = New System.Drawing.Size(46, 16)
        Me.lnkRerate.TabIndex = 14
        Me.lnkRerate.TabStop = True
        Me.lnkRerate.Text = "Re-Rate"
        Me.lnkRerate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AlwaysReadOnly = True
        Me.txtOrderNumber.Location = New System.Drawing.Point(56, 64)
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.ReadOnly = True
        Me.txtOrderNumber.Size = New System.Drawing.Size(80, 20)
        Me.txtOrderNumber.TabIndex = 9
        Me.txtOrderNumber.TabStop = False
        Me.txtOrderNumber.Text = ""
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(48, 17)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Order #:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(48, 17)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Quoted:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtQuotedCarrierRate
        '
        Me.txtQuotedCarrierRate.AlwaysReadOnly = True
        Me.txtQuotedCarrierRate.Location = New System.Drawing.Point(56, 88)
        Me.txtQuotedCarrierRate.Name = "txtQuotedCarrierRate"
        Me.txtQuotedCarrierRate.ReadOnly = True
        Me.txtQuotedCarrierRate.Size = New System.Drawing.Size(216, 20)
        Me.txtQuotedCarrierRate.TabIndex = 13
        Me.txtQuotedCarrierRate.TabStop = False
        Me.txtQuotedCarrierRate.Text = ""
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = True
        Me.txtComments.Location = New System.Drawing.Point(336, 16)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.ReadOnly = True
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(216, 88)
        Me.txtComments.TabIndex = 44
        Me.txtComments.TabStop = False
        Me.txtComments.Text = ""
        '
        'txtPickup
        '
        Me.txtPickup.AlwaysReadOnly = True
        Me.txtPickup.Location = New System.Drawing.Point(216, 40)
        Me.txtPickup.Name = "txtPickup"
        Me.txtPickup.ReadOnly = True
        Me.txtPickup.Size = New System.Drawing.Size(112, 20)
        Me.txtPickup.TabIndex = 7
        Me.txtPickup.TabStop = False
        Me.txtPickup.Text = ""
        '
        'txtDelivery
        '
        Me.txtDelivery.AlwaysReadOnly = True
        Me.txtDelivery.Location = New System.Drawing.Point(216, 16)
        Me.txtDelivery.Name = "txtDelivery"
        Me.txtDelivery.ReadOnly = True
        Me.txtDelivery.Size = New System.Drawing.Size(112, 20)
        Me.txtDelivery.TabIndex = 3
        Me.txtDelivery.TabStop = False
        Me.txtDelivery.Text = ""
        '
        'lblPickup
        '
        Me.lblPickup.AutoSize = True
        Me.lblPickup.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickup.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickup.Location = New System.Drawing.Point(144, 40)
        Me.lblPickup.Name = "lblPickup"
        Me.lblPickup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickup.Size = New System.Drawing.Size(67, 17)
        Me.lblPickup.TabIndex = 6
        Me.lblPickup.Text = "Pickup Date:"
        Me.lblPickup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDelivery
        '
        Me.lblDelivery.AutoSize = True
        Me.lblDelivery.BackColor = System.Drawing.SystemColors.Control
        Me.lblDelivery.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelivery.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelivery.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelivery.Location = New System.Drawing.Point(144, 16)
        Me.lblDelivery.Name = "lblDelivery"
        Me.lblDelivery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelivery.Size = New System.Drawing.Size(75, 17)
        Me.lblDelivery.TabIndex = 2
        Me.lblDelivery.Text = "Delivery Date:"
        Me.lblDelivery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipmentType
        '
        Me.txtShipmentType.AlwaysReadOnly = True
        Me.txtShipmentType.Location = New System.Drawing.Point(56, 40)
        Me.txtShipmentType.Name = "txtShipmentType"
        Me.txtShipmentType.ReadOnly = True
        Me.txtShipmentType.Size = New System.Drawing.Size(80, 20)
        Me.txtShipmentType.TabIndex = 5
        Me.txtShipmentType.TabStop = False
        Me.txtShipmentType.Text = ""
        '
        'txtInboundOrOutbound
        '
        Me.txtInboundOrOutbound.AlwaysReadOnly = True
        Me.txtInboundOrOutbound.Location = New System.Drawing.Point(56, 16)
        Me.txtInboundOrOutbound.Name = "txtInboundOrOutbound"
        Me.txtInboundOrOutbound.ReadOnly = True
        Me.txtInboundOrOutbound.Size = New System.Drawing.Size(80, 20)
        Me.txtInboundOrOutbound.TabIndex = 1
        Me.txtInboundOrOutbound.TabStop = False
        Me.txtInboundOrOutbound.Text = ""
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(40, 17)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "MOP:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInboundOrOutbound
        '
        Me.lblInboundOrOutbound.BackColor = System.Drawing.SystemColors.Control
        Me.lblInboundOrOutbound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInboundOrOutbound.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInboundOrOutbound.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInboundOrOutbound.Location = New System.Drawing.Point(8, 16)
        Me.lblInboundOrOutbound.Name = "lblInboundOrOutbound"
        Me.lblInboundOrOutbound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInboundOrOutbound.Size = New System.Drawing.Size(40, 17)
        Me.lblInboundOrOutbound.TabIndex = 0
        Me.lblInboundOrOutbound.Text = "I/O:"
        Me.lblInboundOrOutbound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraItems
        '
        Me.fraItems.Controls.Add(Me.tfdecPallets)
        Me.fraItems.Controls.Add(Me.lblPallets)
        Me.fraItems.Controls.Add(Me.tfdecPieces)
        Me.fraItems.Controls.Add(Me.grdItems)
        Me.fraItems.Controls.Add(Me.tfdecWeight)
        Me.fraItems.Controls.Add(Me.lblWeight)
        Me.fraItems.Controls.Add(Me.lblPieces)
        Me.fraItems.Location = New System.Drawing.Point(384, 200)
        Me.fraItems.Name = "fraItems"
        Me.fraItems.Size = New System.Drawing.Size(368, 168)
        Me.fraItems.TabIndex = 33
        Me.fraItems.TabStop = False
        Me.fraItems.Text = "Items"
        '
        'tfdecPallets
        '
        Me.tfdecPallets.AlwaysReadOnly = True
        Me.tfdecPallets.ClearOnZero = False
        Me.tfdecPallets.DecimalCharacter = "."
        Me.tfdecPallets.Location = New System.Drawing.Point(64, 144)
        Me.tfdecPallets.Name = "tfdecPallets"
        Me.tfdecPallets.NumberOfDecimals = 2
        Me.tfdecPallets.ReadOnly = True
        Me.tfdecPallets.Size = New System.Drawing.Size(48, 20)
        Me.tfdecPallets.TabIndex = 83
        Me.tfdecPallets.Text = "0.00"
        Me.tfdecPallets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPallets.Value = New Decimal(0)
        '
        'lblPallets
        '
        Me.lblPallets.AutoSize = True
        Me.lblPallets.BackColor = System.Drawing.SystemColors.Control
        Me.lblPallets.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPallets.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPallets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPallets.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPallets.Location = New System.Drawing.Point(16, 144)
        Me.lblPallets.Name = "lblPallets"
        Me.lblPallets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPallets.Size = New System.Drawing.Size(40, 17)
        Me.lblPallets.TabIndex = 84
        Me.lblPallets.Text = "Pallets:"
        Me.lblPallets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecPieces
        '
        Me.tfdecPieces.AlwaysReadOnly = True
        Me.tfdecPieces.ClearOnZero = False
        Me.tfdecPieces.DecimalCharacter = "."
        Me.tfdecPieces.Location = New System.Drawing.Point(176, 144)
        Me.tfdecPieces.Name = "tfdecPieces"
        Me.tfdecPieces.NumberOfDecimals = 2
        Me.tfdecPieces.ReadOnly = True
        Me.tfdecPieces.Size = New System.Drawing.Size(48, 20)
        Me.tfdecPieces.TabIndex = 35
        Me.tfdecPieces.Text = "0.00"
        Me.tfdecPieces.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPieces.Value = New Decimal(0)
        '
        'grdItems
        '
        Me.grdItems.CaptionVisible = False
        Me.grdItems.DataMember = ""
        Me.grdItems.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdItems.Location = New System.Drawing.Point(8, 17)
        Me.grdItems.Name = "grdItems"
        Me.grdItems.Size = New System.Drawing.Size(352, 119)
        Me.grdItems.TabIndex = 34
        '
        'tfdecWeight
        '
        Me.tfdecWeight.AlwaysReadOnly = True
        Me.tfdecWeight.ClearOnZero = False
        Me.tfdecWeight.DecimalCharacter = "."
        Me.tfdecWeight.Location = New System.Drawing.Point(288, 144)
        Me.tfdecWeight.Name = "tfdecWeight"
        Me.tfdecWeight.NumberOfDecimals = 2
        Me.tfdecWeight.ReadOnly = True
        Me.tfdecWeight.Size = New System.Drawing.Size(72, 20)
        Me.tfdecWeight.TabIndex = 36
        Me.tfdecWeight.Text = "0.00"
        Me.tfdecWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecWeight.Value = New Decimal(0)
        '
        'lblWeight
        '
        Me.lblWeight.AutoSize = True
        Me.lblWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWeight.Location = New System.Drawing.Point(240, 144)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWeight.Size = New System.Drawing.Size(43, 17)
        Me.lblWeight.TabIndex = 82
        Me.lblWeight.Text = "Weight:"
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPieces
        '
        Me.lblPieces.AutoSize = True
        Me.lblPieces.BackColor = System.Drawing.SystemColors.Control
        Me.lblPieces.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPieces.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPieces.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPieces.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPieces.Location = New System.Drawing.Point(128, 144)
        Me.lblPieces.Name = "lblPieces"
        Me.lblPieces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPieces.Size = New System.Drawing.Size(39, 17)
        Me.lblPieces.TabIndex = 80
        Me.lblPieces.Text = "Pieces:"
        Me.lblPieces.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraConsignee
        '
        Me.fraConsignee.BackColor = System.Drawing.SystemColors.Control
        Me.fraConsignee.Controls.Add(Me.lnkNewConsigneeContact)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeZip)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeCountry)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeState)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeCity)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeStreet)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeName)
        Me.fraConsignee.Controls.Add(Me.Label2)
        Me.fraConsignee.Controls.Add(Me.Label3)
        Me.fraConsignee.Controls.Add(Me.Label4)
        Me.fraConsignee.Controls.Add(Me.Label5)
        Me.fraConsignee.Controls.Add(Me.Label6)
        Me.fraConsignee.Controls.Add(Me.Label7)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeContactName)
        Me.fraConsignee.Controls.Add(Me.lnkGetConsigneeContactCode)
        Me.fraConsignee.Controls.Add(Me.txtConsigneeContactCode)
        Me.fraConsignee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraConsignee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraConsignee.Location = New System.Drawing.Point(384, 8)
        Me.fraConsignee.Name = "fraConsignee"
        Me.fraConsignee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraConsignee.Size = New System.Drawing.Size(368, 192)
        Me.fraConsignee.TabIndex = 11
        Me.fraConsignee.TabStop = False
        Me.fraConsignee.Text = "Consignee"
        '
        'lnkNewConsigneeContact
        '
        Me.lnkNewConsigneeContact.AutoSize = True
        Me.lnkNewConsigneeContact.Location = New System.Drawing.Point(232, 16)
        Me.lnkNewConsigneeContact.Name = "lnkNewConsigneeContact"
        Me.lnkNewConsigneeContact.Size = New System.Drawing.Size(123, 17)
        Me.lnkNewConsigneeContact.TabIndex = 14
        Me.lnkNewConsigneeContact.TabStop = True
        Me.lnkNewConsigneeContact.Text = "New Consignee Contact"
        '
        'txtConsigneeZip
        '
        Me.txtConsigneeZip.AlwaysReadOnly = True
        Me.txtConsigneeZip.Location = New System.Drawing.Point(280, 160)
        Me.txtConsigneeZip.Name = "txtConsigneeZip"
        Me.txtConsigneeZip.ReadOnly = True
        Me.txtConsigneeZip.Size = New System.Drawing.Size(80, 21)
        Me.txtConsigneeZip.TabIndex = 21
        Me.txtConsigneeZip.TabStop = False
        Me.txtConsigneeZip.Text = ""
        '
        'txtConsigneeCountry
        '
        Me.txtConsigneeCountry.AlwaysReadOnly = True
        Me.txtConsigneeCountry.Location = New System.Drawing.Point(72, 160)
        Me.txtConsigneeCountry.Name = "txtConsigneeCountry"
        Me.txtConsigneeCountry.ReadOnly = True
        Me.txtConsigneeCountry.Size = New System.Drawing.Size(120, 21)
        Me.txtConsigneeCountry.TabIndex = 20
        Me.txtConsigneeCountry.TabStop = False
        Me.txtConsigneeCountry.Text = ""
        '
        'txtConsigneeState
        '
        Me.txtConsigneeState.AlwaysReadOnly = True
        Me.txtConsigneeState.Location = New System.Drawing.Point(280, 136)
        Me.txtConsigneeState.Name = "txtConsigneeState"
        Me.txtConsigneeState.ReadOnly = True
        Me.txtConsigneeState.Size = New System.Drawing.Size(80, 21)
        Me.txtConsigneeState.TabIndex = 19
        Me.txtConsigneeState.TabStop = False
        Me.txtConsigneeState.Text = ""
        '
        'txtConsigneeCity
        '
        Me.txtConsigneeCity.AlwaysReadOnly = True
        Me.txtConsigneeCity.Location = New System.Drawing.Point(72, 136)
        Me.txtConsigneeCity.Name = "txtConsigneeCity"
        Me.txtConsigneeCity.ReadOnly = True
        Me.txtConsigneeCity.Size = New System.Drawing.Size(120, 21)
        Me.txtConsigneeCity.TabIndex = 18
        Me.txtConsigneeCity.TabStop = False
        Me.txtConsigneeCity.Text = ""
        '
        'txtConsigneeStreet
        '
        Me.txtConsigneeStreet.AlwaysReadOnly = True
        Me.txtConsigneeStreet.Location = New System.Drawing.Point(72, 88)
        Me.txtConsigneeStreet.Multiline = True
        Me.txtConsigneeStreet.Name = "txtConsigneeStreet"
        Me.txtConsigneeStreet.ReadOnly = True
        Me.txtConsigneeStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtConsigneeStreet.TabIndex = 17
        Me.txtConsigneeStreet.TabStop = False
        Me.txtConsigneeStreet.Text = ""
        '
        'txtConsigneeName
        '
        Me.txtConsigneeName.AlwaysReadOnly = True
        Me.txtConsigneeName.Location = New System.Drawing.Point(72, 64)
        Me.txtConsigneeName.Name = "txtConsigneeName"
        Me.txtConsigneeName.ReadOnly = True
        Me.txtConsigneeName.Size = New System.Drawing.Size(288, 21)
        Me.txtConsigneeName.TabIndex = 16
        Me.txtConsigneeName.TabStop = False
        Me.txtConsigneeName.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(48, 17)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Country:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Street:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 17)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(200, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "State/Locale:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(200, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(78, 17)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "Zip/Post Code:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeContactName
        '
        Me.txtConsigneeContactName.AlwaysReadOnly = True
        Me.txtConsigneeContactName.Location = New System.Drawing.Point(72, 40)
        Me.txtConsigneeContactName.Name = "txtConsigneeContactName"
        Me.txtConsigneeContactName.ReadOnly = True
        Me.txtConsigneeContactName.Size = New System.Drawing.Size(288, 21)
        Me.txtConsigneeContactName.TabIndex = 15
        Me.txtConsigneeContactName.TabStop = False
        Me.txtConsigneeContactName.Text = ""
        '
        'lnkGetConsigneeContactCode
        '
        Me.lnkGetConsigneeContactCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetConsigneeContactCode.Name = "lnkGetConsigneeContactCode"
        Me.lnkGetConsigneeContactCode.Size = New System.Drawing.Size(64, 16)
        Me.lnkGetConsigneeContactCode.TabIndex = 12
        Me.lnkGetConsigneeContactCode.TabStop = True
        Me.lnkGetConsigneeContactCode.Text = "Contact:"
        '
        'txtConsigneeContactCode
        '
        Me.txtConsigneeContactCode.AcceptsReturn = True
        Me.txtConsigneeContactCode.AlwaysReadOnly = False
        Me.txtConsigneeContactCode.AutoSize = False
        Me.txtConsigneeContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeContactCode.Location = New System.Drawing.Point(72, 16)
        Me.txtConsigneeContactCode.MaxLength = 0
        Me.txtConsigneeContactCode.Name = "txtConsigneeContactCode"
        Me.txtConsigneeContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeContactCode.Size = New System.Drawing.Size(88, 19)
        Me.txtConsigneeContactCode.TabIndex = 13
        Me.txtConsigneeContactCode.Text = ""
        '
        'fraBillTo
        '
        Me.fraBillTo.BackColor = System.Drawing.SystemColors.Control
        Me.fraBillTo.Controls.Add(Me.lnkNewBillToContact)
        Me.fraBillTo.Controls.Add(Me.txtBillToZip)
        Me.fraBillTo.Controls.Add(Me.txtBillToCountry)
        Me.fraBillTo.Controls.Add(Me.txtBillToState)
        Me.fraBillTo.Controls.Add(Me.txtBillToCity)
        Me.fraBillTo.Controls.Add(Me.txtBillToStreet)
        Me.fraBillTo.Controls.Add(Me.txtBillToName)
        Me.fraBillTo.Controls.Add(Me.Label8)
        Me.fraBillTo.Controls.Add(Me.Label9)
        Me.fraBillTo.Controls.Add(Me.Label10)
        Me.fraBillTo.Controls.Add(Me.Label11)
        Me.fraBillTo.Controls.Add(Me.Label12)
        Me.fraBillTo.Controls.Add(Me.Label13)
        Me.fraBillTo.Controls.Add(Me.txtBillToContactName)
        Me.fraBillTo.Controls.Add(Me.lnkGetBillToCode)
        Me.fraBillTo.Controls.Add(Me.txtBillToContactCode)
        Me.fraBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraBillTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBillTo.Location = New System.Drawing.Point(8, 200)
        Me.fraBillTo.Name = "fraBillTo"
        Me.fraBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBillTo.Size = New System.Drawing.Size(368, 192)
        Me.fraBillTo.TabIndex = 22
        Me.fraBillTo.TabStop = False
        Me.fraBillTo.Text = "Bill To"
        '
        'lnkNewBillToContact
        '
        Me.lnkNewBillToContact.AutoSize = True
        Me.lnkNewBillToContact.Location = New System.Drawing.Point(248, 16)
        Me.lnkNewBillToContact.Name = "lnkNewBillToContact"
        Me.lnkNewBillToContact.Size = New System.Drawing.Size(102, 17)
        Me.lnkNewBillToContact.TabIndex = 25
        Me.lnkNewBillToContact.TabStop = True
        Me.lnkNewBillToContact.Text = "New Bill To Contact"
        '
        'txtBillToZip
        '
        Me.txtBillToZip.AlwaysReadOnly = True
        Me.txtBillToZip.Location = New System.Drawing.Point(280, 160)
        Me.txtBillToZip.Name = "txtBillToZip"
        Me.txtBillToZip.ReadOnly = True
        Me.txtBillToZip.Size = New System.Drawing.Size(80, 21)
        Me.txtBillToZip.TabIndex = 32
        Me.txtBillToZip.TabStop = False
        Me.txtBillToZip.Text = ""
        '
        'txtBillToCountry
        '
        Me.txtBillToCountry.AlwaysReadOnly = True
        Me.txtBillToCountry.Location = New System.Drawing.Point(72, 160)
        Me.txtBillToCountry.Name = "txtBillToCountry"
        Me.txtBillToCountry.ReadOnly = True
        Me.txtBillToCountry.Size = New System.Drawing.Size(120, 21)
        Me.txtBillToCountry.TabIndex = 31
        Me.txtBillToCountry.TabStop = False
        Me.txtBillToCountry.Text = ""
        '
        'txtBillToState
        '
        Me.txtBillToState.AlwaysReadOnly = True
        Me.txtBillToState.Location = New System.Drawing.Point(280, 136)
        Me.txtBillToState.Name = "txtBillToState"
        Me.txtBillToState.ReadOnly = True
        Me.txtBillToState.Size = New System.Drawing.Size(80, 21)
        Me.txtBillToState.TabIndex = 30
        Me.txtBillToState.TabStop = False
        Me.txtBillToState.Text = ""
        '
        'txtBillToCity
        '
        Me.txtBillToCity.AlwaysReadOnly = True
        Me.txtBillToCity.Location = New System.Drawing.Point(72, 136)
        Me.txtBillToCity.Name = "txtBillToCity"
        Me.txtBillToCity.ReadOnly = True
        Me.txtBillToCity.Size = New System.Drawing.Size(120, 21)
        Me.txtBillToCity.TabIndex = 29
        Me.txtBillToCity.TabStop = False
        Me.txtBillToCity.Text = ""
        '
        'txtBillToStreet
        '
        Me.txtBillToStreet.AlwaysReadOnly = True
        Me.txtBillToStreet.Location = New System.Drawing.Point(72, 88)
        Me.txtBillToStreet.Multiline = True
        Me.txtBillToStreet.Name = "txtBillToStreet"
        Me.txtBillToStreet.ReadOnly = True
        Me.txtBillToStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtBillToStreet.TabIndex = 28
        Me.txtBillToStreet.TabStop = False
        Me.txtBillToStreet.Text = ""
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(72, 64)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(288, 21)
        Me.txtBillToName.TabIndex = 27
        Me.txtBillToName.TabStop = False
        Me.txtBillToName.Text = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(48, 17)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Country:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "Name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(48, 17)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Street:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(48, 17)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "City:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(200, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(70, 17)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "State/Locale:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(200, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(78, 17)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Zip/Post Code:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(72, 40)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(288, 21)
        Me.txtBillToContactName.TabIndex = 26
        Me.txtBillToContactName.TabStop = False
        Me.txtBillToContactName.Text = ""
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(64, 16)
        Me.lnkGetBillToCode.TabIndex = 23
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Contact:"
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AcceptsReturn = True
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.AutoSize = False
        Me.txtBillToContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToContactCode.Location = New System.Drawing.Point(72, 16)
        Me.txtBillToContactCode.MaxLength = 0
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToContactCode.Size = New System.Drawing.Size(88, 19)
        Me.txtBillToContactCode.TabIndex = 24
        Me.txtBillToContactCode.Text = ""
        '
        'lnkShopCarriers
        '
        Me.lnkShopCarriers.AutoSize = True
        Me.lnkShopCarriers.Location = New System.Drawing.Point(688, 400)
        Me.lnkShopCarriers.Name = "lnkShopCarriers"
        Me.lnkShopCarriers.Size = New System.Drawing.Size(63, 16)
        Me.lnkShopCarriers.TabIndex = 54
        Me.lnkShopCarriers.TabStop = True
        Me.lnkShopCarriers.Text = "Shop Rates"
        Me.lnkShopCarriers.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(432, 372)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(176, 20)
        Me.txtAgentContactName.TabIndex = 55
        Me.txtAgentContactName.TabStop = False
        Me.txtAgentContactName.Text = ""
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(624, 440)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(128, 16)
        Me.lnkOk.TabIndex = 45
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Create New Load"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(624, 464)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(128, 16)
        Me.lnkCancel.TabIndex = 46
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Location = New System.Drawing.Point(384, 372)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(42, 17)
        Me.Label17.TabIndex = 85
        Me.Label17.Text = "Carrier:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRateToUse
        '
        Me.cboRateToUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateToUse.Location = New System.Drawing.Point(648, 372)
        Me.cboRateToUse.Name = "cboRateToUse"
        Me.cboRateToUse.Size = New System.Drawing.Size(104, 21)
        Me.cboRateToUse.TabIndex = 53
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Location = New System.Drawing.Point(616, 376)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(27, 17)
        Me.Label18.TabIndex = 86
        Me.Label18.Text = "Use:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentType
        '
        Me.txtEquipmentType.AlwaysReadOnly = True
        Me.txtEquipmentType.Location = New System.Drawing.Point(216, 64)
        Me.txtEquipmentType.Name = "txtEquipmentType"
        Me.txtEquipmentType.ReadOnly = True
        Me.txtEquipmentType.Size = New System.Drawing.Size(112, 20)
        Me.txtEquipmentType.TabIndex = 11
        Me.txtEquipmentType.TabStop = False
        Me.txtEquipmentType.Text = ""
        '
        'frmLoadOrderDownload
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 510)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtAgentContactName)
        Me.Controls.Add(Me.lnkShopCarriers)
        Me.Controls.Add(Me.cboRateToUse)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraBillTo)
        Me.Controls.Add(Me.fraConsignee)
        Me.Controls.Add(Me.fraItems)
        Me.Controls.Add(Me.fraGeneralInfo)
        Me.Controls.Add(Me.fraShipper)
        Me.MinimumSize = New System.Drawing.Size(768, 544)
        Me.Name = "frmLoadOrderDownload"
        Me.Text = "Downloaded Order"
        Me.fraShipper.ResumeLayout(False)
        Me.fraGeneralInfo.ResumeLayout(False)
        Me.fraItems.ResumeLayout(False)
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraConsignee.ResumeLayout(False)
        Me.fraBillTo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraShipper As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents fraItems As System.Windows.Forms.GroupBox
    Friend WithEvents tfdecPieces As ctlTFDecimal
    Friend WithEvents grdItems As System.Windows.Forms.DataGrid
    Friend WithEvents tfdecWeight As ctlTFDecimal
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents lblPieces As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtShipperZip As ctlTFTextBox
    Friend WithEvents txtShipperCountry As ctlTFTextBox
    Friend WithEvents txtShipperState As ctlTFTextBox
    Friend WithEvents txtShipperCity As ctlTFTextBox
    Friend WithEvents txtShipperStreet As ctlTFTextBox
    Friend WithEvents txtShipperName As ctlTFTextBox
    Friend WithEvents txtShipperContactName As ctlTFTextBox
    Friend WithEvents lnkGetShipperContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtShipperContactCode As ctlTFTextBox
    Friend WithEvents lnkNewShipperContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNewConsigneeContact As System.Windows.Forms.LinkLabel
    Friend WithEvents txtConsigneeStreet As ctlTFTextBox
    Friend WithEvents txtConsigneeName As ctlTFTextBox
    Friend WithEvents txtConsigneeContactName As ctlTFTextBox
    Friend WithEvents lnkGetConsigneeContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNewBillToContact As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToStreet As ctlTFTextBox
    Friend WithEvents txtBillToName As ctlTFTextBox
    Friend WithEvents txtBillToContactName As ctlTFTextBox
    Friend WithEvents txtConsigneeZip As ctlTFTextBox
    Friend WithEvents txtConsigneeCountry As ctlTFTextBox
    Friend WithEvents txtConsigneeState As ctlTFTextBox
    Friend WithEvents txtConsigneeCity As ctlTFTextBox
    Friend WithEvents txtBillToZip As ctlTFTextBox
    Friend WithEvents txtBillToCountry As ctlTFTextBox
    Friend WithEvents txtBillToState As ctlTFTextBox
    Friend WithEvents txtBillToCity As ctlTFTextBox
    Friend WithEvents fraGeneralInfo As System.Windows.Forms.GroupBox
    Friend WithEvents fraConsignee As System.Windows.Forms.GroupBox
    Friend WithEvents fraBillTo As System.Windows.Forms.GroupBox
    Public WithEvents lblInboundOrOutbound As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtInboundOrOutbound As ctlTFTextBox
    Friend WithEvents txtShipmentType As ctlTFTextBox
    Public WithEvents lblDelivery As System.Windows.Forms.Label
    Public WithEvents lblPickup As System.Windows.Forms.Label
    Friend WithEvents txtDelivery As ctlTFTextBox
    Friend WithEvents txtPickup As ctlTFTextBox
    Friend WithEvents txtComments As ctlTFTextBox
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtConsigneeContactCode As ctlTFTextBox
    Public WithEvents txtBillToContactCode As ctlTFTextBox
    Friend WithEvents lnkShopCarriers As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAgentContactName As ctlTFTextBox
    Friend WithEvents txtQuotedCarrierRate As ctlTFTextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecPallets As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblPallets As System.Windows.Forms.Label
    Friend WithEvents txtOrderNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboRateToUse As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lnkRerate As System.Windows.Forms.LinkLabel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtEquipmentType As PRILAVEX.ctlTFTextBox
End Class
