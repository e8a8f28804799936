Partial Public Class frmEquipment
    Inherits frmTFBase

#Region " Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tabEquipment As System.Windows.Forms.TabControl
    Friend WithEvents tabPageGeneral As System.Windows.Forms.TabPage
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblEquipmentCategory2 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblEquipmentCategory1 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentCategory1 As System.Windows.Forms.ComboBox
    Public WithEvents txtEquipmentDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents txtEquipmentNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents lblDriverNumber As System.Windows.Forms.Label
    Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtVIN As PRILAVEX.ctlTFTextBox
    Public WithEvents txtEquipmentModel As PRILAVEX.ctlTFTextBox
    Public WithEvents txtEquipmentMake As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecEquipmentYear As PRILAVEX.ctlTFDecimal
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtAvailableCapacityDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents tabPageLoc As System.Windows.Forms.TabPage
    Friend WithEvents tabPageAttributes As System.Windows.Forms.TabPage
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents txtLocationZip As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationCity As PRILAVEX.ctlTFTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtLicensePlateNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtRegistrationState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents fraRegistration As System.Windows.Forms.GroupBox
    Friend WithEvents fraLocation As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDrop As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkChangeLocation As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOutOfService As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAvailable As System.Windows.Forms.LinkLabel
    Public WithEvents txtLocationCountry As PRILAVEX.ctlTFTextBox
    Friend WithEvents panAttributes As System.Windows.Forms.Panel
    Friend WithEvents lnkEvents As System.Windows.Forms.LinkLabel
    Public WithEvents txtEquipmentStatus As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraDefaultDriver As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDefaultDriver As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultDriverName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkClear As System.Windows.Forms.LinkLabel
    Public WithEvents txtLocationEventDate As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fraLinkedEquipment As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClearLinkedEquipment As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLinkedEquipment As System.Windows.Forms.LinkLabel
    Public WithEvents txtLinkedEquipmentDesc As PRILAVEX.ctlTFTextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabEquipment = New System.Windows.Forms.TabControl()
        Me.tabPageGeneral = New System.Windows.Forms.TabPage()
        Me.fraGeneral = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEquipmentStatus = New PRILAVEX.ctlTFTextBox()
        Me.lnkEvents = New System.Windows.Forms.LinkLabel()
        Me.lblEquipmentCategory1 = New System.Windows.Forms.Label()
        Me.txtVIN = New PRILAVEX.ctlTFTextBox()
        Me.cboEquipmentCategory1 = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.txtEquipmentDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtEquipmentNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblDriverNumber = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.tfdecEquipmentYear = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAvailableCapacityDescription = New PRILAVEX.ctlTFTextBox()
        Me.txtEquipmentModel = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEquipmentMake = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEquipmentCategory2 = New System.Windows.Forms.Label()
        Me.cboEquipmentCategory2 = New System.Windows.Forms.ComboBox()
        Me.tabPageLoc = New System.Windows.Forms.TabPage()
        Me.fraDefaultDriver = New System.Windows.Forms.GroupBox()
        Me.lnkClear = New System.Windows.Forms.LinkLabel()
        Me.lnkDefaultDriver = New System.Windows.Forms.LinkLabel()
        Me.txtDefaultDriverName = New PRILAVEX.ctlTFTextBox()
        Me.fraRegistration = New System.Windows.Forms.GroupBox()
        Me.txtRegistrationState = New PRILAVEX.ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLicensePlateNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fraLocation = New System.Windows.Forms.GroupBox()
        Me.txtLocationEventDate = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationContactCode = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLocationCountry = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLocationZip = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationState = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationCity = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabPageAttributes = New System.Windows.Forms.TabPage()
        Me.panAttributes = New System.Windows.Forms.Panel()
        Me.lnkDrop = New System.Windows.Forms.LinkLabel()
        Me.lnkChangeLocation = New System.Windows.Forms.LinkLabel()
        Me.lnkOutOfService = New System.Windows.Forms.LinkLabel()
        Me.lnkAvailable = New System.Windows.Forms.LinkLabel()
        Me.fraLinkedEquipment = New System.Windows.Forms.GroupBox()
        Me.lnkClearLinkedEquipment = New System.Windows.Forms.LinkLabel()
        Me.lnkLinkedEquipment = New System.Windows.Forms.LinkLabel()
        Me.txtLinkedEquipmentDesc = New PRILAVEX.ctlTFTextBox()
        Me.tabEquipment.SuspendLayout()
        Me.tabPageGeneral.SuspendLayout()
        Me.fraGeneral.SuspendLayout()
        Me.tabPageLoc.SuspendLayout()
        Me.fraDefaultDriver.SuspendLayout()
        Me.fraRegistration.SuspendLayout()
        Me.fraLocation.SuspendLayout()
        Me.tabPageAttributes.SuspendLayout()
        Me.fraLinkedEquipment.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabEquipment
        '
        Me.tabEquipment.Controls.Add(Me.tabPageGeneral)
        Me.tabEquipment.Controls.Add(Me.tabPageLoc)
        Me.tabEquipment.Controls.Add(Me.tabPageAttributes)
        Me.tabEquipment.Location = New System.Drawing.Point(8, 8)
        Me.tabEquipment.Name = "tabEquipment"
        Me.tabEquipment.SelectedIndex = 0
        Me.tabEquipment.Size = New System.Drawing.Size(376, 280)
        Me.tabEquipment.TabIndex = 0
        '
        'tabPageGeneral
        '
        Me.tabPageGeneral.Controls.Add(Me.fraGeneral)
        Me.tabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabPageGeneral.Name = "tabPageGeneral"
        Me.tabPageGeneral.Size = New System.Drawing.Size(368, 254)
        Me.tabPageGeneral.TabIndex = 0
        Me.tabPageGeneral.Text = "General"
        '
        'fraGeneral
        '
        Me.fraGeneral.Controls.Add(Me.Label1)
        Me.fraGeneral.Controls.Add(Me.txtEquipmentStatus)
        Me.fraGeneral.Controls.Add(Me.lnkEvents)
        Me.fraGeneral.Controls.Add(Me.lblEquipmentCategory1)
        Me.fraGeneral.Controls.Add(Me.txtVIN)
        Me.fraGeneral.Controls.Add(Me.cboEquipmentCategory1)
        Me.fraGeneral.Controls.Add(Me.lblStatus)
        Me.fraGeneral.Controls.Add(Me.txtEquipmentDescription)
        Me.fraGeneral.Controls.Add(Me.Label16)
        Me.fraGeneral.Controls.Add(Me.txtEquipmentNumber)
        Me.fraGeneral.Controls.Add(Me.lblLastName)
        Me.fraGeneral.Controls.Add(Me.lblDriverNumber)
        Me.fraGeneral.Controls.Add(Me.Label7)
        Me.fraGeneral.Controls.Add(Me.txtComments)
        Me.fraGeneral.Controls.Add(Me.tfdecEquipmentYear)
        Me.fraGeneral.Controls.Add(Me.Label6)
        Me.fraGeneral.Controls.Add(Me.Label5)
        Me.fraGeneral.Controls.Add(Me.txtAvailableCapacityDescription)
        Me.fraGeneral.Controls.Add(Me.txtEquipmentModel)
        Me.fraGeneral.Controls.Add(Me.Label3)
        Me.fraGeneral.Controls.Add(Me.txtEquipmentMake)
        Me.fraGeneral.Controls.Add(Me.Label2)
        Me.fraGeneral.Controls.Add(Me.lblEquipmentCategory2)
        Me.fraGeneral.Controls.Add(Me.cboEquipmentCategory2)
        Me.fraGeneral.Location = New System.Drawing.Point(8, 3)
        Me.fraGeneral.Name = "fraGeneral"
        Me.fraGeneral.Size = New System.Drawing.Size(352, 245)
        Me.fraGeneral.TabIndex = 0
        Me.fraGeneral.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(31, 17)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Year:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentStatus
        '
        Me.txtEquipmentStatus.AlwaysReadOnly = True
        Me.txtEquipmentStatus.AutoSize = False
        Me.txtEquipmentStatus.Location = New System.Drawing.Point(247, 12)
        Me.txtEquipmentStatus.Name = "txtEquipmentStatus"
        Me.txtEquipmentStatus.ReadOnly = True
        Me.txtEquipmentStatus.Size = New System.Drawing.Size(96, 19)
        Me.txtEquipmentStatus.TabIndex = 3
        Me.txtEquipmentStatus.Text = ""
        '
        'lnkEvents
        '
        Me.lnkEvents.AutoSize = True
        Me.lnkEvents.Location = New System.Drawing.Point(239, 224)
        Me.lnkEvents.Name = "lnkEvents"
        Me.lnkEvents.Size = New System.Drawing.Size(104, 16)
        Me.lnkEvents.TabIndex = 21
        Me.lnkEvents.TabStop = True
        Me.lnkEvents.Text = "Notes/Event History"
        Me.lnkEvents.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEquipmentCategory1
        '
        Me.lblEquipmentCategory1.AutoSize = True
        Me.lblEquipmentCategory1.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentCategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentCategory1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentCategory1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentCategory1.Location = New System.Drawing.Point(7, 36)
        Me.lblEquipmentCategory1.Name = "lblEquipmentCategory1"
        Me.lblEquipmentCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentCategory1.Size = New System.Drawing.Size(53, 17)
        Me.lblEquipmentCategory1.TabIndex = 4
        Me.lblEquipmentCategory1.Text = "Category:"
        Me.lblEquipmentCategory1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVIN
        '
        Me.txtVIN.AcceptsReturn = True
        Me.txtVIN.AlwaysReadOnly = False
        Me.txtVIN.AutoSize = False
        Me.txtVIN.BackColor = System.Drawing.SystemColors.Window
        Me.txtVIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVIN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVIN.Location = New System.Drawing.Point(183, 109)
        Me.txtVIN.MaxLength = 0
        Me.txtVIN.Name = "txtVIN"
        Me.txtVIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVIN.Size = New System.Drawing.Size(160, 19)
        Me.txtVIN.TabIndex = 16
        Me.txtVIN.Text = ""
        '
        'cboEquipmentCategory1
        '
        Me.cboEquipmentCategory1.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentCategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentCategory1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentCategory1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentCategory1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentCategory1.Location = New System.Drawing.Point(87, 36)
        Me.cboEquipmentCategory1.Name = "cboEquipmentCategory1"
        Me.cboEquipmentCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentCategory1.Size = New System.Drawing.Size(96, 21)
        Me.cboEquipmentCategory1.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(191, 12)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(39, 17)
        Me.lblStatus.TabIndex = 2
        Me.lblStatus.Text = "Status:"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentDescription
        '
        Me.txtEquipmentDescription.AcceptsReturn = True
        Me.txtEquipmentDescription.AlwaysReadOnly = False
        Me.txtEquipmentDescription.AutoSize = False
        Me.txtEquipmentDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentDescription.Location = New System.Drawing.Point(87, 61)
        Me.txtEquipmentDescription.MaxLength = 0
        Me.txtEquipmentDescription.Name = "txtEquipmentDescription"
        Me.txtEquipmentDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentDescription.Size = New System.Drawing.Size(256, 19)
        Me.txtEquipmentDescription.TabIndex = 9
        Me.txtEquipmentDescription.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(7, 133)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(50, 17)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Capacity:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentNumber
        '
        Me.txtEquipmentNumber.AcceptsReturn = True
        Me.txtEquipmentNumber.AlwaysReadOnly = False
        Me.txtEquipmentNumber.AutoSize = False
        Me.txtEquipmentNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentNumber.Location = New System.Drawing.Point(87, 12)
        Me.txtEquipmentNumber.MaxLength = 10
        Me.txtEquipmentNumber.Name = "txtEquipmentNumber"
        Me.txtEquipmentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentNumber.Size = New System.Drawing.Size(97, 19)
        Me.txtEquipmentNumber.TabIndex = 1
        Me.txtEquipmentNumber.Text = ""
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.BackColor = System.Drawing.SystemColors.Control
        Me.lblLastName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastName.Location = New System.Drawing.Point(7, 61)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastName.Size = New System.Drawing.Size(64, 17)
        Me.lblLastName.TabIndex = 8
        Me.lblLastName.Text = "Description:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDriverNumber
        '
        Me.lblDriverNumber.AutoSize = True
        Me.lblDriverNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblDriverNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDriverNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDriverNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDriverNumber.Location = New System.Drawing.Point(7, 12)
        Me.lblDriverNumber.Name = "lblDriverNumber"
        Me.lblDriverNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDriverNumber.Size = New System.Drawing.Size(48, 17)
        Me.lblDriverNumber.TabIndex = 0
        Me.lblDriverNumber.Text = "Number:"
        Me.lblDriverNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Comments:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.AutoSize = False
        Me.txtComments.Location = New System.Drawing.Point(87, 157)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(256, 42)
        Me.txtComments.TabIndex = 20
        Me.txtComments.Text = ""
        '
        'tfdecEquipmentYear
        '
        Me.tfdecEquipmentYear.AlwaysReadOnly = False
        Me.tfdecEquipmentYear.AutoSize = False
        Me.tfdecEquipmentYear.ClearOnZero = False
        Me.tfdecEquipmentYear.DecimalCharacter = "."
        Me.tfdecEquipmentYear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecEquipmentYear.Location = New System.Drawing.Point(87, 109)
        Me.tfdecEquipmentYear.Name = "tfdecEquipmentYear"
        Me.tfdecEquipmentYear.NumberOfDecimals = 0
        Me.tfdecEquipmentYear.Size = New System.Drawing.Size(48, 19)
        Me.tfdecEquipmentYear.TabIndex = 14
        Me.tfdecEquipmentYear.Text = "0"
        Me.tfdecEquipmentYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecEquipmentYear.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(151, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(27, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "VIN:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(31, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Year:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAvailableCapacityDescription
        '
        Me.txtAvailableCapacityDescription.AcceptsReturn = True
        Me.txtAvailableCapacityDescription.AlwaysReadOnly = False
        Me.txtAvailableCapacityDescription.AutoSize = False
        Me.txtAvailableCapacityDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtAvailableCapacityDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAvailableCapacityDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAvailableCapacityDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAvailableCapacityDescription.Location = New System.Drawing.Point(87, 133)
        Me.txtAvailableCapacityDescription.MaxLength = 0
        Me.txtAvailableCapacityDescription.Name = "txtAvailableCapacityDescription"
        Me.txtAvailableCapacityDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAvailableCapacityDescription.Size = New System.Drawing.Size(256, 19)
        Me.txtAvailableCapacityDescription.TabIndex = 18
        Me.txtAvailableCapacityDescription.Text = ""
        '
        'txtEquipmentModel
        '
        Me.txtEquipmentModel.AcceptsReturn = True
        Me.txtEquipmentModel.AlwaysReadOnly = False
        Me.txtEquipmentModel.AutoSize = False
        Me.txtEquipmentModel.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentModel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentModel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentModel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentModel.Location = New System.Drawing.Point(239, 85)
        Me.txtEquipmentModel.MaxLength = 0
        Me.txtEquipmentModel.Name = "txtEquipmentModel"
        Me.txtEquipmentModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentModel.Size = New System.Drawing.Size(104, 19)
        Me.txtEquipmentModel.TabIndex = 13
        Me.txtEquipmentModel.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(199, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Model:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentMake
        '
        Me.txtEquipmentMake.AcceptsReturn = True
        Me.txtEquipmentMake.AlwaysReadOnly = False
        Me.txtEquipmentMake.AutoSize = False
        Me.txtEquipmentMake.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentMake.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentMake.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentMake.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentMake.Location = New System.Drawing.Point(87, 85)
        Me.txtEquipmentMake.MaxLength = 0
        Me.txtEquipmentMake.Name = "txtEquipmentMake"
        Me.txtEquipmentMake.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentMake.Size = New System.Drawing.Size(97, 19)
        Me.txtEquipmentMake.TabIndex = 11
        Me.txtEquipmentMake.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(34, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Make:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEquipmentCategory2
        '
        Me.lblEquipmentCategory2.AutoSize = True
        Me.lblEquipmentCategory2.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentCategory2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentCategory2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentCategory2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentCategory2.Location = New System.Drawing.Point(191, 36)
        Me.lblEquipmentCategory2.Name = "lblEquipmentCategory2"
        Me.lblEquipmentCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentCategory2.Size = New System.Drawing.Size(48, 17)
        Me.lblEquipmentCategory2.TabIndex = 6
        Me.lblEquipmentCategory2.Text = "Sub-Cat:"
        Me.lblEquipmentCategory2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentCategory2
        '
        Me.cboEquipmentCategory2.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentCategory2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentCategory2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentCategory2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentCategory2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentCategory2.Location = New System.Drawing.Point(247, 36)
        Me.cboEquipmentCategory2.Name = "cboEquipmentCategory2"
        Me.cboEquipmentCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentCategory2.Size = New System.Drawing.Size(96, 21)
        Me.cboEquipmentCategory2.TabIndex = 7
        '
        'tabPageLoc
        '
        Me.tabPageLoc.Controls.Add(Me.fraLinkedEquipment)
        Me.tabPageLoc.Controls.Add(Me.fraDefaultDriver)
        Me.tabPageLoc.Controls.Add(Me.fraRegistration)
        Me.tabPageLoc.Controls.Add(Me.fraLocation)
        Me.tabPageLoc.Location = New System.Drawing.Point(4, 22)
        Me.tabPageLoc.Name = "tabPageLoc"
        Me.tabPageLoc.Size = New System.Drawing.Size(368, 254)
        Me.tabPageLoc.TabIndex = 1
        Me.tabPageLoc.Text = "Location/Registration/Driver"
        '
        'fraDefaultDriver
        '
        Me.fraDefaultDriver.Controls.Add(Me.lnkClear)
        Me.fraDefaultDriver.Controls.Add(Me.lnkDefaultDriver)
        Me.fraDefaultDriver.Controls.Add(Me.txtDefaultDriverName)
        Me.fraDefaultDriver.Location = New System.Drawing.Point(8, 169)
        Me.fraDefaultDriver.Name = "fraDefaultDriver"
        Me.fraDefaultDriver.Size = New System.Drawing.Size(352, 40)
        Me.fraDefaultDriver.TabIndex = 2
        Me.fraDefaultDriver.TabStop = False
        Me.fraDefaultDriver.Text = "Default Driver"
        '
        'lnkClear
        '
        Me.lnkClear.AutoSize = True
        Me.lnkClear.Location = New System.Drawing.Point(313, 16)
        Me.lnkClear.Name = "lnkClear"
        Me.lnkClear.Size = New System.Drawing.Size(31, 16)
        Me.lnkClear.TabIndex = 2
        Me.lnkClear.TabStop = True
        Me.lnkClear.Text = "Clear"
        Me.lnkClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkDefaultDriver
        '
        Me.lnkDefaultDriver.Location = New System.Drawing.Point(8, 16)
        Me.lnkDefaultDriver.Name = "lnkDefaultDriver"
        Me.lnkDefaultDriver.Size = New System.Drawing.Size(46, 16)
        Me.lnkDefaultDriver.TabIndex = 0
        Me.lnkDefaultDriver.TabStop = True
        Me.lnkDefaultDriver.Text = "Driver:"
        Me.lnkDefaultDriver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDefaultDriverName
        '
        Me.txtDefaultDriverName.AlwaysReadOnly = True
        Me.txtDefaultDriverName.AutoSize = False
        Me.txtDefaultDriverName.Location = New System.Drawing.Point(80, 16)
        Me.txtDefaultDriverName.Name = "txtDefaultDriverName"
        Me.txtDefaultDriverName.ReadOnly = True
        Me.txtDefaultDriverName.Size = New System.Drawing.Size(232, 19)
        Me.txtDefaultDriverName.TabIndex = 1
        Me.txtDefaultDriverName.Text = ""
        '
        'fraRegistration
        '
        Me.fraRegistration.Controls.Add(Me.txtRegistrationState)
        Me.fraRegistration.Controls.Add(Me.Label15)
        Me.fraRegistration.Controls.Add(Me.txtLicensePlateNumber)
        Me.fraRegistration.Controls.Add(Me.Label14)
        Me.fraRegistration.Location = New System.Drawing.Point(8, 127)
        Me.fraRegistration.Name = "fraRegistration"
        Me.fraRegistration.Size = New System.Drawing.Size(352, 40)
        Me.fraRegistration.TabIndex = 1
        Me.fraRegistration.TabStop = False
        Me.fraRegistration.Text = "Registration"
        '
        'txtRegistrationState
        '
        Me.txtRegistrationState.AlwaysReadOnly = False
        Me.txtRegistrationState.AutoSize = False
        Me.txtRegistrationState.Location = New System.Drawing.Point(248, 16)
        Me.txtRegistrationState.Name = "txtRegistrationState"
        Me.txtRegistrationState.Size = New System.Drawing.Size(96, 19)
        Me.txtRegistrationState.TabIndex = 3
        Me.txtRegistrationState.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(179, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(70, 17)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "State/Locale:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicensePlateNumber
        '
        Me.txtLicensePlateNumber.AcceptsReturn = True
        Me.txtLicensePlateNumber.AlwaysReadOnly = False
        Me.txtLicensePlateNumber.AutoSize = False
        Me.txtLicensePlateNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtLicensePlateNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLicensePlateNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicensePlateNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLicensePlateNumber.Location = New System.Drawing.Point(80, 16)
        Me.txtLicensePlateNumber.MaxLength = 0
        Me.txtLicensePlateNumber.Name = "txtLicensePlateNumber"
        Me.txtLicensePlateNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLicensePlateNumber.Size = New System.Drawing.Size(96, 19)
        Me.txtLicensePlateNumber.TabIndex = 1
        Me.txtLicensePlateNumber.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(76, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Plate Number:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraLocation
        '
        Me.fraLocation.Controls.Add(Me.txtLocationEventDate)
        Me.fraLocation.Controls.Add(Me.txtLocationContactCode)
        Me.fraLocation.Controls.Add(Me.Label4)
        Me.fraLocation.Controls.Add(Me.Label11)
        Me.fraLocation.Controls.Add(Me.txtLocationCountry)
        Me.fraLocation.Controls.Add(Me.txtLocationDescription)
        Me.fraLocation.Controls.Add(Me.Label17)
        Me.fraLocation.Controls.Add(Me.txtLocationZip)
        Me.fraLocation.Controls.Add(Me.txtLocationState)
        Me.fraLocation.Controls.Add(Me.txtLocationCity)
        Me.fraLocation.Controls.Add(Me.Label8)
        Me.fraLocation.Controls.Add(Me.Label9)
        Me.fraLocation.Controls.Add(Me.Label10)
        Me.fraLocation.Controls.Add(Me.Label13)
        Me.fraLocation.Location = New System.Drawing.Point(8, 4)
        Me.fraLocation.Name = "fraLocation"
        Me.fraLocation.Size = New System.Drawing.Size(352, 124)
        Me.fraLocation.TabIndex = 0
        Me.fraLocation.TabStop = False
        Me.fraLocation.Text = "Last Known Location"
        '
        'txtLocationEventDate
        '
        Me.txtLocationEventDate.AlwaysReadOnly = True
        Me.txtLocationEventDate.AutoSize = False
        Me.txtLocationEventDate.Location = New System.Drawing.Point(248, 18)
        Me.txtLocationEventDate.Name = "txtLocationEventDate"
        Me.txtLocationEventDate.ReadOnly = True
        Me.txtLocationEventDate.Size = New System.Drawing.Size(96, 19)
        Me.txtLocationEventDate.TabIndex = 7
        Me.txtLocationEventDate.Text = ""
        '
        'txtLocationContactCode
        '
        Me.txtLocationContactCode.AlwaysReadOnly = True
        Me.txtLocationContactCode.AutoSize = False
        Me.txtLocationContactCode.Location = New System.Drawing.Point(56, 18)
        Me.txtLocationContactCode.Name = "txtLocationContactCode"
        Me.txtLocationContactCode.ReadOnly = True
        Me.txtLocationContactCode.Size = New System.Drawing.Size(104, 19)
        Me.txtLocationContactCode.TabIndex = 1
        Me.txtLocationContactCode.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(174, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(63, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Event Date:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Contact:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocationCountry
        '
        Me.txtLocationCountry.AlwaysReadOnly = True
        Me.txtLocationCountry.AutoSize = False
        Me.txtLocationCountry.Location = New System.Drawing.Point(248, 66)
        Me.txtLocationCountry.Name = "txtLocationCountry"
        Me.txtLocationCountry.ReadOnly = True
        Me.txtLocationCountry.Size = New System.Drawing.Size(96, 19)
        Me.txtLocationCountry.TabIndex = 11
        Me.txtLocationCountry.Text = ""
        '
        'txtLocationDescription
        '
        Me.txtLocationDescription.AlwaysReadOnly = True
        Me.txtLocationDescription.AutoSize = False
        Me.txtLocationDescription.Location = New System.Drawing.Point(56, 90)
        Me.txtLocationDescription.Multiline = True
        Me.txtLocationDescription.Name = "txtLocationDescription"
        Me.txtLocationDescription.ReadOnly = True
        Me.txtLocationDescription.Size = New System.Drawing.Size(288, 30)
        Me.txtLocationDescription.TabIndex = 13
        Me.txtLocationDescription.Text = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(48, 16)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Desc:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocationZip
        '
        Me.txtLocationZip.AlwaysReadOnly = True
        Me.txtLocationZip.AutoSize = False
        Me.txtLocationZip.Location = New System.Drawing.Point(56, 66)
        Me.txtLocationZip.Name = "txtLocationZip"
        Me.txtLocationZip.ReadOnly = True
        Me.txtLocationZip.Size = New System.Drawing.Size(104, 19)
        Me.txtLocationZip.TabIndex = 5
        Me.txtLocationZip.Text = ""
        '
        'txtLocationState
        '
        Me.txtLocationState.AlwaysReadOnly = True
        Me.txtLocationState.AutoSize = False
        Me.txtLocationState.Location = New System.Drawing.Point(248, 42)
        Me.txtLocationState.Name = "txtLocationState"
        Me.txtLocationState.ReadOnly = True
        Me.txtLocationState.Size = New System.Drawing.Size(96, 19)
        Me.txtLocationState.TabIndex = 9
        Me.txtLocationState.Text = ""
        '
        'txtLocationCity
        '
        Me.txtLocationCity.AlwaysReadOnly = True
        Me.txtLocationCity.AutoSize = False
        Me.txtLocationCity.Location = New System.Drawing.Point(56, 42)
        Me.txtLocationCity.Name = "txtLocationCity"
        Me.txtLocationCity.ReadOnly = True
        Me.txtLocationCity.Size = New System.Drawing.Size(104, 19)
        Me.txtLocationCity.TabIndex = 3
        Me.txtLocationCity.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(174, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "State/Locale:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Zip/Post:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(174, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Country:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 42)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "City:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tabPageAttributes
        '
        Me.tabPageAttributes.Controls.Add(Me.panAttributes)
        Me.tabPageAttributes.Location = New System.Drawing.Point(4, 22)
        Me.tabPageAttributes.Name = "tabPageAttributes"
        Me.tabPageAttributes.Size = New System.Drawing.Size(368, 246)
        Me.tabPageAttributes.TabIndex = 2
        Me.tabPageAttributes.Text = "Equipment Attributes"
        '
        'panAttributes
        '
        Me.panAttributes.AutoScroll = True
        Me.panAttributes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAttributes.Location = New System.Drawing.Point(8, 8)
        Me.panAttributes.Name = "panAttributes"
        Me.panAttributes.Size = New System.Drawing.Size(352, 232)
        Me.panAttributes.TabIndex = 37
        '
        'lnkDrop
        '
        Me.lnkDrop.AutoSize = True
        Me.lnkDrop.Location = New System.Drawing.Point(112, 296)
        Me.lnkDrop.Name = "lnkDrop"
        Me.lnkDrop.Size = New System.Drawing.Size(86, 16)
        Me.lnkDrop.TabIndex = 2
        Me.lnkDrop.TabStop = True
        Me.lnkDrop.Text = "Drop Equipment"
        Me.lnkDrop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkChangeLocation
        '
        Me.lnkChangeLocation.AutoSize = True
        Me.lnkChangeLocation.Location = New System.Drawing.Point(16, 296)
        Me.lnkChangeLocation.Name = "lnkChangeLocation"
        Me.lnkChangeLocation.Size = New System.Drawing.Size(90, 16)
        Me.lnkChangeLocation.TabIndex = 1
        Me.lnkChangeLocation.TabStop = True
        Me.lnkChangeLocation.Text = "Change Location"
        Me.lnkChangeLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOutOfService
        '
        Me.lnkOutOfService.AutoSize = True
        Me.lnkOutOfService.Location = New System.Drawing.Point(200, 296)
        Me.lnkOutOfService.Name = "lnkOutOfService"
        Me.lnkOutOfService.Size = New System.Drawing.Size(104, 16)
        Me.lnkOutOfService.TabIndex = 3
        Me.lnkOutOfService.TabStop = True
        Me.lnkOutOfService.Text = "Take Out of Service"
        Me.lnkOutOfService.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAvailable
        '
        Me.lnkAvailable.AutoSize = True
        Me.lnkAvailable.Location = New System.Drawing.Point(312, 296)
        Me.lnkAvailable.Name = "lnkAvailable"
        Me.lnkAvailable.Size = New System.Drawing.Size(79, 16)
        Me.lnkAvailable.TabIndex = 4
        Me.lnkAvailable.TabStop = True
        Me.lnkAvailable.Text = "Mark Available"
        Me.lnkAvailable.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraLinkedEquipment
        '
        Me.fraLinkedEquipment.Controls.Add(Me.lnkClearLinkedEquipment)
        Me.fraLinkedEquipment.Controls.Add(Me.lnkLinkedEquipment)
        Me.fraLinkedEquipment.Controls.Add(Me.txtLinkedEquipmentDesc)
        Me.fraLinkedEquipment.Location = New System.Drawing.Point(8, 211)
        Me.fraLinkedEquipment.Name = "fraLinkedEquipment"
        Me.fraLinkedEquipment.Size = New System.Drawing.Size(352, 40)
        Me.fraLinkedEquipment.TabIndex = 3
        Me.fraLinkedEquipment.TabStop = False
        Me.fraLinkedEquipment.Text = "Linked Equipment"
        '
        'lnkClearLinkedEquipment
        '
        Me.lnkClearLinkedEquipment.AutoSize = True
        Me.lnkClearLinkedEquipment.Location = New System.Drawing.Point(313, 16)
        Me.lnkClearLinkedEquipment.Name = "lnkClearLinkedEquipment"
        Me.lnkClearLinkedEquipment.Size = New System.Drawing.Size(31, 16)
        Me.lnkClearLinkedEquipment.TabIndex = 2
        Me.lnkClearLinkedEquipment.TabStop = True
        Me.lnkClearLinkedEquipment.Text = "Clear"
        Me.lnkClearLinkedEquipment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkLinkedEquipment
        '
        Me.lnkLinkedEquipment.AutoSize = True
        Me.lnkLinkedEquipment.Location = New System.Drawing.Point(8, 16)
        Me.lnkLinkedEquipment.Name = "lnkLinkedEquipment"
        Me.lnkLinkedEquipment.Size = New System.Drawing.Size(62, 16)
        Me.lnkLinkedEquipment.TabIndex = 0
        Me.lnkLinkedEquipment.TabStop = True
        Me.lnkLinkedEquipment.Text = "Equipment:"
        Me.lnkLinkedEquipment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLinkedEquipmentDesc
        '
        Me.txtLinkedEquipmentDesc.AlwaysReadOnly = True
        Me.txtLinkedEquipmentDesc.AutoSize = False
        Me.txtLinkedEquipmentDesc.Location = New System.Drawing.Point(80, 16)
        Me.txtLinkedEquipmentDesc.Name = "txtLinkedEquipmentDesc"
        Me.txtLinkedEquipmentDesc.ReadOnly = True
        Me.txtLinkedEquipmentDesc.Size = New System.Drawing.Size(232, 19)
        Me.txtLinkedEquipmentDesc.TabIndex = 1
        Me.txtLinkedEquipmentDesc.Text = ""
        '
        'frmEquipment
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(394, 320)
        Me.Controls.Add(Me.lnkAvailable)
        Me.Controls.Add(Me.lnkOutOfService)
        Me.Controls.Add(Me.lnkDrop)
        Me.Controls.Add(Me.lnkChangeLocation)
        Me.Controls.Add(Me.tabEquipment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEquipment"
        Me.Text = "Equipment"
        Me.tabEquipment.ResumeLayout(False)
        Me.tabPageGeneral.ResumeLayout(False)
        Me.fraGeneral.ResumeLayout(False)
        Me.tabPageLoc.ResumeLayout(False)
        Me.fraDefaultDriver.ResumeLayout(False)
        Me.fraRegistration.ResumeLayout(False)
        Me.fraLocation.ResumeLayout(False)
        Me.tabPageAttributes.ResumeLayout(False)
        Me.fraLinkedEquipment.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
