<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileCustomer
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraAddress = New System.Windows.Forms.GroupBox
        Me.txtZip = New PRILAVEX.ctlTFTextBox
        Me.txtState = New PRILAVEX.ctlTFTextBox
        Me.txtCity = New PRILAVEX.ctlTFTextBox
        Me.txtStreet = New PRILAVEX.ctlTFTextBox
        Me.txtName = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lnkZip = New System.Windows.Forms.LinkLabel
        Me.tfcouCountry = New PRILAVEX.ctlTFCountry
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkAlwaysUse3P = New System.Windows.Forms.CheckBox
        Me.txtMoveToBillToContactCode = New PRILAVEX.ctlTFTextBox
        Me.lblMoveToBillToContact = New System.Windows.Forms.Label
        Me.lnkMoveToBillToContactCode = New System.Windows.Forms.LinkLabel
        Me.txtMoveToBillToContactName = New PRILAVEX.ctlTFTextBox
        Me.chkUseAlternateMethodOfPayment = New System.Windows.Forms.CheckBox
        Me.tfphoPhone = New PRILAVEX.ctlTFPhoneNumber
        Me.tfphoFax = New PRILAVEX.ctlTFPhoneNumber
        Me.lblPhone = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.txtEmailAddress = New PRILAVEX.ctlTFTextBox
        Me.txtAttention = New PRILAVEX.ctlTFTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.fraAddress.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(348, 323)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 8
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(313, 323)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 7
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'fraAddress
        '
        Me.fraAddress.Controls.Add(Me.txtEmailAddress)
        Me.fraAddress.Controls.Add(Me.txtAttention)
        Me.fraAddress.Controls.Add(Me.Label7)
        Me.fraAddress.Controls.Add(Me.Label9)
        Me.fraAddress.Controls.Add(Me.tfphoPhone)
        Me.fraAddress.Controls.Add(Me.tfphoFax)
        Me.fraAddress.Controls.Add(Me.lblPhone)
        Me.fraAddress.Controls.Add(Me.lblFax)
        Me.fraAddress.Controls.Add(Me.txtZip)
        Me.fraAddress.Controls.Add(Me.txtState)
        Me.fraAddress.Controls.Add(Me.txtCity)
        Me.fraAddress.Controls.Add(Me.txtStreet)
        Me.fraAddress.Controls.Add(Me.txtName)
        Me.fraAddress.Controls.Add(Me.Label6)
        Me.fraAddress.Controls.Add(Me.lnkZip)
        Me.fraAddress.Controls.Add(Me.tfcouCountry)
        Me.fraAddress.Controls.Add(Me.Label2)
        Me.fraAddress.Controls.Add(Me.Label3)
        Me.fraAddress.Controls.Add(Me.Label4)
        Me.fraAddress.Controls.Add(Me.Label5)
        Me.fraAddress.Location = New System.Drawing.Point(5, 5)
        Me.fraAddress.Name = "fraAddress"
        Me.fraAddress.Size = New System.Drawing.Size(389, 197)
        Me.fraAddress.TabIndex = 0
        Me.fraAddress.TabStop = False
        Me.fraAddress.Text = "Bill To Address"
        '
        'txtZip
        '
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.Location = New System.Drawing.Point(72, 80)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(120, 20)
        Me.txtZip.TabIndex = 5
        '
        'txtState
        '
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.Location = New System.Drawing.Point(72, 102)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(120, 20)
        Me.txtState.TabIndex = 9
        '
        'txtCity
        '
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.Location = New System.Drawing.Point(264, 80)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(120, 20)
        Me.txtCity.TabIndex = 7
        '
        'txtStreet
        '
        Me.txtStreet.AlwaysReadOnly = False
        Me.txtStreet.Location = New System.Drawing.Point(72, 40)
        Me.txtStreet.Multiline = True
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.Size = New System.Drawing.Size(312, 38)
        Me.txtStreet.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.Location = New System.Drawing.Point(72, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(312, 20)
        Me.txtName.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 8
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
        Me.lnkZip.Location = New System.Drawing.Point(5, 80)
        Me.lnkZip.Name = "lnkZip"
        Me.lnkZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkZip.Size = New System.Drawing.Size(50, 13)
        Me.lnkZip.TabIndex = 4
        Me.lnkZip.TabStop = True
        Me.lnkZip.Text = "Zip/Post:"
        Me.lnkZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(264, 102)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(120, 21)
        Me.tfcouCountry.TabIndex = 11
        Me.tfcouCountry.Value = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(195, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Country:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Street:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(195, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkAlwaysUse3P
        '
        Me.chkAlwaysUse3P.AutoSize = True
        Me.chkAlwaysUse3P.Location = New System.Drawing.Point(12, 278)
        Me.chkAlwaysUse3P.Name = "chkAlwaysUse3P"
        Me.chkAlwaysUse3P.Size = New System.Drawing.Size(216, 17)
        Me.chkAlwaysUse3P.TabIndex = 5
        Me.chkAlwaysUse3P.Text = "Always Pass Third Party Terms to Carrier"
        Me.chkAlwaysUse3P.UseVisualStyleBackColor = True
        '
        'txtMoveToBillToContactCode
        '
        Me.txtMoveToBillToContactCode.AlwaysReadOnly = False
        Me.txtMoveToBillToContactCode.Location = New System.Drawing.Point(105, 253)
        Me.txtMoveToBillToContactCode.Name = "txtMoveToBillToContactCode"
        Me.txtMoveToBillToContactCode.Size = New System.Drawing.Size(62, 20)
        Me.txtMoveToBillToContactCode.TabIndex = 3
        '
        'lblMoveToBillToContact
        '
        Me.lblMoveToBillToContact.BackColor = System.Drawing.SystemColors.Control
        Me.lblMoveToBillToContact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMoveToBillToContact.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoveToBillToContact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMoveToBillToContact.Location = New System.Drawing.Point(2, 204)
        Me.lblMoveToBillToContact.Name = "lblMoveToBillToContact"
        Me.lblMoveToBillToContact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMoveToBillToContact.Size = New System.Drawing.Size(392, 51)
        Me.lblMoveToBillToContact.TabIndex = 1
        Me.lblMoveToBillToContact.Text = "If these rates are actually brokered but coming back in a ""mixed"" rate shop, the " & _
            "payables can be moved to the true agent by entering a contact code below."
        Me.lblMoveToBillToContact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkMoveToBillToContactCode
        '
        Me.lnkMoveToBillToContactCode.AutoSize = True
        Me.lnkMoveToBillToContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lnkMoveToBillToContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnkMoveToBillToContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkMoveToBillToContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkMoveToBillToContactCode.Location = New System.Drawing.Point(5, 255)
        Me.lnkMoveToBillToContactCode.Name = "lnkMoveToBillToContactCode"
        Me.lnkMoveToBillToContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnkMoveToBillToContactCode.Size = New System.Drawing.Size(95, 13)
        Me.lnkMoveToBillToContactCode.TabIndex = 2
        Me.lnkMoveToBillToContactCode.TabStop = True
        Me.lnkMoveToBillToContactCode.Text = "Payables Contact:"
        Me.lnkMoveToBillToContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoveToBillToContactName
        '
        Me.txtMoveToBillToContactName.AlwaysReadOnly = True
        Me.txtMoveToBillToContactName.Location = New System.Drawing.Point(171, 253)
        Me.txtMoveToBillToContactName.Name = "txtMoveToBillToContactName"
        Me.txtMoveToBillToContactName.ReadOnly = True
        Me.txtMoveToBillToContactName.Size = New System.Drawing.Size(223, 20)
        Me.txtMoveToBillToContactName.TabIndex = 4
        '
        'chkUseAlternateMethodOfPayment
        '
        Me.chkUseAlternateMethodOfPayment.AutoSize = True
        Me.chkUseAlternateMethodOfPayment.Location = New System.Drawing.Point(12, 301)
        Me.chkUseAlternateMethodOfPayment.Name = "chkUseAlternateMethodOfPayment"
        Me.chkUseAlternateMethodOfPayment.Size = New System.Drawing.Size(237, 17)
        Me.chkUseAlternateMethodOfPayment.TabIndex = 6
        Me.chkUseAlternateMethodOfPayment.Text = "Use Customer Terms for Brokered Shipments"
        Me.chkUseAlternateMethodOfPayment.UseVisualStyleBackColor = True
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
        Me.tfphoPhone.Location = New System.Drawing.Point(72, 124)
        Me.tfphoPhone.MaxLength = 0
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoPhone.Size = New System.Drawing.Size(120, 21)
        Me.tfphoPhone.TabIndex = 13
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
        Me.tfphoFax.Location = New System.Drawing.Point(264, 124)
        Me.tfphoFax.MaxLength = 0
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoFax.Size = New System.Drawing.Size(120, 21)
        Me.tfphoFax.TabIndex = 15
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(5, 124)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(41, 13)
        Me.lblPhone.TabIndex = 12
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
        Me.lblFax.Location = New System.Drawing.Point(195, 124)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(29, 13)
        Me.lblFax.TabIndex = 14
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.AlwaysReadOnly = False
        Me.txtEmailAddress.Location = New System.Drawing.Point(72, 171)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(312, 20)
        Me.txtEmailAddress.TabIndex = 19
        '
        'txtAttention
        '
        Me.txtAttention.AlwaysReadOnly = False
        Me.txtAttention.Location = New System.Drawing.Point(72, 148)
        Me.txtAttention.Name = "txtAttention"
        Me.txtAttention.Size = New System.Drawing.Size(312, 20)
        Me.txtAttention.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 149)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 16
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
        Me.Label9.Location = New System.Drawing.Point(5, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Email Addr:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRateProfileCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(401, 343)
        Me.Controls.Add(Me.chkUseAlternateMethodOfPayment)
        Me.Controls.Add(Me.txtMoveToBillToContactName)
        Me.Controls.Add(Me.lnkMoveToBillToContactCode)
        Me.Controls.Add(Me.txtMoveToBillToContactCode)
        Me.Controls.Add(Me.lblMoveToBillToContact)
        Me.Controls.Add(Me.chkAlwaysUse3P)
        Me.Controls.Add(Me.fraAddress)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmRateProfileCustomer"
        Me.Text = "Edit Customer-Specific Profile Details"
        Me.fraAddress.ResumeLayout(False)
        Me.fraAddress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraAddress As System.Windows.Forms.GroupBox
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
    Friend WithEvents chkAlwaysUse3P As System.Windows.Forms.CheckBox
    Public WithEvents txtMoveToBillToContactCode As ctlTFTextBox
    Public WithEvents lblMoveToBillToContact As System.Windows.Forms.Label
    Public WithEvents lnkMoveToBillToContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents txtMoveToBillToContactName As ctlTFTextBox
    Friend WithEvents chkUseAlternateMethodOfPayment As System.Windows.Forms.CheckBox
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents tfphoFax As ctlTFPhoneNumber
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Public WithEvents txtEmailAddress As ctlTFTextBox
    Public WithEvents txtAttention As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
End Class
