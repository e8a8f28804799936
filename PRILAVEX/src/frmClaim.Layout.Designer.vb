Partial Class frmClaim
    Inherits PRILAVEX.frmTFBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraCarrier = New System.Windows.Forms.GroupBox
        Me.txtSpecialInstructions = New ctlTFTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtAssignedCarrierBOLNumber = New ctlTFTextBox
        Me.datAssignedCarrierBOLDate = New ctlTFDate
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAssignedCarrierContactPersonName = New ctlTFTextBox
        Me.lnkGetAssignedCarrierContactPerson = New System.Windows.Forms.LinkLabel
        Me.lnkGetAssignedCarrierContact = New System.Windows.Forms.LinkLabel
        Me.txtAssignedCarrierContactName = New ctlTFTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.optReconsignedNo = New System.Windows.Forms.RadioButton
        Me.optReconsignedYes = New System.Windows.Forms.RadioButton
        Me.tfphoAssignedCarrierFax = New ctlTFPhoneNumber
        Me.tfphoAssignedCarrierPhone = New ctlTFPhoneNumber
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtAssignedCarrierPRONumber = New ctlTFTextBox
        Me.datAssignedCarrierPRODate = New ctlTFDate
        Me.lblPRODateLabel = New System.Windows.Forms.Label
        Me.panReconCarrier = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtReconCarrierBOLNumber = New ctlTFTextBox
        Me.datReconCarrierBOLDate = New ctlTFDate
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtReconCarrierPRONumber = New ctlTFTextBox
        Me.datReconCarrierPRODate = New ctlTFDate
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtReconCarrierContactPersonName = New ctlTFTextBox
        Me.lnkGetReconCarrierContactPersonName = New System.Windows.Forms.LinkLabel
        Me.lnkGetReconCarrierContact = New System.Windows.Forms.LinkLabel
        Me.txtReconCarrierContactName = New ctlTFTextBox
        Me.tfphoReconCarrierFax = New ctlTFPhoneNumber
        Me.tfphoReconCarrierPhone = New ctlTFPhoneNumber
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtReconNotes = New ctlTFTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lnkGetClaimContactPerson = New System.Windows.Forms.LinkLabel
        Me.txtClaimContactPersonName = New ctlTFTextBox
        Me.lblTotalActualWeightLabel = New System.Windows.Forms.Label
        Me.cboClaimStatus = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtClaimContactName = New ctlTFTextBox
        Me.lnkEditOrigin = New System.Windows.Forms.LinkLabel
        Me.txtOrigin = New ctlTFTextBox
        Me.lnkGetClaimContact = New System.Windows.Forms.LinkLabel
        Me.txtClaimContactCode = New ctlTFTextBox
        Me.fraGeneral = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtClaimContactPersonFax = New ctlTFPhoneNumber
        Me.txtClaimContactPersonPhone = New ctlTFPhoneNumber
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLoadStopInformation = New ctlTFTextBox
        Me.txtClaimNumber = New ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tfdecClaimID = New ctlTFDecimal
        Me.tfdecLoadID = New ctlTFDecimal
        Me.txtTrailerNumber = New ctlTFTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTruckNumber = New ctlTFTextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.datDropoffDate = New ctlTFDate
        Me.Label19 = New System.Windows.Forms.Label
        Me.datPickupDate = New ctlTFDate
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkShipperConcealedLoss = New System.Windows.Forms.CheckBox
        Me.chkConsigneeConcealedLoss = New System.Windows.Forms.CheckBox
        Me.chkOriginalPaidFreightBill = New System.Windows.Forms.CheckBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkOriginalInvoice = New System.Windows.Forms.CheckBox
        Me.chkCarrierInspectionReport = New System.Windows.Forms.CheckBox
        Me.chkOriginalBOL = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lnkEditDestination = New System.Windows.Forms.LinkLabel
        Me.txtDestination = New ctlTFTextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtReferenceNumber = New ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.datClaimDate = New ctlTFDate
        Me.Label1 = New System.Windows.Forms.Label
        Me.fraBillTo = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.CtlTFTextBox1 = New ctlTFTextBox
        Me.CtlTFTextBox2 = New ctlTFTextBox
        Me.lblTotalClaimAmount = New System.Windows.Forms.Label
        Me.lnkEvents = New System.Windows.Forms.LinkLabel
        Me.lnkLineItems = New System.Windows.Forms.LinkLabel
        Me.lnkWorkflow = New System.Windows.Forms.LinkLabel
        Me.fraCarrier.SuspendLayout()
        Me.panReconCarrier.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCarrier
        '
        Me.fraCarrier.Controls.Add(Me.txtSpecialInstructions)
        Me.fraCarrier.Controls.Add(Me.Label22)
        Me.fraCarrier.Controls.Add(Me.GroupBox4)
        Me.fraCarrier.Controls.Add(Me.Label11)
        Me.fraCarrier.Controls.Add(Me.txtAssignedCarrierBOLNumber)
        Me.fraCarrier.Controls.Add(Me.datAssignedCarrierBOLDate)
        Me.fraCarrier.Controls.Add(Me.Label12)
        Me.fraCarrier.Controls.Add(Me.txtAssignedCarrierContactPersonName)
        Me.fraCarrier.Controls.Add(Me.lnkGetAssignedCarrierContactPerson)
        Me.fraCarrier.Controls.Add(Me.lnkGetAssignedCarrierContact)
        Me.fraCarrier.Controls.Add(Me.txtAssignedCarrierContactName)
        Me.fraCarrier.Controls.Add(Me.Label8)
        Me.fraCarrier.Controls.Add(Me.optReconsignedNo)
        Me.fraCarrier.Controls.Add(Me.optReconsignedYes)
        Me.fraCarrier.Controls.Add(Me.tfphoAssignedCarrierFax)
        Me.fraCarrier.Controls.Add(Me.tfphoAssignedCarrierPhone)
        Me.fraCarrier.Controls.Add(Me.Label4)
        Me.fraCarrier.Controls.Add(Me.Label5)
        Me.fraCarrier.Controls.Add(Me.Label10)
        Me.fraCarrier.Controls.Add(Me.txtAssignedCarrierPRONumber)
        Me.fraCarrier.Controls.Add(Me.datAssignedCarrierPRODate)
        Me.fraCarrier.Controls.Add(Me.lblPRODateLabel)
        Me.fraCarrier.Controls.Add(Me.panReconCarrier)
        Me.fraCarrier.Location = New System.Drawing.Point(360, 8)
        Me.fraCarrier.Name = "fraCarrier"
        Me.fraCarrier.Size = New System.Drawing.Size(368, 498)
        Me.fraCarrier.TabIndex = 1
        Me.fraCarrier.TabStop = False
        Me.fraCarrier.Text = "Carrier Information"
        '
        'txtSpecialInstructions
        '
        Me.txtSpecialInstructions.AcceptsReturn = True
        Me.txtSpecialInstructions.AlwaysReadOnly = False
        Me.txtSpecialInstructions.AutoSize = False
        Me.txtSpecialInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpecialInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpecialInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecialInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(64, 400)
        Me.txtSpecialInstructions.MaxLength = 0
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(296, 90)
        Me.txtSpecialInstructions.TabIndex = 9
        Me.txtSpecialInstructions.Text = ""
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 400)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(56, 24)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Special Instr:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(8, 385)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(352, 8)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(40, 17)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "BOL #:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAssignedCarrierBOLNumber
        '
        Me.txtAssignedCarrierBOLNumber.AcceptsReturn = True
        Me.txtAssignedCarrierBOLNumber.AlwaysReadOnly = False
        Me.txtAssignedCarrierBOLNumber.AutoSize = False
        Me.txtAssignedCarrierBOLNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAssignedCarrierBOLNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAssignedCarrierBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignedCarrierBOLNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAssignedCarrierBOLNumber.Location = New System.Drawing.Point(64, 136)
        Me.txtAssignedCarrierBOLNumber.MaxLength = 0
        Me.txtAssignedCarrierBOLNumber.Name = "txtAssignedCarrierBOLNumber"
        Me.txtAssignedCarrierBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedCarrierBOLNumber.Size = New System.Drawing.Size(128, 19)
        Me.txtAssignedCarrierBOLNumber.TabIndex = 5
        Me.txtAssignedCarrierBOLNumber.Text = ""
        '
        'datAssignedCarrierBOLDate
        '
        Me.datAssignedCarrierBOLDate.DateFormat = "MM/dd/yyyy"
        Me.datAssignedCarrierBOLDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datAssignedCarrierBOLDate.IntValue = 20021220
        Me.datAssignedCarrierBOLDate.Location = New System.Drawing.Point(272, 136)
        Me.datAssignedCarrierBOLDate.Name = "datAssignedCarrierBOLDate"
        Me.datAssignedCarrierBOLDate.ReadOnly = False
        Me.datAssignedCarrierBOLDate.Size = New System.Drawing.Size(88, 19)
        Me.datAssignedCarrierBOLDate.TabIndex = 6
        Me.datAssignedCarrierBOLDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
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
        Me.Label12.Size = New System.Drawing.Size(55, 17)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "BOL Date:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAssignedCarrierContactPersonName
        '
        Me.txtAssignedCarrierContactPersonName.AcceptsReturn = True
        Me.txtAssignedCarrierContactPersonName.AlwaysReadOnly = False
        Me.txtAssignedCarrierContactPersonName.AutoSize = False
        Me.txtAssignedCarrierContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAssignedCarrierContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAssignedCarrierContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignedCarrierContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAssignedCarrierContactPersonName.Location = New System.Drawing.Point(64, 64)
        Me.txtAssignedCarrierContactPersonName.MaxLength = 0
        Me.txtAssignedCarrierContactPersonName.Name = "txtAssignedCarrierContactPersonName"
        Me.txtAssignedCarrierContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedCarrierContactPersonName.Size = New System.Drawing.Size(296, 19)
        Me.txtAssignedCarrierContactPersonName.TabIndex = 0
        Me.txtAssignedCarrierContactPersonName.Text = ""
        '
        'lnkGetAssignedCarrierContactPerson
        '
        Me.lnkGetAssignedCarrierContactPerson.Location = New System.Drawing.Point(8, 64)
        Me.lnkGetAssignedCarrierContactPerson.Name = "lnkGetAssignedCarrierContactPerson"
        Me.lnkGetAssignedCarrierContactPerson.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetAssignedCarrierContactPerson.TabIndex = 2
        Me.lnkGetAssignedCarrierContactPerson.TabStop = True
        Me.lnkGetAssignedCarrierContactPerson.Text = "Contact:"
        '
        'lnkGetAssignedCarrierContact
        '
        Me.lnkGetAssignedCarrierContact.AutoSize = True
        Me.lnkGetAssignedCarrierContact.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetAssignedCarrierContact.Name = "lnkGetAssignedCarrierContact"
        Me.lnkGetAssignedCarrierContact.Size = New System.Drawing.Size(51, 16)
        Me.lnkGetAssignedCarrierContact.TabIndex = 0
        Me.lnkGetAssignedCarrierContact.TabStop = True
        Me.lnkGetAssignedCarrierContact.Text = "Assigned"
        '
        'txtAssignedCarrierContactName
        '
        Me.txtAssignedCarrierContactName.AlwaysReadOnly = True
        Me.txtAssignedCarrierContactName.Location = New System.Drawing.Point(64, 16)
        Me.txtAssignedCarrierContactName.Multiline = True
        Me.txtAssignedCarrierContactName.Name = "txtAssignedCarrierContactName"
        Me.txtAssignedCarrierContactName.ReadOnly = True
        Me.txtAssignedCarrierContactName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAssignedCarrierContactName.Size = New System.Drawing.Size(296, 48)
        Me.txtAssignedCarrierContactName.TabIndex = 1
        Me.txtAssignedCarrierContactName.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(140, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Was this load reconsigned?"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optReconsignedNo
        '
        Me.optReconsignedNo.Checked = True
        Me.optReconsignedNo.Location = New System.Drawing.Point(208, 160)
        Me.optReconsignedNo.Name = "optReconsignedNo"
        Me.optReconsignedNo.Size = New System.Drawing.Size(56, 16)
        Me.optReconsignedNo.TabIndex = 8
        Me.optReconsignedNo.TabStop = True
        Me.optReconsignedNo.Text = "No"
        '
        'optReconsignedYes
        '
        Me.optReconsignedYes.Location = New System.Drawing.Point(160, 160)
        Me.optReconsignedYes.Name = "optReconsignedYes"
        Me.optReconsignedYes.Size = New System.Drawing.Size(48, 16)
        Me.optReconsignedYes.TabIndex = 7
        Me.optReconsignedYes.Text = "Yes"
        '
        'tfphoAssignedCarrierFax
        '
        Me.tfphoAssignedCarrierFax.AlwaysReadOnly = False
        Me.tfphoAssignedCarrierFax.Country = Nothing
        Me.tfphoAssignedCarrierFax.Location = New System.Drawing.Point(232, 88)
        Me.tfphoAssignedCarrierFax.Name = "tfphoAssignedCarrierFax"
        Me.tfphoAssignedCarrierFax.Size = New System.Drawing.Size(128, 20)
        Me.tfphoAssignedCarrierFax.TabIndex = 2
        Me.tfphoAssignedCarrierFax.Text = ""
        '
        'tfphoAssignedCarrierPhone
        '
        Me.tfphoAssignedCarrierPhone.AlwaysReadOnly = False
        Me.tfphoAssignedCarrierPhone.Country = Nothing
        Me.tfphoAssignedCarrierPhone.Location = New System.Drawing.Point(64, 88)
        Me.tfphoAssignedCarrierPhone.Name = "tfphoAssignedCarrierPhone"
        Me.tfphoAssignedCarrierPhone.Size = New System.Drawing.Size(128, 20)
        Me.tfphoAssignedCarrierPhone.TabIndex = 1
        Me.tfphoAssignedCarrierPhone.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(200, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Fax:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Phone:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(41, 17)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "PRO #:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAssignedCarrierPRONumber
        '
        Me.txtAssignedCarrierPRONumber.AcceptsReturn = True
        Me.txtAssignedCarrierPRONumber.AlwaysReadOnly = False
        Me.txtAssignedCarrierPRONumber.AutoSize = False
        Me.txtAssignedCarrierPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAssignedCarrierPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAssignedCarrierPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAssignedCarrierPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAssignedCarrierPRONumber.Location = New System.Drawing.Point(64, 112)
        Me.txtAssignedCarrierPRONumber.MaxLength = 0
        Me.txtAssignedCarrierPRONumber.Name = "txtAssignedCarrierPRONumber"
        Me.txtAssignedCarrierPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAssignedCarrierPRONumber.Size = New System.Drawing.Size(128, 19)
        Me.txtAssignedCarrierPRONumber.TabIndex = 3
        Me.txtAssignedCarrierPRONumber.Text = ""
        '
        'datAssignedCarrierPRODate
        '
        Me.datAssignedCarrierPRODate.DateFormat = "MM/dd/yyyy"
        Me.datAssignedCarrierPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datAssignedCarrierPRODate.IntValue = 20021220
        Me.datAssignedCarrierPRODate.Location = New System.Drawing.Point(272, 112)
        Me.datAssignedCarrierPRODate.Name = "datAssignedCarrierPRODate"
        Me.datAssignedCarrierPRODate.ReadOnly = False
        Me.datAssignedCarrierPRODate.Size = New System.Drawing.Size(88, 19)
        Me.datAssignedCarrierPRODate.TabIndex = 4
        Me.datAssignedCarrierPRODate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'lblPRODateLabel
        '
        Me.lblPRODateLabel.AutoSize = True
        Me.lblPRODateLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODateLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODateLabel.Location = New System.Drawing.Point(200, 112)
        Me.lblPRODateLabel.Name = "lblPRODateLabel"
        Me.lblPRODateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODateLabel.Size = New System.Drawing.Size(56, 17)
        Me.lblPRODateLabel.TabIndex = 10
        Me.lblPRODateLabel.Text = "PRO Date:"
        Me.lblPRODateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panReconCarrier
        '
        Me.panReconCarrier.Controls.Add(Me.Label13)
        Me.panReconCarrier.Controls.Add(Me.txtReconCarrierBOLNumber)
        Me.panReconCarrier.Controls.Add(Me.datReconCarrierBOLDate)
        Me.panReconCarrier.Controls.Add(Me.Label14)
        Me.panReconCarrier.Controls.Add(Me.Label15)
        Me.panReconCarrier.Controls.Add(Me.txtReconCarrierPRONumber)
        Me.panReconCarrier.Controls.Add(Me.datReconCarrierPRODate)
        Me.panReconCarrier.Controls.Add(Me.Label16)
        Me.panReconCarrier.Controls.Add(Me.txtReconCarrierContactPersonName)
        Me.panReconCarrier.Controls.Add(Me.lnkGetReconCarrierContactPersonName)
        Me.panReconCarrier.Controls.Add(Me.lnkGetReconCarrierContact)
        Me.panReconCarrier.Controls.Add(Me.txtReconCarrierContactName)
        Me.panReconCarrier.Controls.Add(Me.tfphoReconCarrierFax)
        Me.panReconCarrier.Controls.Add(Me.tfphoReconCarrierPhone)
        Me.panReconCarrier.Controls.Add(Me.Label6)
        Me.panReconCarrier.Controls.Add(Me.Label7)
        Me.panReconCarrier.Controls.Add(Me.txtReconNotes)
        Me.panReconCarrier.Controls.Add(Me.Label17)
        Me.panReconCarrier.Location = New System.Drawing.Point(8, 176)
        Me.panReconCarrier.Name = "panReconCarrier"
        Me.panReconCarrier.Size = New System.Drawing.Size(352, 216)
        Me.panReconCarrier.TabIndex = 79
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(0, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(40, 17)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "BOL #:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReconCarrierBOLNumber
        '
        Me.txtReconCarrierBOLNumber.AcceptsReturn = True
        Me.txtReconCarrierBOLNumber.AlwaysReadOnly = False
        Me.txtReconCarrierBOLNumber.AutoSize = False
        Me.txtReconCarrierBOLNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReconCarrierBOLNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReconCarrierBOLNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReconCarrierBOLNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReconCarrierBOLNumber.Location = New System.Drawing.Point(56, 121)
        Me.txtReconCarrierBOLNumber.MaxLength = 0
        Me.txtReconCarrierBOLNumber.Name = "txtReconCarrierBOLNumber"
        Me.txtReconCarrierBOLNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReconCarrierBOLNumber.Size = New System.Drawing.Size(128, 19)
        Me.txtReconCarrierBOLNumber.TabIndex = 5
        Me.txtReconCarrierBOLNumber.Text = ""
        '
        'datReconCarrierBOLDate
        '
        Me.datReconCarrierBOLDate.DateFormat = "MM/dd/yyyy"
        Me.datReconCarrierBOLDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReconCarrierBOLDate.IntValue = 20021220
        Me.datReconCarrierBOLDate.Location = New System.Drawing.Point(264, 121)
        Me.datReconCarrierBOLDate.Name = "datReconCarrierBOLDate"
        Me.datReconCarrierBOLDate.ReadOnly = False
        Me.datReconCarrierBOLDate.Size = New System.Drawing.Size(88, 19)
        Me.datReconCarrierBOLDate.TabIndex = 6
        Me.datReconCarrierBOLDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(192, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(55, 17)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "BOL Date:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(0, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(41, 17)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "PRO #:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReconCarrierPRONumber
        '
        Me.txtReconCarrierPRONumber.AcceptsReturn = True
        Me.txtReconCarrierPRONumber.AlwaysReadOnly = False
        Me.txtReconCarrierPRONumber.AutoSize = False
        Me.txtReconCarrierPRONumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReconCarrierPRONumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReconCarrierPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReconCarrierPRONumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReconCarrierPRONumber.Location = New System.Drawing.Point(56, 97)
        Me.txtReconCarrierPRONumber.MaxLength = 0
        Me.txtReconCarrierPRONumber.Name = "txtReconCarrierPRONumber"
        Me.txtReconCarrierPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReconCarrierPRONumber.Size = New System.Drawing.Size(128, 19)
        Me.txtReconCarrierPRONumber.TabIndex = 3
        Me.txtReconCarrierPRONumber.Text = ""
        '
        'datReconCarrierPRODate
        '
        Me.datReconCarrierPRODate.DateFormat = "MM/dd/yyyy"
        Me.datReconCarrierPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReconCarrierPRODate.IntValue = 20021220
        Me.datReconCarrierPRODate.Location = New System.Drawing.Point(264, 97)
        Me.datReconCarrierPRODate.Name = "datReconCarrierPRODate"
        Me.datReconCarrierPRODate.ReadOnly = False
        Me.datReconCarrierPRODate.Size = New System.Drawing.Size(88, 19)
        Me.datReconCarrierPRODate.TabIndex = 4
        Me.datReconCarrierPRODate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(192, 97)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(56, 17)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "PRO Date:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReconCarrierContactPersonName
        '
        Me.txtReconCarrierContactPersonName.AcceptsReturn = True
        Me.txtReconCarrierContactPersonName.AlwaysReadOnly = False
        Me.txtReconCarrierContactPersonName.AutoSize = False
        Me.txtReconCarrierContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtReconCarrierContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReconCarrierContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReconCarrierContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReconCarrierContactPersonName.Location = New System.Drawing.Point(56, 49)
        Me.txtReconCarrierContactPersonName.MaxLength = 0
        Me.txtReconCarrierContactPersonName.Name = "txtReconCarrierContactPersonName"
        Me.txtReconCarrierContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReconCarrierContactPersonName.Size = New System.Drawing.Size(296, 19)
        Me.txtReconCarrierContactPersonName.TabIndex = 0
        Me.txtReconCarrierContactPersonName.Text = ""
        '
        'lnkGetReconCarrierContactPersonName
        '
        Me.lnkGetReconCarrierContactPersonName.Location = New System.Drawing.Point(0, 49)
        Me.lnkGetReconCarrierContactPersonName.Name = "lnkGetReconCarrierContactPersonName"
        Me.lnkGetReconCarrierContactPersonName.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetReconCarrierContactPersonName.TabIndex = 2
        Me.lnkGetReconCarrierContactPersonName.TabStop = True
        Me.lnkGetReconCarrierContactPersonName.Text = "Contact:"
        '
        'lnkGetReconCarrierContact
        '
        Me.lnkGetReconCarrierContact.AutoSize = True
        Me.lnkGetReconCarrierContact.Location = New System.Drawing.Point(0, 0)
        Me.lnkGetReconCarrierContact.Name = "lnkGetReconCarrierContact"
        Me.lnkGetReconCarrierContact.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetReconCarrierContact.TabIndex = 0
        Me.lnkGetReconCarrierContact.TabStop = True
        Me.lnkGetReconCarrierContact.Text = "Recon. To"
        '
        'txtReconCarrierContactName
        '
        Me.txtReconCarrierContactName.AlwaysReadOnly = True
        Me.txtReconCarrierContactName.Location = New System.Drawing.Point(56, 0)
        Me.txtReconCarrierContactName.Multiline = True
        Me.txtReconCarrierContactName.Name = "txtReconCarrierContactName"
        Me.txtReconCarrierContactName.ReadOnly = True
        Me.txtReconCarrierContactName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReconCarrierContactName.Size = New System.Drawing.Size(296, 48)
        Me.txtReconCarrierContactName.TabIndex = 1
        Me.txtReconCarrierContactName.Text = ""
        '
        'tfphoReconCarrierFax
        '
        Me.tfphoReconCarrierFax.AlwaysReadOnly = False
        Me.tfphoReconCarrierFax.Country = Nothing
        Me.tfphoReconCarrierFax.Location = New System.Drawing.Point(224, 73)
        Me.tfphoReconCarrierFax.Name = "tfphoReconCarrierFax"
        Me.tfphoReconCarrierFax.Size = New System.Drawing.Size(128, 20)
        Me.tfphoReconCarrierFax.TabIndex = 2
        Me.tfphoReconCarrierFax.Text = ""
        '
        'tfphoReconCarrierPhone
        '
        Me.tfphoReconCarrierPhone.AlwaysReadOnly = False
        Me.tfphoReconCarrierPhone.Country = Nothing
        Me.tfphoReconCarrierPhone.Location = New System.Drawing.Point(56, 73)
        Me.tfphoReconCarrierPhone.Name = "tfphoReconCarrierPhone"
        Me.tfphoReconCarrierPhone.Size = New System.Drawing.Size(128, 20)
        Me.tfphoReconCarrierPhone.TabIndex = 1
        Me.tfphoReconCarrierPhone.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(192, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Fax:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Phone:"
        '
        'txtReconNotes
        '
        Me.txtReconNotes.AcceptsReturn = True
        Me.txtReconNotes.AlwaysReadOnly = False
        Me.txtReconNotes.AutoSize = False
        Me.txtReconNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtReconNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReconNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReconNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReconNotes.Location = New System.Drawing.Point(56, 145)
        Me.txtReconNotes.MaxLength = 0
        Me.txtReconNotes.Multiline = True
        Me.txtReconNotes.Name = "txtReconNotes"
        Me.txtReconNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReconNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReconNotes.Size = New System.Drawing.Size(296, 63)
        Me.txtReconNotes.TabIndex = 7
        Me.txtReconNotes.Text = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(0, 145)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(56, 24)
        Me.Label17.TabIndex = 16
        Me.Label17.Text = "Reconsign Notes:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetClaimContactPerson
        '
        Me.lnkGetClaimContactPerson.Location = New System.Drawing.Point(8, 133)
        Me.lnkGetClaimContactPerson.Name = "lnkGetClaimContactPerson"
        Me.lnkGetClaimContactPerson.Size = New System.Drawing.Size(48, 16)
        Me.lnkGetClaimContactPerson.TabIndex = 18
        Me.lnkGetClaimContactPerson.TabStop = True
        Me.lnkGetClaimContactPerson.Text = "Contact:"
        '
        'txtClaimContactPersonName
        '
        Me.txtClaimContactPersonName.AcceptsReturn = True
        Me.txtClaimContactPersonName.AlwaysReadOnly = False
        Me.txtClaimContactPersonName.AutoSize = False
        Me.txtClaimContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClaimContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClaimContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClaimContactPersonName.Location = New System.Drawing.Point(56, 133)
        Me.txtClaimContactPersonName.MaxLength = 0
        Me.txtClaimContactPersonName.Name = "txtClaimContactPersonName"
        Me.txtClaimContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClaimContactPersonName.Size = New System.Drawing.Size(280, 19)
        Me.txtClaimContactPersonName.TabIndex = 5
        Me.txtClaimContactPersonName.Text = ""
        '
        'lblTotalActualWeightLabel
        '
        Me.lblTotalActualWeightLabel.AutoSize = True
        Me.lblTotalActualWeightLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalActualWeightLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalActualWeightLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalActualWeightLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalActualWeightLabel.Location = New System.Drawing.Point(8, 366)
        Me.lblTotalActualWeightLabel.Name = "lblTotalActualWeightLabel"
        Me.lblTotalActualWeightLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalActualWeightLabel.Size = New System.Drawing.Size(119, 17)
        Me.lblTotalActualWeightLabel.TabIndex = 34
        Me.lblTotalActualWeightLabel.Text = "Submitted Documents:"
        Me.lblTotalActualWeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboClaimStatus
        '
        Me.cboClaimStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboClaimStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboClaimStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClaimStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboClaimStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboClaimStatus.ItemHeight = 13
        Me.cboClaimStatus.Location = New System.Drawing.Point(56, 82)
        Me.cboClaimStatus.Name = "cboClaimStatus"
        Me.cboClaimStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboClaimStatus.Size = New System.Drawing.Size(112, 21)
        Me.cboClaimStatus.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 82)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(39, 17)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Status:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClaimContactName
        '
        Me.txtClaimContactName.AlwaysReadOnly = True
        Me.txtClaimContactName.Location = New System.Drawing.Point(176, 109)
        Me.txtClaimContactName.Name = "txtClaimContactName"
        Me.txtClaimContactName.ReadOnly = True
        Me.txtClaimContactName.Size = New System.Drawing.Size(160, 20)
        Me.txtClaimContactName.TabIndex = 17
        Me.txtClaimContactName.TabStop = False
        Me.txtClaimContactName.Text = ""
        '
        'lnkEditOrigin
        '
        Me.lnkEditOrigin.AutoSize = True
        Me.lnkEditOrigin.Location = New System.Drawing.Point(8, 179)
        Me.lnkEditOrigin.Name = "lnkEditOrigin"
        Me.lnkEditOrigin.Size = New System.Drawing.Size(35, 16)
        Me.lnkEditOrigin.TabIndex = 21
        Me.lnkEditOrigin.TabStop = True
        Me.lnkEditOrigin.Text = "Origin"
        '
        'txtOrigin
        '
        Me.txtOrigin.AlwaysReadOnly = True
        Me.txtOrigin.Location = New System.Drawing.Point(56, 179)
        Me.txtOrigin.Multiline = True
        Me.txtOrigin.Name = "txtOrigin"
        Me.txtOrigin.ReadOnly = True
        Me.txtOrigin.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrigin.Size = New System.Drawing.Size(280, 72)
        Me.txtOrigin.TabIndex = 22
        Me.txtOrigin.Text = ""
        '
        'lnkGetClaimContact
        '
        Me.lnkGetClaimContact.AutoSize = True
        Me.lnkGetClaimContact.Location = New System.Drawing.Point(8, 109)
        Me.lnkGetClaimContact.Name = "lnkGetClaimContact"
        Me.lnkGetClaimContact.Size = New System.Drawing.Size(49, 16)
        Me.lnkGetClaimContact.TabIndex = 15
        Me.lnkGetClaimContact.TabStop = True
        Me.lnkGetClaimContact.Text = "Claimant"
        '
        'txtClaimContactCode
        '
        Me.txtClaimContactCode.AlwaysReadOnly = False
        Me.txtClaimContactCode.AutoSize = False
        Me.txtClaimContactCode.Location = New System.Drawing.Point(56, 109)
        Me.txtClaimContactCode.Name = "txtClaimContactCode"
        Me.txtClaimContactCode.Size = New System.Drawing.Size(112, 19)
        Me.txtClaimContactCode.TabIndex = 4
        Me.txtClaimContactCode.Text = ""
        '
        'fraGeneral
        '
        Me.fraGeneral.Controls.Add(Me.Label26)
        Me.fraGeneral.Controls.Add(Me.txtClaimContactPersonFax)
        Me.fraGeneral.Controls.Add(Me.txtClaimContactPersonPhone)
        Me.fraGeneral.Controls.Add(Me.Label24)
        Me.fraGeneral.Controls.Add(Me.Label25)
        Me.fraGeneral.Controls.Add(Me.Label9)
        Me.fraGeneral.Controls.Add(Me.txtLoadStopInformation)
        Me.fraGeneral.Controls.Add(Me.txtClaimNumber)
        Me.fraGeneral.Controls.Add(Me.Label2)
        Me.fraGeneral.Controls.Add(Me.tfdecClaimID)
        Me.fraGeneral.Controls.Add(Me.tfdecLoadID)
        Me.fraGeneral.Controls.Add(Me.txtTrailerNumber)
        Me.fraGeneral.Controls.Add(Me.Label21)
        Me.fraGeneral.Controls.Add(Me.txtTruckNumber)
        Me.fraGeneral.Controls.Add(Me.Label20)
        Me.fraGeneral.Controls.Add(Me.datDropoffDate)
        Me.fraGeneral.Controls.Add(Me.Label19)
        Me.fraGeneral.Controls.Add(Me.datPickupDate)
        Me.fraGeneral.Controls.Add(Me.Label18)
        Me.fraGeneral.Controls.Add(Me.chkShipperConcealedLoss)
        Me.fraGeneral.Controls.Add(Me.chkConsigneeConcealedLoss)
        Me.fraGeneral.Controls.Add(Me.chkOriginalPaidFreightBill)
        Me.fraGeneral.Controls.Add(Me.chkOther)
        Me.fraGeneral.Controls.Add(Me.chkOriginalInvoice)
        Me.fraGeneral.Controls.Add(Me.chkCarrierInspectionReport)
        Me.fraGeneral.Controls.Add(Me.chkOriginalBOL)
        Me.fraGeneral.Controls.Add(Me.GroupBox3)
        Me.fraGeneral.Controls.Add(Me.lnkEditDestination)
        Me.fraGeneral.Controls.Add(Me.txtDestination)
        Me.fraGeneral.Controls.Add(Me.GroupBox2)
        Me.fraGeneral.Controls.Add(Me.txtReferenceNumber)
        Me.fraGeneral.Controls.Add(Me.Label3)
        Me.fraGeneral.Controls.Add(Me.datClaimDate)
        Me.fraGeneral.Controls.Add(Me.Label1)
        Me.fraGeneral.Controls.Add(Me.Label27)
        Me.fraGeneral.Controls.Add(Me.cboClaimStatus)
        Me.fraGeneral.Controls.Add(Me.txtClaimContactPersonName)
        Me.fraGeneral.Controls.Add(Me.lnkGetClaimContactPerson)
        Me.fraGeneral.Controls.Add(Me.txtClaimContactName)
        Me.fraGeneral.Controls.Add(Me.lnkGetClaimContact)
        Me.fraGeneral.Controls.Add(Me.txtClaimContactCode)
        Me.fraGeneral.Controls.Add(Me.lnkEditOrigin)
        Me.fraGeneral.Controls.Add(Me.txtOrigin)
        Me.fraGeneral.Controls.Add(Me.fraBillTo)
        Me.fraGeneral.Controls.Add(Me.lblTotalActualWeightLabel)
        Me.fraGeneral.Controls.Add(Me.Label23)
        Me.fraGeneral.Controls.Add(Me.CtlTFTextBox1)
        Me.fraGeneral.Controls.Add(Me.CtlTFTextBox2)
        Me.fraGeneral.Location = New System.Drawing.Point(8, 8)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.Size = New System.Drawing.Size(344, 498)
        Me.fraGeneral.TabIndex = 0
        Me.fraGeneral.TabStop = False
        Me.fraGeneral.Text = "General Claim Information"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(176, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(48, 17)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "Load ID:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClaimContactPersonFax
        '
        Me.txtClaimContactPersonFax.AlwaysReadOnly = False
        Me.txtClaimContactPersonFax.Country = Nothing
        Me.txtClaimContactPersonFax.Location = New System.Drawing.Point(208, 154)
        Me.txtClaimContactPersonFax.Name = "txtClaimContactPersonFax"
        Me.txtClaimContactPersonFax.Size = New System.Drawing.Size(128, 20)
        Me.txtClaimContactPersonFax.TabIndex = 7
        Me.txtClaimContactPersonFax.Text = ""
        '
        'txtClaimContactPersonPhone
        '
        Me.txtClaimContactPersonPhone.AlwaysReadOnly = False
        Me.txtClaimContactPersonPhone.Country = Nothing
        Me.txtClaimContactPersonPhone.Location = New System.Drawing.Point(56, 154)
        Me.txtClaimContactPersonPhone.Name = "txtClaimContactPersonPhone"
        Me.txtClaimContactPersonPhone.Size = New System.Drawing.Size(128, 20)
        Me.txtClaimContactPersonPhone.TabIndex = 6
        Me.txtClaimContactPersonPhone.Text = ""
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(184, 154)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 16)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Fax:"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 154)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 16)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Phone:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(31, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Stop:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoadStopInformation
        '
        Me.txtLoadStopInformation.AlwaysReadOnly = True
        Me.txtLoadStopInformation.Location = New System.Drawing.Point(56, 40)
        Me.txtLoadStopInformation.Name = "txtLoadStopInformation"
        Me.txtLoadStopInformation.ReadOnly = True
        Me.txtLoadStopInformation.Size = New System.Drawing.Size(280, 20)
        Me.txtLoadStopInformation.TabIndex = 5
        Me.txtLoadStopInformation.TabStop = False
        Me.txtLoadStopInformation.Text = ""
        '
        'txtClaimNumber
        '
        Me.txtClaimNumber.AcceptsReturn = True
        Me.txtClaimNumber.AlwaysReadOnly = False
        Me.txtClaimNumber.AutoSize = False
        Me.txtClaimNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtClaimNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClaimNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClaimNumber.Location = New System.Drawing.Point(56, 61)
        Me.txtClaimNumber.MaxLength = 0
        Me.txtClaimNumber.Name = "txtClaimNumber"
        Me.txtClaimNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClaimNumber.Size = New System.Drawing.Size(112, 19)
        Me.txtClaimNumber.TabIndex = 0
        Me.txtClaimNumber.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(47, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Claim #:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecClaimID
        '
        Me.tfdecClaimID.AlwaysReadOnly = True
        Me.tfdecClaimID.ClearOnZero = False
        Me.tfdecClaimID.DecimalCharacter = "."
        Me.tfdecClaimID.Location = New System.Drawing.Point(56, 16)
        Me.tfdecClaimID.Name = "tfdecClaimID"
        Me.tfdecClaimID.NumberOfDecimals = 0
        Me.tfdecClaimID.ReadOnly = True
        Me.tfdecClaimID.Size = New System.Drawing.Size(112, 20)
        Me.tfdecClaimID.TabIndex = 1
        Me.tfdecClaimID.TabStop = False
        Me.tfdecClaimID.Text = "0"
        Me.tfdecClaimID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecClaimID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AlwaysReadOnly = True
        Me.tfdecLoadID.ClearOnZero = False
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Location = New System.Drawing.Point(248, 16)
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.ReadOnly = True
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecLoadID.TabIndex = 3
        Me.tfdecLoadID.TabStop = False
        Me.tfdecLoadID.Text = "0"
        Me.tfdecLoadID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtTrailerNumber
        '
        Me.txtTrailerNumber.AcceptsReturn = True
        Me.txtTrailerNumber.AlwaysReadOnly = False
        Me.txtTrailerNumber.AutoSize = False
        Me.txtTrailerNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtTrailerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrailerNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrailerNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTrailerNumber.Location = New System.Drawing.Point(224, 343)
        Me.txtTrailerNumber.MaxLength = 0
        Me.txtTrailerNumber.Name = "txtTrailerNumber"
        Me.txtTrailerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrailerNumber.Size = New System.Drawing.Size(112, 19)
        Me.txtTrailerNumber.TabIndex = 11
        Me.txtTrailerNumber.Text = ""
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(176, 343)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(52, 17)
        Me.Label21.TabIndex = 31
        Me.Label21.Text = "Trailer #:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTruckNumber
        '
        Me.txtTruckNumber.AcceptsReturn = True
        Me.txtTruckNumber.AlwaysReadOnly = False
        Me.txtTruckNumber.AutoSize = False
        Me.txtTruckNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtTruckNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTruckNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTruckNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTruckNumber.Location = New System.Drawing.Point(56, 343)
        Me.txtTruckNumber.MaxLength = 0
        Me.txtTruckNumber.Name = "txtTruckNumber"
        Me.txtTruckNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTruckNumber.Size = New System.Drawing.Size(112, 19)
        Me.txtTruckNumber.TabIndex = 10
        Me.txtTruckNumber.Text = ""
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 345)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(48, 17)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Truck #:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datDropoffDate
        '
        Me.datDropoffDate.DateFormat = "MM/dd/yyyy"
        Me.datDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffDate.IntValue = 20021220
        Me.datDropoffDate.Location = New System.Drawing.Point(248, 322)
        Me.datDropoffDate.Name = "datDropoffDate"
        Me.datDropoffDate.ReadOnly = False
        Me.datDropoffDate.Size = New System.Drawing.Size(88, 19)
        Me.datDropoffDate.TabIndex = 9
        Me.datDropoffDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(176, 322)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(48, 17)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Delivery:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupDate
        '
        Me.datPickupDate.DateFormat = "MM/dd/yyyy"
        Me.datPickupDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupDate.IntValue = 20021220
        Me.datPickupDate.Location = New System.Drawing.Point(56, 322)
        Me.datPickupDate.Name = "datPickupDate"
        Me.datPickupDate.ReadOnly = False
        Me.datPickupDate.Size = New System.Drawing.Size(88, 19)
        Me.datPickupDate.TabIndex = 8
        Me.datPickupDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 322)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(40, 17)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Pickup:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkShipperConcealedLoss
        '
        Me.chkShipperConcealedLoss.Location = New System.Drawing.Point(24, 478)
        Me.chkShipperConcealedLoss.Name = "chkShipperConcealedLoss"
        Me.chkShipperConcealedLoss.Size = New System.Drawing.Size(280, 16)
        Me.chkShipperConcealedLoss.TabIndex = 18
        Me.chkShipperConcealedLoss.Text = "Shippers's concealed loss or damage form"
        '
        'chkConsigneeConcealedLoss
        '
        Me.chkConsigneeConcealedLoss.Location = New System.Drawing.Point(24, 462)
        Me.chkConsigneeConcealedLoss.Name = "chkConsigneeConcealedLoss"
        Me.chkConsigneeConcealedLoss.Size = New System.Drawing.Size(280, 16)
        Me.chkConsigneeConcealedLoss.TabIndex = 17
        Me.chkConsigneeConcealedLoss.Text = "Consignee's concealed loss or damage form"
        '
        'chkOriginalPaidFreightBill
        '
        Me.chkOriginalPaidFreightBill.Location = New System.Drawing.Point(24, 446)
        Me.chkOriginalPaidFreightBill.Name = "chkOriginalPaidFreightBill"
        Me.chkOriginalPaidFreightBill.Size = New System.Drawing.Size(280, 16)
        Me.chkOriginalPaidFreightBill.TabIndex = 16
        Me.chkOriginalPaidFreightBill.Text = "Original paid freight bill"
        '
        'chkOther
        '
        Me.chkOther.Location = New System.Drawing.Point(24, 430)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(280, 16)
        Me.chkOther.TabIndex = 15
        Me.chkOther.Text = "Other particulars obtainable in proof of loss"
        '
        'chkOriginalInvoice
        '
        Me.chkOriginalInvoice.Location = New System.Drawing.Point(24, 414)
        Me.chkOriginalInvoice.Name = "chkOriginalInvoice"
        Me.chkOriginalInvoice.Size = New System.Drawing.Size(280, 16)
        Me.chkOriginalInvoice.TabIndex = 14
        Me.chkOriginalInvoice.Text = "Original invoice or certified copy"
        '
        'chkCarrierInspectionReport
        '
        Me.chkCarrierInspectionReport.Location = New System.Drawing.Point(24, 398)
        Me.chkCarrierInspectionReport.Name = "chkCarrierInspectionReport"
        Me.chkCarrierInspectionReport.Size = New System.Drawing.Size(280, 16)
        Me.chkCarrierInspectionReport.TabIndex = 13
        Me.chkCarrierInspectionReport.Text = "Carrier's inspection report form"
        '
        'chkOriginalBOL
        '
        Me.chkOriginalBOL.Location = New System.Drawing.Point(24, 382)
        Me.chkOriginalBOL.Name = "chkOriginalBOL"
        Me.chkOriginalBOL.Size = New System.Drawing.Size(280, 16)
        Me.chkOriginalBOL.TabIndex = 12
        Me.chkOriginalBOL.Text = "Original Bill of Lading"
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(8, 358)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(328, 8)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        '
        'lnkEditDestination
        '
        Me.lnkEditDestination.AutoSize = True
        Me.lnkEditDestination.Location = New System.Drawing.Point(8, 249)
        Me.lnkEditDestination.Name = "lnkEditDestination"
        Me.lnkEditDestination.Size = New System.Drawing.Size(27, 16)
        Me.lnkEditDestination.TabIndex = 23
        Me.lnkEditDestination.TabStop = True
        Me.lnkEditDestination.Text = "Dest"
        '
        'txtDestination
        '
        Me.txtDestination.AlwaysReadOnly = True
        Me.txtDestination.Location = New System.Drawing.Point(56, 249)
        Me.txtDestination.Multiline = True
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.ReadOnly = True
        Me.txtDestination.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDestination.Size = New System.Drawing.Size(280, 72)
        Me.txtDestination.TabIndex = 24
        Me.txtDestination.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(8, 172)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(328, 8)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.TabStop = False
        '
        'txtReferenceNumber
        '
        Me.txtReferenceNumber.AcceptsReturn = True
        Me.txtReferenceNumber.AlwaysReadOnly = False
        Me.txtReferenceNumber.AutoSize = False
        Me.txtReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtReferenceNumber.Location = New System.Drawing.Point(248, 82)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtReferenceNumber.TabIndex = 3
        Me.txtReferenceNumber.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(176, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Reference #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datClaimDate
        '
        Me.datClaimDate.DateFormat = "MM/dd/yyyy"
        Me.datClaimDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datClaimDate.IntValue = 20021220
        Me.datClaimDate.Location = New System.Drawing.Point(248, 61)
        Me.datClaimDate.Name = "datClaimDate"
        Me.datClaimDate.ReadOnly = False
        Me.datClaimDate.Size = New System.Drawing.Size(88, 19)
        Me.datClaimDate.TabIndex = 1
        Me.datClaimDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(176, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Claim Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraBillTo
        '
        Me.fraBillTo.Location = New System.Drawing.Point(8, 98)
        Me.fraBillTo.Name = "fraBillTo"
        Me.fraBillTo.Size = New System.Drawing.Size(328, 8)
        Me.fraBillTo.TabIndex = 14
        Me.fraBillTo.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(51, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Claim ID:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CtlTFTextBox1
        '
        Me.CtlTFTextBox1.AcceptsReturn = True
        Me.CtlTFTextBox1.AlwaysReadOnly = False
        Me.CtlTFTextBox1.AutoSize = False
        Me.CtlTFTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.CtlTFTextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CtlTFTextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlTFTextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtlTFTextBox1.Location = New System.Drawing.Point(48, 346)
        Me.CtlTFTextBox1.MaxLength = 0
        Me.CtlTFTextBox1.Name = "CtlTFTextBox1"
        Me.CtlTFTextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CtlTFTextBox1.Size = New System.Drawing.Size(112, 19)
        Me.CtlTFTextBox1.TabIndex = 30
        Me.CtlTFTextBox1.Text = ""
        '
        'CtlTFTextBox2
        '
        Me.CtlTFTextBox2.AcceptsReturn = True
        Me.CtlTFTextBox2.AlwaysReadOnly = False
        Me.CtlTFTextBox2.AutoSize = False
        Me.CtlTFTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.CtlTFTextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CtlTFTextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlTFTextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CtlTFTextBox2.Location = New System.Drawing.Point(216, 346)
        Me.CtlTFTextBox2.MaxLength = 0
        Me.CtlTFTextBox2.Name = "CtlTFTextBox2"
        Me.CtlTFTextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CtlTFTextBox2.Size = New System.Drawing.Size(112, 19)
        Me.CtlTFTextBox2.TabIndex = 32
        Me.CtlTFTextBox2.Text = ""
        '
        'lblTotalClaimAmount
        '
        Me.lblTotalClaimAmount.AutoSize = True
        Me.lblTotalClaimAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalClaimAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalClaimAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalClaimAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalClaimAmount.Location = New System.Drawing.Point(8, 508)
        Me.lblTotalClaimAmount.Name = "lblTotalClaimAmount"
        Me.lblTotalClaimAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalClaimAmount.Size = New System.Drawing.Size(138, 17)
        Me.lblTotalClaimAmount.TabIndex = 2
        Me.lblTotalClaimAmount.Text = "Total Claim Amount: $0.00"
        Me.lblTotalClaimAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEvents
        '
        Me.lnkEvents.AutoSize = True
        Me.lnkEvents.Location = New System.Drawing.Point(589, 508)
        Me.lnkEvents.Name = "lnkEvents"
        Me.lnkEvents.Size = New System.Drawing.Size(72, 16)
        Me.lnkEvents.TabIndex = 4
        Me.lnkEvents.TabStop = True
        Me.lnkEvents.Text = "Notes/Events"
        '
        'lnkLineItems
        '
        Me.lnkLineItems.AutoSize = True
        Me.lnkLineItems.Location = New System.Drawing.Point(671, 508)
        Me.lnkLineItems.Name = "lnkLineItems"
        Me.lnkLineItems.Size = New System.Drawing.Size(56, 16)
        Me.lnkLineItems.TabIndex = 5
        Me.lnkLineItems.TabStop = True
        Me.lnkLineItems.Text = "Line Items"
        '
        'lnkWorkflow
        '
        Me.lnkWorkflow.AutoSize = True
        Me.lnkWorkflow.Location = New System.Drawing.Point(528, 508)
        Me.lnkWorkflow.Name = "lnkWorkflow"
        Me.lnkWorkflow.Size = New System.Drawing.Size(51, 16)
        Me.lnkWorkflow.TabIndex = 3
        Me.lnkWorkflow.TabStop = True
        Me.lnkWorkflow.Text = "Workflow"
        '
        'frmClaim
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(736, 526)
        Me.Controls.Add(Me.lnkWorkflow)
        Me.Controls.Add(Me.lnkEvents)
        Me.Controls.Add(Me.lnkLineItems)
        Me.Controls.Add(Me.lblTotalClaimAmount)
        Me.Controls.Add(Me.fraGeneral)
        Me.Controls.Add(Me.fraCarrier)
        Me.MinimumSize = New System.Drawing.Size(744, 560)
        Me.Name = "frmClaim"
        Me.Text = "Claim"
        Me.fraCarrier.ResumeLayout(False)
        Me.panReconCarrier.ResumeLayout(False)
        Me.fraGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
