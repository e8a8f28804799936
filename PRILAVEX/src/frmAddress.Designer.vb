Partial Class frmAddress
    Inherits frmTFBase

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents panContactAddressType As System.Windows.Forms.Panel
    Friend WithEvents panPhones As System.Windows.Forms.Panel
    Friend WithEvents panAddress As System.Windows.Forms.Panel
    Public WithEvents tfphoWATTS As ctlTFPhoneNumber
    Public WithEvents lblWATTS As System.Windows.Forms.Label
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents tfphoFax As ctlTFPhoneNumber
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtStreet As ctlTFTextBox
    Public WithEvents txtName As ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lnkZip As System.Windows.Forms.LinkLabel
    Friend WithEvents tfcouCountry As ctlTFCountry
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents cboContactAddressTypes As System.Windows.Forms.ComboBox
    Friend WithEvents panEmailAndAttention As System.Windows.Forms.Panel
    Public WithEvents txtEmailAddress As ctlTFTextBox
    Public WithEvents txtAttention As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lblContactAddressTypeDescription As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.panContactAddressType = New System.Windows.Forms.Panel()
        Me.lblContactAddressTypeDescription = New System.Windows.Forms.Label()
        Me.cboContactAddressTypes = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panPhones = New System.Windows.Forms.Panel()
        Me.tfphoWATTS = New PRILAVEX.ctlTFPhoneNumber()
        Me.lblWATTS = New System.Windows.Forms.Label()
        Me.tfphoPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.tfphoFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.panAddress = New System.Windows.Forms.Panel()
        Me.txtZip = New PRILAVEX.ctlTFTextBox()
        Me.txtState = New PRILAVEX.ctlTFTextBox()
        Me.txtCity = New PRILAVEX.ctlTFTextBox()
        Me.txtStreet = New PRILAVEX.ctlTFTextBox()
        Me.txtName = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lnkZip = New System.Windows.Forms.LinkLabel()
        Me.tfcouCountry = New PRILAVEX.ctlTFCountry()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panEmailAndAttention = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAttention = New PRILAVEX.ctlTFTextBox()
        Me.txtEmailAddress = New PRILAVEX.ctlTFTextBox()
        Me.panContactAddressType.SuspendLayout()
        Me.panPhones.SuspendLayout()
        Me.panAddress.SuspendLayout()
        Me.panEmailAndAttention.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(304, 270)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 4
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(352, 270)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 5
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'panContactAddressType
        '
        Me.panContactAddressType.Controls.Add(Me.lblContactAddressTypeDescription)
        Me.panContactAddressType.Controls.Add(Me.cboContactAddressTypes)
        Me.panContactAddressType.Controls.Add(Me.Label8)
        Me.panContactAddressType.Location = New System.Drawing.Point(8, 0)
        Me.panContactAddressType.Name = "panContactAddressType"
        Me.panContactAddressType.Size = New System.Drawing.Size(392, 43)
        Me.panContactAddressType.TabIndex = 0
        '
        'lblContactAddressTypeDescription
        '
        Me.lblContactAddressTypeDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactAddressTypeDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactAddressTypeDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactAddressTypeDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactAddressTypeDescription.Location = New System.Drawing.Point(8, 24)
        Me.lblContactAddressTypeDescription.Name = "lblContactAddressTypeDescription"
        Me.lblContactAddressTypeDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactAddressTypeDescription.Size = New System.Drawing.Size(376, 17)
        Me.lblContactAddressTypeDescription.TabIndex = 2
        Me.lblContactAddressTypeDescription.Text = "Contact Address Type Description"
        Me.lblContactAddressTypeDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboContactAddressTypes
        '
        Me.cboContactAddressTypes.BackColor = System.Drawing.SystemColors.Window
        Me.cboContactAddressTypes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContactAddressTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboContactAddressTypes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboContactAddressTypes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboContactAddressTypes.Location = New System.Drawing.Point(72, 2)
        Me.cboContactAddressTypes.Name = "cboContactAddressTypes"
        Me.cboContactAddressTypes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboContactAddressTypes.Size = New System.Drawing.Size(312, 21)
        Me.cboContactAddressTypes.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panPhones
        '
        Me.panPhones.Controls.Add(Me.tfphoWATTS)
        Me.panPhones.Controls.Add(Me.lblWATTS)
        Me.panPhones.Controls.Add(Me.tfphoPhone)
        Me.panPhones.Controls.Add(Me.tfphoFax)
        Me.panPhones.Controls.Add(Me.lblPhone)
        Me.panPhones.Controls.Add(Me.lblFax)
        Me.panPhones.Location = New System.Drawing.Point(8, 157)
        Me.panPhones.Name = "panPhones"
        Me.panPhones.Size = New System.Drawing.Size(392, 53)
        Me.panPhones.TabIndex = 2
        '
        'tfphoWATTS
        '
        Me.tfphoWATTS.AcceptsReturn = True
        Me.tfphoWATTS.AlwaysReadOnly = False
        Me.tfphoWATTS.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoWATTS.Country = Nothing
        Me.tfphoWATTS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoWATTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoWATTS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoWATTS.Location = New System.Drawing.Point(264, 5)
        Me.tfphoWATTS.MaxLength = 0
        Me.tfphoWATTS.Name = "tfphoWATTS"
        Me.tfphoWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoWATTS.Size = New System.Drawing.Size(120, 21)
        Me.tfphoWATTS.TabIndex = 3
        '
        'lblWATTS
        '
        Me.lblWATTS.AutoSize = True
        Me.lblWATTS.BackColor = System.Drawing.SystemColors.Control
        Me.lblWATTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWATTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWATTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWATTS.Location = New System.Drawing.Point(195, 5)
        Me.lblWATTS.Name = "lblWATTS"
        Me.lblWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWATTS.Size = New System.Drawing.Size(46, 13)
        Me.lblWATTS.TabIndex = 2
        Me.lblWATTS.Text = "WATTS:"
        Me.lblWATTS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoPhone
        '
        Me.tfphoPhone.AcceptsReturn = True
        Me.tfphoPhone.AlwaysReadOnly = False
        Me.tfphoPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoPhone.Country = Nothing
        Me.tfphoPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoPhone.Location = New System.Drawing.Point(72, 5)
        Me.tfphoPhone.MaxLength = 0
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoPhone.Size = New System.Drawing.Size(120, 21)
        Me.tfphoPhone.TabIndex = 1
        '
        'tfphoFax
        '
        Me.tfphoFax.AcceptsReturn = True
        Me.tfphoFax.AlwaysReadOnly = False
        Me.tfphoFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoFax.Country = Nothing
        Me.tfphoFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoFax.Location = New System.Drawing.Point(72, 29)
        Me.tfphoFax.MaxLength = 0
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoFax.Size = New System.Drawing.Size(120, 21)
        Me.tfphoFax.TabIndex = 5
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(5, 5)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(41, 13)
        Me.lblPhone.TabIndex = 0
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFax
        '
        Me.lblFax.AutoSize = True
        Me.lblFax.BackColor = System.Drawing.SystemColors.Control
        Me.lblFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFax.Location = New System.Drawing.Point(5, 29)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(29, 13)
        Me.lblFax.TabIndex = 4
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panAddress
        '
        Me.panAddress.Controls.Add(Me.txtZip)
        Me.panAddress.Controls.Add(Me.txtState)
        Me.panAddress.Controls.Add(Me.txtCity)
        Me.panAddress.Controls.Add(Me.txtStreet)
        Me.panAddress.Controls.Add(Me.txtName)
        Me.panAddress.Controls.Add(Me.Label6)
        Me.panAddress.Controls.Add(Me.lnkZip)
        Me.panAddress.Controls.Add(Me.tfcouCountry)
        Me.panAddress.Controls.Add(Me.Label2)
        Me.panAddress.Controls.Add(Me.Label3)
        Me.panAddress.Controls.Add(Me.Label4)
        Me.panAddress.Controls.Add(Me.Label5)
        Me.panAddress.Location = New System.Drawing.Point(8, 45)
        Me.panAddress.Name = "panAddress"
        Me.panAddress.Size = New System.Drawing.Size(392, 113)
        Me.panAddress.TabIndex = 1
        '
        'txtZip
        '
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.Location = New System.Drawing.Point(72, 69)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(120, 20)
        Me.txtZip.TabIndex = 6
        '
        'txtState
        '
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.Location = New System.Drawing.Point(72, 93)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(120, 20)
        Me.txtState.TabIndex = 10
        '
        'txtCity
        '
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.Location = New System.Drawing.Point(264, 69)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCity.TabIndex = 8
        '
        'txtStreet
        '
        Me.txtStreet.AlwaysReadOnly = False
        Me.txtStreet.Location = New System.Drawing.Point(72, 29)
        Me.txtStreet.Multiline = True
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(312, 38)
        Me.txtStreet.TabIndex = 4
        '
        'txtName
        '
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.Location = New System.Drawing.Point(72, 5)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(312, 20)
        Me.txtName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "State/Locale:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkZip
        '
        Me.lnkZip.AutoSize = True
        Me.lnkZip.BackColor = System.Drawing.SystemColors.Control
        Me.lnkZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkZip.Location = New System.Drawing.Point(5, 69)
        Me.lnkZip.Name = "lnkZip"
        Me.lnkZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkZip.TabIndex = 5
        Me.lnkZip.TabStop = True
        Me.lnkZip.Text = "Zip/Post:"
        Me.lnkZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(264, 93)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(120, 21)
        Me.tfcouCountry.TabIndex = 0
        Me.tfcouCountry.Value = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(195, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Country:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Street:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(195, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panEmailAndAttention
        '
        Me.panEmailAndAttention.Controls.Add(Me.txtEmailAddress)
        Me.panEmailAndAttention.Controls.Add(Me.txtAttention)
        Me.panEmailAndAttention.Controls.Add(Me.Label7)
        Me.panEmailAndAttention.Controls.Add(Me.Label9)
        Me.panEmailAndAttention.Location = New System.Drawing.Point(8, 209)
        Me.panEmailAndAttention.Name = "panEmailAndAttention"
        Me.panEmailAndAttention.Size = New System.Drawing.Size(392, 53)
        Me.panEmailAndAttention.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Attention:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Email Addr:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAttention
        '
        Me.txtAttention.AlwaysReadOnly = False
        Me.txtAttention.Location = New System.Drawing.Point(72, 4)
        Me.txtAttention.Name = "txtAttention"
        Me.txtAttention.Size = New System.Drawing.Size(312, 20)
        Me.txtAttention.TabIndex = 1
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.AlwaysReadOnly = False
        Me.txtEmailAddress.Location = New System.Drawing.Point(72, 28)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(312, 20)
        Me.txtEmailAddress.TabIndex = 3
        '
        'frmAddress
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(402, 291)
        Me.Controls.Add(Me.panEmailAndAttention)
        Me.Controls.Add(Me.panAddress)
        Me.Controls.Add(Me.panPhones)
        Me.Controls.Add(Me.panContactAddressType)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddress"
        Me.Text = "Edit Address"
        Me.panContactAddressType.ResumeLayout(False)
        Me.panContactAddressType.PerformLayout()
        Me.panPhones.ResumeLayout(False)
        Me.panPhones.PerformLayout()
        Me.panAddress.ResumeLayout(False)
        Me.panAddress.PerformLayout()
        Me.panEmailAndAttention.ResumeLayout(False)
        Me.panEmailAndAttention.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
