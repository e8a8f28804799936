<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBid
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grdCharges = New System.Windows.Forms.DataGrid
        Me.panCharges = New System.Windows.Forms.Panel
        Me.lblTotalAmount = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lblBidState = New System.Windows.Forms.Label
        Me.tfdecCube = New PRILAVEX.ctlTFDecimal
        Me.Label8 = New System.Windows.Forms.Label
        Me.tfdecPieces = New PRILAVEX.ctlTFDecimal
        Me.lblActualWeight = New System.Windows.Forms.Label
        Me.tfdecActualWeight = New PRILAVEX.ctlTFDecimal
        Me.Label6 = New System.Windows.Forms.Label
        Me.tfdecMileage = New PRILAVEX.ctlTFDecimal
        Me.tfdecPallets = New PRILAVEX.ctlTFDecimal
        Me.panCarrier = New System.Windows.Forms.Panel
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel
        Me.Label21 = New System.Windows.Forms.Label
        Me.datRateExpirationDateTime = New PRILAVEX.ctlTFDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtRateReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.cboContactService = New System.Windows.Forms.ComboBox
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAgentContactPersonName = New PRILAVEX.ctlTFTextBox
        Me.lnkStopContact = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.panOkCancel = New System.Windows.Forms.Panel
        Me.lnkPostingToggleActive = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lblCube = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.tfdecNumberOfStops = New PRILAVEX.ctlTFDecimal
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.timDropoffRequestedEnd = New PRILAVEX.ctlTFTime
        Me.lnkEditOrigin = New System.Windows.Forms.LinkLabel
        Me.lnkMileage = New System.Windows.Forms.LinkLabel
        Me.lnkEditDestination = New System.Windows.Forms.LinkLabel
        Me.fraRecipients = New System.Windows.Forms.GroupBox
        Me.ctlBidRecipients = New PRILAVEX.ctlTFBidRecipients
        Me.txtDestinationAddress = New PRILAVEX.ctlTFTextBox
        Me.txtOriginAddress = New PRILAVEX.ctlTFTextBox
        Me.timPickupRequestedEnd = New PRILAVEX.ctlTFTime
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.panPostingInfo = New System.Windows.Forms.Panel
        Me.lblPostingRemovedDate = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblPostingPostedDate = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblPostingIsActive = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.panBidInfo = New System.Windows.Forms.Panel
        Me.lblLength = New System.Windows.Forms.Label
        Me.tfdecLength = New PRILAVEX.ctlTFDecimal
        Me.lblBidAmount = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.tfdecBidAmount = New PRILAVEX.ctlTFDecimal
        Me.txtEquipmentRequirements = New PRILAVEX.ctlTFTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCommodityDescription = New PRILAVEX.ctlTFTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPackageTypeDescription = New PRILAVEX.ctlTFTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.timDropoffRequestedBegin = New PRILAVEX.ctlTFTime
        Me.timPickupRequestedBegin = New PRILAVEX.ctlTFTime
        Me.datDropoffRequested = New PRILAVEX.ctlTFDate
        Me.Label10 = New System.Windows.Forms.Label
        Me.datPickupRequested = New PRILAVEX.ctlTFDate
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDimWeight = New System.Windows.Forms.Label
        Me.tfdecDimWeight = New PRILAVEX.ctlTFDecimal
        Me.lblBidStatusLabel = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.tfdecServiceGuideTransitDays = New PRILAVEX.ctlTFDecimal
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panCharges.SuspendLayout()
        Me.panCarrier.SuspendLayout()
        Me.panOkCancel.SuspendLayout()
        Me.fraRecipients.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.panPostingInfo.SuspendLayout()
        Me.panBidInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdCharges
        '
        Me.grdCharges.CaptionVisible = False
        Me.grdCharges.DataMember = ""
        Me.grdCharges.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdCharges.Location = New System.Drawing.Point(3, 3)
        Me.grdCharges.Name = "grdCharges"
        Me.grdCharges.Size = New System.Drawing.Size(400, 112)
        Me.grdCharges.TabIndex = 0
        '
        'panCharges
        '
        Me.panCharges.Controls.Add(Me.grdCharges)
        Me.panCharges.Controls.Add(Me.lblTotalAmount)
        Me.panCharges.Location = New System.Drawing.Point(428, 31)
        Me.panCharges.Name = "panCharges"
        Me.panCharges.Size = New System.Drawing.Size(407, 137)
        Me.panCharges.TabIndex = 2
        '
        'lblTotalAmount
        '
        Me.lblTotalAmount.AutoSize = True
        Me.lblTotalAmount.Location = New System.Drawing.Point(357, 118)
        Me.lblTotalAmount.Name = "lblTotalAmount"
        Me.lblTotalAmount.Size = New System.Drawing.Size(46, 13)
        Me.lblTotalAmount.TabIndex = 1
        Me.lblTotalAmount.Text = "Amount:"
        Me.lblTotalAmount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(330, 5)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBidState
        '
        Me.lblBidState.AutoSize = True
        Me.lblBidState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBidState.Location = New System.Drawing.Point(261, 301)
        Me.lblBidState.Name = "lblBidState"
        Me.lblBidState.Size = New System.Drawing.Size(59, 13)
        Me.lblBidState.TabIndex = 41
        Me.lblBidState.Text = "Bid State"
        '
        'tfdecCube
        '
        Me.tfdecCube.AlwaysReadOnly = False
        Me.tfdecCube.ClearOnZero = False
        Me.tfdecCube.DecimalCharacter = "."
        Me.tfdecCube.Location = New System.Drawing.Point(344, 155)
        Me.tfdecCube.Name = "tfdecCube"
        Me.tfdecCube.NumberOfDecimals = 1
        Me.tfdecCube.Size = New System.Drawing.Size(56, 20)
        Me.tfdecCube.TabIndex = 29
        Me.tfdecCube.Text = "0.0"
        Me.tfdecCube.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(152, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Pieces:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecPieces
        '
        Me.tfdecPieces.AlwaysReadOnly = False
        Me.tfdecPieces.ClearOnZero = False
        Me.tfdecPieces.DecimalCharacter = "."
        Me.tfdecPieces.Location = New System.Drawing.Point(224, 136)
        Me.tfdecPieces.Name = "tfdecPieces"
        Me.tfdecPieces.NumberOfDecimals = 0
        Me.tfdecPieces.Size = New System.Drawing.Size(56, 20)
        Me.tfdecPieces.TabIndex = 21
        Me.tfdecPieces.Text = "0"
        Me.tfdecPieces.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblActualWeight
        '
        Me.lblActualWeight.AutoSize = True
        Me.lblActualWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblActualWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActualWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualWeight.Location = New System.Drawing.Point(6, 157)
        Me.lblActualWeight.Name = "lblActualWeight"
        Me.lblActualWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActualWeight.Size = New System.Drawing.Size(58, 13)
        Me.lblActualWeight.TabIndex = 24
        Me.lblActualWeight.Text = "Actual Wt:"
        Me.lblActualWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecActualWeight
        '
        Me.tfdecActualWeight.AlwaysReadOnly = False
        Me.tfdecActualWeight.ClearOnZero = False
        Me.tfdecActualWeight.DecimalCharacter = "."
        Me.tfdecActualWeight.Location = New System.Drawing.Point(93, 156)
        Me.tfdecActualWeight.Name = "tfdecActualWeight"
        Me.tfdecActualWeight.NumberOfDecimals = 0
        Me.tfdecActualWeight.Size = New System.Drawing.Size(56, 20)
        Me.tfdecActualWeight.TabIndex = 25
        Me.tfdecActualWeight.Text = "0"
        Me.tfdecActualWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Hdlg Units:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(93, 115)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 1
        Me.tfdecMileage.Size = New System.Drawing.Size(56, 20)
        Me.tfdecMileage.TabIndex = 15
        Me.tfdecMileage.Text = "0.0"
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecPallets
        '
        Me.tfdecPallets.AlwaysReadOnly = False
        Me.tfdecPallets.ClearOnZero = False
        Me.tfdecPallets.DecimalCharacter = "."
        Me.tfdecPallets.Location = New System.Drawing.Point(94, 136)
        Me.tfdecPallets.Name = "tfdecPallets"
        Me.tfdecPallets.NumberOfDecimals = 0
        Me.tfdecPallets.Size = New System.Drawing.Size(56, 20)
        Me.tfdecPallets.TabIndex = 19
        Me.tfdecPallets.Text = "0"
        Me.tfdecPallets.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'panCarrier
        '
        Me.panCarrier.Controls.Add(Me.tfdecServiceGuideTransitDays)
        Me.panCarrier.Controls.Add(Me.Label22)
        Me.panCarrier.Controls.Add(Me.txtBillToContactCode)
        Me.panCarrier.Controls.Add(Me.txtBillToContactName)
        Me.panCarrier.Controls.Add(Me.lnkGetBillToCode)
        Me.panCarrier.Controls.Add(Me.Label21)
        Me.panCarrier.Controls.Add(Me.datRateExpirationDateTime)
        Me.panCarrier.Controls.Add(Me.Label16)
        Me.panCarrier.Controls.Add(Me.txtRateReferenceNumber)
        Me.panCarrier.Controls.Add(Me.Label13)
        Me.panCarrier.Controls.Add(Me.txtReferenceNumber)
        Me.panCarrier.Controls.Add(Me.cboContactService)
        Me.panCarrier.Controls.Add(Me.txtAgentContactCode)
        Me.panCarrier.Controls.Add(Me.Label5)
        Me.panCarrier.Controls.Add(Me.txtAgentContactName)
        Me.panCarrier.Controls.Add(Me.lnkGetAgentCode)
        Me.panCarrier.Controls.Add(Me.Label2)
        Me.panCarrier.Controls.Add(Me.txtAgentContactPersonName)
        Me.panCarrier.Controls.Add(Me.lnkStopContact)
        Me.panCarrier.Controls.Add(Me.Label1)
        Me.panCarrier.Location = New System.Drawing.Point(6, 8)
        Me.panCarrier.Name = "panCarrier"
        Me.panCarrier.Size = New System.Drawing.Size(405, 136)
        Me.panCarrier.TabIndex = 0
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AcceptsReturn = True
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToContactCode.Location = New System.Drawing.Point(91, 49)
        Me.txtBillToContactCode.MaxLength = 0
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtBillToContactCode.TabIndex = 7
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(204, 49)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(196, 20)
        Me.txtBillToContactName.TabIndex = 9
        Me.txtBillToContactName.TabStop = False
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(5, 49)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetBillToCode.TabIndex = 6
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        Me.lnkGetBillToCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(164, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 13)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Name:"
        '
        'datRateExpirationDateTime
        '
        Me.datRateExpirationDateTime.DateFormat = "MM/dd/yyyy"
        Me.datRateExpirationDateTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datRateExpirationDateTime.IntValue = CType(20021220, Object)
        Me.datRateExpirationDateTime.Location = New System.Drawing.Point(299, 114)
        Me.datRateExpirationDateTime.Name = "datRateExpirationDateTime"
        Me.datRateExpirationDateTime.ReadOnly = False
        Me.datRateExpirationDateTime.Size = New System.Drawing.Size(90, 21)
        Me.datRateExpirationDateTime.TabIndex = 19
        Me.datRateExpirationDateTime.TabStop = False
        Me.datRateExpirationDateTime.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(229, 114)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Rate Expires:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRateReferenceNumber
        '
        Me.txtRateReferenceNumber.AcceptsReturn = True
        Me.txtRateReferenceNumber.AlwaysReadOnly = False
        Me.txtRateReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtRateReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateReferenceNumber.Location = New System.Drawing.Point(299, 92)
        Me.txtRateReferenceNumber.MaxLength = 0
        Me.txtRateReferenceNumber.Name = "txtRateReferenceNumber"
        Me.txtRateReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateReferenceNumber.Size = New System.Drawing.Size(100, 21)
        Me.txtRateReferenceNumber.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(229, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Quote #:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.AcceptsReturn = True
        Me.txtReferenceNumber.AlwaysReadOnly = False
        Me.txtReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceNumber.Location = New System.Drawing.Point(91, 92)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.Size = New System.Drawing.Size(128, 21)
        Me.txtReferenceNumber.TabIndex = 13
        '
        'cboContactService
        '
        Me.cboContactService.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactService.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactService.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactService.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactService.Location = New System.Drawing.Point(91, 26)
        Me.cboContactService.Name = "cboContactService"
        Me.cboContactService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactService.Size = New System.Drawing.Size(308, 21)
        Me.cboContactService.TabIndex = 5
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(91, 4)
        Me.txtAgentContactCode.MaxLength = 0
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(64, 21)
        Me.txtAgentContactCode.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(4, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Service:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(203, 4)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(196, 20)
        Me.txtAgentContactName.TabIndex = 3
        Me.txtAgentContactName.TabStop = False
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(4, 4)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetAgentCode.TabIndex = 0
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        Me.lnkGetAgentCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name:"
        '
        'txtAgentContactPersonName
        '
        Me.txtAgentContactPersonName.AcceptsReturn = True
        Me.txtAgentContactPersonName.AlwaysReadOnly = False
        Me.txtAgentContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactPersonName.Location = New System.Drawing.Point(91, 71)
        Me.txtAgentContactPersonName.MaxLength = 0
        Me.txtAgentContactPersonName.Name = "txtAgentContactPersonName"
        Me.txtAgentContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactPersonName.Size = New System.Drawing.Size(308, 21)
        Me.txtAgentContactPersonName.TabIndex = 11
        '
        'lnkStopContact
        '
        Me.lnkStopContact.AutoSize = True
        Me.lnkStopContact.Location = New System.Drawing.Point(4, 71)
        Me.lnkStopContact.Name = "lnkStopContact"
        Me.lnkStopContact.Size = New System.Drawing.Size(83, 13)
        Me.lnkStopContact.TabIndex = 10
        Me.lnkStopContact.TabStop = True
        Me.lnkStopContact.Text = "Contact Person:"
        Me.lnkStopContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ref #:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panOkCancel
        '
        Me.panOkCancel.BackColor = System.Drawing.SystemColors.Control
        Me.panOkCancel.Controls.Add(Me.lnkPostingToggleActive)
        Me.panOkCancel.Controls.Add(Me.lnkOk)
        Me.panOkCancel.Controls.Add(Me.lnkCancel)
        Me.panOkCancel.Location = New System.Drawing.Point(4, 592)
        Me.panOkCancel.Name = "panOkCancel"
        Me.panOkCancel.Size = New System.Drawing.Size(414, 22)
        Me.panOkCancel.TabIndex = 3
        '
        'lnkPostingToggleActive
        '
        Me.lnkPostingToggleActive.AutoSize = True
        Me.lnkPostingToggleActive.Location = New System.Drawing.Point(7, 5)
        Me.lnkPostingToggleActive.Name = "lnkPostingToggleActive"
        Me.lnkPostingToggleActive.Size = New System.Drawing.Size(85, 13)
        Me.lnkPostingToggleActive.TabIndex = 0
        Me.lnkPostingToggleActive.TabStop = True
        Me.lnkPostingToggleActive.Text = "Remove Posting"
        Me.lnkPostingToggleActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(365, 5)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCube
        '
        Me.lblCube.AutoSize = True
        Me.lblCube.BackColor = System.Drawing.SystemColors.Control
        Me.lblCube.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCube.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCube.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCube.Location = New System.Drawing.Point(283, 156)
        Me.lblCube.Name = "lblCube"
        Me.lblCube.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCube.Size = New System.Drawing.Size(36, 13)
        Me.lblCube.TabIndex = 28
        Me.lblCube.Text = "Cube:"
        Me.lblCube.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(152, 118)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Extra Stops:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecNumberOfStops
        '
        Me.tfdecNumberOfStops.AlwaysReadOnly = False
        Me.tfdecNumberOfStops.ClearOnZero = False
        Me.tfdecNumberOfStops.DecimalCharacter = "."
        Me.tfdecNumberOfStops.Location = New System.Drawing.Point(224, 115)
        Me.tfdecNumberOfStops.Name = "tfdecNumberOfStops"
        Me.tfdecNumberOfStops.NumberOfDecimals = 0
        Me.tfdecNumberOfStops.Size = New System.Drawing.Size(56, 20)
        Me.tfdecNumberOfStops.TabIndex = 17
        Me.tfdecNumberOfStops.Text = "0"
        Me.tfdecNumberOfStops.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(256, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(17, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "to"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(256, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(17, 17)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "to"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'timDropoffRequestedEnd
        '
        Me.timDropoffRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedEnd.Location = New System.Drawing.Point(273, 92)
        Me.timDropoffRequestedEnd.Name = "timDropoffRequestedEnd"
        Me.timDropoffRequestedEnd.ReadOnly = False
        Me.timDropoffRequestedEnd.Size = New System.Drawing.Size(75, 22)
        Me.timDropoffRequestedEnd.TabIndex = 13
        Me.timDropoffRequestedEnd.Value = ""
        '
        'lnkEditOrigin
        '
        Me.lnkEditOrigin.AutoSize = True
        Me.lnkEditOrigin.Location = New System.Drawing.Point(6, 5)
        Me.lnkEditOrigin.Name = "lnkEditOrigin"
        Me.lnkEditOrigin.Size = New System.Drawing.Size(37, 13)
        Me.lnkEditOrigin.TabIndex = 0
        Me.lnkEditOrigin.TabStop = True
        Me.lnkEditOrigin.Text = "Origin:"
        '
        'lnkMileage
        '
        Me.lnkMileage.AutoSize = True
        Me.lnkMileage.Location = New System.Drawing.Point(5, 115)
        Me.lnkMileage.Name = "lnkMileage"
        Me.lnkMileage.Size = New System.Drawing.Size(47, 13)
        Me.lnkMileage.TabIndex = 14
        Me.lnkMileage.TabStop = True
        Me.lnkMileage.Text = "Mileage:"
        '
        'lnkEditDestination
        '
        Me.lnkEditDestination.AutoSize = True
        Me.lnkEditDestination.Location = New System.Drawing.Point(235, 5)
        Me.lnkEditDestination.Name = "lnkEditDestination"
        Me.lnkEditDestination.Size = New System.Drawing.Size(32, 13)
        Me.lnkEditDestination.TabIndex = 2
        Me.lnkEditDestination.TabStop = True
        Me.lnkEditDestination.Text = "Dest:"
        '
        'fraRecipients
        '
        Me.fraRecipients.Controls.Add(Me.ctlBidRecipients)
        Me.fraRecipients.Location = New System.Drawing.Point(431, 323)
        Me.fraRecipients.Name = "fraRecipients"
        Me.fraRecipients.Size = New System.Drawing.Size(445, 186)
        Me.fraRecipients.TabIndex = 3
        Me.fraRecipients.TabStop = False
        Me.fraRecipients.Text = "Recipients"
        '
        'ctlBidRecipients
        '
        Me.ctlBidRecipients.BidDataset = Nothing
        Me.ctlBidRecipients.Location = New System.Drawing.Point(6, 17)
        Me.ctlBidRecipients.MinimumSize = New System.Drawing.Size(428, 163)
        Me.ctlBidRecipients.Name = "ctlBidRecipients"
        Me.ctlBidRecipients.Size = New System.Drawing.Size(428, 163)
        Me.ctlBidRecipients.SystemOfMeasurement = Nothing
        Me.ctlBidRecipients.TabIndex = 0
        '
        'txtDestinationAddress
        '
        Me.txtDestinationAddress.AlwaysReadOnly = True
        Me.txtDestinationAddress.Location = New System.Drawing.Point(273, 3)
        Me.txtDestinationAddress.Multiline = True
        Me.txtDestinationAddress.Name = "txtDestinationAddress"
        Me.txtDestinationAddress.ReadOnly = True
        Me.txtDestinationAddress.Size = New System.Drawing.Size(127, 60)
        Me.txtDestinationAddress.TabIndex = 3
        '
        'txtOriginAddress
        '
        Me.txtOriginAddress.AlwaysReadOnly = True
        Me.txtOriginAddress.Location = New System.Drawing.Point(93, 5)
        Me.txtOriginAddress.Multiline = True
        Me.txtOriginAddress.Name = "txtOriginAddress"
        Me.txtOriginAddress.ReadOnly = True
        Me.txtOriginAddress.Size = New System.Drawing.Size(127, 60)
        Me.txtOriginAddress.TabIndex = 1
        '
        'timPickupRequestedEnd
        '
        Me.timPickupRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedEnd.Location = New System.Drawing.Point(273, 69)
        Me.timPickupRequestedEnd.Name = "timPickupRequestedEnd"
        Me.timPickupRequestedEnd.ReadOnly = False
        Me.timPickupRequestedEnd.Size = New System.Drawing.Size(70, 22)
        Me.timPickupRequestedEnd.TabIndex = 8
        Me.timPickupRequestedEnd.Value = ""
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.panPostingInfo)
        Me.fraMain.Controls.Add(Me.fraRecipients)
        Me.fraMain.Controls.Add(Me.panBidInfo)
        Me.fraMain.Controls.Add(Me.panCharges)
        Me.fraMain.Controls.Add(Me.panCarrier)
        Me.fraMain.Location = New System.Drawing.Point(2, -6)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(841, 576)
        Me.fraMain.TabIndex = 2
        Me.fraMain.TabStop = False
        '
        'panPostingInfo
        '
        Me.panPostingInfo.Controls.Add(Me.lblPostingRemovedDate)
        Me.panPostingInfo.Controls.Add(Me.Label12)
        Me.panPostingInfo.Controls.Add(Me.lblPostingPostedDate)
        Me.panPostingInfo.Controls.Add(Me.Label11)
        Me.panPostingInfo.Controls.Add(Me.lblPostingIsActive)
        Me.panPostingInfo.Controls.Add(Me.Label3)
        Me.panPostingInfo.Location = New System.Drawing.Point(5, 510)
        Me.panPostingInfo.Name = "panPostingInfo"
        Me.panPostingInfo.Size = New System.Drawing.Size(404, 52)
        Me.panPostingInfo.TabIndex = 4
        '
        'lblPostingRemovedDate
        '
        Me.lblPostingRemovedDate.AutoSize = True
        Me.lblPostingRemovedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPostingRemovedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostingRemovedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostingRemovedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostingRemovedDate.Location = New System.Drawing.Point(279, 9)
        Me.lblPostingRemovedDate.Name = "lblPostingRemovedDate"
        Me.lblPostingRemovedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPostingRemovedDate.Size = New System.Drawing.Size(61, 13)
        Me.lblPostingRemovedDate.TabIndex = 28
        Me.lblPostingRemovedDate.Text = "1/1/1900"
        Me.lblPostingRemovedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(213, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Removed:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPostingPostedDate
        '
        Me.lblPostingPostedDate.AutoSize = True
        Me.lblPostingPostedDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPostingPostedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostingPostedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostingPostedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostingPostedDate.Location = New System.Drawing.Point(90, 31)
        Me.lblPostingPostedDate.Name = "lblPostingPostedDate"
        Me.lblPostingPostedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPostingPostedDate.Size = New System.Drawing.Size(61, 13)
        Me.lblPostingPostedDate.TabIndex = 26
        Me.lblPostingPostedDate.Text = "1/1/1900"
        Me.lblPostingPostedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Posted:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPostingIsActive
        '
        Me.lblPostingIsActive.AutoSize = True
        Me.lblPostingIsActive.BackColor = System.Drawing.SystemColors.Control
        Me.lblPostingIsActive.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPostingIsActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPostingIsActive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPostingIsActive.Location = New System.Drawing.Point(89, 9)
        Me.lblPostingIsActive.Name = "lblPostingIsActive"
        Me.lblPostingIsActive.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPostingIsActive.Size = New System.Drawing.Size(43, 13)
        Me.lblPostingIsActive.TabIndex = 24
        Me.lblPostingIsActive.Text = "Active"
        Me.lblPostingIsActive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Posting Status:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panBidInfo
        '
        Me.panBidInfo.Controls.Add(Me.lblLength)
        Me.panBidInfo.Controls.Add(Me.tfdecLength)
        Me.panBidInfo.Controls.Add(Me.lblBidAmount)
        Me.panBidInfo.Controls.Add(Me.Label20)
        Me.panBidInfo.Controls.Add(Me.tfdecBidAmount)
        Me.panBidInfo.Controls.Add(Me.txtEquipmentRequirements)
        Me.panBidInfo.Controls.Add(Me.Label19)
        Me.panBidInfo.Controls.Add(Me.txtCommodityDescription)
        Me.panBidInfo.Controls.Add(Me.Label18)
        Me.panBidInfo.Controls.Add(Me.txtPackageTypeDescription)
        Me.panBidInfo.Controls.Add(Me.Label14)
        Me.panBidInfo.Controls.Add(Me.lnkMileage)
        Me.panBidInfo.Controls.Add(Me.lnkEditDestination)
        Me.panBidInfo.Controls.Add(Me.txtDestinationAddress)
        Me.panBidInfo.Controls.Add(Me.txtOriginAddress)
        Me.panBidInfo.Controls.Add(Me.lnkEditOrigin)
        Me.panBidInfo.Controls.Add(Me.Label17)
        Me.panBidInfo.Controls.Add(Me.tfdecNumberOfStops)
        Me.panBidInfo.Controls.Add(Me.Label7)
        Me.panBidInfo.Controls.Add(Me.Label9)
        Me.panBidInfo.Controls.Add(Me.timDropoffRequestedEnd)
        Me.panBidInfo.Controls.Add(Me.timPickupRequestedEnd)
        Me.panBidInfo.Controls.Add(Me.timDropoffRequestedBegin)
        Me.panBidInfo.Controls.Add(Me.timPickupRequestedBegin)
        Me.panBidInfo.Controls.Add(Me.datDropoffRequested)
        Me.panBidInfo.Controls.Add(Me.Label10)
        Me.panBidInfo.Controls.Add(Me.datPickupRequested)
        Me.panBidInfo.Controls.Add(Me.Label15)
        Me.panBidInfo.Controls.Add(Me.txtComments)
        Me.panBidInfo.Controls.Add(Me.Label4)
        Me.panBidInfo.Controls.Add(Me.lblDimWeight)
        Me.panBidInfo.Controls.Add(Me.tfdecDimWeight)
        Me.panBidInfo.Controls.Add(Me.lblBidStatusLabel)
        Me.panBidInfo.Controls.Add(Me.lblCube)
        Me.panBidInfo.Controls.Add(Me.lblBidState)
        Me.panBidInfo.Controls.Add(Me.tfdecCube)
        Me.panBidInfo.Controls.Add(Me.Label8)
        Me.panBidInfo.Controls.Add(Me.tfdecPieces)
        Me.panBidInfo.Controls.Add(Me.lblActualWeight)
        Me.panBidInfo.Controls.Add(Me.tfdecActualWeight)
        Me.panBidInfo.Controls.Add(Me.Label6)
        Me.panBidInfo.Controls.Add(Me.tfdecMileage)
        Me.panBidInfo.Controls.Add(Me.tfdecPallets)
        Me.panBidInfo.Location = New System.Drawing.Point(5, 144)
        Me.panBidInfo.Name = "panBidInfo"
        Me.panBidInfo.Size = New System.Drawing.Size(404, 327)
        Me.panBidInfo.TabIndex = 0
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.BackColor = System.Drawing.SystemColors.Control
        Me.lblLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLength.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLength.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLength.Location = New System.Drawing.Point(283, 137)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLength.Size = New System.Drawing.Size(44, 13)
        Me.lblLength.TabIndex = 22
        Me.lblLength.Text = "Length:"
        Me.lblLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecLength
        '
        Me.tfdecLength.AlwaysReadOnly = False
        Me.tfdecLength.ClearOnZero = False
        Me.tfdecLength.DecimalCharacter = "."
        Me.tfdecLength.Location = New System.Drawing.Point(344, 135)
        Me.tfdecLength.Name = "tfdecLength"
        Me.tfdecLength.NumberOfDecimals = 1
        Me.tfdecLength.Size = New System.Drawing.Size(56, 20)
        Me.tfdecLength.TabIndex = 23
        Me.tfdecLength.Text = "0.0"
        Me.tfdecLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'lblBidAmount
        '
        Me.lblBidAmount.AutoSize = True
        Me.lblBidAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblBidAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBidAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBidAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBidAmount.Location = New System.Drawing.Point(7, 301)
        Me.lblBidAmount.Name = "lblBidAmount"
        Me.lblBidAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBidAmount.Size = New System.Drawing.Size(77, 13)
        Me.lblBidAmount.TabIndex = 38
        Me.lblBidAmount.Text = "Current Offer:"
        Me.lblBidAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(9, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(77, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Current Offer:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecBidAmount
        '
        Me.tfdecBidAmount.AlwaysReadOnly = False
        Me.tfdecBidAmount.ClearOnZero = False
        Me.tfdecBidAmount.DecimalCharacter = "."
        Me.tfdecBidAmount.Location = New System.Drawing.Point(94, 298)
        Me.tfdecBidAmount.Name = "tfdecBidAmount"
        Me.tfdecBidAmount.NumberOfDecimals = 2
        Me.tfdecBidAmount.Size = New System.Drawing.Size(64, 20)
        Me.tfdecBidAmount.TabIndex = 39
        Me.tfdecBidAmount.Text = "0.00"
        Me.tfdecBidAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'txtEquipmentRequirements
        '
        Me.txtEquipmentRequirements.AcceptsReturn = True
        Me.txtEquipmentRequirements.AlwaysReadOnly = False
        Me.txtEquipmentRequirements.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentRequirements.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentRequirements.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentRequirements.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentRequirements.Location = New System.Drawing.Point(94, 223)
        Me.txtEquipmentRequirements.MaxLength = 0
        Me.txtEquipmentRequirements.Name = "txtEquipmentRequirements"
        Me.txtEquipmentRequirements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentRequirements.Size = New System.Drawing.Size(306, 21)
        Me.txtEquipmentRequirements.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(6, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(87, 13)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Equip. Required:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCommodityDescription
        '
        Me.txtCommodityDescription.AcceptsReturn = True
        Me.txtCommodityDescription.AlwaysReadOnly = False
        Me.txtCommodityDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtCommodityDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCommodityDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommodityDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCommodityDescription.Location = New System.Drawing.Point(94, 200)
        Me.txtCommodityDescription.MaxLength = 0
        Me.txtCommodityDescription.Name = "txtCommodityDescription"
        Me.txtCommodityDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCommodityDescription.Size = New System.Drawing.Size(306, 21)
        Me.txtCommodityDescription.TabIndex = 33
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(6, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Commodity:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPackageTypeDescription
        '
        Me.txtPackageTypeDescription.AcceptsReturn = True
        Me.txtPackageTypeDescription.AlwaysReadOnly = False
        Me.txtPackageTypeDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPackageTypeDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPackageTypeDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPackageTypeDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPackageTypeDescription.Location = New System.Drawing.Point(94, 178)
        Me.txtPackageTypeDescription.MaxLength = 0
        Me.txtPackageTypeDescription.Name = "txtPackageTypeDescription"
        Me.txtPackageTypeDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPackageTypeDescription.Size = New System.Drawing.Size(306, 21)
        Me.txtPackageTypeDescription.TabIndex = 31
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(6, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Hdlg Unit Desc:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timDropoffRequestedBegin
        '
        Me.timDropoffRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedBegin.Location = New System.Drawing.Point(188, 92)
        Me.timDropoffRequestedBegin.Name = "timDropoffRequestedBegin"
        Me.timDropoffRequestedBegin.ReadOnly = False
        Me.timDropoffRequestedBegin.Size = New System.Drawing.Size(79, 22)
        Me.timDropoffRequestedBegin.TabIndex = 11
        Me.timDropoffRequestedBegin.Value = ""
        '
        'timPickupRequestedBegin
        '
        Me.timPickupRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedBegin.Location = New System.Drawing.Point(188, 69)
        Me.timPickupRequestedBegin.Name = "timPickupRequestedBegin"
        Me.timPickupRequestedBegin.ReadOnly = False
        Me.timPickupRequestedBegin.Size = New System.Drawing.Size(79, 22)
        Me.timPickupRequestedBegin.TabIndex = 6
        Me.timPickupRequestedBegin.Value = ""
        '
        'datDropoffRequested
        '
        Me.datDropoffRequested.DateFormat = "MM/dd/yyyy"
        Me.datDropoffRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffRequested.IntValue = CType(20030102, Object)
        Me.datDropoffRequested.Location = New System.Drawing.Point(93, 92)
        Me.datDropoffRequested.Name = "datDropoffRequested"
        Me.datDropoffRequested.ReadOnly = False
        Me.datDropoffRequested.Size = New System.Drawing.Size(91, 22)
        Me.datDropoffRequested.TabIndex = 10
        Me.datDropoffRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Deliver:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupRequested
        '
        Me.datPickupRequested.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequested.IntValue = CType(20030102, Object)
        Me.datPickupRequested.Location = New System.Drawing.Point(93, 69)
        Me.datPickupRequested.Name = "datPickupRequested"
        Me.datPickupRequested.ReadOnly = False
        Me.datPickupRequested.Size = New System.Drawing.Size(91, 22)
        Me.datPickupRequested.TabIndex = 5
        Me.datPickupRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(6, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(41, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Pickup:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(94, 246)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(309, 49)
        Me.txtComments.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Comments:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDimWeight
        '
        Me.lblDimWeight.AutoSize = True
        Me.lblDimWeight.BackColor = System.Drawing.SystemColors.Control
        Me.lblDimWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDimWeight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDimWeight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDimWeight.Location = New System.Drawing.Point(152, 157)
        Me.lblDimWeight.Name = "lblDimWeight"
        Me.lblDimWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDimWeight.Size = New System.Drawing.Size(45, 13)
        Me.lblDimWeight.TabIndex = 26
        Me.lblDimWeight.Text = "Dim Wt:"
        Me.lblDimWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecDimWeight
        '
        Me.tfdecDimWeight.AlwaysReadOnly = False
        Me.tfdecDimWeight.ClearOnZero = False
        Me.tfdecDimWeight.DecimalCharacter = "."
        Me.tfdecDimWeight.Location = New System.Drawing.Point(224, 155)
        Me.tfdecDimWeight.Name = "tfdecDimWeight"
        Me.tfdecDimWeight.NumberOfDecimals = 0
        Me.tfdecDimWeight.Size = New System.Drawing.Size(56, 20)
        Me.tfdecDimWeight.TabIndex = 27
        Me.tfdecDimWeight.Text = "0"
        Me.tfdecDimWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblBidStatusLabel
        '
        Me.lblBidStatusLabel.AutoSize = True
        Me.lblBidStatusLabel.Location = New System.Drawing.Point(177, 301)
        Me.lblBidStatusLabel.Name = "lblBidStatusLabel"
        Me.lblBidStatusLabel.Size = New System.Drawing.Size(77, 13)
        Me.lblBidStatusLabel.TabIndex = 40
        Me.lblBidStatusLabel.Text = "Current Status:"
        Me.lblBidStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 114)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Transit Days:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecServiceGuideTransitDays
        '
        Me.tfdecServiceGuideTransitDays.AlwaysReadOnly = False
        Me.tfdecServiceGuideTransitDays.ClearOnZero = False
        Me.tfdecServiceGuideTransitDays.DecimalCharacter = "."
        Me.tfdecServiceGuideTransitDays.Location = New System.Drawing.Point(91, 114)
        Me.tfdecServiceGuideTransitDays.Name = "tfdecServiceGuideTransitDays"
        Me.tfdecServiceGuideTransitDays.NumberOfDecimals = 0
        Me.tfdecServiceGuideTransitDays.Size = New System.Drawing.Size(56, 20)
        Me.tfdecServiceGuideTransitDays.TabIndex = 17
        Me.tfdecServiceGuideTransitDays.Text = "0"
        Me.tfdecServiceGuideTransitDays.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frmBid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(929, 627)
        Me.Controls.Add(Me.panOkCancel)
        Me.Controls.Add(Me.fraMain)
        Me.Name = "frmBid"
        Me.Text = "frmBid"
        CType(Me.grdCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panCharges.ResumeLayout(False)
        Me.panCharges.PerformLayout()
        Me.panCarrier.ResumeLayout(False)
        Me.panCarrier.PerformLayout()
        Me.panOkCancel.ResumeLayout(False)
        Me.panOkCancel.PerformLayout()
        Me.fraRecipients.ResumeLayout(False)
        Me.fraMain.ResumeLayout(False)
        Me.panPostingInfo.ResumeLayout(False)
        Me.panPostingInfo.PerformLayout()
        Me.panBidInfo.ResumeLayout(False)
        Me.panBidInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdCharges As System.Windows.Forms.DataGrid
    Friend WithEvents panCharges As System.Windows.Forms.Panel
    Friend WithEvents lblTotalAmount As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBidState As System.Windows.Forms.Label
    Friend WithEvents tfdecCube As PRILAVEX.ctlTFDecimal
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tfdecPieces As PRILAVEX.ctlTFDecimal
    Public WithEvents lblActualWeight As System.Windows.Forms.Label
    Friend WithEvents tfdecActualWeight As PRILAVEX.ctlTFDecimal
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tfdecMileage As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecPallets As PRILAVEX.ctlTFDecimal
    Friend WithEvents panCarrier As System.Windows.Forms.Panel
    Public WithEvents txtReferenceNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents cboContactService As System.Windows.Forms.ComboBox
    Public WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAgentContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtAgentContactPersonName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkStopContact As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panOkCancel As System.Windows.Forms.Panel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Public WithEvents lblCube As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tfdecNumberOfStops As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents timDropoffRequestedEnd As PRILAVEX.ctlTFTime
    Friend WithEvents lnkEditOrigin As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMileage As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditDestination As System.Windows.Forms.LinkLabel
    Friend WithEvents fraRecipients As System.Windows.Forms.GroupBox
    Friend WithEvents ctlBidRecipients As PRILAVEX.ctlTFBidRecipients
    Friend WithEvents txtDestinationAddress As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtOriginAddress As PRILAVEX.ctlTFTextBox
    Friend WithEvents timPickupRequestedEnd As PRILAVEX.ctlTFTime
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents panBidInfo As System.Windows.Forms.Panel
    Friend WithEvents timDropoffRequestedBegin As PRILAVEX.ctlTFTime
    Friend WithEvents timPickupRequestedBegin As PRILAVEX.ctlTFTime
    Friend WithEvents datDropoffRequested As PRILAVEX.ctlTFDate
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents datPickupRequested As PRILAVEX.ctlTFDate
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblDimWeight As System.Windows.Forms.Label
    Friend WithEvents tfdecDimWeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents lblBidStatusLabel As System.Windows.Forms.Label
    Friend WithEvents panPostingInfo As System.Windows.Forms.Panel
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblPostingPostedDate As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lblPostingIsActive As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblPostingRemovedDate As System.Windows.Forms.Label
    Friend WithEvents lnkPostingToggleActive As System.Windows.Forms.LinkLabel
    Public WithEvents txtRateReferenceNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents datRateExpirationDateTime As PRILAVEX.ctlTFDate
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtEquipmentRequirements As PRILAVEX.ctlTFTextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents txtCommodityDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtPackageTypeDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tfdecBidAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents lblBidAmount As System.Windows.Forms.Label
    Public WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents tfdecLength As PRILAVEX.ctlTFDecimal
    Public WithEvents txtBillToContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtBillToContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tfdecServiceGuideTransitDays As PRILAVEX.ctlTFDecimal
    Public WithEvents Label22 As System.Windows.Forms.Label
End Class
