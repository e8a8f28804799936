Partial Class frmRateHistory
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents fraDestination As System.Windows.Forms.GroupBox
    Friend WithEvents tfcouDropoffCountry As PRILAVEX.ctlTFCountry
    Public WithEvents txtDropoffZip As PRILAVEX.ctlTFTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents txtDropoffState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtDropoffCity As PRILAVEX.ctlTFTextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents fraShipper As System.Windows.Forms.GroupBox
    Friend WithEvents tfcouPickupCountry As PRILAVEX.ctlTFCountry
    Public WithEvents txtPickupZip As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtPickupState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtPickupCity As PRILAVEX.ctlTFTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents fraMainParams As System.Windows.Forms.GroupBox
    Friend WithEvents datPRODateTo As PRILAVEX.ctlTFDate
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents datPRODateFrom As PRILAVEX.ctlTFDate
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Friend WithEvents lnkGetBillToOrAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToOrAgentName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToOrAgentCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents cboServiceMode As System.Windows.Forms.ComboBox
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkClearSearch As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.fraMainParams = New System.Windows.Forms.GroupBox()
        Me.cboServiceMode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.datPRODateTo = New PRILAVEX.ctlTFDate()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.datPRODateFrom = New PRILAVEX.ctlTFDate()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.lnkGetBillToOrAgentCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToOrAgentName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToOrAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.fraDestination = New System.Windows.Forms.GroupBox()
        Me.tfcouDropoffCountry = New PRILAVEX.ctlTFCountry()
        Me.txtDropoffZip = New PRILAVEX.ctlTFTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDropoffState = New PRILAVEX.ctlTFTextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDropoffCity = New PRILAVEX.ctlTFTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.fraShipper = New System.Windows.Forms.GroupBox()
        Me.tfcouPickupCountry = New PRILAVEX.ctlTFCountry()
        Me.txtPickupZip = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPickupState = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPickupCity = New PRILAVEX.ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lnkClearSearch = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout
        Me.fraMainParams.SuspendLayout
        Me.fraDestination.SuspendLayout
        Me.fraShipper.SuspendLayout
        Me.SuspendLayout
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.fraMainParams)
        Me.fraMain.Controls.Add(Me.fraDestination)
        Me.fraMain.Controls.Add(Me.fraShipper)
        Me.fraMain.Controls.Add(Me.lnkClearSearch)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(786, 349)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = false
        '
        'fraMainParams
        '
        Me.fraMainParams.Controls.Add(Me.cboEquipmentType)
        Me.fraMainParams.Controls.Add(Me.Label2)
        Me.fraMainParams.Controls.Add(Me.cboServiceMode)
        Me.fraMainParams.Controls.Add(Me.Label1)
        Me.fraMainParams.Controls.Add(Me.datPRODateTo)
        Me.fraMainParams.Controls.Add(Me.Label5)
        Me.fraMainParams.Controls.Add(Me.datPRODateFrom)
        Me.fraMainParams.Controls.Add(Me.lblPRODate)
        Me.fraMainParams.Controls.Add(Me.lnkGetBillToOrAgentCode)
        Me.fraMainParams.Controls.Add(Me.txtBillToOrAgentName)
        Me.fraMainParams.Controls.Add(Me.txtBillToOrAgentCode)
        Me.fraMainParams.Location = New System.Drawing.Point(7, 9)
        Me.fraMainParams.Name = "fraMainParams"
        Me.fraMainParams.Size = New System.Drawing.Size(657, 67)
        Me.fraMainParams.TabIndex = 0
        Me.fraMainParams.TabStop = false
        '
        'cboServiceMode
        '
        Me.cboServiceMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceMode.IntegralHeight = false
        Me.cboServiceMode.Location = New System.Drawing.Point(405, 15)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceMode.Size = New System.Drawing.Size(163, 21)
        Me.cboServiceMode.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(341, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Mode:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPRODateTo
        '
        Me.datPRODateTo.DateFormat = "MM/dd/yyyy"
        Me.datPRODateTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateTo.IntValue = CType(0,Object)
        Me.datPRODateTo.Location = New System.Drawing.Point(230, 37)
        Me.datPRODateTo.Name = "datPRODateTo"
        Me.datPRODateTo.ReadOnly = false
        Me.datPRODateTo.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateTo.TabIndex = 6
        Me.datPRODateTo.Value = CType(New Date(0L),Object)
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(176, 39)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "through"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPRODateFrom
        '
        Me.datPRODateFrom.DateFormat = "MM/dd/yyyy"
        Me.datPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPRODateFrom.IntValue = CType(0,Object)
        Me.datPRODateFrom.Location = New System.Drawing.Point(78, 37)
        Me.datPRODateFrom.Name = "datPRODateFrom"
        Me.datPRODateFrom.ReadOnly = false
        Me.datPRODateFrom.Size = New System.Drawing.Size(90, 21)
        Me.datPRODateFrom.TabIndex = 4
        Me.datPRODateFrom.Value = CType(New Date(0L),Object)
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = true
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(14, 37)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(58, 13)
        Me.lblPRODate.TabIndex = 3
        Me.lblPRODate.Text = "PRO Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetBillToOrAgentCode
        '
        Me.lnkGetBillToOrAgentCode.Location = New System.Drawing.Point(14, 15)
        Me.lnkGetBillToOrAgentCode.Name = "lnkGetBillToOrAgentCode"
        Me.lnkGetBillToOrAgentCode.Size = New System.Drawing.Size(56, 15)
        Me.lnkGetBillToOrAgentCode.TabIndex = 0
        Me.lnkGetBillToOrAgentCode.TabStop = true
        Me.lnkGetBillToOrAgentCode.Text = "Customer:"
        '
        'txtBillToOrAgentName
        '
        Me.txtBillToOrAgentName.AlwaysReadOnly = true
        Me.txtBillToOrAgentName.Location = New System.Drawing.Point(150, 15)
        Me.txtBillToOrAgentName.Name = "txtBillToOrAgentName"
        Me.txtBillToOrAgentName.ReadOnly = true
        Me.txtBillToOrAgentName.Size = New System.Drawing.Size(171, 21)
        Me.txtBillToOrAgentName.TabIndex = 2
        Me.txtBillToOrAgentName.TabStop = false
        '
        'txtBillToOrAgentCode
        '
        Me.txtBillToOrAgentCode.AcceptsReturn = true
        Me.txtBillToOrAgentCode.AlwaysReadOnly = false
        Me.txtBillToOrAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToOrAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToOrAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToOrAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToOrAgentCode.Location = New System.Drawing.Point(78, 15)
        Me.txtBillToOrAgentCode.MaxLength = 0
        Me.txtBillToOrAgentCode.Name = "txtBillToOrAgentCode"
        Me.txtBillToOrAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToOrAgentCode.Size = New System.Drawing.Size(65, 21)
        Me.txtBillToOrAgentCode.TabIndex = 1
        '
        'fraDestination
        '
        Me.fraDestination.Controls.Add(Me.tfcouDropoffCountry)
        Me.fraDestination.Controls.Add(Me.txtDropoffZip)
        Me.fraDestination.Controls.Add(Me.Label11)
        Me.fraDestination.Controls.Add(Me.Label12)
        Me.fraDestination.Controls.Add(Me.txtDropoffState)
        Me.fraDestination.Controls.Add(Me.Label17)
        Me.fraDestination.Controls.Add(Me.txtDropoffCity)
        Me.fraDestination.Controls.Add(Me.Label19)
        Me.fraDestination.Location = New System.Drawing.Point(337, 79)
        Me.fraDestination.Name = "fraDestination"
        Me.fraDestination.Size = New System.Drawing.Size(327, 67)
        Me.fraDestination.TabIndex = 2
        Me.fraDestination.TabStop = false
        Me.fraDestination.Text = "Destination"
        '
        'tfcouDropoffCountry
        '
        Me.tfcouDropoffCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouDropoffCountry.DropDownWidth = 150
        Me.tfcouDropoffCountry.Location = New System.Drawing.Point(60, 39)
        Me.tfcouDropoffCountry.Name = "tfcouDropoffCountry"
        Me.tfcouDropoffCountry.Size = New System.Drawing.Size(115, 21)
        Me.tfcouDropoffCountry.TabIndex = 5
        Me.tfcouDropoffCountry.Value = ""
        '
        'txtDropoffZip
        '
        Me.txtDropoffZip.AcceptsReturn = true
        Me.txtDropoffZip.AlwaysReadOnly = false
        Me.txtDropoffZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffZip.Location = New System.Drawing.Point(257, 40)
        Me.txtDropoffZip.MaxLength = 0
        Me.txtDropoffZip.Name = "txtDropoffZip"
        Me.txtDropoffZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffZip.Size = New System.Drawing.Size(64, 21)
        Me.txtDropoffZip.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(177, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Zip/Post Code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(11, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Country:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDropoffState
        '
        Me.txtDropoffState.AcceptsReturn = true
        Me.txtDropoffState.AlwaysReadOnly = false
        Me.txtDropoffState.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffState.Location = New System.Drawing.Point(257, 15)
        Me.txtDropoffState.MaxLength = 0
        Me.txtDropoffState.Name = "txtDropoffState"
        Me.txtDropoffState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffState.Size = New System.Drawing.Size(64, 21)
        Me.txtDropoffState.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(177, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(71, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "State/Locale:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDropoffCity
        '
        Me.txtDropoffCity.AcceptsReturn = true
        Me.txtDropoffCity.AlwaysReadOnly = false
        Me.txtDropoffCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtDropoffCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDropoffCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropoffCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDropoffCity.Location = New System.Drawing.Point(60, 15)
        Me.txtDropoffCity.MaxLength = 0
        Me.txtDropoffCity.Name = "txtDropoffCity"
        Me.txtDropoffCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDropoffCity.Size = New System.Drawing.Size(115, 21)
        Me.txtDropoffCity.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(11, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "City:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraShipper
        '
        Me.fraShipper.Controls.Add(Me.tfcouPickupCountry)
        Me.fraShipper.Controls.Add(Me.txtPickupZip)
        Me.fraShipper.Controls.Add(Me.Label3)
        Me.fraShipper.Controls.Add(Me.Label7)
        Me.fraShipper.Controls.Add(Me.txtPickupState)
        Me.fraShipper.Controls.Add(Me.Label8)
        Me.fraShipper.Controls.Add(Me.txtPickupCity)
        Me.fraShipper.Controls.Add(Me.Label10)
        Me.fraShipper.Location = New System.Drawing.Point(7, 79)
        Me.fraShipper.Name = "fraShipper"
        Me.fraShipper.Size = New System.Drawing.Size(327, 67)
        Me.fraShipper.TabIndex = 1
        Me.fraShipper.TabStop = false
        Me.fraShipper.Text = "Origin"
        '
        'tfcouPickupCountry
        '
        Me.tfcouPickupCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouPickupCountry.DropDownWidth = 150
        Me.tfcouPickupCountry.Location = New System.Drawing.Point(60, 39)
        Me.tfcouPickupCountry.Name = "tfcouPickupCountry"
        Me.tfcouPickupCountry.Size = New System.Drawing.Size(112, 21)
        Me.tfcouPickupCountry.TabIndex = 5
        Me.tfcouPickupCountry.Value = ""
        '
        'txtPickupZip
        '
        Me.txtPickupZip.AcceptsReturn = true
        Me.txtPickupZip.AlwaysReadOnly = false
        Me.txtPickupZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupZip.Location = New System.Drawing.Point(257, 40)
        Me.txtPickupZip.MaxLength = 0
        Me.txtPickupZip.Name = "txtPickupZip"
        Me.txtPickupZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupZip.Size = New System.Drawing.Size(64, 21)
        Me.txtPickupZip.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(177, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Zip/Post Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(11, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Country:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupState
        '
        Me.txtPickupState.AcceptsReturn = true
        Me.txtPickupState.AlwaysReadOnly = false
        Me.txtPickupState.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupState.Location = New System.Drawing.Point(257, 15)
        Me.txtPickupState.MaxLength = 0
        Me.txtPickupState.Name = "txtPickupState"
        Me.txtPickupState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupState.Size = New System.Drawing.Size(64, 21)
        Me.txtPickupState.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(177, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "State/Locale:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupCity
        '
        Me.txtPickupCity.AcceptsReturn = true
        Me.txtPickupCity.AlwaysReadOnly = false
        Me.txtPickupCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtPickupCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPickupCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPickupCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPickupCity.Location = New System.Drawing.Point(60, 15)
        Me.txtPickupCity.MaxLength = 0
        Me.txtPickupCity.Name = "txtPickupCity"
        Me.txtPickupCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPickupCity.Size = New System.Drawing.Size(115, 21)
        Me.txtPickupCity.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(11, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "City:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkClearSearch
        '
        Me.lnkClearSearch.AutoSize = true
        Me.lnkClearSearch.Location = New System.Drawing.Point(672, 46)
        Me.lnkClearSearch.Name = "lnkClearSearch"
        Me.lnkClearSearch.Size = New System.Drawing.Size(106, 13)
        Me.lnkClearSearch.TabIndex = 6
        Me.lnkClearSearch.TabStop = true
        Me.lnkClearSearch.Text = "(Clear Search Fields)"
        Me.lnkClearSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkFind
        '
        Me.lnkFind.AutoSize = true
        Me.lnkFind.Location = New System.Drawing.Point(734, 22)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 13)
        Me.lnkFind.TabIndex = 5
        Me.lnkFind.TabStop = true
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = true
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = true
        Me.tflvwResults.HideSelection = false
        Me.tflvwResults.Location = New System.Drawing.Point(8, 170)
        Me.tflvwResults.MultiSelect = false
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(772, 172)
        Me.tflvwResults.TabIndex = 4
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = false
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 151)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(112, 16)
        Me.lblSearchResults.TabIndex = 3
        Me.lblSearchResults.Text = "Search Results:"
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentType.IntegralHeight = false
        Me.cboEquipmentType.Location = New System.Drawing.Point(405, 40)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentType.Size = New System.Drawing.Size(163, 21)
        Me.cboEquipmentType.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(341, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Equipment:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRateHistory
        '
        Me.ClientSize = New System.Drawing.Size(801, 354)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(817, 392)
        Me.Name = "frmRateHistory"
        Me.Text = "Customer Rate History"
        Me.fraMain.ResumeLayout(false)
        Me.fraMain.PerformLayout
        Me.fraMainParams.ResumeLayout(false)
        Me.fraMainParams.PerformLayout
        Me.fraDestination.ResumeLayout(false)
        Me.fraDestination.PerformLayout
        Me.fraShipper.ResumeLayout(false)
        Me.fraShipper.PerformLayout
        Me.ResumeLayout(false)

    End Sub
End Class
