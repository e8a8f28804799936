Partial Class ctlNewLoadWizard_Stop
    Inherits PRILAVEX.ctlTFWizardControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtShippingTimes As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents txtSpecialInstructions As PRILAVEX.ctlTFTextBox
    Public WithEvents tfphoStopContactPersonFax As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tfcouStopCountry As PRILAVEX.ctlTFCountry
    Friend WithEvents lnkStopContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetStopCode As System.Windows.Forms.LinkLabel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtStopStreet As PRILAVEX.ctlTFTextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents tfphoStopContactPersonPhone As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cboAirportCode As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtStopName As PRILAVEX.ctlTFTextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents txtStopContactPersonName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopZipCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lnkZip As System.Windows.Forms.LinkLabel
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblHeaderMessage As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblHeaderMessage = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShippingTimes = New PRILAVEX.ctlTFTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtSpecialInstructions = New PRILAVEX.ctlTFTextBox()
        Me.tfphoStopContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tfcouStopCountry = New PRILAVEX.ctlTFCountry()
        Me.lnkStopContact = New System.Windows.Forms.LinkLabel()
        Me.lnkGetStopCode = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStopStreet = New PRILAVEX.ctlTFTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tfphoStopContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboAirportCode = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStopName = New PRILAVEX.ctlTFTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtStopContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.txtStopZipCode = New PRILAVEX.ctlTFTextBox()
        Me.txtStopState = New PRILAVEX.ctlTFTextBox()
        Me.txtStopCity = New PRILAVEX.ctlTFTextBox()
        Me.txtStopCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkZip = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblHeaderMessage
        '
        Me.lblHeaderMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeaderMessage.Location = New System.Drawing.Point(0, 0)
        Me.lblHeaderMessage.Name = "lblHeaderMessage"
        Me.lblHeaderMessage.Size = New System.Drawing.Size(272, 24)
        Me.lblHeaderMessage.TabIndex = 0
        Me.lblHeaderMessage.Text = "header message"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 280)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Shipping Times:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShippingTimes
        '
        Me.txtShippingTimes.AlwaysReadOnly = True
        Me.txtShippingTimes.Location = New System.Drawing.Point(94, 280)
        Me.txtShippingTimes.Name = "txtShippingTimes"
        Me.txtShippingTimes.ReadOnly = True
        Me.txtShippingTimes.Size = New System.Drawing.Size(280, 20)
        Me.txtShippingTimes.TabIndex = 25
        Me.txtShippingTimes.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 240)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Shipping Notes:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpecialInstructions
        '
        Me.txtSpecialInstructions.AlwaysReadOnly = True
        Me.txtSpecialInstructions.Location = New System.Drawing.Point(94, 240)
        Me.txtSpecialInstructions.Multiline = True
        Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
        Me.txtSpecialInstructions.ReadOnly = True
        Me.txtSpecialInstructions.Size = New System.Drawing.Size(280, 38)
        Me.txtSpecialInstructions.TabIndex = 23
        Me.txtSpecialInstructions.TabStop = False
        '
        'tfphoStopContactPersonFax
        '
        Me.tfphoStopContactPersonFax.AcceptsReturn = True
        Me.tfphoStopContactPersonFax.AlwaysReadOnly = False
        Me.tfphoStopContactPersonFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoStopContactPersonFax.Country = Nothing
        Me.tfphoStopContactPersonFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoStopContactPersonFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoStopContactPersonFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoStopContactPersonFax.Location = New System.Drawing.Point(270, 168)
        Me.tfphoStopContactPersonFax.MaxLength = 0
        Me.tfphoStopContactPersonFax.Name = "tfphoStopContactPersonFax"
        Me.tfphoStopContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoStopContactPersonFax.Size = New System.Drawing.Size(104, 21)
        Me.tfphoStopContactPersonFax.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(209, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Fax:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouStopCountry
        '
        Me.tfcouStopCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouStopCountry.DropDownWidth = 150
        Me.tfcouStopCountry.Location = New System.Drawing.Point(94, 192)
        Me.tfcouStopCountry.Name = "tfcouStopCountry"
        Me.tfcouStopCountry.Size = New System.Drawing.Size(104, 21)
        Me.tfcouStopCountry.TabIndex = 17
        Me.tfcouStopCountry.Value = ""
        '
        'lnkStopContact
        '
        Me.lnkStopContact.AutoSize = True
        Me.lnkStopContact.Location = New System.Drawing.Point(7, 216)
        Me.lnkStopContact.Name = "lnkStopContact"
        Me.lnkStopContact.Size = New System.Drawing.Size(83, 13)
        Me.lnkStopContact.TabIndex = 20
        Me.lnkStopContact.TabStop = True
        Me.lnkStopContact.Text = "Contact Person:"
        '
        'lnkGetStopCode
        '
        Me.lnkGetStopCode.AutoSize = True
        Me.lnkGetStopCode.Location = New System.Drawing.Point(8, 24)
        Me.lnkGetStopCode.Name = "lnkGetStopCode"
        Me.lnkGetStopCode.Size = New System.Drawing.Size(35, 13)
        Me.lnkGetStopCode.TabIndex = 2
        Me.lnkGetStopCode.TabStop = True
        Me.lnkGetStopCode.Text = "Code:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Country:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStopStreet
        '
        Me.txtStopStreet.AcceptsReturn = True
        Me.txtStopStreet.AlwaysReadOnly = False
        Me.txtStopStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopStreet.Location = New System.Drawing.Point(94, 96)
        Me.txtStopStreet.MaxLength = 0
        Me.txtStopStreet.Multiline = True
        Me.txtStopStreet.Name = "txtStopStreet"
        Me.txtStopStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopStreet.Size = New System.Drawing.Size(280, 45)
        Me.txtStopStreet.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 96)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Address:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoStopContactPersonPhone
        '
        Me.tfphoStopContactPersonPhone.AcceptsReturn = True
        Me.tfphoStopContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoStopContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoStopContactPersonPhone.Country = Nothing
        Me.tfphoStopContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoStopContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoStopContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoStopContactPersonPhone.Location = New System.Drawing.Point(270, 144)
        Me.tfphoStopContactPersonPhone.MaxLength = 0
        Me.tfphoStopContactPersonPhone.Name = "tfphoStopContactPersonPhone"
        Me.tfphoStopContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoStopContactPersonPhone.Size = New System.Drawing.Size(104, 21)
        Me.tfphoStopContactPersonPhone.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(209, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Phone:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAirportCode
        '
        Me.cboAirportCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboAirportCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAirportCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAirportCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAirportCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAirportCode.Location = New System.Drawing.Point(270, 192)
        Me.cboAirportCode.Name = "cboAirportCode"
        Me.cboAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAirportCode.Size = New System.Drawing.Size(104, 21)
        Me.cboAirportCode.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(209, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Airport:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStopName
        '
        Me.txtStopName.AcceptsReturn = True
        Me.txtStopName.AlwaysReadOnly = False
        Me.txtStopName.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopName.Location = New System.Drawing.Point(94, 48)
        Me.txtStopName.MaxLength = 0
        Me.txtStopName.Name = "txtStopName"
        Me.txtStopName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopName.Size = New System.Drawing.Size(280, 21)
        Me.txtStopName.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStopContactPersonName
        '
        Me.txtStopContactPersonName.AcceptsReturn = True
        Me.txtStopContactPersonName.AlwaysReadOnly = False
        Me.txtStopContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopContactPersonName.Location = New System.Drawing.Point(94, 216)
        Me.txtStopContactPersonName.MaxLength = 0
        Me.txtStopContactPersonName.Name = "txtStopContactPersonName"
        Me.txtStopContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopContactPersonName.Size = New System.Drawing.Size(280, 21)
        Me.txtStopContactPersonName.TabIndex = 21
        '
        'txtStopZipCode
        '
        Me.txtStopZipCode.AcceptsReturn = True
        Me.txtStopZipCode.AlwaysReadOnly = False
        Me.txtStopZipCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopZipCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopZipCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopZipCode.Location = New System.Drawing.Point(94, 72)
        Me.txtStopZipCode.MaxLength = 0
        Me.txtStopZipCode.Name = "txtStopZipCode"
        Me.txtStopZipCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopZipCode.Size = New System.Drawing.Size(104, 21)
        Me.txtStopZipCode.TabIndex = 6
        '
        'txtStopState
        '
        Me.txtStopState.AcceptsReturn = True
        Me.txtStopState.AlwaysReadOnly = False
        Me.txtStopState.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopState.Location = New System.Drawing.Point(94, 168)
        Me.txtStopState.MaxLength = 0
        Me.txtStopState.Name = "txtStopState"
        Me.txtStopState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopState.Size = New System.Drawing.Size(104, 21)
        Me.txtStopState.TabIndex = 13
        '
        'txtStopCity
        '
        Me.txtStopCity.AcceptsReturn = True
        Me.txtStopCity.AlwaysReadOnly = False
        Me.txtStopCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopCity.Location = New System.Drawing.Point(94, 144)
        Me.txtStopCity.MaxLength = 0
        Me.txtStopCity.Name = "txtStopCity"
        Me.txtStopCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopCity.Size = New System.Drawing.Size(104, 21)
        Me.txtStopCity.TabIndex = 9
        '
        'txtStopCode
        '
        Me.txtStopCode.AcceptsReturn = True
        Me.txtStopCode.AlwaysReadOnly = False
        Me.txtStopCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopCode.Location = New System.Drawing.Point(94, 24)
        Me.txtStopCode.MaxLength = 0
        Me.txtStopCode.Name = "txtStopCode"
        Me.txtStopCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopCode.Size = New System.Drawing.Size(104, 21)
        Me.txtStopCode.TabIndex = 1
        '
        'lnkZip
        '
        Me.lnkZip.AutoSize = True
        Me.lnkZip.BackColor = System.Drawing.SystemColors.Control
        Me.lnkZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkZip.Location = New System.Drawing.Point(8, 72)
        Me.lnkZip.Name = "lnkZip"
        Me.lnkZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkZip.TabIndex = 5
        Me.lnkZip.TabStop = True
        Me.lnkZip.Text = "Zip/Post:"
        Me.lnkZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "State/Locale:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctlNewLoadWizard_Stop
        '
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtShippingTimes)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtSpecialInstructions)
        Me.Controls.Add(Me.tfphoStopContactPersonFax)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tfcouStopCountry)
        Me.Controls.Add(Me.lnkStopContact)
        Me.Controls.Add(Me.lnkGetStopCode)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtStopStreet)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.tfphoStopContactPersonPhone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboAirportCode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtStopName)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtStopContactPersonName)
        Me.Controls.Add(Me.txtStopZipCode)
        Me.Controls.Add(Me.txtStopState)
        Me.Controls.Add(Me.txtStopCity)
        Me.Controls.Add(Me.txtStopCode)
        Me.Controls.Add(Me.lnkZip)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblHeaderMessage)
        Me.Name = "ctlNewLoadWizard_Stop"
        Me.Size = New System.Drawing.Size(384, 304)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
