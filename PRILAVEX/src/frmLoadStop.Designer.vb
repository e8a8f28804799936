<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadStop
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tfcouStopCountry = New PRILAVEX.ctlTFCountry()
        Me.txtStopName = New PRILAVEX.ctlTFContactName()
        Me.lnkStopContact = New System.Windows.Forms.LinkLabel()
        Me.lnkGetStopCode = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtStopStreet = New PRILAVEX.ctlTFTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboAirportCode = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtStopContactPersonName = New PRILAVEX.ctlTFTextBox()
        Me.txtStopZipCode = New PRILAVEX.ctlTFTextBox()
        Me.txtStopState = New PRILAVEX.ctlTFTextBox()
        Me.txtStopCity = New PRILAVEX.ctlTFTextBox()
        Me.txtStopCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkZip = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lnkLastStop = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtShippingTimes = New PRILAVEX.ctlTFTextBox()
        Me.txtStopContactPersonEmail = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfphoStopContactPersonFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.tfphoStopContactPersonPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.timStopOpenTime = New PRILAVEX.ctlTFTime()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.timStopCloseTime = New PRILAVEX.ctlTFTime()
        Me.SuspendLayout()
        '
        'tfcouStopCountry
        '
        Me.tfcouStopCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouStopCountry.DropDownWidth = 150
        Me.tfcouStopCountry.Location = New System.Drawing.Point(92, 144)
        Me.tfcouStopCountry.Name = "tfcouStopCountry"
        Me.tfcouStopCountry.Size = New System.Drawing.Size(104, 21)
        Me.tfcouStopCountry.TabIndex = 14
        Me.tfcouStopCountry.Value = ""
        '
        'txtStopName
        '
        Me.txtStopName.AcceptsReturn = True
        Me.txtStopName.BackColor = System.Drawing.Color.MediumAquamarine
        Me.txtStopName.ContactType = "Stop"
        Me.txtStopName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopName.Location = New System.Drawing.Point(92, 32)
        Me.txtStopName.MaxLength = 0
        Me.txtStopName.Name = "txtStopName"
        Me.txtStopName.NameIsReadOnly = False
        Me.txtStopName.ParentForm = Me
        Me.txtStopName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopName.Size = New System.Drawing.Size(280, 21)
        Me.txtStopName.TabIndex = 4
        '
        'lnkStopContact
        '
        Me.lnkStopContact.AutoSize = True
        Me.lnkStopContact.Location = New System.Drawing.Point(8, 193)
        Me.lnkStopContact.Name = "lnkStopContact"
        Me.lnkStopContact.Size = New System.Drawing.Size(85, 13)
        Me.lnkStopContact.TabIndex = 21
        Me.lnkStopContact.TabStop = True
        Me.lnkStopContact.Text = "Contact Person:"
        '
        'lnkGetStopCode
        '
        Me.lnkGetStopCode.AutoSize = True
        Me.lnkGetStopCode.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetStopCode.Name = "lnkGetStopCode"
        Me.lnkGetStopCode.Size = New System.Drawing.Size(36, 13)
        Me.lnkGetStopCode.TabIndex = 0
        Me.lnkGetStopCode.TabStop = True
        Me.lnkGetStopCode.Text = "Code:"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(328, 291)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 34
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(288, 291)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(20, 13)
        Me.lnkOk.TabIndex = 33
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 13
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
        Me.txtStopStreet.Location = New System.Drawing.Point(92, 76)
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
        Me.Label21.Location = New System.Drawing.Point(8, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 7
        Me.Label21.Text = "Address:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAirportCode
        '
        Me.cboAirportCode.BackColor = System.Drawing.SystemColors.Window
        Me.cboAirportCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAirportCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAirportCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAirportCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAirportCode.Location = New System.Drawing.Point(268, 144)
        Me.cboAirportCode.Name = "cboAirportCode"
        Me.cboAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAirportCode.Size = New System.Drawing.Size(104, 21)
        Me.cboAirportCode.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(199, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Airport:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 32)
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
        Me.txtStopContactPersonName.Location = New System.Drawing.Point(92, 191)
        Me.txtStopContactPersonName.MaxLength = 0
        Me.txtStopContactPersonName.Name = "txtStopContactPersonName"
        Me.txtStopContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopContactPersonName.Size = New System.Drawing.Size(280, 21)
        Me.txtStopContactPersonName.TabIndex = 22
        '
        'txtStopZipCode
        '
        Me.txtStopZipCode.AcceptsReturn = True
        Me.txtStopZipCode.AlwaysReadOnly = False
        Me.txtStopZipCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopZipCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopZipCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopZipCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopZipCode.Location = New System.Drawing.Point(92, 54)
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
        Me.txtStopState.Location = New System.Drawing.Point(268, 122)
        Me.txtStopState.MaxLength = 0
        Me.txtStopState.Name = "txtStopState"
        Me.txtStopState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopState.Size = New System.Drawing.Size(104, 21)
        Me.txtStopState.TabIndex = 12
        '
        'txtStopCity
        '
        Me.txtStopCity.AcceptsReturn = True
        Me.txtStopCity.AlwaysReadOnly = False
        Me.txtStopCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopCity.Location = New System.Drawing.Point(92, 122)
        Me.txtStopCity.MaxLength = 0
        Me.txtStopCity.Name = "txtStopCity"
        Me.txtStopCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopCity.Size = New System.Drawing.Size(104, 21)
        Me.txtStopCity.TabIndex = 10
        '
        'txtStopCode
        '
        Me.txtStopCode.AcceptsReturn = True
        Me.txtStopCode.AlwaysReadOnly = False
        Me.txtStopCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopCode.Location = New System.Drawing.Point(92, 8)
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
        Me.lnkZip.Location = New System.Drawing.Point(8, 54)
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
        Me.Label15.Location = New System.Drawing.Point(199, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "State/Locale:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "City:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkLastStop
        '
        Me.lnkLastStop.AutoSize = True
        Me.lnkLastStop.Location = New System.Drawing.Point(207, 8)
        Me.lnkLastStop.Name = "lnkLastStop"
        Me.lnkLastStop.Size = New System.Drawing.Size(132, 13)
        Me.lnkLastStop.TabIndex = 2
        Me.lnkLastStop.TabStop = True
        Me.lnkLastStop.Text = "(Populate From Last Stop)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 262)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Shipping Times:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShippingTimes
        '
        Me.txtShippingTimes.AlwaysReadOnly = True
        Me.txtShippingTimes.Location = New System.Drawing.Point(92, 262)
        Me.txtShippingTimes.Name = "txtShippingTimes"
        Me.txtShippingTimes.ReadOnly = True
        Me.txtShippingTimes.Size = New System.Drawing.Size(280, 21)
        Me.txtShippingTimes.TabIndex = 32
        Me.txtShippingTimes.TabStop = False
        '
        'txtStopContactPersonEmail
        '
        Me.txtStopContactPersonEmail.AcceptsReturn = True
        Me.txtStopContactPersonEmail.AlwaysReadOnly = False
        Me.txtStopContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStopContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStopContactPersonEmail.Location = New System.Drawing.Point(92, 237)
        Me.txtStopContactPersonEmail.MaxLength = 0
        Me.txtStopContactPersonEmail.Name = "txtStopContactPersonEmail"
        Me.txtStopContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopContactPersonEmail.Size = New System.Drawing.Size(280, 21)
        Me.txtStopContactPersonEmail.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 237)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "E-mail:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.tfphoStopContactPersonFax.Location = New System.Drawing.Point(268, 214)
        Me.tfphoStopContactPersonFax.MaxLength = 0
        Me.tfphoStopContactPersonFax.Name = "tfphoStopContactPersonFax"
        Me.tfphoStopContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoStopContactPersonFax.Size = New System.Drawing.Size(104, 21)
        Me.tfphoStopContactPersonFax.TabIndex = 26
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
        Me.tfphoStopContactPersonPhone.Location = New System.Drawing.Point(92, 214)
        Me.tfphoStopContactPersonPhone.MaxLength = 0
        Me.tfphoStopContactPersonPhone.Name = "tfphoStopContactPersonPhone"
        Me.tfphoStopContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoStopContactPersonPhone.Size = New System.Drawing.Size(96, 21)
        Me.tfphoStopContactPersonPhone.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(199, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Fax:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Phone:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timStopOpenTime
        '
        Me.timStopOpenTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timStopOpenTime.Location = New System.Drawing.Point(92, 168)
        Me.timStopOpenTime.Name = "timStopOpenTime"
        Me.timStopOpenTime.ReadOnly = False
        Me.timStopOpenTime.Size = New System.Drawing.Size(77, 22)
        Me.timStopOpenTime.TabIndex = 18
        Me.timStopOpenTime.Value = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Facility Opens:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(199, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Closes:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'timStopCloseTime
        '
        Me.timStopCloseTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timStopCloseTime.Location = New System.Drawing.Point(268, 168)
        Me.timStopCloseTime.Name = "timStopCloseTime"
        Me.timStopCloseTime.ReadOnly = False
        Me.timStopCloseTime.Size = New System.Drawing.Size(77, 22)
        Me.timStopCloseTime.TabIndex = 20
        Me.timStopCloseTime.Value = ""
        '
        'frmLoadStop
        '
        Me.AcceptButton = Me.lnkOk
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(381, 316)
        Me.Controls.Add(Me.timStopCloseTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.timStopOpenTime)
        Me.Controls.Add(Me.tfphoStopContactPersonFax)
        Me.Controls.Add(Me.tfphoStopContactPersonPhone)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtStopContactPersonEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtStopContactPersonName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtShippingTimes)
        Me.Controls.Add(Me.lnkLastStop)
        Me.Controls.Add(Me.tfcouStopCountry)
        Me.Controls.Add(Me.lnkStopContact)
        Me.Controls.Add(Me.lnkGetStopCode)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtStopStreet)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.cboAirportCode)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtStopName)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtStopZipCode)
        Me.Controls.Add(Me.txtStopState)
        Me.Controls.Add(Me.txtStopCity)
        Me.Controls.Add(Me.txtStopCode)
        Me.Controls.Add(Me.lnkZip)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmLoadStop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Load Stop"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tfcouStopCountry As PRILAVEX.ctlTFCountry
    Friend WithEvents lnkStopContact As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetStopCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtStopStreet As PRILAVEX.ctlTFTextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents cboAirportCode As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtStopName As PRILAVEX.ctlTFContactName
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents txtStopContactPersonName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopZipCode As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtStopCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lnkZip As System.Windows.Forms.LinkLabel
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lnkLastStop As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtStopContactPersonEmail As PRILAVEX.ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents tfphoStopContactPersonFax As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents tfphoStopContactPersonPhone As PRILAVEX.ctlTFPhoneNumber
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents timStopCloseTime As PRILAVEX.ctlTFTime
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents timStopOpenTime As PRILAVEX.ctlTFTime
    Public WithEvents txtShippingTimes As PRILAVEX.ctlTFTextBox
End Class
