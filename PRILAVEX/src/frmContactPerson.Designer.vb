Partial Class frmContactPerson

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtName As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfcouCountry As ctlTFCountry
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tfphoMobile As ctlTFPhoneNumber
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComments As ctlTFTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfphoFax As ctlTFPhoneNumber
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfphoMobile = New PRILAVEX.ctlTFPhoneNumber()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfphoFax = New PRILAVEX.ctlTFPhoneNumber()
        Me.tfcouCountry = New PRILAVEX.ctlTFCountry()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtEmail = New PRILAVEX.ctlTFTextBox()
        Me.tfphoPhone = New PRILAVEX.ctlTFPhoneNumber()
        Me.txtName = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtComments)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.tfphoMobile)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.tfphoFax)
        Me.fraMain.Controls.Add(Me.tfcouCountry)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtEmail)
        Me.fraMain.Controls.Add(Me.tfphoPhone)
        Me.fraMain.Controls.Add(Me.txtName)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Location = New System.Drawing.Point(9, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(302, 215)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.Location = New System.Drawing.Point(76, 159)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(216, 50)
        Me.txtComments.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Comments:"
        '
        'tfphoMobile
        '
        Me.tfphoMobile.AlwaysReadOnly = False
        Me.tfphoMobile.Country = Nothing
        Me.tfphoMobile.Location = New System.Drawing.Point(76, 64)
        Me.tfphoMobile.Name = "tfphoMobile"
        Me.tfphoMobile.Size = New System.Drawing.Size(128, 20)
        Me.tfphoMobile.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Mobile:"
        '
        'tfphoFax
        '
        Me.tfphoFax.AlwaysReadOnly = False
        Me.tfphoFax.Country = Nothing
        Me.tfphoFax.Location = New System.Drawing.Point(76, 87)
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.Size = New System.Drawing.Size(128, 20)
        Me.tfphoFax.TabIndex = 7
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(76, 135)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouCountry.TabIndex = 11
        Me.tfcouCountry.Value = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Country:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmail
        '
        Me.txtEmail.AlwaysReadOnly = False
        Me.txtEmail.Location = New System.Drawing.Point(76, 111)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(216, 20)
        Me.txtEmail.TabIndex = 9
        '
        'tfphoPhone
        '
        Me.tfphoPhone.AlwaysReadOnly = False
        Me.tfphoPhone.Country = Nothing
        Me.tfphoPhone.Location = New System.Drawing.Point(76, 40)
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.Size = New System.Drawing.Size(128, 20)
        Me.tfphoPhone.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.Location = New System.Drawing.Point(76, 16)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(216, 20)
        Me.txtName.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Email:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Fax:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Phone:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(250, 218)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(201, 218)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmContactPerson
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(318, 241)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactPerson"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contact Person"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
