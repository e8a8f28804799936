<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactPersonSearch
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

    Friend WithEvents cboServiceMode As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents txtServiceDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboContactGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboDistributionList As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtContactPersonName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents lnkClearSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents txtState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblContactCode As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panContactTypes As System.Windows.Forms.Panel
    Public WithEvents chkIsBillAs As System.Windows.Forms.CheckBox
    Public WithEvents chkIsAgent As System.Windows.Forms.CheckBox
    Public WithEvents chkIsBillTo As System.Windows.Forms.CheckBox
    Public WithEvents chkIsConsignee As System.Windows.Forms.CheckBox
    Public WithEvents chkIsShipper As System.Windows.Forms.CheckBox
    Public WithEvents chkIsAirline As System.Windows.Forms.CheckBox
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents tflvwContactPersons As PRILAVEX.ctlTFListview
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.txtContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDistributionList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtServiceDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboContactGroup = New System.Windows.Forms.ComboBox()
        Me.cboServiceMode = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboEquipmentType = New System.Windows.Forms.ComboBox()
        Me.lnkClearSearch = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.txtState = New PRILAVEX.ctlTFTextBox()
        Me.txtCity = New PRILAVEX.ctlTFTextBox()
        Me.txtName = New PRILAVEX.ctlTFTextBox()
        Me.txtCode = New PRILAVEX.ctlTFTextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblContactName = New System.Windows.Forms.Label()
        Me.lblContactCode = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panContactTypes = New System.Windows.Forms.Panel()
        Me.chkIsBillAs = New System.Windows.Forms.CheckBox()
        Me.chkIsAgent = New System.Windows.Forms.CheckBox()
        Me.chkIsBillTo = New System.Windows.Forms.CheckBox()
        Me.chkIsConsignee = New System.Windows.Forms.CheckBox()
        Me.chkIsShipper = New System.Windows.Forms.CheckBox()
        Me.chkIsAirline = New System.Windows.Forms.CheckBox()
        Me.tflvwContactPersons = New PRILAVEX.ctlTFListview()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.panMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.panContactTypes.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.panMain)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.panContactTypes)
        Me.fraMain.Controls.Add(Me.tflvwContactPersons)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(592, 372)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.txtContactPersonName)
        Me.panMain.Controls.Add(Me.Label5)
        Me.panMain.Controls.Add(Me.cboDistributionList)
        Me.panMain.Controls.Add(Me.Label1)
        Me.panMain.Controls.Add(Me.txtServiceDescription)
        Me.panMain.Controls.Add(Me.Label7)
        Me.panMain.Controls.Add(Me.Label4)
        Me.panMain.Controls.Add(Me.cboContactGroup)
        Me.panMain.Controls.Add(Me.cboServiceMode)
        Me.panMain.Controls.Add(Me.Label6)
        Me.panMain.Controls.Add(Me.Label3)
        Me.panMain.Controls.Add(Me.cboEquipmentType)
        Me.panMain.Controls.Add(Me.lnkClearSearch)
        Me.panMain.Controls.Add(Me.lnkCancel)
        Me.panMain.Controls.Add(Me.lnkFind)
        Me.panMain.Controls.Add(Me.txtState)
        Me.panMain.Controls.Add(Me.txtCity)
        Me.panMain.Controls.Add(Me.txtName)
        Me.panMain.Controls.Add(Me.txtCode)
        Me.panMain.Controls.Add(Me.lblState)
        Me.panMain.Controls.Add(Me.lblCity)
        Me.panMain.Controls.Add(Me.lblContactName)
        Me.panMain.Controls.Add(Me.lblContactCode)
        Me.panMain.Controls.Add(Me.fraSearchIn)
        Me.panMain.Location = New System.Drawing.Point(4, 11)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(584, 150)
        Me.panMain.TabIndex = 0
        '
        'txtContactPersonName
        '
        Me.txtContactPersonName.AcceptsReturn = True
        Me.txtContactPersonName.AlwaysReadOnly = False
        Me.txtContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPersonName.Location = New System.Drawing.Point(79, 50)
        Me.txtContactPersonName.MaxLength = 0
        Me.txtContactPersonName.Name = "txtContactPersonName"
        Me.txtContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPersonName.Size = New System.Drawing.Size(293, 21)
        Me.txtContactPersonName.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(2, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Person Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDistributionList
        '
        Me.cboDistributionList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDistributionList.Location = New System.Drawing.Point(383, 100)
        Me.cboDistributionList.Name = "cboDistributionList"
        Me.cboDistributionList.Size = New System.Drawing.Size(136, 21)
        Me.cboDistributionList.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(380, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(138, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Member of Distribution List:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.AcceptsReturn = True
        Me.txtServiceDescription.AlwaysReadOnly = False
        Me.txtServiceDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtServiceDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtServiceDescription.Location = New System.Drawing.Point(259, 124)
        Me.txtServiceDescription.MaxLength = 0
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtServiceDescription.Size = New System.Drawing.Size(113, 21)
        Me.txtServiceDescription.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(197, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Service:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Group:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContactGroup
        '
        Me.cboContactGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactGroup.Location = New System.Drawing.Point(79, 124)
        Me.cboContactGroup.Name = "cboContactGroup"
        Me.cboContactGroup.Size = New System.Drawing.Size(113, 21)
        Me.cboContactGroup.TabIndex = 12
        '
        'cboServiceMode
        '
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.Location = New System.Drawing.Point(259, 74)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.Size = New System.Drawing.Size(113, 21)
        Me.cboServiceMode.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(197, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Mode:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(197, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Equipment:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentType
        '
        Me.cboEquipmentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentType.DropDownWidth = 200
        Me.cboEquipmentType.Location = New System.Drawing.Point(259, 99)
        Me.cboEquipmentType.Name = "cboEquipmentType"
        Me.cboEquipmentType.Size = New System.Drawing.Size(113, 21)
        Me.cboEquipmentType.TabIndex = 16
        '
        'lnkClearSearch
        '
        Me.lnkClearSearch.AutoSize = True
        Me.lnkClearSearch.Location = New System.Drawing.Point(166, 2)
        Me.lnkClearSearch.Name = "lnkClearSearch"
        Me.lnkClearSearch.Size = New System.Drawing.Size(106, 13)
        Me.lnkClearSearch.TabIndex = 2
        Me.lnkClearSearch.TabStop = True
        Me.lnkClearSearch.Text = "(Clear Search Fields)"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(536, 23)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 23
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkFind
        '
        Me.lnkFind.AutoSize = True
        Me.lnkFind.Location = New System.Drawing.Point(536, -1)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 13)
        Me.lnkFind.TabIndex = 22
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(79, 100)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(113, 21)
        Me.txtState.TabIndex = 10
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(79, 75)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(113, 21)
        Me.txtCity.TabIndex = 8
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(79, 25)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(293, 21)
        Me.txtName.TabIndex = 4
        '
        'txtCode
        '
        Me.txtCode.AcceptsReturn = True
        Me.txtCode.AlwaysReadOnly = False
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode.Location = New System.Drawing.Point(79, 1)
        Me.txtCode.MaxLength = 10
        Me.txtCode.Name = "txtCode"
        Me.txtCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode.Size = New System.Drawing.Size(64, 21)
        Me.txtCode.TabIndex = 1
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.BackColor = System.Drawing.SystemColors.Control
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Location = New System.Drawing.Point(2, 100)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(71, 13)
        Me.lblState.TabIndex = 9
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(2, 75)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(30, 13)
        Me.lblCity.TabIndex = 7
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(2, 25)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(79, 13)
        Me.lblContactName.TabIndex = 3
        Me.lblContactName.Text = "Contact Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactCode
        '
        Me.lblContactCode.AutoSize = True
        Me.lblContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCode.Location = New System.Drawing.Point(2, 1)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactCode.Size = New System.Drawing.Size(36, 13)
        Me.lblContactCode.TabIndex = 0
        Me.lblContactCode.Text = "Code:"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(383, 9)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(136, 58)
        Me.fraSearchIn.TabIndex = 21
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Contacts For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 37)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(119, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(117, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panContactTypes
        '
        Me.panContactTypes.Controls.Add(Me.chkIsBillAs)
        Me.panContactTypes.Controls.Add(Me.chkIsAgent)
        Me.panContactTypes.Controls.Add(Me.chkIsBillTo)
        Me.panContactTypes.Controls.Add(Me.chkIsConsignee)
        Me.panContactTypes.Controls.Add(Me.chkIsShipper)
        Me.panContactTypes.Controls.Add(Me.chkIsAirline)
        Me.panContactTypes.Location = New System.Drawing.Point(158, 163)
        Me.panContactTypes.Name = "panContactTypes"
        Me.panContactTypes.Size = New System.Drawing.Size(426, 20)
        Me.panContactTypes.TabIndex = 3
        '
        'chkIsBillAs
        '
        Me.chkIsBillAs.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillAs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillAs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillAs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillAs.Location = New System.Drawing.Point(229, 0)
        Me.chkIsBillAs.Name = "chkIsBillAs"
        Me.chkIsBillAs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillAs.Size = New System.Drawing.Size(57, 17)
        Me.chkIsBillAs.TabIndex = 3
        Me.chkIsBillAs.Text = "Bill As"
        Me.chkIsBillAs.UseVisualStyleBackColor = False
        '
        'chkIsAgent
        '
        Me.chkIsAgent.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAgent.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAgent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAgent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAgent.Location = New System.Drawing.Point(356, 0)
        Me.chkIsAgent.Name = "chkIsAgent"
        Me.chkIsAgent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAgent.Size = New System.Drawing.Size(66, 16)
        Me.chkIsAgent.TabIndex = 5
        Me.chkIsAgent.Text = "Carrier"
        Me.chkIsAgent.UseVisualStyleBackColor = False
        '
        'chkIsBillTo
        '
        Me.chkIsBillTo.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsBillTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsBillTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsBillTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsBillTo.Location = New System.Drawing.Point(293, 0)
        Me.chkIsBillTo.Name = "chkIsBillTo"
        Me.chkIsBillTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsBillTo.Size = New System.Drawing.Size(56, 17)
        Me.chkIsBillTo.TabIndex = 4
        Me.chkIsBillTo.Text = "Bill To"
        Me.chkIsBillTo.UseVisualStyleBackColor = False
        '
        'chkIsConsignee
        '
        Me.chkIsConsignee.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsConsignee.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsConsignee.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsConsignee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsConsignee.Location = New System.Drawing.Point(77, 0)
        Me.chkIsConsignee.Name = "chkIsConsignee"
        Me.chkIsConsignee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsConsignee.Size = New System.Drawing.Size(81, 17)
        Me.chkIsConsignee.TabIndex = 1
        Me.chkIsConsignee.Text = "Consignee"
        Me.chkIsConsignee.UseVisualStyleBackColor = False
        '
        'chkIsShipper
        '
        Me.chkIsShipper.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsShipper.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsShipper.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsShipper.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsShipper.Location = New System.Drawing.Point(6, 0)
        Me.chkIsShipper.Name = "chkIsShipper"
        Me.chkIsShipper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsShipper.Size = New System.Drawing.Size(64, 17)
        Me.chkIsShipper.TabIndex = 0
        Me.chkIsShipper.Text = "Shipper"
        Me.chkIsShipper.UseVisualStyleBackColor = False
        '
        'chkIsAirline
        '
        Me.chkIsAirline.BackColor = System.Drawing.SystemColors.Control
        Me.chkIsAirline.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIsAirline.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsAirline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIsAirline.Location = New System.Drawing.Point(165, 0)
        Me.chkIsAirline.Name = "chkIsAirline"
        Me.chkIsAirline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIsAirline.Size = New System.Drawing.Size(57, 17)
        Me.chkIsAirline.TabIndex = 2
        Me.chkIsAirline.Text = "Airline"
        Me.chkIsAirline.UseVisualStyleBackColor = False
        '
        'tflvwContactPersons
        '
        Me.tflvwContactPersons.CanSort = True
        Me.tflvwContactPersons.CheckedColumnName = Nothing
        Me.tflvwContactPersons.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactPersons.FullRowSelect = True
        Me.tflvwContactPersons.HideSelection = False
        Me.tflvwContactPersons.Location = New System.Drawing.Point(8, 183)
        Me.tflvwContactPersons.MultiSelect = False
        Me.tflvwContactPersons.Name = "tflvwContactPersons"
        Me.tflvwContactPersons.Size = New System.Drawing.Size(576, 183)
        Me.tflvwContactPersons.TabIndex = 4
        Me.tflvwContactPersons.TFDefaultColumnWidths = ""
        Me.tflvwContactPersons.UseCompatibleStateImageBehavior = False
        Me.tflvwContactPersons.View = System.Windows.Forms.View.Details
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(5, 164)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(85, 15)
        Me.lblSearchResults.TabIndex = 1
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(576, 372)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmContactPersonSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(608, 390)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(616, 424)
        Me.Name = "frmContactPersonSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Search Contact Persons"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.panContactTypes.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
