Partial Class frmCompany
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tflvwCompany As ctlTFListview
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents tfphoWATTS As ctlTFPhoneNumber
    Public WithEvents lblWATTS As System.Windows.Forms.Label
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents tfphoFax As ctlTFPhoneNumber
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtStreet As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtName As ctlTFTextBox
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwCompany = New ctlTFListview
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tfphoWATTS = New ctlTFPhoneNumber
        Me.lblWATTS = New System.Windows.Forms.Label
        Me.tfphoPhone = New ctlTFPhoneNumber
        Me.tfphoFax = New ctlTFPhoneNumber
        Me.lblPhone = New System.Windows.Forms.Label
        Me.lblFax = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtZip = New ctlTFTextBox
        Me.txtState = New ctlTFTextBox
        Me.txtStreet = New ctlTFTextBox
        Me.txtCity = New ctlTFTextBox
        Me.txtName = New ctlTFTextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwCompany
        '
        Me.tflvwCompany.CanSort = True
        Me.tflvwCompany.CheckedColumnName = Nothing
        Me.tflvwCompany.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCompany.FullRowSelect = True
        Me.tflvwCompany.HideSelection = False
        Me.tflvwCompany.Location = New System.Drawing.Point(8, 8)
        Me.tflvwCompany.MultiSelect = False
        Me.tflvwCompany.Name = "tflvwCompany"
        Me.tflvwCompany.Size = New System.Drawing.Size(512, 224)
        Me.tflvwCompany.TabIndex = 0
        Me.tflvwCompany.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tfphoWATTS)
        Me.fraMain.Controls.Add(Me.lblWATTS)
        Me.fraMain.Controls.Add(Me.tfphoPhone)
        Me.fraMain.Controls.Add(Me.tfphoFax)
        Me.fraMain.Controls.Add(Me.lblPhone)
        Me.fraMain.Controls.Add(Me.lblFax)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtZip)
        Me.fraMain.Controls.Add(Me.txtState)
        Me.fraMain.Controls.Add(Me.txtStreet)
        Me.fraMain.Controls.Add(Me.txtCity)
        Me.fraMain.Controls.Add(Me.txtName)
        Me.fraMain.Location = New System.Drawing.Point(16, 240)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(416, 120)
        Me.fraMain.TabIndex = 1
        Me.fraMain.TabStop = False
        '
        'tfphoWATTS
        '
        Me.tfphoWATTS.AcceptsReturn = True
        Me.tfphoWATTS.AlwaysReadOnly = False
        Me.tfphoWATTS.AutoSize = False
        Me.tfphoWATTS.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoWATTS.Country = Nothing
        Me.tfphoWATTS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoWATTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoWATTS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoWATTS.Location = New System.Drawing.Point(328, 88)
        Me.tfphoWATTS.MaxLength = 0
        Me.tfphoWATTS.Name = "tfphoWATTS"
        Me.tfphoWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoWATTS.Size = New System.Drawing.Size(72, 19)
        Me.tfphoWATTS.TabIndex = 15
        Me.tfphoWATTS.Text = ""
        '
        'lblWATTS
        '
        Me.lblWATTS.AutoSize = True
        Me.lblWATTS.BackColor = System.Drawing.SystemColors.Control
        Me.lblWATTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWATTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWATTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWATTS.Location = New System.Drawing.Point(280, 88)
        Me.lblWATTS.Name = "lblWATTS"
        Me.lblWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWATTS.Size = New System.Drawing.Size(45, 17)
        Me.lblWATTS.TabIndex = 14
        Me.lblWATTS.Text = "WATTS:"
        Me.lblWATTS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfphoPhone
        '
        Me.tfphoPhone.AcceptsReturn = True
        Me.tfphoPhone.AlwaysReadOnly = False
        Me.tfphoPhone.AutoSize = False
        Me.tfphoPhone.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoPhone.Country = Nothing
        Me.tfphoPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoPhone.Location = New System.Drawing.Point(80, 88)
        Me.tfphoPhone.MaxLength = 0
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoPhone.Size = New System.Drawing.Size(72, 19)
        Me.tfphoPhone.TabIndex = 11
        Me.tfphoPhone.Text = ""
        '
        'tfphoFax
        '
        Me.tfphoFax.AcceptsReturn = True
        Me.tfphoFax.AlwaysReadOnly = False
        Me.tfphoFax.AutoSize = False
        Me.tfphoFax.BackColor = System.Drawing.SystemColors.Window
        Me.tfphoFax.Country = Nothing
        Me.tfphoFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfphoFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfphoFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfphoFax.Location = New System.Drawing.Point(200, 88)
        Me.tfphoFax.MaxLength = 0
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoFax.Size = New System.Drawing.Size(72, 19)
        Me.tfphoFax.TabIndex = 13
        Me.tfphoFax.Text = ""
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(8, 88)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(80, 17)
        Me.lblPhone.TabIndex = 10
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
        Me.lblFax.Location = New System.Drawing.Point(168, 88)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(26, 17)
        Me.lblFax.TabIndex = 12
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(296, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Zip"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(200, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "St"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "City"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Street"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.AutoSize = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(328, 64)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(72, 19)
        Me.txtZip.TabIndex = 9
        Me.txtZip.Text = ""
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.AutoSize = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(224, 64)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(64, 19)
        Me.txtState.TabIndex = 7
        Me.txtState.Text = ""
        '
        'txtStreet
        '
        Me.txtStreet.AcceptsReturn = True
        Me.txtStreet.AlwaysReadOnly = False
        Me.txtStreet.AutoSize = False
        Me.txtStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStreet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStreet.Location = New System.Drawing.Point(80, 40)
        Me.txtStreet.MaxLength = 0
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStreet.Size = New System.Drawing.Size(320, 19)
        Me.txtStreet.TabIndex = 3
        Me.txtStreet.Text = ""
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.AutoSize = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(80, 64)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(112, 19)
        Me.txtCity.TabIndex = 5
        Me.txtCity.Text = ""
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.AutoSize = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(80, 16)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(320, 19)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkAddNew)
        Me.Panel1.Controls.Add(Me.lnkCancel)
        Me.Panel1.Location = New System.Drawing.Point(432, 248)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(88, 56)
        Me.Panel1.TabIndex = 2
        '
        'lnkAddNew
        '
        Me.lnkAddNew.Location = New System.Drawing.Point(8, 8)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(72, 16)
        Me.lnkAddNew.TabIndex = 0
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        Me.lnkAddNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(8, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(72, 16)
        Me.lnkCancel.TabIndex = 1
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmCompany
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 366)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tflvwCompany)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmCompany"
        Me.Text = "Company Admin"
        Me.fraMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
