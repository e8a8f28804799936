Partial Class frmUser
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

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents cboCompany As System.Windows.Forms.ComboBox
    Friend WithEvents cboSubscriber As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkResetPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwUser As PRILAVEX.ctlTFListview
    Public WithEvents txtMiddleName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLastName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtFirstName As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtUserName As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtPassword As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkIsActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkForceChangePassword As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPassword = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUserName = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMiddleName = New PRILAVEX.ctlTFTextBox()
        Me.txtLastName = New PRILAVEX.ctlTFTextBox()
        Me.cboSubscriber = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkForceChangePassword = New System.Windows.Forms.CheckBox()
        Me.cboCompany = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFirstName = New PRILAVEX.ctlTFTextBox()
        Me.tflvwUser = New PRILAVEX.ctlTFListview()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkResetPassword = New System.Windows.Forms.LinkLabel()
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.chkIsActive = New System.Windows.Forms.CheckBox()
        Me.fraMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkIsActive)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtPassword)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtUserName)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtMiddleName)
        Me.fraMain.Controls.Add(Me.txtLastName)
        Me.fraMain.Controls.Add(Me.cboSubscriber)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.chkForceChangePassword)
        Me.fraMain.Controls.Add(Me.cboCompany)
        Me.fraMain.Controls.Add(Me.Label7)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtFirstName)
        Me.fraMain.Location = New System.Drawing.Point(16, 216)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(432, 208)
        Me.fraMain.TabIndex = 1
        Me.fraMain.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Password:"
        '
        'txtPassword
        '
        Me.txtPassword.AlwaysReadOnly = True
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPassword.Location = New System.Drawing.Point(88, 88)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(200, 19)
        Me.txtPassword.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "User Name:"
        '
        'txtUserName
        '
        Me.txtUserName.AcceptsReturn = True
        Me.txtUserName.AlwaysReadOnly = False
        Me.txtUserName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUserName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUserName.Location = New System.Drawing.Point(88, 64)
        Me.txtUserName.MaxLength = 0
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUserName.Size = New System.Drawing.Size(200, 19)
        Me.txtUserName.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Last Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Middle Name:"
        '
        'txtMiddleName
        '
        Me.txtMiddleName.AcceptsReturn = True
        Me.txtMiddleName.AlwaysReadOnly = False
        Me.txtMiddleName.BackColor = System.Drawing.SystemColors.Window
        Me.txtMiddleName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMiddleName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMiddleName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMiddleName.Location = New System.Drawing.Point(88, 136)
        Me.txtMiddleName.MaxLength = 0
        Me.txtMiddleName.Name = "txtMiddleName"
        Me.txtMiddleName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMiddleName.Size = New System.Drawing.Size(200, 19)
        Me.txtMiddleName.TabIndex = 11
        '
        'txtLastName
        '
        Me.txtLastName.AcceptsReturn = True
        Me.txtLastName.AlwaysReadOnly = False
        Me.txtLastName.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastName.Location = New System.Drawing.Point(88, 160)
        Me.txtLastName.MaxLength = 0
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastName.Size = New System.Drawing.Size(200, 19)
        Me.txtLastName.TabIndex = 13
        '
        'cboSubscriber
        '
        Me.cboSubscriber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSubscriber.Location = New System.Drawing.Point(88, 40)
        Me.cboSubscriber.Name = "cboSubscriber"
        Me.cboSubscriber.Size = New System.Drawing.Size(336, 21)
        Me.cboSubscriber.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.[Default]
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(80, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Subscriber:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkForceChangePassword
        '
        Me.chkForceChangePassword.Location = New System.Drawing.Point(88, 184)
        Me.chkForceChangePassword.Name = "chkForceChangePassword"
        Me.chkForceChangePassword.Size = New System.Drawing.Size(192, 16)
        Me.chkForceChangePassword.TabIndex = 14
        Me.chkForceChangePassword.Text = "Force Change Password?"
        '
        'cboCompany
        '
        Me.cboCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompany.Location = New System.Drawing.Point(88, 16)
        Me.cboCompany.Name = "cboCompany"
        Me.cboCompany.Size = New System.Drawing.Size(336, 21)
        Me.cboCompany.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.[Default]
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(80, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Company:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "First Name:"
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsReturn = True
        Me.txtFirstName.AlwaysReadOnly = False
        Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(88, 112)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(200, 19)
        Me.txtFirstName.TabIndex = 9
        '
        'tflvwUser
        '
        Me.tflvwUser.CanSort = True
        Me.tflvwUser.CheckedColumnName = Nothing
        Me.tflvwUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwUser.FullRowSelect = True
        Me.tflvwUser.HideSelection = False
        Me.tflvwUser.Location = New System.Drawing.Point(8, 8)
        Me.tflvwUser.MultiSelect = False
        Me.tflvwUser.Name = "tflvwUser"
        Me.tflvwUser.Size = New System.Drawing.Size(656, 200)
        Me.tflvwUser.TabIndex = 0
        Me.tflvwUser.TFDefaultColumnWidths = ""
        Me.tflvwUser.UseCompatibleStateImageBehavior = False
        Me.tflvwUser.View = System.Windows.Forms.View.Details
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkResetPassword)
        Me.Panel1.Controls.Add(Me.lnkAddNew)
        Me.Panel1.Controls.Add(Me.lnkCancel)
        Me.Panel1.Location = New System.Drawing.Point(464, 224)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(104, 200)
        Me.Panel1.TabIndex = 2
        '
        'lnkResetPassword
        '
        Me.lnkResetPassword.Location = New System.Drawing.Point(8, 176)
        Me.lnkResetPassword.Name = "lnkResetPassword"
        Me.lnkResetPassword.Size = New System.Drawing.Size(88, 16)
        Me.lnkResetPassword.TabIndex = 2
        Me.lnkResetPassword.TabStop = True
        Me.lnkResetPassword.Text = "Reset Password"
        Me.lnkResetPassword.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddNew
        '
        Me.lnkAddNew.Location = New System.Drawing.Point(8, 8)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(88, 16)
        Me.lnkAddNew.TabIndex = 0
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        Me.lnkAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(8, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(88, 16)
        Me.lnkCancel.TabIndex = 1
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkIsActive
        '
        Me.chkIsActive.Location = New System.Drawing.Point(240, 184)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(80, 16)
        Me.chkIsActive.TabIndex = 15
        Me.chkIsActive.Text = "Active?"
        '
        'frmUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(674, 432)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tflvwUser)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmUser"
        Me.Text = "User Admin"
        Me.fraMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
