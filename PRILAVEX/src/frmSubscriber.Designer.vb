<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubscriber
    Inherits frmTFBase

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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwSubscriber As ctlTFListview
    Friend WithEvents cboCompany As System.Windows.Forms.ComboBox
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagSubscriberInfo As System.Windows.Forms.TabPage
    Friend WithEvents pagApplicationSettings As System.Windows.Forms.TabPage
    Friend WithEvents chkAllowClaims As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowAudit As System.Windows.Forms.CheckBox
    Public WithEvents txtPRONumberZeroPaddingLength As ctlTFTextBox
    Public WithEvents txtPRONumberPrefix As ctlTFTextBox
    Friend WithEvents chkAllowMessaging As System.Windows.Forms.CheckBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboPRONumberType As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents tfphoWATTS As ctlTFPhoneNumber
    Public WithEvents lblWATTS As System.Windows.Forms.Label
    Public WithEvents tfphoPhone As ctlTFPhoneNumber
    Public WithEvents tfphoFax As ctlTFPhoneNumber
    Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtStreet As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtName As ctlTFTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents txtMasterWebPassword As ctlTFTextBox
    Public WithEvents txtApplicationConnectionName As ctlTFTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.tflvwSubscriber = New ctlTFListview
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagSubscriberInfo = New System.Windows.Forms.TabPage
        Me.pagApplicationSettings = New System.Windows.Forms.TabPage
        Me.chkAllowClaims = New System.Windows.Forms.CheckBox
        Me.chkAllowAudit = New System.Windows.Forms.CheckBox
        Me.txtPRONumberZeroPaddingLength = New ctlTFTextBox
        Me.txtPRONumberPrefix = New ctlTFTextBox
        Me.chkAllowMessaging = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboPRONumberType = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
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
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtMasterWebPassword = New ctlTFTextBox
        Me.txtApplicationConnectionName = New ctlTFTextBox
        Me.Panel1.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pagSubscriberInfo.SuspendLayout()
        Me.pagApplicationSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkAddNew)
        Me.Panel1.Controls.Add(Me.lnkCancel)
        Me.Panel1.Location = New System.Drawing.Point(432, 248)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(88, 56)
        Me.Panel1.TabIndex = 3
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
        'tflvwSubscriber
        '
        Me.tflvwSubscriber.CanSort = True
        Me.tflvwSubscriber.CheckedColumnName = Nothing
        Me.tflvwSubscriber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwSubscriber.FullRowSelect = True
        Me.tflvwSubscriber.HideSelection = False
        Me.tflvwSubscriber.Location = New System.Drawing.Point(8, 32)
        Me.tflvwSubscriber.MultiSelect = False
        Me.tflvwSubscriber.Name = "tflvwSubscriber"
        Me.tflvwSubscriber.Size = New System.Drawing.Size(512, 200)
        Me.tflvwSubscriber.TabIndex = 1
        Me.tflvwSubscriber.TFDefaultColumnWidths = ""
        Me.tflvwSubscriber.UseCompatibleStateImageBehavior = False
        Me.tflvwSubscriber.View = System.Windows.Forms.View.Details
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Company"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagSubscriberInfo)
        Me.tabMain.Controls.Add(Me.pagApplicationSettings)
        Me.tabMain.Location = New System.Drawing.Point(8, 238)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(418, 202)
        Me.tabMain.TabIndex = 2
        '
        'pagSubscriberInfo
        '
        Me.pagSubscriberInfo.Controls.Add(Me.chkAllowClaims)
        Me.pagSubscriberInfo.Controls.Add(Me.chkAllowAudit)
        Me.pagSubscriberInfo.Controls.Add(Me.txtPRONumberZeroPaddingLength)
        Me.pagSubscriberInfo.Controls.Add(Me.txtPRONumberPrefix)
        Me.pagSubscriberInfo.Controls.Add(Me.chkAllowMessaging)
        Me.pagSubscriberInfo.Controls.Add(Me.Label9)
        Me.pagSubscriberInfo.Controls.Add(Me.Label8)
        Me.pagSubscriberInfo.Controls.Add(Me.cboPRONumberType)
        Me.pagSubscriberInfo.Controls.Add(Me.Label7)
        Me.pagSubscriberInfo.Controls.Add(Me.tfphoWATTS)
        Me.pagSubscriberInfo.Controls.Add(Me.lblWATTS)
        Me.pagSubscriberInfo.Controls.Add(Me.tfphoPhone)
        Me.pagSubscriberInfo.Controls.Add(Me.tfphoFax)
        Me.pagSubscriberInfo.Controls.Add(Me.lblPhone)
        Me.pagSubscriberInfo.Controls.Add(Me.lblFax)
        Me.pagSubscriberInfo.Controls.Add(Me.Label5)
        Me.pagSubscriberInfo.Controls.Add(Me.Label4)
        Me.pagSubscriberInfo.Controls.Add(Me.Label3)
        Me.pagSubscriberInfo.Controls.Add(Me.Label2)
        Me.pagSubscriberInfo.Controls.Add(Me.Label1)
        Me.pagSubscriberInfo.Controls.Add(Me.txtZip)
        Me.pagSubscriberInfo.Controls.Add(Me.txtState)
        Me.pagSubscriberInfo.Controls.Add(Me.txtStreet)
        Me.pagSubscriberInfo.Controls.Add(Me.txtCity)
        Me.pagSubscriberInfo.Controls.Add(Me.txtName)
        Me.pagSubscriberInfo.Location = New System.Drawing.Point(4, 22)
        Me.pagSubscriberInfo.Name = "pagSubscriberInfo"
        Me.pagSubscriberInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.pagSubscriberInfo.Size = New System.Drawing.Size(410, 176)
        Me.pagSubscriberInfo.TabIndex = 0
        Me.pagSubscriberInfo.Text = "Subscriber Info"
        Me.pagSubscriberInfo.UseVisualStyleBackColor = True
        '
        'pagApplicationSettings
        '
        Me.pagApplicationSettings.Controls.Add(Me.Label12)
        Me.pagApplicationSettings.Controls.Add(Me.Label13)
        Me.pagApplicationSettings.Controls.Add(Me.txtMasterWebPassword)
        Me.pagApplicationSettings.Controls.Add(Me.txtApplicationConnectionName)
        Me.pagApplicationSettings.Location = New System.Drawing.Point(4, 22)
        Me.pagApplicationSettings.Name = "pagApplicationSettings"
        Me.pagApplicationSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.pagApplicationSettings.Size = New System.Drawing.Size(410, 176)
        Me.pagApplicationSettings.TabIndex = 1
        Me.pagApplicationSettings.Text = "Application Settings"
        Me.pagApplicationSettings.UseVisualStyleBackColor = True
        '
        'chkAllowClaims
        '
        Me.chkAllowClaims.Location = New System.Drawing.Point(272, 158)
        Me.chkAllowClaims.Name = "chkAllowClaims"
        Me.chkAllowClaims.Size = New System.Drawing.Size(113, 16)
        Me.chkAllowClaims.TabIndex = 24
        Me.chkAllowClaims.Text = "Allow Claims"
        '
        'chkAllowAudit
        '
        Me.chkAllowAudit.Location = New System.Drawing.Point(153, 158)
        Me.chkAllowAudit.Name = "chkAllowAudit"
        Me.chkAllowAudit.Size = New System.Drawing.Size(104, 16)
        Me.chkAllowAudit.TabIndex = 23
        Me.chkAllowAudit.Text = "Allow Audit"
        '
        'txtPRONumberZeroPaddingLength
        '
        Me.txtPRONumberZeroPaddingLength.AcceptsReturn = True
        Me.txtPRONumberZeroPaddingLength.AlwaysReadOnly = False
        Me.txtPRONumberZeroPaddingLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumberZeroPaddingLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumberZeroPaddingLength.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumberZeroPaddingLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumberZeroPaddingLength.Location = New System.Drawing.Point(153, 126)
        Me.txtPRONumberZeroPaddingLength.MaxLength = 0
        Me.txtPRONumberZeroPaddingLength.Name = "txtPRONumberZeroPaddingLength"
        Me.txtPRONumberZeroPaddingLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumberZeroPaddingLength.Size = New System.Drawing.Size(80, 20)
        Me.txtPRONumberZeroPaddingLength.TabIndex = 21
        '
        'txtPRONumberPrefix
        '
        Me.txtPRONumberPrefix.AcceptsReturn = True
        Me.txtPRONumberPrefix.AlwaysReadOnly = False
        Me.txtPRONumberPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumberPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumberPrefix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumberPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumberPrefix.Location = New System.Drawing.Point(297, 102)
        Me.txtPRONumberPrefix.MaxLength = 0
        Me.txtPRONumberPrefix.Name = "txtPRONumberPrefix"
        Me.txtPRONumberPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumberPrefix.Size = New System.Drawing.Size(104, 20)
        Me.txtPRONumberPrefix.TabIndex = 19
        '
        'chkAllowMessaging
        '
        Me.chkAllowMessaging.Location = New System.Drawing.Point(9, 158)
        Me.chkAllowMessaging.Name = "chkAllowMessaging"
        Me.chkAllowMessaging.Size = New System.Drawing.Size(113, 16)
        Me.chkAllowMessaging.TabIndex = 22
        Me.chkAllowMessaging.Text = "Allow Messaging"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(139, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "PRO # Zero Padded Length"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(217, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "PRO # Prefix:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPRONumberType
        '
        Me.cboPRONumberType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPRONumberType.Location = New System.Drawing.Point(81, 102)
        Me.cboPRONumberType.Name = "cboPRONumberType"
        Me.cboPRONumberType.Size = New System.Drawing.Size(128, 21)
        Me.cboPRONumberType.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(80, 17)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "PRO # Type:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.tfphoWATTS.Location = New System.Drawing.Point(329, 78)
        Me.tfphoWATTS.MaxLength = 0
        Me.tfphoWATTS.Name = "tfphoWATTS"
        Me.tfphoWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoWATTS.Size = New System.Drawing.Size(72, 21)
        Me.tfphoWATTS.TabIndex = 15
        '
        'lblWATTS
        '
        Me.lblWATTS.AutoSize = True
        Me.lblWATTS.BackColor = System.Drawing.SystemColors.Control
        Me.lblWATTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWATTS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWATTS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWATTS.Location = New System.Drawing.Point(281, 78)
        Me.lblWATTS.Name = "lblWATTS"
        Me.lblWATTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWATTS.Size = New System.Drawing.Size(46, 13)
        Me.lblWATTS.TabIndex = 14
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
        Me.tfphoPhone.Location = New System.Drawing.Point(81, 78)
        Me.tfphoPhone.MaxLength = 0
        Me.tfphoPhone.Name = "tfphoPhone"
        Me.tfphoPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoPhone.Size = New System.Drawing.Size(72, 21)
        Me.tfphoPhone.TabIndex = 11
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
        Me.tfphoFax.Location = New System.Drawing.Point(201, 78)
        Me.tfphoFax.MaxLength = 0
        Me.tfphoFax.Name = "tfphoFax"
        Me.tfphoFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfphoFax.Size = New System.Drawing.Size(72, 21)
        Me.tfphoFax.TabIndex = 13
        '
        'lblPhone
        '
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(9, 78)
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
        Me.lblFax.Location = New System.Drawing.Point(169, 78)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(29, 13)
        Me.lblFax.TabIndex = 12
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(297, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Zip"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(201, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "St"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "City"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Street"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(329, 54)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(72, 20)
        Me.txtZip.TabIndex = 9
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(225, 54)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(64, 20)
        Me.txtState.TabIndex = 7
        '
        'txtStreet
        '
        Me.txtStreet.AcceptsReturn = True
        Me.txtStreet.AlwaysReadOnly = False
        Me.txtStreet.BackColor = System.Drawing.SystemColors.Window
        Me.txtStreet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStreet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStreet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStreet.Location = New System.Drawing.Point(81, 30)
        Me.txtStreet.MaxLength = 0
        Me.txtStreet.Name = "txtStreet"
        Me.txtStreet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStreet.Size = New System.Drawing.Size(320, 20)
        Me.txtStreet.TabIndex = 3
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(81, 54)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(112, 20)
        Me.txtCity.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AlwaysReadOnly = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(81, 6)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(320, 20)
        Me.txtName.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 33)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(114, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Master Web Password"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Connection Name"
        '
        'txtMasterWebPassword
        '
        Me.txtMasterWebPassword.AcceptsReturn = True
        Me.txtMasterWebPassword.AlwaysReadOnly = False
        Me.txtMasterWebPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtMasterWebPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMasterWebPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMasterWebPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMasterWebPassword.Location = New System.Drawing.Point(126, 33)
        Me.txtMasterWebPassword.MaxLength = 0
        Me.txtMasterWebPassword.Name = "txtMasterWebPassword"
        Me.txtMasterWebPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMasterWebPassword.Size = New System.Drawing.Size(275, 20)
        Me.txtMasterWebPassword.TabIndex = 3
        '
        'txtApplicationConnectionName
        '
        Me.txtApplicationConnectionName.AcceptsReturn = True
        Me.txtApplicationConnectionName.AlwaysReadOnly = False
        Me.txtApplicationConnectionName.BackColor = System.Drawing.SystemColors.Window
        Me.txtApplicationConnectionName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApplicationConnectionName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApplicationConnectionName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApplicationConnectionName.Location = New System.Drawing.Point(126, 9)
        Me.txtApplicationConnectionName.MaxLength = 0
        Me.txtApplicationConnectionName.Name = "txtApplicationConnectionName"
        Me.txtApplicationConnectionName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApplicationConnectionName.Size = New System.Drawing.Size(275, 20)
        Me.txtApplicationConnectionName.TabIndex = 1
        '
        'frmSubscriber
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(528, 442)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tflvwSubscriber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSubscriber"
        Me.Text = "Subscriber Admin"
        Me.Panel1.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.pagSubscriberInfo.ResumeLayout(False)
        Me.pagSubscriberInfo.PerformLayout()
        Me.pagApplicationSettings.ResumeLayout(False)
        Me.pagApplicationSettings.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
