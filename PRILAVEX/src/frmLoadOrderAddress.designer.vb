<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadOrderAddress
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
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lnkZip As System.Windows.Forms.LinkLabel
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents txtStreet As ctlTFTextBox
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtContactCode As ctlTFTextBox
    Friend WithEvents tfcouCountry As ctlTFCountry
    Public WithEvents txtContactPersonName As ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkGetOrderContactPerson As System.Windows.Forms.LinkLabel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtContactPersonEmail As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents tfphoContactPersonPhone As ctlTFPhoneNumber
    Public WithEvents tfphoContactPersonFax As ctlTFPhoneNumber
    Friend WithEvents txtName As ctlTFContactName
    Public WithEvents txtInstructions As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkGetContactCode As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkGetContactCode = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtName = New ctlTFContactName()
        Me.txtStreet = New ctlTFTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZip = New ctlTFTextBox()
        Me.txtState = New ctlTFTextBox()
        Me.txtCity = New ctlTFTextBox()
        Me.txtContactCode = New ctlTFTextBox()
        Me.lnkZip = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tfcouCountry = New ctlTFCountry()
        Me.txtContactPersonName = New ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkGetOrderContactPerson = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtContactPersonEmail = New ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfphoContactPersonPhone = New ctlTFPhoneNumber()
        Me.tfphoContactPersonFax = New ctlTFPhoneNumber()
        Me.txtInstructions = New ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkGetContactCode
        '
        Me.lnkGetContactCode.AutoSize = True
        Me.lnkGetContactCode.Location = New System.Drawing.Point(6, 8)
        Me.lnkGetContactCode.Name = "lnkGetContactCode"
        Me.lnkGetContactCode.Size = New System.Drawing.Size(35, 13)
        Me.lnkGetContactCode.TabIndex = 0
        Me.lnkGetContactCode.TabStop = True
        Me.lnkGetContactCode.Text = "Code:"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(325, 291)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 25
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(293, 291)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 24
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
        Me.Label9.Location = New System.Drawing.Point(208, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Country:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.MediumAquamarine
        Me.txtName.ContactType = ""
        Me.txtName.Location = New System.Drawing.Point(88, 32)
        Me.txtName.Name = "txtName"
        Me.txtName.NameIsReadOnly = False
        Me.txtName.ParentForm = Me
        Me.txtName.Size = New System.Drawing.Size(280, 20)
        Me.txtName.TabIndex = 3
        '
        'txtStreet
        '
        Me.txtStreet.AcceptsReturn = True
        Me.txtStreet.AlwaysReadOnly = False
        Me.txtStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStreet.Location = New System.Drawing.Point(88, 55)
        Me.txtStreet.MaxLength = 0
        Me.txtStreet.Multiline = True
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStreet.Size = New System.Drawing.Size(280, 45)
        Me.txtStreet.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 55)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Address:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Name:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(88, 103)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(104, 21)
        Me.txtZip.TabIndex = 7
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(88, 127)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(104, 21)
        Me.txtState.TabIndex = 11
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(264, 103)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(104, 21)
        Me.txtCity.TabIndex = 9
        '
        'txtContactCode
        '
        Me.txtContactCode.AcceptsReturn = True
        Me.txtContactCode.AlwaysReadOnly = False
        Me.txtContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactCode.Location = New System.Drawing.Point(88, 8)
        Me.txtContactCode.MaxLength = 0
        Me.txtContactCode.Name = "txtContactCode"
        Me.txtContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactCode.Size = New System.Drawing.Size(104, 21)
        Me.txtContactCode.TabIndex = 1
        '
        'lnkZip
        '
        Me.lnkZip.AutoSize = True
        Me.lnkZip.BackColor = System.Drawing.SystemColors.Control
        Me.lnkZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkZip.Location = New System.Drawing.Point(6, 103)
        Me.lnkZip.Name = "lnkZip"
        Me.lnkZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkZip.TabIndex = 6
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
        Me.Label15.Location = New System.Drawing.Point(6, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 10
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
        Me.Label14.Location = New System.Drawing.Point(208, 103)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(30, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "City:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(264, 127)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(104, 21)
        Me.tfcouCountry.TabIndex = 13
        Me.tfcouCountry.Value = ""
        '
        'txtContactPersonName
        '
        Me.txtContactPersonName.AcceptsReturn = True
        Me.txtContactPersonName.AlwaysReadOnly = False
        Me.txtContactPersonName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPersonName.Location = New System.Drawing.Point(88, 152)
        Me.txtContactPersonName.MaxLength = 0
        Me.txtContactPersonName.Name = "txtContactPersonName"
        Me.txtContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPersonName.Size = New System.Drawing.Size(280, 21)
        Me.txtContactPersonName.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(208, 179)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Fax:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetOrderContactPerson
        '
        Me.lnkGetOrderContactPerson.AutoSize = True
        Me.lnkGetOrderContactPerson.Location = New System.Drawing.Point(6, 154)
        Me.lnkGetOrderContactPerson.Name = "lnkGetOrderContactPerson"
        Me.lnkGetOrderContactPerson.Size = New System.Drawing.Size(83, 13)
        Me.lnkGetOrderContactPerson.TabIndex = 14
        Me.lnkGetOrderContactPerson.TabStop = True
        Me.lnkGetOrderContactPerson.Text = "Contact Person:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Phone:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtContactPersonEmail
        '
        Me.txtContactPersonEmail.AcceptsReturn = True
        Me.txtContactPersonEmail.AlwaysReadOnly = False
        Me.txtContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPersonEmail.Location = New System.Drawing.Point(88, 202)
        Me.txtContactPersonEmail.MaxLength = 0
        Me.txtContactPersonEmail.Name = "txtContactPersonEmail"
        Me.txtContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPersonEmail.Size = New System.Drawing.Size(280, 21)
        Me.txtContactPersonEmail.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 202)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "E-mail:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoContactPersonPhone
        '
        Me.tfphoContactPersonPhone.AcceptsReturn = True
        Me.tfphoContactPersonPhone.AlwaysReadOnly = False
        Me.tfphoContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoContactPersonPhone.Country = Nothing
        Me.tfphoContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoContactPersonPhone.Location = New System.Drawing.Point(88, 177)
        Me.tfphoContactPersonPhone.MaxLength = 0
        Me.tfphoContactPersonPhone.Name = "tfphoContactPersonPhone"
        Me.tfphoContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoContactPersonPhone.Size = New System.Drawing.Size(96, 21)
        Me.tfphoContactPersonPhone.TabIndex = 17
        '
        'tfphoContactPersonFax
        '
        Me.tfphoContactPersonFax.AcceptsReturn = True
        Me.tfphoContactPersonFax.AlwaysReadOnly = False
        Me.tfphoContactPersonFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoContactPersonFax.Country = Nothing
        Me.tfphoContactPersonFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoContactPersonFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoContactPersonFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoContactPersonFax.Location = New System.Drawing.Point(264, 177)
        Me.tfphoContactPersonFax.MaxLength = 0
        Me.tfphoContactPersonFax.Name = "tfphoContactPersonFax"
        Me.tfphoContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoContactPersonFax.Size = New System.Drawing.Size(104, 21)
        Me.tfphoContactPersonFax.TabIndex = 19
        '
        'txtInstructions
        '
        Me.txtInstructions.AcceptsReturn = True
        Me.txtInstructions.AlwaysReadOnly = False
        Me.txtInstructions.BackColor = System.Drawing.SystemColors.Window
        Me.txtInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstructions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInstructions.Location = New System.Drawing.Point(89, 228)
        Me.txtInstructions.MaxLength = 0
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstructions.Size = New System.Drawing.Size(280, 56)
        Me.txtInstructions.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Instructions:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadOrderAddress
        '
        Me.AcceptButton = Me.lnkOk
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(377, 314)
        Me.Controls.Add(Me.txtInstructions)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.tfphoContactPersonFax)
        Me.Controls.Add(Me.tfphoContactPersonPhone)
        Me.Controls.Add(Me.txtContactPersonEmail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtContactPersonName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkGetOrderContactPerson)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkGetContactCode)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtStreet)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtContactCode)
        Me.Controls.Add(Me.lnkZip)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.tfcouCountry)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmLoadOrderAddress"
        Me.Text = "Pickup Requested Location"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
