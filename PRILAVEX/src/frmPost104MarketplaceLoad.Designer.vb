<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPost104MarketplaceLoad
    Inherits PRILAVEX.frmTFBase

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
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtAction As PRILAVEX.ctlTFTextBox
    Public WithEvents lblAction As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblNotes As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDistance As System.Windows.Forms.Label
    Friend WithEvents tfdecMileage As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents timPickupRequestedTime As PRILAVEX.ctlTFTime
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents timDropoffRequestedTime As PRILAVEX.ctlTFTime
    Public WithEvents lblPickupOrDropoffTime As System.Windows.Forms.Label
    Public WithEvents datDropoffRequestedDate As PRILAVEX.ctlTFDate
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents datPickupRequestedDate As PRILAVEX.ctlTFDate
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSpecialInstructions As PRILAVEX.ctlTFTextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lnkRefreshValues As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecID As PRILAVEX.ctlTFDecimal
    Public WithEvents txtDestinationState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtDestinationCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtOriginState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtOriginCity As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecLength As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecActualWeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecStops As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecPaymentAmount As PRILAVEX.ctlTFDecimal
    Public WithEvents tfphoContactPersonPhone As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents txtContactPersonName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkPost As System.Windows.Forms.LinkLabel
    Friend WithEvents radFull As System.Windows.Forms.RadioButton
    Friend WithEvents radPartial As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCancelPosting As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAccessWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPostingHistory As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.tfphoContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.radFull = New System.Windows.Forms.RadioButton()
        Me.radPartial = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tfdecStops = New PRILAVEX.ctlTFDecimal()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.timPickupRequestedTime = New PRILAVEX.ctlTFTime()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.timDropoffRequestedTime = New PRILAVEX.ctlTFTime()
        Me.lblPickupOrDropoffTime = New System.Windows.Forms.Label()
        Me.datDropoffRequestedDate = New PRILAVEX.ctlTFDate()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.datPickupRequestedDate = New PRILAVEX.ctlTFDate()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tfdecPaymentAmount = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecLength = New PRILAVEX.ctlTFDecimal()
        Me.tfdecActualWeight = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDistance = New System.Windows.Forms.Label()
        Me.tfdecMileage = New PRILAVEX.ctlTFDecimal()
        Me.txtDestinationState = New PRILAVEX.ctlTFTextBox()
        Me.txtDestinationCity = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAction = New PRILAVEX.ctlTFTextBox()
        Me.tfdecID = New PRILAVEX.ctlTFDecimal()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtOriginState = New PRILAVEX.ctlTFTextBox()
        Me.txtOriginCity = New PRILAVEX.ctlTFTextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lnkPost = New System.Windows.Forms.LinkLabel()
        Me.lnkCancelPosting = New System.Windows.Forms.LinkLabel()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.lnkAccessWeb = New System.Windows.Forms.LinkLabel()
        Me.lnkPostingHistory = New System.Windows.Forms.LinkLabel()
        Me.lnkRefreshValues = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tfphoContactPersonPhone)
        Me.fraMain.Controls.Add(Me.Label32)
        Me.fraMain.Controls.Add(Me.Label33)
        Me.fraMain.Controls.Add(Me.txtContactPersonName)
        Me.fraMain.Controls.Add(Me.Label11)
        Me.fraMain.Controls.Add(Me.radFull)
        Me.fraMain.Controls.Add(Me.radPartial)
        Me.fraMain.Controls.Add(Me.Label9)
        Me.fraMain.Controls.Add(Me.txtSpecialInstructions)
        Me.fraMain.Controls.Add(Me.cboEquipmentType)
        Me.fraMain.Controls.Add(Me.Label30)
        Me.fraMain.Controls.Add(Me.tfdecStops)
        Me.fraMain.Controls.Add(Me.Label8)
        Me.fraMain.Controls.Add(Me.timPickupRequestedTime)
        Me.fraMain.Controls.Add(Me.Label17)
        Me.fraMain.Controls.Add(Me.timDropoffRequestedTime)
        Me.fraMain.Controls.Add(Me.lblPickupOrDropoffTime)
        Me.fraMain.Controls.Add(Me.datDropoffRequestedDate)
        Me.fraMain.Controls.Add(Me.Label13)
        Me.fraMain.Controls.Add(Me.datPickupRequestedDate)
        Me.fraMain.Controls.Add(Me.Label10)
        Me.fraMain.Controls.Add(Me.tfdecPaymentAmount)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.tfdecLength)
        Me.fraMain.Controls.Add(Me.tfdecActualWeight)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.lblDistance)
        Me.fraMain.Controls.Add(Me.tfdecMileage)
        Me.fraMain.Controls.Add(Me.txtDestinationState)
        Me.fraMain.Controls.Add(Me.txtDestinationCity)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.lblNotes)
        Me.fraMain.Controls.Add(Me.txtAccountNumber)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtAction)
        Me.fraMain.Controls.Add(Me.tfdecID)
        Me.fraMain.Controls.Add(Me.lblAction)
        Me.fraMain.Controls.Add(Me.Label19)
        Me.fraMain.Controls.Add(Me.txtOriginState)
        Me.fraMain.Controls.Add(Me.txtOriginCity)
        Me.fraMain.Controls.Add(Me.lblState)
        Me.fraMain.Controls.Add(Me.lblCity)
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(360, 376)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tfphoContactPersonPhone
        '
        Me.tfphoContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoContactPersonPhone.Country = Nothing
        Me.tfphoContactPersonPhone.Location = New System.Drawing.Point(248, 344)
        Me.tfphoContactPersonPhone.Name = "tfphoContactPersonPhone"
        Me.tfphoContactPersonPhone.Size = New System.Drawing.Size(102, 20)
        Me.tfphoContactPersonPhone.TabIndex = 43
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(208, 344)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(41, 13)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "Phone:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 344)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 40
        Me.Label33.Text = "Contact:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContactPersonName
        '
        Me.txtContactPersonName.AlwaysReadOnly = False
        Me.txtContactPersonName.Location = New System.Drawing.Point(80, 344)
        Me.txtContactPersonName.Name = "txtContactPersonName"
        Me.txtContactPersonName.Size = New System.Drawing.Size(120, 20)
        Me.txtContactPersonName.TabIndex = 41
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 320)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(61, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Partial/Full:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radFull
        '
        Me.radFull.Location = New System.Drawing.Point(192, 320)
        Me.radFull.Name = "radFull"
        Me.radFull.Size = New System.Drawing.Size(128, 16)
        Me.radFull.TabIndex = 39
        Me.radFull.Text = "Full Truckload"
        '
        'radPartial
        '
        Me.radPartial.Checked = True
        Me.radPartial.Location = New System.Drawing.Point(80, 320)
        Me.radPartial.Name = "radPartial"
        Me.radPartial.Size = New System.Drawing.Size(128, 16)
        Me.radPartial.TabIndex = 38
        Me.radPartial.TabStop = True
        Me.radPartial.Text = "Partial Truckload"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 256)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "Comments:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpecialInstructions
        '
        Me.txtSpecialInstructions.AlwaysReadOnly = False
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(80, 256)
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(272, 56)
        Me.txtSpecialInstructions.TabIndex = 36
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.Location = New System.Drawing.Point(80, 232)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(272, 21)
        Me.cboEquipmentType.TabIndex = 34
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 232)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "Equipment:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecStops
        '
        Me.tfdecStops.AlwaysReadOnly = False
        Me.tfdecStops.ClearOnZero = False
        Me.tfdecStops.DecimalCharacter = "."
        Me.tfdecStops.Location = New System.Drawing.Point(272, 136)
        Me.tfdecStops.Name = "tfdecStops"
        Me.tfdecStops.NumberOfDecimals = 0
        Me.tfdecStops.Size = New System.Drawing.Size(76, 20)
        Me.tfdecStops.TabIndex = 22
        Me.tfdecStops.Text = "0"
        Me.tfdecStops.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecStops.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(192, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(49, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "# Stops:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timPickupRequestedTime
        '
        Me.timPickupRequestedTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timPickupRequestedTime.Location = New System.Drawing.Point(216, 184)
        Me.timPickupRequestedTime.Name = "timPickupRequestedTime"
        Me.timPickupRequestedTime.ReadOnly = False
        Me.timPickupRequestedTime.Size = New System.Drawing.Size(128, 21)
        Me.timPickupRequestedTime.TabIndex = 28
        Me.timPickupRequestedTime.Value = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(176, 184)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(33, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Time:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timDropoffRequestedTime
        '
        Me.timDropoffRequestedTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timDropoffRequestedTime.Location = New System.Drawing.Point(216, 208)
        Me.timDropoffRequestedTime.Name = "timDropoffRequestedTime"
        Me.timDropoffRequestedTime.ReadOnly = False
        Me.timDropoffRequestedTime.Size = New System.Drawing.Size(128, 22)
        Me.timDropoffRequestedTime.TabIndex = 32
        Me.timDropoffRequestedTime.Value = ""
        '
        'lblPickupOrDropoffTime
        '
        Me.lblPickupOrDropoffTime.AutoSize = True
        Me.lblPickupOrDropoffTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPickupOrDropoffTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPickupOrDropoffTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPickupOrDropoffTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPickupOrDropoffTime.Location = New System.Drawing.Point(176, 208)
        Me.lblPickupOrDropoffTime.Name = "lblPickupOrDropoffTime"
        Me.lblPickupOrDropoffTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPickupOrDropoffTime.Size = New System.Drawing.Size(33, 13)
        Me.lblPickupOrDropoffTime.TabIndex = 31
        Me.lblPickupOrDropoffTime.Text = "Time:"
        Me.lblPickupOrDropoffTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datDropoffRequestedDate
        '
        Me.datDropoffRequestedDate.DateFormat = "MM/dd/yyyy"
        Me.datDropoffRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDropoffRequestedDate.IntValue = 20030102
        Me.datDropoffRequestedDate.Location = New System.Drawing.Point(80, 208)
        Me.datDropoffRequestedDate.Name = "datDropoffRequestedDate"
        Me.datDropoffRequestedDate.ReadOnly = False
        Me.datDropoffRequestedDate.Size = New System.Drawing.Size(90, 22)
        Me.datDropoffRequestedDate.TabIndex = 30
        Me.datDropoffRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Delivery Date:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupRequestedDate
        '
        Me.datPickupRequestedDate.DateFormat = "MM/dd/yyyy"
        Me.datPickupRequestedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupRequestedDate.IntValue = 20030102
        Me.datPickupRequestedDate.Location = New System.Drawing.Point(80, 184)
        Me.datPickupRequestedDate.Name = "datPickupRequestedDate"
        Me.datPickupRequestedDate.ReadOnly = False
        Me.datPickupRequestedDate.Size = New System.Drawing.Size(90, 22)
        Me.datPickupRequestedDate.TabIndex = 26
        Me.datPickupRequestedDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Pickup Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecPaymentAmount
        '
        Me.tfdecPaymentAmount.AlwaysReadOnly = False
        Me.tfdecPaymentAmount.ClearOnZero = False
        Me.tfdecPaymentAmount.DecimalCharacter = "."
        Me.tfdecPaymentAmount.Location = New System.Drawing.Point(80, 160)
        Me.tfdecPaymentAmount.Name = "tfdecPaymentAmount"
        Me.tfdecPaymentAmount.NumberOfDecimals = 2
        Me.tfdecPaymentAmount.Size = New System.Drawing.Size(76, 20)
        Me.tfdecPaymentAmount.TabIndex = 24
        Me.tfdecPaymentAmount.Text = "0.00"
        Me.tfdecPaymentAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPaymentAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Pay Amt:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Length Req:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecLength
        '
        Me.tfdecLength.AlwaysReadOnly = False
        Me.tfdecLength.ClearOnZero = False
        Me.tfdecLength.DecimalCharacter = "."
        Me.tfdecLength.Location = New System.Drawing.Point(80, 136)
        Me.tfdecLength.Name = "tfdecLength"
        Me.tfdecLength.NumberOfDecimals = 1
        Me.tfdecLength.Size = New System.Drawing.Size(76, 20)
        Me.tfdecLength.TabIndex = 20
        Me.tfdecLength.Text = "0.0"
        Me.tfdecLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLength.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'tfdecActualWeight
        '
        Me.tfdecActualWeight.AlwaysReadOnly = False
        Me.tfdecActualWeight.ClearOnZero = False
        Me.tfdecActualWeight.DecimalCharacter = "."
        Me.tfdecActualWeight.Location = New System.Drawing.Point(272, 112)
        Me.tfdecActualWeight.Name = "tfdecActualWeight"
        Me.tfdecActualWeight.NumberOfDecimals = 1
        Me.tfdecActualWeight.Size = New System.Drawing.Size(76, 20)
        Me.tfdecActualWeight.TabIndex = 18
        Me.tfdecActualWeight.Text = "0.0"
        Me.tfdecActualWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecActualWeight.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(192, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Actual Weight:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDistance
        '
        Me.lblDistance.AutoSize = True
        Me.lblDistance.BackColor = System.Drawing.SystemColors.Control
        Me.lblDistance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDistance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDistance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDistance.Location = New System.Drawing.Point(8, 112)
        Me.lblDistance.Name = "lblDistance"
        Me.lblDistance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDistance.Size = New System.Drawing.Size(47, 13)
        Me.lblDistance.TabIndex = 15
        Me.lblDistance.Text = "Mileage:"
        Me.lblDistance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(80, 112)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 1
        Me.tfdecMileage.Size = New System.Drawing.Size(76, 20)
        Me.tfdecMileage.TabIndex = 16
        Me.tfdecMileage.Text = "0.0"
        Me.tfdecMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'txtDestinationState
        '
        Me.txtDestinationState.AlwaysReadOnly = False
        Me.txtDestinationState.Location = New System.Drawing.Point(272, 88)
        Me.txtDestinationState.Name = "txtDestinationState"
        Me.txtDestinationState.Size = New System.Drawing.Size(76, 20)
        Me.txtDestinationState.TabIndex = 14
        '
        'txtDestinationCity
        '
        Me.txtDestinationCity.AlwaysReadOnly = False
        Me.txtDestinationCity.Location = New System.Drawing.Point(80, 88)
        Me.txtDestinationCity.Name = "txtDestinationCity"
        Me.txtDestinationCity.Size = New System.Drawing.Size(102, 20)
        Me.txtDestinationCity.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(192, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "State/Locale:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Dest. City:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.BackColor = System.Drawing.SystemColors.Control
        Me.lblNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotes.Location = New System.Drawing.Point(136, 40)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotes.Size = New System.Drawing.Size(89, 13)
        Me.lblNotes.TabIndex = 6
        Me.lblNotes.Text = "Order/load notes"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AcceptsReturn = True
        Me.txtAccountNumber.AlwaysReadOnly = True
        Me.txtAccountNumber.Location = New System.Drawing.Point(80, 16)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.ReadOnly = True
        Me.txtAccountNumber.Size = New System.Drawing.Size(104, 20)
        Me.txtAccountNumber.TabIndex = 1
        Me.txtAccountNumber.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Acct #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAction
        '
        Me.txtAction.AcceptsReturn = True
        Me.txtAction.AlwaysReadOnly = True
        Me.txtAction.Location = New System.Drawing.Point(232, 16)
        Me.txtAction.Name = "txtAction"
        Me.txtAction.ReadOnly = True
        Me.txtAction.Size = New System.Drawing.Size(120, 20)
        Me.txtAction.TabIndex = 3
        Me.txtAction.TabStop = False
        '
        'tfdecID
        '
        Me.tfdecID.AlwaysReadOnly = True
        Me.tfdecID.ClearOnZero = True
        Me.tfdecID.DecimalCharacter = "."
        Me.tfdecID.Location = New System.Drawing.Point(80, 40)
        Me.tfdecID.Name = "tfdecID"
        Me.tfdecID.NumberOfDecimals = 0
        Me.tfdecID.ReadOnly = True
        Me.tfdecID.Size = New System.Drawing.Size(56, 20)
        Me.tfdecID.TabIndex = 5
        Me.tfdecID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.BackColor = System.Drawing.SystemColors.Control
        Me.lblAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAction.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAction.Location = New System.Drawing.Point(192, 16)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAction.Size = New System.Drawing.Size(41, 13)
        Me.lblAction.TabIndex = 2
        Me.lblAction.Text = "Action:"
        Me.lblAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Order ID:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOriginState
        '
        Me.txtOriginState.AlwaysReadOnly = False
        Me.txtOriginState.Location = New System.Drawing.Point(272, 64)
        Me.txtOriginState.Name = "txtOriginState"
        Me.txtOriginState.Size = New System.Drawing.Size(76, 20)
        Me.txtOriginState.TabIndex = 10
        '
        'txtOriginCity
        '
        Me.txtOriginCity.AlwaysReadOnly = False
        Me.txtOriginCity.Location = New System.Drawing.Point(80, 64)
        Me.txtOriginCity.Name = "txtOriginCity"
        Me.txtOriginCity.Size = New System.Drawing.Size(102, 20)
        Me.txtOriginCity.TabIndex = 8
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.BackColor = System.Drawing.SystemColors.Control
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Location = New System.Drawing.Point(192, 64)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(71, 13)
        Me.lblState.TabIndex = 9
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(8, 64)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(72, 16)
        Me.lblCity.TabIndex = 7
        Me.lblCity.Text = "Origin City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPost
        '
        Me.lnkPost.AutoSize = True
        Me.lnkPost.Location = New System.Drawing.Point(272, 392)
        Me.lnkPost.Name = "lnkPost"
        Me.lnkPost.Size = New System.Drawing.Size(96, 13)
        Me.lnkPost.TabIndex = 3
        Me.lnkPost.TabStop = True
        Me.lnkPost.Text = "Post New Request"
        '
        'lnkCancelPosting
        '
        Me.lnkCancelPosting.AutoSize = True
        Me.lnkCancelPosting.Location = New System.Drawing.Point(8, 392)
        Me.lnkCancelPosting.Name = "lnkCancelPosting"
        Me.lnkCancelPosting.Size = New System.Drawing.Size(78, 13)
        Me.lnkCancelPosting.TabIndex = 1
        Me.lnkCancelPosting.TabStop = True
        Me.lnkCancelPosting.Text = "Cancel Posting"
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(272, 416)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(40, 13)
        Me.lnkClose.TabIndex = 6
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Cancel"
        '
        'lnkAccessWeb
        '
        Me.lnkAccessWeb.AutoSize = True
        Me.lnkAccessWeb.Location = New System.Drawing.Point(8, 416)
        Me.lnkAccessWeb.Name = "lnkAccessWeb"
        Me.lnkAccessWeb.Size = New System.Drawing.Size(84, 13)
        Me.lnkAccessWeb.TabIndex = 4
        Me.lnkAccessWeb.TabStop = True
        Me.lnkAccessWeb.Text = "Access Website"
        '
        'lnkPostingHistory
        '
        Me.lnkPostingHistory.AutoSize = True
        Me.lnkPostingHistory.Location = New System.Drawing.Point(128, 416)
        Me.lnkPostingHistory.Name = "lnkPostingHistory"
        Me.lnkPostingHistory.Size = New System.Drawing.Size(103, 13)
        Me.lnkPostingHistory.TabIndex = 5
        Me.lnkPostingHistory.TabStop = True
        Me.lnkPostingHistory.Text = "View Posting History"
        '
        'lnkRefreshValues
        '
        Me.lnkRefreshValues.AutoSize = True
        Me.lnkRefreshValues.Location = New System.Drawing.Point(128, 392)
        Me.lnkRefreshValues.Name = "lnkRefreshValues"
        Me.lnkRefreshValues.Size = New System.Drawing.Size(129, 13)
        Me.lnkRefreshValues.TabIndex = 2
        Me.lnkRefreshValues.TabStop = True
        Me.lnkRefreshValues.Text = "Refresh Values From XXX"
        '
        'frmPost104MarketplaceLoad
        '
        Me.ClientSize = New System.Drawing.Size(376, 440)
        Me.Controls.Add(Me.lnkRefreshValues)
        Me.Controls.Add(Me.lnkPostingHistory)
        Me.Controls.Add(Me.lnkAccessWeb)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.lnkCancelPosting)
        Me.Controls.Add(Me.lnkPost)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmPost104MarketplaceLoad"
        Me.Text = "10-4 Marketplace Load Posting"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
