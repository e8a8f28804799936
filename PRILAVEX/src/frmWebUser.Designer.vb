<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebUser
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.chkShipmentsNeedTermsAcceptance = New System.Windows.Forms.CheckBox
        Me.chkAllowManualBOL = New System.Windows.Forms.CheckBox
        Me.chkShipmentsNeedReview = New System.Windows.Forms.CheckBox
        Me.lnkCopyWebLogin = New System.Windows.Forms.LinkLabel
        Me.chkCanSeeQuotes = New System.Windows.Forms.CheckBox
        Me.chkShowAnalysis = New System.Windows.Forms.CheckBox
        Me.chkShowClaims = New System.Windows.Forms.CheckBox
        Me.chkFilterByUserName = New System.Windows.Forms.CheckBox
        Me.tfphoDefaultOrderContactPersonPhone = New ctlTFPhoneNumber
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDefaultOrderContactPersonName = New ctlTFTextBox
        Me.fraShipmentOrderingOptions = New System.Windows.Forms.GroupBox
        Me.optRequiresQuoteBeforeOrderFalse = New System.Windows.Forms.RadioButton
        Me.optRequiresQuoteBeforeOrderTrue = New System.Windows.Forms.RadioButton
        Me.chkShowQuickRate = New System.Windows.Forms.CheckBox
        Me.chkCanSeeShipments = New System.Windows.Forms.CheckBox
        Me.cboDefaultMethodOfPayment = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDefaultConsigneeContactCode = New ctlTFTextBox
        Me.lnkDefaultConsigneeContactID = New System.Windows.Forms.LinkLabel
        Me.txtDefaultShipperContactCode = New ctlTFTextBox
        Me.lnkDefaultShipperContactID = New System.Windows.Forms.LinkLabel
        Me.cboDefaultEquipmentType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraPickupRequestOptions = New System.Windows.Forms.GroupBox
        Me.txtPickupRequestEmailAddress = New ctlTFTextBox
        Me.optPickupRequestEmail = New System.Windows.Forms.RadioButton
        Me.optPickupRequestCarrierDirect = New System.Windows.Forms.RadioButton
        Me.chkAutoCalculateFreightClass = New System.Windows.Forms.CheckBox
        Me.txtDefaultBillToContactCode = New ctlTFTextBox
        Me.lnkDefaultBillToContact = New System.Windows.Forms.LinkLabel
        Me.chkHideCarrierNames = New System.Windows.Forms.CheckBox
        Me.chkEnableRateShopping = New System.Windows.Forms.CheckBox
        Me.cboBillAsContacts = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboLoadType = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDefaultCostGLCode = New ctlTFTextBox
        Me.lnkGetDefaultCostGLCode = New System.Windows.Forms.LinkLabel
        Me.txtDefaultChargeGLCode = New ctlTFTextBox
        Me.lnkGetDefaultChargeGLCode = New System.Windows.Forms.LinkLabel
        Me.chkShowClientRate = New System.Windows.Forms.CheckBox
        Me.chkShowCustomerRate = New System.Windows.Forms.CheckBox
        Me.chkShowCarrierRate = New System.Windows.Forms.CheckBox
        Me.lnkDefaultOrderedByContact = New System.Windows.Forms.LinkLabel
        Me.txtDefaultOrderedByContactCode = New ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.panContactGroups = New System.Windows.Forms.Panel
        Me.lnkDeleteContactGroup = New System.Windows.Forms.LinkLabel
        Me.lnkAddContactGroup = New System.Windows.Forms.LinkLabel
        Me.tflvwContactGroups = New ctlTFListview
        Me.lnkResetPassword = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmailAddress = New ctlTFTextBox
        Me.chkIsActive = New System.Windows.Forms.CheckBox
        Me.txtLastName = New ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMiddleName = New ctlTFTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFirstName = New ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtUserName = New ctlTFTextBox
        Me.fraMain.SuspendLayout()
        Me.fraShipmentOrderingOptions.SuspendLayout()
        Me.fraPickupRequestOptions.SuspendLayout()
        Me.panContactGroups.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkShipmentsNeedTermsAcceptance)
        Me.fraMain.Controls.Add(Me.chkAllowManualBOL)
        Me.fraMain.Controls.Add(Me.chkShipmentsNeedReview)
        Me.fraMain.Controls.Add(Me.lnkCopyWebLogin)
        Me.fraMain.Controls.Add(Me.chkCanSeeQuotes)
        Me.fraMain.Controls.Add(Me.chkShowAnalysis)
        Me.fraMain.Controls.Add(Me.chkShowClaims)
        Me.fraMain.Controls.Add(Me.chkFilterByUserName)
        Me.fraMain.Controls.Add(Me.tfphoDefaultOrderContactPersonPhone)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.Label12)
        Me.fraMain.Controls.Add(Me.txtDefaultOrderContactPersonName)
        Me.fraMain.Controls.Add(Me.fraShipmentOrderingOptions)
        Me.fraMain.Controls.Add(Me.chkShowQuickRate)
        Me.fraMain.Controls.Add(Me.chkCanSeeShipments)
        Me.fraMain.Controls.Add(Me.cboDefaultMethodOfPayment)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.txtDefaultConsigneeContactCode)
        Me.fraMain.Controls.Add(Me.lnkDefaultConsigneeContactID)
        Me.fraMain.Controls.Add(Me.txtDefaultShipperContactCode)
        Me.fraMain.Controls.Add(Me.lnkDefaultShipperContactID)
        Me.fraMain.Controls.Add(Me.cboDefaultEquipmentType)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.fraPickupRequestOptions)
        Me.fraMain.Controls.Add(Me.chkAutoCalculateFreightClass)
        Me.fraMain.Controls.Add(Me.txtDefaultBillToContactCode)
        Me.fraMain.Controls.Add(Me.lnkDefaultBillToContact)
        Me.fraMain.Controls.Add(Me.chkHideCarrierNames)
        Me.fraMain.Controls.Add(Me.chkEnableRateShopping)
        Me.fraMain.Controls.Add(Me.cboBillAsContacts)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.cboLoadType)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtDefaultCostGLCode)
        Me.fraMain.Controls.Add(Me.lnkGetDefaultCostGLCode)
        Me.fraMain.Controls.Add(Me.txtDefaultChargeGLCode)
        Me.fraMain.Controls.Add(Me.lnkGetDefaultChargeGLCode)
        Me.fraMain.Controls.Add(Me.chkShowClientRate)
        Me.fraMain.Controls.Add(Me.chkShowCustomerRate)
        Me.fraMain.Controls.Add(Me.chkShowCarrierRate)
        Me.fraMain.Controls.Add(Me.lnkDefaultOrderedByContact)
        Me.fraMain.Controls.Add(Me.txtDefaultOrderedByContactCode)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.panContactGroups)
        Me.fraMain.Controls.Add(Me.tflvwContactGroups)
        Me.fraMain.Controls.Add(Me.lnkResetPassword)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtEmailAddress)
        Me.fraMain.Controls.Add(Me.chkIsActive)
        Me.fraMain.Controls.Add(Me.txtLastName)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtMiddleName)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtFirstName)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtUserName)
        Me.fraMain.Location = New System.Drawing.Point(8, 2)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(668, 463)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'chkShipmentsNeedTermsAcceptance
        '
        Me.chkShipmentsNeedTermsAcceptance.AutoSize = True
        Me.chkShipmentsNeedTermsAcceptance.Location = New System.Drawing.Point(485, 210)
        Me.chkShipmentsNeedTermsAcceptance.Name = "chkShipmentsNeedTermsAcceptance"
        Me.chkShipmentsNeedTermsAcceptance.Size = New System.Drawing.Size(165, 17)
        Me.chkShipmentsNeedTermsAcceptance.TabIndex = 49
        Me.chkShipmentsNeedTermsAcceptance.Text = "Require Accept Terms/Cond."
        '
        'chkAllowManualBOL
        '
        Me.chkAllowManualBOL.Location = New System.Drawing.Point(486, 189)
        Me.chkAllowManualBOL.Name = "chkAllowManualBOL"
        Me.chkAllowManualBOL.Size = New System.Drawing.Size(163, 19)
        Me.chkAllowManualBOL.TabIndex = 48
        Me.chkAllowManualBOL.Text = "Allow Manual BOL"
        '
        'chkShipmentsNeedReview
        '
        Me.chkShipmentsNeedReview.Location = New System.Drawing.Point(486, 168)
        Me.chkShipmentsNeedReview.Name = "chkShipmentsNeedReview"
        Me.chkShipmentsNeedReview.Size = New System.Drawing.Size(163, 19)
        Me.chkShipmentsNeedReview.TabIndex = 47
        Me.chkShipmentsNeedReview.Text = "Shipments Need Review"
        '
        'lnkCopyWebLogin
        '
        Me.lnkCopyWebLogin.AutoSize = True
        Me.lnkCopyWebLogin.Location = New System.Drawing.Point(584, 232)
        Me.lnkCopyWebLogin.Name = "lnkCopyWebLogin"
        Me.lnkCopyWebLogin.Size = New System.Drawing.Size(56, 13)
        Me.lnkCopyWebLogin.TabIndex = 51
        Me.lnkCopyWebLogin.TabStop = True
        Me.lnkCopyWebLogin.Text = "Copy User"
        Me.lnkCopyWebLogin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCanSeeQuotes
        '
        Me.chkCanSeeQuotes.Location = New System.Drawing.Point(146, 189)
        Me.chkCanSeeQuotes.Name = "chkCanSeeQuotes"
        Me.chkCanSeeQuotes.Size = New System.Drawing.Size(159, 18)
        Me.chkCanSeeQuotes.TabIndex = 40
        Me.chkCanSeeQuotes.Text = "Can Enter/View Quotes"
        '
        'chkShowAnalysis
        '
        Me.chkShowAnalysis.AutoSize = True
        Me.chkShowAnalysis.Location = New System.Drawing.Point(146, 231)
        Me.chkShowAnalysis.Name = "chkShowAnalysis"
        Me.chkShowAnalysis.Size = New System.Drawing.Size(93, 17)
        Me.chkShowAnalysis.TabIndex = 42
        Me.chkShowAnalysis.Text = "Show Reports"
        '
        'chkShowClaims
        '
        Me.chkShowClaims.AutoSize = True
        Me.chkShowClaims.Location = New System.Drawing.Point(146, 210)
        Me.chkShowClaims.Name = "chkShowClaims"
        Me.chkShowClaims.Size = New System.Drawing.Size(86, 17)
        Me.chkShowClaims.TabIndex = 41
        Me.chkShowClaims.Text = "Show Claims"
        '
        'chkFilterByUserName
        '
        Me.chkFilterByUserName.Location = New System.Drawing.Point(374, 229)
        Me.chkFilterByUserName.Name = "chkFilterByUserName"
        Me.chkFilterByUserName.Size = New System.Drawing.Size(112, 19)
        Me.chkFilterByUserName.TabIndex = 50
        Me.chkFilterByUserName.Text = "Filter on user name"
        Me.chkFilterByUserName.Visible = False
        '
        'tfphoDefaultOrderContactPersonPhone
        '
        Me.tfphoDefaultOrderContactPersonPhone.AcceptsReturn = True
        Me.tfphoDefaultOrderContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoDefaultOrderContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoDefaultOrderContactPersonPhone.Country = Nothing
        Me.tfphoDefaultOrderContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoDefaultOrderContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoDefaultOrderContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoDefaultOrderContactPersonPhone.Location = New System.Drawing.Point(518, 136)
        Me.tfphoDefaultOrderContactPersonPhone.MaxLength = 0
        Me.tfphoDefaultOrderContactPersonPhone.Name = "tfphoDefaultOrderContactPersonPhone"
        Me.tfphoDefaultOrderContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoDefaultOrderContactPersonPhone.Size = New System.Drawing.Size(142, 21)
        Me.tfphoDefaultOrderContactPersonPhone.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(434, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Contact Phone:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(434, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Contact Name:"
        '
        'txtDefaultOrderContactPersonName
        '
        Me.txtDefaultOrderContactPersonName.AlwaysReadOnly = False
        Me.txtDefaultOrderContactPersonName.Location = New System.Drawing.Point(518, 112)
        Me.txtDefaultOrderContactPersonName.Name = "txtDefaultOrderContactPersonName"
        Me.txtDefaultOrderContactPersonName.Size = New System.Drawing.Size(142, 20)
        Me.txtDefaultOrderContactPersonName.TabIndex = 32
        '
        'fraShipmentOrderingOptions
        '
        Me.fraShipmentOrderingOptions.Controls.Add(Me.optRequiresQuoteBeforeOrderFalse)
        Me.fraShipmentOrderingOptions.Controls.Add(Me.optRequiresQuoteBeforeOrderTrue)
        Me.fraShipmentOrderingOptions.Location = New System.Drawing.Point(409, 256)
        Me.fraShipmentOrderingOptions.Name = "fraShipmentOrderingOptions"
        Me.fraShipmentOrderingOptions.Size = New System.Drawing.Size(251, 79)
        Me.fraShipmentOrderingOptions.TabIndex = 53
        Me.fraShipmentOrderingOptions.TabStop = False
        Me.fraShipmentOrderingOptions.Text = "Shipment Ordering Options"
        '
        'optRequiresQuoteBeforeOrderFalse
        '
        Me.optRequiresQuoteBeforeOrderFalse.Checked = True
        Me.optRequiresQuoteBeforeOrderFalse.Location = New System.Drawing.Point(8, 35)
        Me.optRequiresQuoteBeforeOrderFalse.Name = "optRequiresQuoteBeforeOrderFalse"
        Me.optRequiresQuoteBeforeOrderFalse.Size = New System.Drawing.Size(232, 41)
        Me.optRequiresQuoteBeforeOrderFalse.TabIndex = 1
        Me.optRequiresQuoteBeforeOrderFalse.TabStop = True
        Me.optRequiresQuoteBeforeOrderFalse.Text = "Allow user to create orders without creating a quote first"
        '
        'optRequiresQuoteBeforeOrderTrue
        '
        Me.optRequiresQuoteBeforeOrderTrue.AutoSize = True
        Me.optRequiresQuoteBeforeOrderTrue.Location = New System.Drawing.Point(8, 19)
        Me.optRequiresQuoteBeforeOrderTrue.Name = "optRequiresQuoteBeforeOrderTrue"
        Me.optRequiresQuoteBeforeOrderTrue.Size = New System.Drawing.Size(149, 17)
        Me.optRequiresQuoteBeforeOrderTrue.TabIndex = 0
        Me.optRequiresQuoteBeforeOrderTrue.Text = "Always create a quote first"
        '
        'chkShowQuickRate
        '
        Me.chkShowQuickRate.AutoSize = True
        Me.chkShowQuickRate.Location = New System.Drawing.Point(10, 231)
        Me.chkShowQuickRate.Name = "chkShowQuickRate"
        Me.chkShowQuickRate.Size = New System.Drawing.Size(110, 17)
        Me.chkShowQuickRate.TabIndex = 38
        Me.chkShowQuickRate.Text = "Show Quick Rate"
        '
        'chkCanSeeShipments
        '
        Me.chkCanSeeShipments.Location = New System.Drawing.Point(146, 168)
        Me.chkCanSeeShipments.Name = "chkCanSeeShipments"
        Me.chkCanSeeShipments.Size = New System.Drawing.Size(159, 18)
        Me.chkCanSeeShipments.TabIndex = 39
        Me.chkCanSeeShipments.Text = "Can Enter/View Shipments"
        '
        'cboDefaultMethodOfPayment
        '
        Me.cboDefaultMethodOfPayment.BackColor = System.Drawing.SystemColors.Window
        Me.cboDefaultMethodOfPayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDefaultMethodOfPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultMethodOfPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefaultMethodOfPayment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDefaultMethodOfPayment.Location = New System.Drawing.Point(518, 88)
        Me.cboDefaultMethodOfPayment.Name = "cboDefaultMethodOfPayment"
        Me.cboDefaultMethodOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDefaultMethodOfPayment.Size = New System.Drawing.Size(143, 21)
        Me.cboDefaultMethodOfPayment.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(434, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Payment Terms:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(434, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Optional Overrides"
        '
        'txtDefaultConsigneeContactCode
        '
        Me.txtDefaultConsigneeContactCode.AcceptsReturn = True
        Me.txtDefaultConsigneeContactCode.AlwaysReadOnly = False
        Me.txtDefaultConsigneeContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultConsigneeContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultConsigneeContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultConsigneeContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultConsigneeContactCode.Location = New System.Drawing.Point(518, 64)
        Me.txtDefaultConsigneeContactCode.MaxLength = 0
        Me.txtDefaultConsigneeContactCode.Name = "txtDefaultConsigneeContactCode"
        Me.txtDefaultConsigneeContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultConsigneeContactCode.Size = New System.Drawing.Size(142, 21)
        Me.txtDefaultConsigneeContactCode.TabIndex = 28
        '
        'lnkDefaultConsigneeContactID
        '
        Me.lnkDefaultConsigneeContactID.AutoSize = True
        Me.lnkDefaultConsigneeContactID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDefaultConsigneeContactID.Location = New System.Drawing.Point(434, 64)
        Me.lnkDefaultConsigneeContactID.Name = "lnkDefaultConsigneeContactID"
        Me.lnkDefaultConsigneeContactID.Size = New System.Drawing.Size(81, 13)
        Me.lnkDefaultConsigneeContactID.TabIndex = 27
        Me.lnkDefaultConsigneeContactID.TabStop = True
        Me.lnkDefaultConsigneeContactID.Text = "Def. Consignee"
        '
        'txtDefaultShipperContactCode
        '
        Me.txtDefaultShipperContactCode.AcceptsReturn = True
        Me.txtDefaultShipperContactCode.AlwaysReadOnly = False
        Me.txtDefaultShipperContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultShipperContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultShipperContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultShipperContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultShipperContactCode.Location = New System.Drawing.Point(518, 40)
        Me.txtDefaultShipperContactCode.MaxLength = 0
        Me.txtDefaultShipperContactCode.Name = "txtDefaultShipperContactCode"
        Me.txtDefaultShipperContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultShipperContactCode.Size = New System.Drawing.Size(142, 21)
        Me.txtDefaultShipperContactCode.TabIndex = 26
        '
        'lnkDefaultShipperContactID
        '
        Me.lnkDefaultShipperContactID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDefaultShipperContactID.Location = New System.Drawing.Point(434, 40)
        Me.lnkDefaultShipperContactID.Name = "lnkDefaultShipperContactID"
        Me.lnkDefaultShipperContactID.Size = New System.Drawing.Size(73, 16)
        Me.lnkDefaultShipperContactID.TabIndex = 25
        Me.lnkDefaultShipperContactID.TabStop = True
        Me.lnkDefaultShipperContactID.Text = "Def. Shipper"
        '
        'cboDefaultEquipmentType
        '
        Me.cboDefaultEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboDefaultEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDefaultEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefaultEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDefaultEquipmentType.Location = New System.Drawing.Point(96, 136)
        Me.cboDefaultEquipmentType.Name = "cboDefaultEquipmentType"
        Me.cboDefaultEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDefaultEquipmentType.Size = New System.Drawing.Size(120, 21)
        Me.cboDefaultEquipmentType.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Def. Equipment:"
        '
        'fraPickupRequestOptions
        '
        Me.fraPickupRequestOptions.Controls.Add(Me.txtPickupRequestEmailAddress)
        Me.fraPickupRequestOptions.Controls.Add(Me.optPickupRequestEmail)
        Me.fraPickupRequestOptions.Controls.Add(Me.optPickupRequestCarrierDirect)
        Me.fraPickupRequestOptions.Location = New System.Drawing.Point(10, 256)
        Me.fraPickupRequestOptions.Name = "fraPickupRequestOptions"
        Me.fraPickupRequestOptions.Size = New System.Drawing.Size(396, 79)
        Me.fraPickupRequestOptions.TabIndex = 52
        Me.fraPickupRequestOptions.TabStop = False
        Me.fraPickupRequestOptions.Text = "Pickup Scheduling Options"
        '
        'txtPickupRequestEmailAddress
        '
        Me.txtPickupRequestEmailAddress.AlwaysReadOnly = False
        Me.txtPickupRequestEmailAddress.Location = New System.Drawing.Point(30, 55)
        Me.txtPickupRequestEmailAddress.Name = "txtPickupRequestEmailAddress"
        Me.txtPickupRequestEmailAddress.Size = New System.Drawing.Size(206, 20)
        Me.txtPickupRequestEmailAddress.TabIndex = 2
        '
        'optPickupRequestEmail
        '
        Me.optPickupRequestEmail.AutoSize = True
        Me.optPickupRequestEmail.Location = New System.Drawing.Point(8, 34)
        Me.optPickupRequestEmail.Name = "optPickupRequestEmail"
        Me.optPickupRequestEmail.Size = New System.Drawing.Size(339, 17)
        Me.optPickupRequestEmail.TabIndex = 1
        Me.optPickupRequestEmail.Text = "Send an email to the following address when user requests pickup:"
        '
        'optPickupRequestCarrierDirect
        '
        Me.optPickupRequestCarrierDirect.AutoSize = True
        Me.optPickupRequestCarrierDirect.Checked = True
        Me.optPickupRequestCarrierDirect.Location = New System.Drawing.Point(8, 15)
        Me.optPickupRequestCarrierDirect.Name = "optPickupRequestCarrierDirect"
        Me.optPickupRequestCarrierDirect.Size = New System.Drawing.Size(287, 17)
        Me.optPickupRequestCarrierDirect.TabIndex = 0
        Me.optPickupRequestCarrierDirect.TabStop = True
        Me.optPickupRequestCarrierDirect.Text = "Allow user to send pickup requests directly to the carrier"
        '
        'chkAutoCalculateFreightClass
        '
        Me.chkAutoCalculateFreightClass.AutoSize = True
        Me.chkAutoCalculateFreightClass.Location = New System.Drawing.Point(312, 189)
        Me.chkAutoCalculateFreightClass.Name = "chkAutoCalculateFreightClass"
        Me.chkAutoCalculateFreightClass.Size = New System.Drawing.Size(158, 17)
        Me.chkAutoCalculateFreightClass.TabIndex = 44
        Me.chkAutoCalculateFreightClass.Text = "Auto-Calculate Freight Class"
        '
        'txtDefaultBillToContactCode
        '
        Me.txtDefaultBillToContactCode.AcceptsReturn = True
        Me.txtDefaultBillToContactCode.AlwaysReadOnly = False
        Me.txtDefaultBillToContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultBillToContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultBillToContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultBillToContactCode.Location = New System.Drawing.Point(313, 40)
        Me.txtDefaultBillToContactCode.MaxLength = 0
        Me.txtDefaultBillToContactCode.Name = "txtDefaultBillToContactCode"
        Me.txtDefaultBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultBillToContactCode.Size = New System.Drawing.Size(115, 21)
        Me.txtDefaultBillToContactCode.TabIndex = 15
        '
        'lnkDefaultBillToContact
        '
        Me.lnkDefaultBillToContact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDefaultBillToContact.Location = New System.Drawing.Point(220, 41)
        Me.lnkDefaultBillToContact.Name = "lnkDefaultBillToContact"
        Me.lnkDefaultBillToContact.Size = New System.Drawing.Size(73, 16)
        Me.lnkDefaultBillToContact.TabIndex = 14
        Me.lnkDefaultBillToContact.TabStop = True
        Me.lnkDefaultBillToContact.Text = "Def. Bill To"
        '
        'chkHideCarrierNames
        '
        Me.chkHideCarrierNames.Location = New System.Drawing.Point(312, 168)
        Me.chkHideCarrierNames.Name = "chkHideCarrierNames"
        Me.chkHideCarrierNames.Size = New System.Drawing.Size(129, 16)
        Me.chkHideCarrierNames.TabIndex = 43
        Me.chkHideCarrierNames.Text = "Hide Carrier Names"
        '
        'chkEnableRateShopping
        '
        Me.chkEnableRateShopping.Location = New System.Drawing.Point(312, 210)
        Me.chkEnableRateShopping.Name = "chkEnableRateShopping"
        Me.chkEnableRateShopping.Size = New System.Drawing.Size(137, 18)
        Me.chkEnableRateShopping.TabIndex = 45
        Me.chkEnableRateShopping.Text = "Enable Rate Shopping"
        '
        'cboBillAsContacts
        '
        Me.cboBillAsContacts.BackColor = System.Drawing.SystemColors.Window
        Me.cboBillAsContacts.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboBillAsContacts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillAsContacts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBillAsContacts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboBillAsContacts.Location = New System.Drawing.Point(312, 136)
        Me.cboBillAsContacts.Name = "cboBillAsContacts"
        Me.cboBillAsContacts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboBillAsContacts.Size = New System.Drawing.Size(116, 21)
        Me.cboBillAsContacts.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(220, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Bill As:"
        '
        'cboLoadType
        '
        Me.cboLoadType.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoadType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadType.Location = New System.Drawing.Point(312, 112)
        Me.cboLoadType.Name = "cboLoadType"
        Me.cboLoadType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadType.Size = New System.Drawing.Size(116, 21)
        Me.cboLoadType.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(220, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Load Type:"
        '
        'txtDefaultCostGLCode
        '
        Me.txtDefaultCostGLCode.AcceptsReturn = True
        Me.txtDefaultCostGLCode.AlwaysReadOnly = False
        Me.txtDefaultCostGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultCostGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultCostGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultCostGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultCostGLCode.Location = New System.Drawing.Point(313, 64)
        Me.txtDefaultCostGLCode.MaxLength = 0
        Me.txtDefaultCostGLCode.Name = "txtDefaultCostGLCode"
        Me.txtDefaultCostGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultCostGLCode.Size = New System.Drawing.Size(115, 21)
        Me.txtDefaultCostGLCode.TabIndex = 17
        '
        'lnkGetDefaultCostGLCode
        '
        Me.lnkGetDefaultCostGLCode.AutoSize = True
        Me.lnkGetDefaultCostGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetDefaultCostGLCode.Location = New System.Drawing.Point(220, 64)
        Me.lnkGetDefaultCostGLCode.Name = "lnkGetDefaultCostGLCode"
        Me.lnkGetDefaultCostGLCode.Size = New System.Drawing.Size(72, 13)
        Me.lnkGetDefaultCostGLCode.TabIndex = 16
        Me.lnkGetDefaultCostGLCode.TabStop = True
        Me.lnkGetDefaultCostGLCode.Text = "Cost GL Code"
        Me.lnkGetDefaultCostGLCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefaultChargeGLCode
        '
        Me.txtDefaultChargeGLCode.AcceptsReturn = True
        Me.txtDefaultChargeGLCode.AlwaysReadOnly = False
        Me.txtDefaultChargeGLCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultChargeGLCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultChargeGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultChargeGLCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultChargeGLCode.Location = New System.Drawing.Point(313, 88)
        Me.txtDefaultChargeGLCode.MaxLength = 0
        Me.txtDefaultChargeGLCode.Name = "txtDefaultChargeGLCode"
        Me.txtDefaultChargeGLCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultChargeGLCode.Size = New System.Drawing.Size(115, 21)
        Me.txtDefaultChargeGLCode.TabIndex = 19
        '
        'lnkGetDefaultChargeGLCode
        '
        Me.lnkGetDefaultChargeGLCode.AutoSize = True
        Me.lnkGetDefaultChargeGLCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGetDefaultChargeGLCode.Location = New System.Drawing.Point(220, 88)
        Me.lnkGetDefaultChargeGLCode.Name = "lnkGetDefaultChargeGLCode"
        Me.lnkGetDefaultChargeGLCode.Size = New System.Drawing.Size(85, 13)
        Me.lnkGetDefaultChargeGLCode.TabIndex = 18
        Me.lnkGetDefaultChargeGLCode.TabStop = True
        Me.lnkGetDefaultChargeGLCode.Text = "Charge GL Code"
        Me.lnkGetDefaultChargeGLCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkShowClientRate
        '
        Me.chkShowClientRate.Location = New System.Drawing.Point(11, 210)
        Me.chkShowClientRate.Name = "chkShowClientRate"
        Me.chkShowClientRate.Size = New System.Drawing.Size(116, 16)
        Me.chkShowClientRate.TabIndex = 37
        Me.chkShowClientRate.Text = "Show Client Rate"
        '
        'chkShowCustomerRate
        '
        Me.chkShowCustomerRate.Location = New System.Drawing.Point(11, 189)
        Me.chkShowCustomerRate.Name = "chkShowCustomerRate"
        Me.chkShowCustomerRate.Size = New System.Drawing.Size(138, 16)
        Me.chkShowCustomerRate.TabIndex = 36
        Me.chkShowCustomerRate.Text = "Show Customer Rate"
        '
        'chkShowCarrierRate
        '
        Me.chkShowCarrierRate.Location = New System.Drawing.Point(11, 168)
        Me.chkShowCarrierRate.Name = "chkShowCarrierRate"
        Me.chkShowCarrierRate.Size = New System.Drawing.Size(129, 16)
        Me.chkShowCarrierRate.TabIndex = 35
        Me.chkShowCarrierRate.Text = "Show Carrier Rate"
        '
        'lnkDefaultOrderedByContact
        '
        Me.lnkDefaultOrderedByContact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDefaultOrderedByContact.Location = New System.Drawing.Point(220, 16)
        Me.lnkDefaultOrderedByContact.Name = "lnkDefaultOrderedByContact"
        Me.lnkDefaultOrderedByContact.Size = New System.Drawing.Size(93, 16)
        Me.lnkDefaultOrderedByContact.TabIndex = 12
        Me.lnkDefaultOrderedByContact.TabStop = True
        Me.lnkDefaultOrderedByContact.Text = "Def. Ordered By"
        '
        'txtDefaultOrderedByContactCode
        '
        Me.txtDefaultOrderedByContactCode.AcceptsReturn = True
        Me.txtDefaultOrderedByContactCode.AlwaysReadOnly = False
        Me.txtDefaultOrderedByContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDefaultOrderedByContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDefaultOrderedByContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefaultOrderedByContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDefaultOrderedByContactCode.Location = New System.Drawing.Point(313, 16)
        Me.txtDefaultOrderedByContactCode.MaxLength = 0
        Me.txtDefaultOrderedByContactCode.Name = "txtDefaultOrderedByContactCode"
        Me.txtDefaultOrderedByContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDefaultOrderedByContactCode.Size = New System.Drawing.Size(115, 21)
        Me.txtDefaultOrderedByContactCode.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 337)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Contact Groups"
        '
        'panContactGroups
        '
        Me.panContactGroups.Controls.Add(Me.lnkDeleteContactGroup)
        Me.panContactGroups.Controls.Add(Me.lnkAddContactGroup)
        Me.panContactGroups.Location = New System.Drawing.Point(368, 355)
        Me.panContactGroups.Name = "panContactGroups"
        Me.panContactGroups.Size = New System.Drawing.Size(52, 72)
        Me.panContactGroups.TabIndex = 55
        '
        'lnkDeleteContactGroup
        '
        Me.lnkDeleteContactGroup.AutoSize = True
        Me.lnkDeleteContactGroup.Location = New System.Drawing.Point(3, 25)
        Me.lnkDeleteContactGroup.Name = "lnkDeleteContactGroup"
        Me.lnkDeleteContactGroup.Size = New System.Drawing.Size(47, 13)
        Me.lnkDeleteContactGroup.TabIndex = 1
        Me.lnkDeleteContactGroup.TabStop = True
        Me.lnkDeleteContactGroup.Text = "Remove"
        Me.lnkDeleteContactGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddContactGroup
        '
        Me.lnkAddContactGroup.AutoSize = True
        Me.lnkAddContactGroup.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddContactGroup.Name = "lnkAddContactGroup"
        Me.lnkAddContactGroup.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddContactGroup.TabIndex = 0
        Me.lnkAddContactGroup.TabStop = True
        Me.lnkAddContactGroup.Text = "Add"
        Me.lnkAddContactGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwContactGroups
        '
        Me.tflvwContactGroups.CanSort = True
        Me.tflvwContactGroups.CheckedColumnName = Nothing
        Me.tflvwContactGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactGroups.FullRowSelect = True
        Me.tflvwContactGroups.HideSelection = False
        Me.tflvwContactGroups.Location = New System.Drawing.Point(8, 355)
        Me.tflvwContactGroups.MultiSelect = False
        Me.tflvwContactGroups.Name = "tflvwContactGroups"
        Me.tflvwContactGroups.Size = New System.Drawing.Size(346, 97)
        Me.tflvwContactGroups.TabIndex = 53
        Me.tflvwContactGroups.TFDefaultColumnWidths = ""
        Me.tflvwContactGroups.UseCompatibleStateImageBehavior = False
        Me.tflvwContactGroups.View = System.Windows.Forms.View.Details
        '
        'lnkResetPassword
        '
        Me.lnkResetPassword.AutoSize = True
        Me.lnkResetPassword.Location = New System.Drawing.Point(482, 232)
        Me.lnkResetPassword.Name = "lnkResetPassword"
        Me.lnkResetPassword.Size = New System.Drawing.Size(84, 13)
        Me.lnkResetPassword.TabIndex = 50
        Me.lnkResetPassword.TabStop = True
        Me.lnkResetPassword.Text = "Reset Password"
        Me.lnkResetPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "E-mail:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.AlwaysReadOnly = False
        Me.txtEmailAddress.Location = New System.Drawing.Point(96, 112)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(120, 20)
        Me.txtEmailAddress.TabIndex = 9
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(312, 231)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(64, 16)
        Me.chkIsActive.TabIndex = 46
        Me.chkIsActive.Text = "Active"
        '
        'txtLastName
        '
        Me.txtLastName.AlwaysReadOnly = False
        Me.txtLastName.Location = New System.Drawing.Point(96, 88)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(120, 20)
        Me.txtLastName.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Last Name:"
        '
        'txtMiddleName
        '
        Me.txtMiddleName.AlwaysReadOnly = False
        Me.txtMiddleName.Location = New System.Drawing.Point(96, 64)
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.Size = New System.Drawing.Size(120, 20)
        Me.txtMiddleName.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Middle Name:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "First Name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.AlwaysReadOnly = False
        Me.txtFirstName.Location = New System.Drawing.Point(96, 40)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(120, 20)
        Me.txtFirstName.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User Name:"
        '
        'txtUserName
        '
        Me.txtUserName.AlwaysReadOnly = True
        Me.txtUserName.Location = New System.Drawing.Point(96, 16)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.ReadOnly = True
        Me.txtUserName.Size = New System.Drawing.Size(120, 20)
        Me.txtUserName.TabIndex = 1
        '
        'frmWebUser
        '
        Me.ClientSize = New System.Drawing.Size(682, 472)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(698, 510)
        Me.Name = "frmWebUser"
        Me.Text = "Web User Information"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraShipmentOrderingOptions.ResumeLayout(False)
        Me.fraShipmentOrderingOptions.PerformLayout()
        Me.fraPickupRequestOptions.ResumeLayout(False)
        Me.fraPickupRequestOptions.PerformLayout()
        Me.panContactGroups.ResumeLayout(False)
        Me.panContactGroups.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As ctlTFTextBox
    Friend WithEvents txtMiddleName As ctlTFTextBox
    Friend WithEvents txtLastName As ctlTFTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As ctlTFTextBox
    Friend WithEvents txtEmailAddress As ctlTFTextBox
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents lnkResetPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwContactGroups As ctlTFListview
    Friend WithEvents panContactGroups As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteContactGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkDefaultOrderedByContact As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultOrderedByContactCode As ctlTFTextBox
    Friend WithEvents chkShowClientRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCustomerRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCarrierRate As System.Windows.Forms.CheckBox
    Public WithEvents txtDefaultCostGLCode As ctlTFTextBox
    Friend WithEvents lnkGetDefaultCostGLCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultChargeGLCode As ctlTFTextBox
    Friend WithEvents lnkGetDefaultChargeGLCode As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Public WithEvents cboBillAsContacts As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkEnableRateShopping As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideCarrierNames As System.Windows.Forms.CheckBox
    Friend WithEvents lnkDefaultBillToContact As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultBillToContactCode As ctlTFTextBox
    Friend WithEvents chkAutoCalculateFreightClass As System.Windows.Forms.CheckBox
    Friend WithEvents fraPickupRequestOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtPickupRequestEmailAddress As ctlTFTextBox
    Friend WithEvents optPickupRequestEmail As System.Windows.Forms.RadioButton
    Friend WithEvents optPickupRequestCarrierDirect As System.Windows.Forms.RadioButton
    Public WithEvents cboDefaultEquipmentType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cboDefaultMethodOfPayment As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtDefaultConsigneeContactCode As ctlTFTextBox
    Friend WithEvents lnkDefaultConsigneeContactID As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultShipperContactCode As ctlTFTextBox
    Friend WithEvents lnkDefaultShipperContactID As System.Windows.Forms.LinkLabel
    Friend WithEvents chkCanSeeShipments As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowQuickRate As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDefaultOrderContactPersonName As ctlTFTextBox
    Friend WithEvents fraShipmentOrderingOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optRequiresQuoteBeforeOrderFalse As System.Windows.Forms.RadioButton
    Friend WithEvents optRequiresQuoteBeforeOrderTrue As System.Windows.Forms.RadioButton
    Public WithEvents tfphoDefaultOrderContactPersonPhone As ctlTFPhoneNumber
    Friend WithEvents chkFilterByUserName As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAnalysis As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowClaims As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanSeeQuotes As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCopyWebLogin As System.Windows.Forms.LinkLabel
    Friend WithEvents chkShipmentsNeedReview As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowManualBOL As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipmentsNeedTermsAcceptance As System.Windows.Forms.CheckBox
    Friend WithEvents lnkAddContactGroup As System.Windows.Forms.LinkLabel
End Class
