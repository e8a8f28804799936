Imports BridaLin
Partial Class frmLoadOrderDownloads
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents panBillTo As System.Windows.Forms.Panel
    Public WithEvents txtBillToName As ctlTFTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents fraBillTo As System.Windows.Forms.GroupBox
    Public WithEvents txtBillToState As ctlTFTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents txtBillToCity As ctlTFTextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtBillToZip As ctlTFTextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents datDueDateTo As ctlTFDate
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents datPickupDateTo As ctlTFDate
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents datPickupDateFrom As ctlTFDate
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Public WithEvents txtOrderNumber As ctlTFTextBox
    Friend WithEvents panShipper As System.Windows.Forms.Panel
    Public WithEvents txtShipperZip As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtShipperCity As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtShipperState As ctlTFTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents fraShipper As System.Windows.Forms.GroupBox
    Public WithEvents txtShipperName As ctlTFTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents panConsignee As System.Windows.Forms.Panel
    Public WithEvents txtConsigneeZip As ctlTFTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents txtConsigneeCity As ctlTFTextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtConsigneeState As ctlTFTextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents fraConsignee As System.Windows.Forms.GroupBox
    Public WithEvents txtConsigneeName As ctlTFTextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkOpenOnly As System.Windows.Forms.CheckBox
    Friend WithEvents tflvwOrders As ctlTFListview
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents datDueDateFrom As ctlTFDate
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.panConsignee = New System.Windows.Forms.Panel()
        Me.txtConsigneeZip = New PRILAVEX.ctlTFTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtConsigneeCity = New PRILAVEX.ctlTFTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtConsigneeState = New PRILAVEX.ctlTFTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.fraConsignee = New System.Windows.Forms.GroupBox()
        Me.txtConsigneeName = New PRILAVEX.ctlTFTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.panShipper = New System.Windows.Forms.Panel()
        Me.txtShipperZip = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShipperCity = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtShipperState = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.fraShipper = New System.Windows.Forms.GroupBox()
        Me.txtShipperName = New PRILAVEX.ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.chkOpenOnly = New System.Windows.Forms.CheckBox()
        Me.txtOrderNumber = New PRILAVEX.ctlTFTextBox()
        Me.datDueDateTo = New PRILAVEX.ctlTFDate()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.datPickupDateTo = New PRILAVEX.ctlTFDate()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.datDueDateFrom = New PRILAVEX.ctlTFDate()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.datPickupDateFrom = New PRILAVEX.ctlTFDate()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panBillTo = New System.Windows.Forms.Panel()
        Me.txtBillToZip = New PRILAVEX.ctlTFTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtBillToCity = New PRILAVEX.ctlTFTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBillToState = New PRILAVEX.ctlTFTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraBillTo = New System.Windows.Forms.GroupBox()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwOrders = New PRILAVEX.ctlTFListview()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout
        Me.fraSearchIn.SuspendLayout
        Me.panConsignee.SuspendLayout
        Me.panShipper.SuspendLayout
        Me.panMain.SuspendLayout
        Me.panBillTo.SuspendLayout
        Me.SuspendLayout
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.panConsignee)
        Me.fraMain.Controls.Add(Me.panShipper)
        Me.fraMain.Controls.Add(Me.panMain)
        Me.fraMain.Controls.Add(Me.panBillTo)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwOrders)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(544, 448)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = false
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(392, 88)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(144, 56)
        Me.fraSearchIn.TabIndex = 27
        Me.fraSearchIn.TabStop = false
        Me.fraSearchIn.Text = "Search Downloads For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(16, 35)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(120, 14)
        Me.optSearchInSubscriber.TabIndex = 29
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Checked = true
        Me.optSearchInCompany.Location = New System.Drawing.Point(17, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 28
        Me.optSearchInCompany.TabStop = true
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'panConsignee
        '
        Me.panConsignee.Controls.Add(Me.txtConsigneeZip)
        Me.panConsignee.Controls.Add(Me.Label11)
        Me.panConsignee.Controls.Add(Me.txtConsigneeCity)
        Me.panConsignee.Controls.Add(Me.Label12)
        Me.panConsignee.Controls.Add(Me.txtConsigneeState)
        Me.panConsignee.Controls.Add(Me.Label17)
        Me.panConsignee.Controls.Add(Me.Label18)
        Me.panConsignee.Controls.Add(Me.fraConsignee)
        Me.panConsignee.Controls.Add(Me.txtConsigneeName)
        Me.panConsignee.Controls.Add(Me.Label19)
        Me.panConsignee.Location = New System.Drawing.Point(8, 216)
        Me.panConsignee.Name = "panConsignee"
        Me.panConsignee.Size = New System.Drawing.Size(378, 61)
        Me.panConsignee.TabIndex = 20
        '
        'txtConsigneeZip
        '
        Me.txtConsigneeZip.AcceptsReturn = true
        Me.txtConsigneeZip.AlwaysReadOnly = false
        Me.txtConsigneeZip.AutoSize = false
        Me.txtConsigneeZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeZip.Location = New System.Drawing.Point(304, 41)
        Me.txtConsigneeZip.MaxLength = 0
        Me.txtConsigneeZip.Name = "txtConsigneeZip"
        Me.txtConsigneeZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeZip.Size = New System.Drawing.Size(64, 19)
        Me.txtConsigneeZip.TabIndex = 25
        Me.txtConsigneeZip.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(224, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(78, 17)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Zip/Post Code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeCity
        '
        Me.txtConsigneeCity.AcceptsReturn = true
        Me.txtConsigneeCity.AlwaysReadOnly = false
        Me.txtConsigneeCity.AutoSize = false
        Me.txtConsigneeCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeCity.Location = New System.Drawing.Point(88, 41)
        Me.txtConsigneeCity.MaxLength = 0
        Me.txtConsigneeCity.Name = "txtConsigneeCity"
        Me.txtConsigneeCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeCity.Size = New System.Drawing.Size(131, 19)
        Me.txtConsigneeCity.TabIndex = 23
        Me.txtConsigneeCity.Text = ""
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(48, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(27, 17)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "City:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeState
        '
        Me.txtConsigneeState.AcceptsReturn = true
        Me.txtConsigneeState.AlwaysReadOnly = false
        Me.txtConsigneeState.AutoSize = false
        Me.txtConsigneeState.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeState.Location = New System.Drawing.Point(304, 17)
        Me.txtConsigneeState.MaxLength = 0
        Me.txtConsigneeState.Name = "txtConsigneeState"
        Me.txtConsigneeState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeState.Size = New System.Drawing.Size(64, 19)
        Me.txtConsigneeState.TabIndex = 24
        Me.txtConsigneeState.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(224, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(70, 17)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "State/Locale:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(8, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 17)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "Consignee"
        '
        'fraConsignee
        '
        Me.fraConsignee.Location = New System.Drawing.Point(8, 1)
        Me.fraConsignee.Name = "fraConsignee"
        Me.fraConsignee.Size = New System.Drawing.Size(368, 8)
        Me.fraConsignee.TabIndex = 21
        Me.fraConsignee.TabStop = false
        '
        'txtConsigneeName
        '
        Me.txtConsigneeName.AcceptsReturn = true
        Me.txtConsigneeName.AlwaysReadOnly = false
        Me.txtConsigneeName.AutoSize = false
        Me.txtConsigneeName.BackColor = System.Drawing.SystemColors.Window
        Me.txtConsigneeName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConsigneeName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsigneeName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConsigneeName.Location = New System.Drawing.Point(88, 17)
        Me.txtConsigneeName.MaxLength = 0
        Me.txtConsigneeName.Name = "txtConsigneeName"
        Me.txtConsigneeName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConsigneeName.Size = New System.Drawing.Size(131, 19)
        Me.txtConsigneeName.TabIndex = 22
        Me.txtConsigneeName.Text = ""
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(48, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(37, 17)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "Name:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panShipper
        '
        Me.panShipper.Controls.Add(Me.txtShipperZip)
        Me.panShipper.Controls.Add(Me.Label3)
        Me.panShipper.Controls.Add(Me.txtShipperCity)
        Me.panShipper.Controls.Add(Me.Label7)
        Me.panShipper.Controls.Add(Me.txtShipperState)
        Me.panShipper.Controls.Add(Me.Label8)
        Me.panShipper.Controls.Add(Me.Label9)
        Me.panShipper.Controls.Add(Me.fraShipper)
        Me.panShipper.Controls.Add(Me.txtShipperName)
        Me.panShipper.Controls.Add(Me.Label10)
        Me.panShipper.Location = New System.Drawing.Point(8, 152)
        Me.panShipper.Name = "panShipper"
        Me.panShipper.Size = New System.Drawing.Size(378, 61)
        Me.panShipper.TabIndex = 14
        '
        'txtShipperZip
        '
        Me.txtShipperZip.AcceptsReturn = true
        Me.txtShipperZip.AlwaysReadOnly = false
        Me.txtShipperZip.AutoSize = false
        Me.txtShipperZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperZip.Location = New System.Drawing.Point(304, 41)
        Me.txtShipperZip.MaxLength = 0
        Me.txtShipperZip.Name = "txtShipperZip"
        Me.txtShipperZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperZip.Size = New System.Drawing.Size(64, 19)
        Me.txtShipperZip.TabIndex = 19
        Me.txtShipperZip.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(224, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "Zip/Post Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipperCity
        '
        Me.txtShipperCity.AcceptsReturn = true
        Me.txtShipperCity.AlwaysReadOnly = false
        Me.txtShipperCity.AutoSize = false
        Me.txtShipperCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperCity.Location = New System.Drawing.Point(88, 41)
        Me.txtShipperCity.MaxLength = 0
        Me.txtShipperCity.Name = "txtShipperCity"
        Me.txtShipperCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperCity.Size = New System.Drawing.Size(131, 19)
        Me.txtShipperCity.TabIndex = 17
        Me.txtShipperCity.Text = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(27, 17)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "City:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipperState
        '
        Me.txtShipperState.AcceptsReturn = true
        Me.txtShipperState.AlwaysReadOnly = false
        Me.txtShipperState.AutoSize = false
        Me.txtShipperState.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperState.Location = New System.Drawing.Point(304, 17)
        Me.txtShipperState.MaxLength = 0
        Me.txtShipperState.Name = "txtShipperState"
        Me.txtShipperState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperState.Size = New System.Drawing.Size(64, 19)
        Me.txtShipperState.TabIndex = 18
        Me.txtShipperState.Text = ""
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(224, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "State/Locale:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(8, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Shipper"
        '
        'fraShipper
        '
        Me.fraShipper.Location = New System.Drawing.Point(8, 1)
        Me.fraShipper.Name = "fraShipper"
        Me.fraShipper.Size = New System.Drawing.Size(368, 8)
        Me.fraShipper.TabIndex = 15
        Me.fraShipper.TabStop = false
        '
        'txtShipperName
        '
        Me.txtShipperName.AcceptsReturn = true
        Me.txtShipperName.AlwaysReadOnly = false
        Me.txtShipperName.AutoSize = false
        Me.txtShipperName.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipperName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtShipperName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipperName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShipperName.Location = New System.Drawing.Point(88, 17)
        Me.txtShipperName.MaxLength = 0
        Me.txtShipperName.Name = "txtShipperName"
        Me.txtShipperName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtShipperName.Size = New System.Drawing.Size(131, 19)
        Me.txtShipperName.TabIndex = 16
        Me.txtShipperName.Text = ""
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(48, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(37, 17)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Name:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.chkOpenOnly)
        Me.panMain.Controls.Add(Me.txtOrderNumber)
        Me.panMain.Controls.Add(Me.datDueDateTo)
        Me.panMain.Controls.Add(Me.Label4)
        Me.panMain.Controls.Add(Me.datPickupDateTo)
        Me.panMain.Controls.Add(Me.Label5)
        Me.panMain.Controls.Add(Me.datDueDateFrom)
        Me.panMain.Controls.Add(Me.Label1)
        Me.panMain.Controls.Add(Me.datPickupDateFrom)
        Me.panMain.Controls.Add(Me.lblPRODate)
        Me.panMain.Controls.Add(Me.Label2)
        Me.panMain.Location = New System.Drawing.Point(8, 16)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(320, 72)
        Me.panMain.TabIndex = 1
        '
        'chkOpenOnly
        '
        Me.chkOpenOnly.Checked = true
        Me.chkOpenOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenOnly.Location = New System.Drawing.Point(222, 0)
        Me.chkOpenOnly.Name = "chkOpenOnly"
        Me.chkOpenOnly.Size = New System.Drawing.Size(78, 16)
        Me.chkOpenOnly.TabIndex = 5
        Me.chkOpenOnly.Text = "Open Only"
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AcceptsReturn = true
        Me.txtOrderNumber.AlwaysReadOnly = false
        Me.txtOrderNumber.AutoSize = false
        Me.txtOrderNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrderNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrderNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrderNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrderNumber.Location = New System.Drawing.Point(80, 0)
        Me.txtOrderNumber.MaxLength = 0
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrderNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtOrderNumber.TabIndex = 2
        Me.txtOrderNumber.Text = ""
        '
        'datDueDateTo
        '
        Me.datDueDateTo.DateFormat = "MM/dd/yyyy"
        Me.datDueDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDueDateTo.Location = New System.Drawing.Point(222, 48)
        Me.datDueDateTo.Name = "datDueDateTo"
        Me.datDueDateTo.ReadOnly = false
        Me.datDueDateTo.Size = New System.Drawing.Size(88, 19)
        Me.datDueDateTo.TabIndex = 7
        Me.datDueDateTo.Value = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(174, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(43, 17)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "through"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupDateTo
        '
        Me.datPickupDateTo.DateFormat = "MM/dd/yyyy"
        Me.datPickupDateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupDateTo.Location = New System.Drawing.Point(222, 24)
        Me.datPickupDateTo.Name = "datPickupDateTo"
        Me.datPickupDateTo.ReadOnly = false
        Me.datPickupDateTo.Size = New System.Drawing.Size(88, 19)
        Me.datPickupDateTo.TabIndex = 6
        Me.datPickupDateTo.Value = Nothing
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(174, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(43, 17)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "through"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datDueDateFrom
        '
        Me.datDueDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datDueDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDueDateFrom.Location = New System.Drawing.Point(80, 48)
        Me.datDueDateFrom.Name = "datDueDateFrom"
        Me.datDueDateFrom.ReadOnly = false
        Me.datDueDateFrom.Size = New System.Drawing.Size(88, 19)
        Me.datDueDateFrom.TabIndex = 4
        Me.datDueDateFrom.Value = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "Dropoff Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPickupDateFrom
        '
        Me.datPickupDateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPickupDateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPickupDateFrom.Location = New System.Drawing.Point(80, 24)
        Me.datPickupDateFrom.Name = "datPickupDateFrom"
        Me.datPickupDateFrom.ReadOnly = false
        Me.datPickupDateFrom.Size = New System.Drawing.Size(88, 19)
        Me.datPickupDateFrom.TabIndex = 3
        Me.datPickupDateFrom.Value = Nothing
        '
        'lblPRODate
        '
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(0, 24)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(72, 17)
        Me.lblPRODate.TabIndex = 83
        Me.lblPRODate.Text = "Pickup Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 17)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Order Number:"
        '
        'panBillTo
        '
        Me.panBillTo.Controls.Add(Me.txtBillToZip)
        Me.panBillTo.Controls.Add(Me.Label16)
        Me.panBillTo.Controls.Add(Me.txtBillToCity)
        Me.panBillTo.Controls.Add(Me.Label15)
        Me.panBillTo.Controls.Add(Me.txtBillToState)
        Me.panBillTo.Controls.Add(Me.Label14)
        Me.panBillTo.Controls.Add(Me.Label6)
        Me.panBillTo.Controls.Add(Me.fraBillTo)
        Me.panBillTo.Controls.Add(Me.txtBillToName)
        Me.panBillTo.Controls.Add(Me.Label13)
        Me.panBillTo.Location = New System.Drawing.Point(8, 88)
        Me.panBillTo.Name = "panBillTo"
        Me.panBillTo.Size = New System.Drawing.Size(378, 61)
        Me.panBillTo.TabIndex = 8
        '
        'txtBillToZip
        '
        Me.txtBillToZip.AcceptsReturn = true
        Me.txtBillToZip.AlwaysReadOnly = false
        Me.txtBillToZip.AutoSize = false
        Me.txtBillToZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToZip.Location = New System.Drawing.Point(304, 41)
        Me.txtBillToZip.MaxLength = 0
        Me.txtBillToZip.Name = "txtBillToZip"
        Me.txtBillToZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToZip.Size = New System.Drawing.Size(64, 19)
        Me.txtBillToZip.TabIndex = 13
        Me.txtBillToZip.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(224, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(78, 17)
        Me.Label16.TabIndex = 83
        Me.Label16.Text = "Zip/Post Code:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToCity
        '
        Me.txtBillToCity.AcceptsReturn = true
        Me.txtBillToCity.AlwaysReadOnly = false
        Me.txtBillToCity.AutoSize = false
        Me.txtBillToCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCity.Location = New System.Drawing.Point(88, 41)
        Me.txtBillToCity.MaxLength = 0
        Me.txtBillToCity.Name = "txtBillToCity"
        Me.txtBillToCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCity.Size = New System.Drawing.Size(131, 19)
        Me.txtBillToCity.TabIndex = 11
        Me.txtBillToCity.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(48, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(27, 17)
        Me.Label15.TabIndex = 81
        Me.Label15.Text = "City:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToState
        '
        Me.txtBillToState.AcceptsReturn = true
        Me.txtBillToState.AlwaysReadOnly = false
        Me.txtBillToState.AutoSize = false
        Me.txtBillToState.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToState.Location = New System.Drawing.Point(304, 17)
        Me.txtBillToState.MaxLength = 0
        Me.txtBillToState.Name = "txtBillToState"
        Me.txtBillToState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToState.Size = New System.Drawing.Size(64, 19)
        Me.txtBillToState.TabIndex = 12
        Me.txtBillToState.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(224, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(70, 17)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "State/Locale:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(8, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 17)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Bill To"
        '
        'fraBillTo
        '
        Me.fraBillTo.Location = New System.Drawing.Point(8, 1)
        Me.fraBillTo.Name = "fraBillTo"
        Me.fraBillTo.Size = New System.Drawing.Size(368, 8)
        Me.fraBillTo.TabIndex = 9
        Me.fraBillTo.TabStop = false
        '
        'txtBillToName
        '
        Me.txtBillToName.AcceptsReturn = true
        Me.txtBillToName.AlwaysReadOnly = false
        Me.txtBillToName.AutoSize = false
        Me.txtBillToName.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToName.Location = New System.Drawing.Point(88, 17)
        Me.txtBillToName.MaxLength = 0
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToName.Size = New System.Drawing.Size(131, 19)
        Me.txtBillToName.TabIndex = 10
        Me.txtBillToName.Text = ""
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(48, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(37, 17)
        Me.Label13.TabIndex = 66
        Me.Label13.Text = "Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkFind
        '
        Me.lnkFind.AutoSize = true
        Me.lnkFind.Location = New System.Drawing.Point(496, 16)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(38, 17)
        Me.lnkFind.TabIndex = 30
        Me.lnkFind.TabStop = true
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwOrders
        '
        Me.tflvwOrders.CanSort = true
        Me.tflvwOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrders.FullRowSelect = true
        Me.tflvwOrders.HideSelection = false
        Me.tflvwOrders.Location = New System.Drawing.Point(8, 296)
        Me.tflvwOrders.MultiSelect = false
        Me.tflvwOrders.Name = "tflvwOrders"
        Me.tflvwOrders.Size = New System.Drawing.Size(512, 144)
        Me.tflvwOrders.TabIndex = 26
        Me.tflvwOrders.View = System.Windows.Forms.View.Details
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 280)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
        Me.lblSearchResults.TabIndex = 22
        Me.lblSearchResults.Text = "Search Results"
        '
        'frmLoadOrderDownloads
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(560, 454)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(568, 488)
        Me.Name = "frmLoadOrderDownloads"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Downloaded Orders"
        Me.fraMain.ResumeLayout(false)
        Me.fraSearchIn.ResumeLayout(false)
        Me.panConsignee.ResumeLayout(false)
        Me.panShipper.ResumeLayout(false)
        Me.panMain.ResumeLayout(false)
        Me.panBillTo.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
End Class
