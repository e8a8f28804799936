Partial Class ctlNewLoadWizard_Order
    Inherits ctlTFWizardControl

#Region " Windows Form Designer generated code "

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
    Friend WithEvents timPickupRequestedEnd As ctlTFTime
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents timDropoffRequestedEnd As ctlTFTime
    Friend WithEvents tfdecTotalLength As ctlTFDecimal
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents cboFreightClass As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtReferenceNumber As ctlTFTextBox
    Friend WithEvents lnkDistance As System.Windows.Forms.LinkLabel
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialInstructions As ctlTFTextBox
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents timDropoffRequestedBegin As ctlTFTime
    Friend WithEvents timPickupRequestedBegin As ctlTFTime
    Friend WithEvents datDropoffRequested As ctlTFDate
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tfdecMileage As ctlTFDecimal
    Friend WithEvents txtOrderContactName As ctlTFTextBox
    Friend WithEvents lnkGetOrderContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtOrderContactCode As ctlTFTextBox
    Friend WithEvents tfdecFreightAllowance As ctlTFDecimal
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents datPickupRequested As ctlTFDate
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOrderNumber As ctlTFTextBox
    Public WithEvents lblHeaderMessage As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtItemDescription As ctlTFTextBox
    Friend WithEvents tfdecActualWeight As ctlTFDecimal
    Friend WithEvents tfdecPallets As ctlTFDecimal
    Friend WithEvents tfdecPieces As ctlTFDecimal

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtReferenceNumber = New PRILAVEX.ctlTFTextBox
        Me.lnkDistance = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.timDropoffRequestedBegin = New PRILAVEX.ctlTFTime
        Me.timPickupRequestedBegin = New PRILAVEX.ctlTFTime
        Me.datDropoffRequested = New PRILAVEX.ctlTFDate
        Me.Label3 = New System.Windows.Forms.Label
        Me.tfdecMileage = New PRILAVEX.ctlTFDecimal
        Me.txtOrderContactName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetOrderContactCode = New System.Windows.Forms.LinkLabel
        Me.txtOrderContactCode = New PRILAVEX.ctlTFTextBox
        Me.tfdecFreightAllowance = New PRILAVEX.ctlTFDecimal
        Me.Label2 = New System.Windows.Forms.Label
        Me.datPickupRequested = New PRILAVEX.ctlTFDate
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox
        Me.lblHeaderMessage = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtItemDescription = New PRILAVEX.ctlTFTextBox
        Me.tfdecActualWeight = New PRILAVEX.ctlTFDecimal
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tfdecPallets = New PRILAVEX.ctlTFDecimal
        Me.Label12 = New System.Windows.Forms.Label
        Me.tfdecPieces = New PRILAVEX.ctlTFDecimal
        Me.timPickupRequestedEnd = New PRILAVEX.ctlTFTime
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.timDropoffRequestedEnd = New PRILAVEX.ctlTFTime
        Me.tfdecTotalLength = New PRILAVEX.ctlTFDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboFreightClass = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(205, 53)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 6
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
        Me.txtReferenceNumber.Location = New System.Drawing.Point(274, 53)
        Me.txtReferenceNumber.MaxLength = 0
        Me.txtReferenceNumber.Name = "txtReferenceNumber"
        Me.txtReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtReferenceNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReferenceNumber.Size = New System.Drawing.Size(102, 21)
        Me.txtReferenceNumber.TabIndex = 7
        '
        'lnkDistance
        '
        Me.lnkDistance.AutoSize = True
        Me.lnkDistance.Location = New System.Drawing.Point(8, 151)
        Me.lnkDistance.Name = "lnkDistance"
        Me.lnkDistance.Size = New System.Drawing.Size(47, 13)
        Me.lnkDistance.TabIndex = 20
        Me.lnkDistance.TabStop = True
        Me.lnkDistance.Text = "Mileage:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Order #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 245)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Special Instr.:"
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
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(88, 245)
        Me.txtSpecialInstructions.MaxLength = 0
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(288, 51)
        Me.txtSpecialInstructions.TabIndex = 37
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(88, 125)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(288, 21)
        Me.cboEquipmentType.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Equip Type:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timDropoffRequestedBegin
        '
        Me.timDropoffRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedBegin.Location = New System.Drawing.Point(208, 101)
        Me.timDropoffRequestedBegin.Name = "timDropoffRequestedBegin"
        Me.timDropoffRequestedBegin.ReadOnly = False
        Me.timDropoffRequestedBegin.Size = New System.Drawing.Size(72, 21)
        Me.timDropoffRequestedBegin.TabIndex = 15
        Me.timDropoffRequestedBegin.Value = ""
        '
        'timPickupRequestedBegin
        '
        Me.timPickupRequestedBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedBegin.Location = New System.Drawing.Point(208, 77)
        Me.timPickupRequestedBegin.Name = "timPickupRequestedBegin"
        Me.timPickupRequestedBegin.ReadOnly = False
        Me.timPickupRequestedBegin.Size = New System.Drawing.Size(72, 21)
        Me.timPickupRequestedBegin.TabIndex = 10
        Me.timPickupRequestedBegin.Value = ""
        '
        'datDropoffRequested
        '
        Me.datDropoffRequested.DateFormat = "MM/dd/yyyy"
        Me.datDropoffRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffRequested.IntValue = CType(20030102, Object)
        Me.datDropoffRequested.Location = New System.Drawing.Point(88, 101)
        Me.datDropoffRequested.Name = "datDropoffRequested"
        Me.datDropoffRequested.ReadOnly = False
        Me.datDropoffRequested.Size = New System.Drawing.Size(90, 21)
        Me.datDropoffRequested.TabIndex = 14
        Me.datDropoffRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 101)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Dropoff:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(88, 150)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 1
        Me.tfdecMileage.Size = New System.Drawing.Size(77, 20)
        Me.tfdecMileage.TabIndex = 21
        Me.tfdecMileage.Text = "0.0"
        Me.tfdecMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'txtOrderContactName
        '
        Me.txtOrderContactName.AlwaysReadOnly = True
        Me.txtOrderContactName.Location = New System.Drawing.Point(208, 29)
        Me.txtOrderContactName.Name = "txtOrderContactName"
        Me.txtOrderContactName.ReadOnly = True
        Me.txtOrderContactName.Size = New System.Drawing.Size(168, 20)
        Me.txtOrderContactName.TabIndex = 3
        Me.txtOrderContactName.TabStop = False
        '
        'lnkGetOrderContactCode
        '
        Me.lnkGetOrderContactCode.AutoSize = True
        Me.lnkGetOrderContactCode.Location = New System.Drawing.Point(8, 29)
        Me.lnkGetOrderContactCode.Name = "lnkGetOrderContactCode"
        Me.lnkGetOrderContactCode.Size = New System.Drawing.Size(63, 13)
        Me.lnkGetOrderContactCode.TabIndex = 1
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
        Me.txtOrderContactCode.Location = New System.Drawing.Point(88, 29)
        Me.txtOrderContactCode.MaxLength = 0
        Me.txtOrderContactCode.Name = "txtOrderContactCode"
        Me.txtOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderContactCode.Size = New System.Drawing.Size(110, 21)
        Me.txtOrderContactCode.TabIndex = 2
        '
        'tfdecFreightAllowance
        '
        Me.tfdecFreightAllowance.AlwaysReadOnly = False
        Me.tfdecFreightAllowance.ClearOnZero = False
        Me.tfdecFreightAllowance.DecimalCharacter = "."
        Me.tfdecFreightAllowance.Location = New System.Drawing.Point(280, 150)
        Me.tfdecFreightAllowance.Name = "tfdecFreightAllowance"
        Me.tfdecFreightAllowance.NumberOfDecimals = 2
        Me.tfdecFreightAllowance.Size = New System.Drawing.Size(77, 20)
        Me.tfdecFreightAllowance.TabIndex = 23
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
        Me.Label2.Location = New System.Drawing.Point(202, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Frt. Allowance:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupRequested
        '
        Me.datPickupRequested.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequested.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequested.IntValue = CType(20030102, Object)
        Me.datPickupRequested.Location = New System.Drawing.Point(88, 77)
        Me.datPickupRequested.Name = "datPickupRequested"
        Me.datPickupRequested.ReadOnly = False
        Me.datPickupRequested.Size = New System.Drawing.Size(90, 21)
        Me.datPickupRequested.TabIndex = 9
        Me.datPickupRequested.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Pickup:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = True
        Me.txtOrderNumber.AlwaysReadOnly = False
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(88, 53)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOrderNumber.Size = New System.Drawing.Size(110, 21)
        Me.txtOrderNumber.TabIndex = 5
        '
        'lblHeaderMessage
        '
        Me.lblHeaderMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderMessage.Name = "lblHeaderMessage"
        Me.lblHeaderMessage.Size = New System.Drawing.Size(272, 24)
        Me.lblHeaderMessage.TabIndex = 0
        Me.lblHeaderMessage.Text = "Enter order details"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Item Desc:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemDescription
        '
        Me.txtItemDescription.AcceptsReturn = True
        Me.txtItemDescription.AlwaysReadOnly = False
        Me.txtItemDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtItemDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtItemDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtItemDescription.Location = New System.Drawing.Point(88, 173)
        Me.txtItemDescription.MaxLength = 0
        Me.txtItemDescription.Name = "txtItemDescription"
        Me.txtItemDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtItemDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtItemDescription.Size = New System.Drawing.Size(110, 21)
        Me.txtItemDescription.TabIndex = 25
        '
        'tfdecActualWeight
        '
        Me.tfdecActualWeight.AlwaysReadOnly = False
        Me.tfdecActualWeight.ClearOnZero = False
        Me.tfdecActualWeight.DecimalCharacter = "."
        Me.tfdecActualWeight.Location = New System.Drawing.Point(88, 221)
        Me.tfdecActualWeight.Name = "tfdecActualWeight"
        Me.tfdecActualWeight.NumberOfDecimals = 1
        Me.tfdecActualWeight.Size = New System.Drawing.Size(77, 20)
        Me.tfdecActualWeight.TabIndex = 33
        Me.tfdecActualWeight.Text = "0.0"
        Me.tfdecActualWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecActualWeight.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Actual Weight:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 197)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Pallets:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecPallets
        '
        Me.tfdecPallets.AlwaysReadOnly = False
        Me.tfdecPallets.ClearOnZero = False
        Me.tfdecPallets.DecimalCharacter = "."
        Me.tfdecPallets.Location = New System.Drawing.Point(88, 197)
        Me.tfdecPallets.Name = "tfdecPallets"
        Me.tfdecPallets.NumberOfDecimals = 1
        Me.tfdecPallets.Size = New System.Drawing.Size(77, 20)
        Me.tfdecPallets.TabIndex = 29
        Me.tfdecPallets.Text = "0.0"
        Me.tfdecPallets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPallets.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(202, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Pieces:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecPieces
        '
        Me.tfdecPieces.AlwaysReadOnly = False
        Me.tfdecPieces.ClearOnZero = False
        Me.tfdecPieces.DecimalCharacter = "."
        Me.tfdecPieces.Location = New System.Drawing.Point(280, 197)
        Me.tfdecPieces.Name = "tfdecPieces"
        Me.tfdecPieces.NumberOfDecimals = 1
        Me.tfdecPieces.Size = New System.Drawing.Size(77, 20)
        Me.tfdecPieces.TabIndex = 31
        Me.tfdecPieces.Text = "0.0"
        Me.tfdecPieces.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPieces.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'timPickupRequestedEnd
        '
        Me.timPickupRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedEnd.Location = New System.Drawing.Point(294, 77)
        Me.timPickupRequestedEnd.Name = "timPickupRequestedEnd"
        Me.timPickupRequestedEnd.ReadOnly = False
        Me.timPickupRequestedEnd.Size = New System.Drawing.Size(75, 21)
        Me.timPickupRequestedEnd.TabIndex = 12
        Me.timPickupRequestedEnd.Value = ""
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(275, 83)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "to"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(275, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "to"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'timDropoffRequestedEnd
        '
        Me.timDropoffRequestedEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedEnd.Location = New System.Drawing.Point(294, 101)
        Me.timDropoffRequestedEnd.Name = "timDropoffRequestedEnd"
        Me.timDropoffRequestedEnd.ReadOnly = False
        Me.timDropoffRequestedEnd.Size = New System.Drawing.Size(75, 21)
        Me.timDropoffRequestedEnd.TabIndex = 17
        Me.timDropoffRequestedEnd.Value = ""
        '
        'tfdecTotalLength
        '
        Me.tfdecTotalLength.AlwaysReadOnly = False
        Me.tfdecTotalLength.ClearOnZero = False
        Me.tfdecTotalLength.DecimalCharacter = "."
        Me.tfdecTotalLength.Location = New System.Drawing.Point(280, 221)
        Me.tfdecTotalLength.Name = "tfdecTotalLength"
        Me.tfdecTotalLength.NumberOfDecimals = 2
        Me.tfdecTotalLength.Size = New System.Drawing.Size(77, 20)
        Me.tfdecTotalLength.TabIndex = 35
        Me.tfdecTotalLength.Text = "0.00"
        Me.tfdecTotalLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecTotalLength.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(202, 221)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Total Length:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(202, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Frt. Class:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboFreightClass
        '
        Me.cboFreightClass.BackColor = System.Drawing.SystemColors.Window
        Me.cboFreightClass.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFreightClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreightClass.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFreightClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFreightClass.Location = New System.Drawing.Point(280, 173)
        Me.cboFreightClass.Name = "cboFreightClass"
        Me.cboFreightClass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFreightClass.Size = New System.Drawing.Size(77, 21)
        Me.cboFreightClass.TabIndex = 27
        '
        'ctlNewLoadWizard_Order
        '
        Me.Controls.Add(Me.cboFreightClass)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.tfdecTotalLength)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.timDropoffRequestedEnd)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.timPickupRequestedEnd)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tfdecPieces)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.tfdecPallets)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tfdecActualWeight)
        Me.Controls.Add(Me.txtItemDescription)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblHeaderMessage)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtReferenceNumber)
        Me.Controls.Add(Me.lnkDistance)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSpecialInstructions)
        Me.Controls.Add(Me.cboEquipmentType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.timDropoffRequestedBegin)
        Me.Controls.Add(Me.timPickupRequestedBegin)
        Me.Controls.Add(Me.datDropoffRequested)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tfdecMileage)
        Me.Controls.Add(Me.txtOrderContactName)
        Me.Controls.Add(Me.lnkGetOrderContactCode)
        Me.Controls.Add(Me.txtOrderContactCode)
        Me.Controls.Add(Me.tfdecFreightAllowance)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.datPickupRequested)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtOrderNumber)
        Me.Name = "ctlNewLoadWizard_Order"
        Me.Size = New System.Drawing.Size(384, 304)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
