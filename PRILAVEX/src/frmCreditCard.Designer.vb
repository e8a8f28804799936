<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreditCard
    Inherits PRILAVEX.frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardName As ctlTFTextBox
    Friend WithEvents txtCreditCardStreet As ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardCity As ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardNumber As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardFirstName As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCreditCardState As ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardZip As ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tfcouCreditCardCountry As ctlTFCountry
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cboCreditCardType As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardSecurityCode As ctlTFTextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents cboCreditCardExpirationDateMonth As System.Windows.Forms.ComboBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tfdecCreditCardExpirationDateYear As ctlTFDecimal
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCreditCardLastName As ctlTFTextBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tfphoCreditCardFaxNumber As ctlTFPhoneNumber
    Friend WithEvents txtCreditCardEmailAddress As ctlTFTextBox
    Friend WithEvents tfphoCreditCardPhoneNumber As ctlTFPhoneNumber
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCreditCardName = New ctlTFTextBox
        Me.txtCreditCardStreet = New ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCreditCardCity = New ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCreditCardNumber = New ctlTFTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCreditCardFirstName = New ctlTFTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.txtCreditCardState = New ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCreditCardZip = New ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tfcouCreditCardCountry = New ctlTFCountry
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboCreditCardType = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCreditCardSecurityCode = New ctlTFTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboCreditCardExpirationDateMonth = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tfdecCreditCardExpirationDateYear = New ctlTFDecimal
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCreditCardLastName = New ctlTFTextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.tfphoCreditCardFaxNumber = New ctlTFPhoneNumber
        Me.txtCreditCardEmailAddress = New ctlTFTextBox
        Me.tfphoCreditCardPhoneNumber = New ctlTFPhoneNumber
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(9, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Name on Card:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardName
        '
        Me.txtCreditCardName.AlwaysReadOnly = False
        Me.txtCreditCardName.Location = New System.Drawing.Point(121, 34)
        Me.txtCreditCardName.Name = "txtCreditCardName"
        Me.txtCreditCardName.Size = New System.Drawing.Size(276, 20)
        Me.txtCreditCardName.TabIndex = 3
        '
        'txtCreditCardStreet
        '
        Me.txtCreditCardStreet.AlwaysReadOnly = False
        Me.txtCreditCardStreet.Location = New System.Drawing.Point(121, 177)
        Me.txtCreditCardStreet.Name = "txtCreditCardStreet"
        Me.txtCreditCardStreet.Size = New System.Drawing.Size(276, 20)
        Me.txtCreditCardStreet.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 178)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Address:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardCity
        '
        Me.txtCreditCardCity.AlwaysReadOnly = False
        Me.txtCreditCardCity.Location = New System.Drawing.Point(121, 201)
        Me.txtCreditCardCity.Name = "txtCreditCardCity"
        Me.txtCreditCardCity.Size = New System.Drawing.Size(123, 20)
        Me.txtCreditCardCity.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 202)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "City:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardNumber
        '
        Me.txtCreditCardNumber.AlwaysReadOnly = False
        Me.txtCreditCardNumber.Location = New System.Drawing.Point(121, 58)
        Me.txtCreditCardNumber.Name = "txtCreditCardNumber"
        Me.txtCreditCardNumber.Size = New System.Drawing.Size(146, 20)
        Me.txtCreditCardNumber.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Card Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardFirstName
        '
        Me.txtCreditCardFirstName.AlwaysReadOnly = False
        Me.txtCreditCardFirstName.Location = New System.Drawing.Point(121, 130)
        Me.txtCreditCardFirstName.Name = "txtCreditCardFirstName"
        Me.txtCreditCardFirstName.Size = New System.Drawing.Size(123, 20)
        Me.txtCreditCardFirstName.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "First Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(348, 321)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 34
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(304, 321)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 33
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCreditCardState
        '
        Me.txtCreditCardState.AlwaysReadOnly = False
        Me.txtCreditCardState.Location = New System.Drawing.Point(303, 201)
        Me.txtCreditCardState.Name = "txtCreditCardState"
        Me.txtCreditCardState.Size = New System.Drawing.Size(94, 20)
        Me.txtCreditCardState.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(252, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "State:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardZip
        '
        Me.txtCreditCardZip.AlwaysReadOnly = False
        Me.txtCreditCardZip.Location = New System.Drawing.Point(121, 225)
        Me.txtCreditCardZip.Name = "txtCreditCardZip"
        Me.txtCreditCardZip.Size = New System.Drawing.Size(123, 20)
        Me.txtCreditCardZip.TabIndex = 24
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Zip/Postal Code:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCreditCardCountry
        '
        Me.tfcouCreditCardCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCreditCardCountry.DropDownWidth = 150
        Me.tfcouCreditCardCountry.Location = New System.Drawing.Point(303, 225)
        Me.tfcouCreditCardCountry.Name = "tfcouCreditCardCountry"
        Me.tfcouCreditCardCountry.Size = New System.Drawing.Size(94, 21)
        Me.tfcouCreditCardCountry.TabIndex = 26
        Me.tfcouCreditCardCountry.Value = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(252, 228)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Country:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Card Type:"
        '
        'cboCreditCardType
        '
        Me.cboCreditCardType.BackColor = System.Drawing.SystemColors.Window
        Me.cboCreditCardType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCreditCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreditCardType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCreditCardType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCreditCardType.IntegralHeight = False
        Me.cboCreditCardType.Location = New System.Drawing.Point(121, 10)
        Me.cboCreditCardType.Name = "cboCreditCardType"
        Me.cboCreditCardType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCreditCardType.Size = New System.Drawing.Size(276, 21)
        Me.cboCreditCardType.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(269, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Security Code:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardSecurityCode
        '
        Me.txtCreditCardSecurityCode.AlwaysReadOnly = False
        Me.txtCreditCardSecurityCode.Location = New System.Drawing.Point(347, 56)
        Me.txtCreditCardSecurityCode.Name = "txtCreditCardSecurityCode"
        Me.txtCreditCardSecurityCode.Size = New System.Drawing.Size(50, 20)
        Me.txtCreditCardSecurityCode.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Expiration:"
        '
        'cboCreditCardExpirationDateMonth
        '
        Me.cboCreditCardExpirationDateMonth.BackColor = System.Drawing.SystemColors.Window
        Me.cboCreditCardExpirationDateMonth.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCreditCardExpirationDateMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCreditCardExpirationDateMonth.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCreditCardExpirationDateMonth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCreditCardExpirationDateMonth.IntegralHeight = False
        Me.cboCreditCardExpirationDateMonth.Location = New System.Drawing.Point(121, 82)
        Me.cboCreditCardExpirationDateMonth.Name = "cboCreditCardExpirationDateMonth"
        Me.cboCreditCardExpirationDateMonth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCreditCardExpirationDateMonth.Size = New System.Drawing.Size(53, 21)
        Me.cboCreditCardExpirationDateMonth.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(180, 84)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Year:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecCreditCardExpirationDateYear
        '
        Me.tfdecCreditCardExpirationDateYear.AlwaysReadOnly = False
        Me.tfdecCreditCardExpirationDateYear.ClearOnZero = False
        Me.tfdecCreditCardExpirationDateYear.DecimalCharacter = "."
        Me.tfdecCreditCardExpirationDateYear.Location = New System.Drawing.Point(219, 84)
        Me.tfdecCreditCardExpirationDateYear.Name = "tfdecCreditCardExpirationDateYear"
        Me.tfdecCreditCardExpirationDateYear.NumberOfDecimals = 0
        Me.tfdecCreditCardExpirationDateYear.Size = New System.Drawing.Size(48, 20)
        Me.tfdecCreditCardExpirationDateYear.TabIndex = 11
        Me.tfdecCreditCardExpirationDateYear.Text = "0"
        Me.tfdecCreditCardExpirationDateYear.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(9, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Billing Information"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCreditCardLastName
        '
        Me.txtCreditCardLastName.AlwaysReadOnly = False
        Me.txtCreditCardLastName.Location = New System.Drawing.Point(121, 153)
        Me.txtCreditCardLastName.Name = "txtCreditCardLastName"
        Me.txtCreditCardLastName.Size = New System.Drawing.Size(123, 20)
        Me.txtCreditCardLastName.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(10, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Last Name:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoCreditCardFaxNumber
        '
        Me.tfphoCreditCardFaxNumber.AlwaysReadOnly = False
        Me.tfphoCreditCardFaxNumber.Country = Nothing
        Me.tfphoCreditCardFaxNumber.Location = New System.Drawing.Point(121, 273)
        Me.tfphoCreditCardFaxNumber.Name = "tfphoCreditCardFaxNumber"
        Me.tfphoCreditCardFaxNumber.Size = New System.Drawing.Size(123, 20)
        Me.tfphoCreditCardFaxNumber.TabIndex = 30
        '
        'txtCreditCardEmailAddress
        '
        Me.txtCreditCardEmailAddress.AlwaysReadOnly = False
        Me.txtCreditCardEmailAddress.Location = New System.Drawing.Point(121, 297)
        Me.txtCreditCardEmailAddress.Name = "txtCreditCardEmailAddress"
        Me.txtCreditCardEmailAddress.Size = New System.Drawing.Size(276, 20)
        Me.txtCreditCardEmailAddress.TabIndex = 32
        '
        'tfphoCreditCardPhoneNumber
        '
        Me.tfphoCreditCardPhoneNumber.AlwaysReadOnly = False
        Me.tfphoCreditCardPhoneNumber.Country = Nothing
        Me.tfphoCreditCardPhoneNumber.Location = New System.Drawing.Point(121, 249)
        Me.tfphoCreditCardPhoneNumber.Name = "tfphoCreditCardPhoneNumber"
        Me.tfphoCreditCardPhoneNumber.Size = New System.Drawing.Size(123, 20)
        Me.tfphoCreditCardPhoneNumber.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(9, 297)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Email:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(9, 273)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Fax:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 249)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Phone:"
        '
        'frmCreditCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(403, 343)
        Me.Controls.Add(Me.tfphoCreditCardFaxNumber)
        Me.Controls.Add(Me.txtCreditCardEmailAddress)
        Me.Controls.Add(Me.tfphoCreditCardPhoneNumber)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtCreditCardLastName)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tfdecCreditCardExpirationDateYear)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboCreditCardExpirationDateMonth)
        Me.Controls.Add(Me.txtCreditCardSecurityCode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboCreditCardType)
        Me.Controls.Add(Me.tfcouCreditCardCountry)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCreditCardZip)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCreditCardState)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.txtCreditCardFirstName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCreditCardCity)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCreditCardNumber)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCreditCardStreet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCreditCardName)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmCreditCard"
        Me.Text = "Credit Card Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
