<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadStopSchedule
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		TFInitializeForm()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents tfphoStopContactPersonFax As ctlTFPhoneNumber
    Public WithEvents tfphoStopContactPersonPhone As ctlTFPhoneNumber
    Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtStopContactPersonEmail As ctlTFTextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtStopContactPersonName As ctlTFTextBox
	Friend WithEvents lnkGetStopContactPerson As System.Windows.Forms.LinkLabel
	Public WithEvents lblContactHeader As System.Windows.Forms.Label
	Friend WithEvents timStopCloseTime As ctlTFTime
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents timStopOpenTime As ctlTFTime
	Public WithEvents lblSchedulingHeader As System.Windows.Forms.Label
	Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents txtAppointmentNumber As ctlTFTextBox
    Friend WithEvents chkPickupOrDropoffIsScheduled As System.Windows.Forms.CheckBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtAgentContactPersonEmail As ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents timPickupOrDropoffTimeEnd As ctlTFTime
    Public WithEvents tfphoAgentContactPersonFax As ctlTFPhoneNumber
    Public WithEvents tfphoAgentContactPersonPhone As ctlTFPhoneNumber
    Friend WithEvents timPickupOrDropoffTimeBegin As ctlTFTime
    Friend WithEvents lnkGetAgentContactPerson As System.Windows.Forms.LinkLabel
    Friend WithEvents datPickupOrDropoffDate As ctlTFDate
    Public WithEvents txtSpecialInstructions As ctlTFTextBox
    Public WithEvents lblPickupOrDropoffDate As System.Windows.Forms.Label
    Public WithEvents txtAgentContactPersonName As ctlTFTextBox
    Public WithEvents lblCarrierContactHeader As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents chkBOLOrNotificationSent As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.tfphoStopContactPersonFax = New ctlTFPhoneNumber()
		Me.tfphoStopContactPersonPhone = New ctlTFPhoneNumber()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.txtStopContactPersonEmail = New ctlTFTextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.txtStopContactPersonName = New ctlTFTextBox()
		Me.lnkGetStopContactPerson = New System.Windows.Forms.LinkLabel()
		Me.lblContactHeader = New System.Windows.Forms.Label()
		Me.timStopCloseTime = New ctlTFTime()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.timStopOpenTime = New ctlTFTime()
		Me.lblSchedulingHeader = New System.Windows.Forms.Label()
		Me.lnkOk = New System.Windows.Forms.LinkLabel()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.txtAppointmentNumber = New ctlTFTextBox()
		Me.chkPickupOrDropoffIsScheduled = New System.Windows.Forms.CheckBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.txtAgentContactPersonEmail = New ctlTFTextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.timPickupOrDropoffTimeEnd = New ctlTFTime()
		Me.tfphoAgentContactPersonFax = New ctlTFPhoneNumber()
		Me.tfphoAgentContactPersonPhone = New ctlTFPhoneNumber()
		Me.timPickupOrDropoffTimeBegin = New ctlTFTime()
		Me.lnkGetAgentContactPerson = New System.Windows.Forms.LinkLabel()
		Me.datPickupOrDropoffDate = New ctlTFDate()
		Me.txtSpecialInstructions = New ctlTFTextBox()
		Me.lblPickupOrDropoffDate = New System.Windows.Forms.Label()
		Me.txtAgentContactPersonName = New ctlTFTextBox()
		Me.lblCarrierContactHeader = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lnkCancel = New System.Windows.Forms.LinkLabel()
		Me.chkBOLOrNotificationSent = New System.Windows.Forms.CheckBox()
		Me.SuspendLayout()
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
		Me.tfphoStopContactPersonFax.Location = New System.Drawing.Point(275, 52)
		Me.tfphoStopContactPersonFax.MaxLength = 0
		Me.tfphoStopContactPersonFax.Name = "tfphoStopContactPersonFax"
		Me.tfphoStopContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tfphoStopContactPersonFax.Size = New System.Drawing.Size(104, 21)
		Me.tfphoStopContactPersonFax.TabIndex = 6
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
		Me.tfphoStopContactPersonPhone.Location = New System.Drawing.Point(99, 53)
		Me.tfphoStopContactPersonPhone.MaxLength = 0
		Me.tfphoStopContactPersonPhone.Name = "tfphoStopContactPersonPhone"
		Me.tfphoStopContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tfphoStopContactPersonPhone.Size = New System.Drawing.Size(96, 21)
		Me.tfphoStopContactPersonPhone.TabIndex = 4
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(235, 53)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(29, 13)
		Me.Label5.TabIndex = 5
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
		Me.Label7.Location = New System.Drawing.Point(17, 53)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(41, 13)
		Me.Label7.TabIndex = 3
		Me.Label7.Text = "Phone:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtStopContactPersonEmail
		'
		Me.txtStopContactPersonEmail.AcceptsReturn = True
		Me.txtStopContactPersonEmail.AlwaysReadOnly = False
		Me.txtStopContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
		Me.txtStopContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStopContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStopContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStopContactPersonEmail.Location = New System.Drawing.Point(99, 76)
		Me.txtStopContactPersonEmail.MaxLength = 0
		Me.txtStopContactPersonEmail.Name = "txtStopContactPersonEmail"
		Me.txtStopContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStopContactPersonEmail.Size = New System.Drawing.Size(280, 21)
		Me.txtStopContactPersonEmail.TabIndex = 8
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(17, 76)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(39, 13)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "E-mail:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtStopContactPersonName
		'
		Me.txtStopContactPersonName.AcceptsReturn = True
		Me.txtStopContactPersonName.AlwaysReadOnly = False
		Me.txtStopContactPersonName.BackColor = System.Drawing.SystemColors.Window
		Me.txtStopContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStopContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStopContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStopContactPersonName.Location = New System.Drawing.Point(99, 30)
		Me.txtStopContactPersonName.MaxLength = 0
		Me.txtStopContactPersonName.Name = "txtStopContactPersonName"
		Me.txtStopContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStopContactPersonName.Size = New System.Drawing.Size(280, 21)
		Me.txtStopContactPersonName.TabIndex = 2
		'
		'lnkGetStopContactPerson
		'
		Me.lnkGetStopContactPerson.AutoSize = True
		Me.lnkGetStopContactPerson.Location = New System.Drawing.Point(15, 30)
		Me.lnkGetStopContactPerson.Name = "lnkGetStopContactPerson"
		Me.lnkGetStopContactPerson.Size = New System.Drawing.Size(83, 13)
		Me.lnkGetStopContactPerson.TabIndex = 1
		Me.lnkGetStopContactPerson.TabStop = True
		Me.lnkGetStopContactPerson.Text = "Contact Person:"
		'
		'lblContactHeader
		'
		Me.lblContactHeader.AutoSize = True
		Me.lblContactHeader.BackColor = System.Drawing.SystemColors.Control
		Me.lblContactHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblContactHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblContactHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblContactHeader.Location = New System.Drawing.Point(5, 9)
		Me.lblContactHeader.Name = "lblContactHeader"
		Me.lblContactHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblContactHeader.Size = New System.Drawing.Size(143, 13)
		Me.lblContactHeader.TabIndex = 0
		Me.lblContactHeader.Text = "Shipper Contact Information"
		Me.lblContactHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'timStopCloseTime
		'
		Me.timStopCloseTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.timStopCloseTime.Location = New System.Drawing.Point(272, 252)
		Me.timStopCloseTime.Name = "timStopCloseTime"
		Me.timStopCloseTime.ReadOnly = False
		Me.timStopCloseTime.Size = New System.Drawing.Size(77, 22)
		Me.timStopCloseTime.TabIndex = 26
		Me.timStopCloseTime.Value = ""
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(11, 252)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(78, 13)
		Me.Label3.TabIndex = 23
		Me.Label3.Text = "Facility Opens:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'timStopOpenTime
		'
		Me.timStopOpenTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.timStopOpenTime.Location = New System.Drawing.Point(99, 252)
		Me.timStopOpenTime.Name = "timStopOpenTime"
		Me.timStopOpenTime.ReadOnly = False
		Me.timStopOpenTime.Size = New System.Drawing.Size(77, 22)
		Me.timStopOpenTime.TabIndex = 24
		Me.timStopOpenTime.Value = ""
		'
		'lblSchedulingHeader
		'
		Me.lblSchedulingHeader.AutoSize = True
		Me.lblSchedulingHeader.BackColor = System.Drawing.SystemColors.Control
		Me.lblSchedulingHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSchedulingHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSchedulingHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSchedulingHeader.Location = New System.Drawing.Point(5, 205)
		Me.lblSchedulingHeader.Name = "lblSchedulingHeader"
		Me.lblSchedulingHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSchedulingHeader.Size = New System.Drawing.Size(150, 13)
		Me.lblSchedulingHeader.TabIndex = 18
		Me.lblSchedulingHeader.Text = "Pickup Scheduling Information"
		Me.lblSchedulingHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkOk
		'
		Me.lnkOk.AutoSize = True
		Me.lnkOk.Location = New System.Drawing.Point(290, 387)
		Me.lnkOk.Name = "lnkOk"
		Me.lnkOk.Size = New System.Drawing.Size(21, 13)
		Me.lnkOk.TabIndex = 33
		Me.lnkOk.TabStop = True
		Me.lnkOk.Text = "Ok"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(220, 277)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(45, 13)
		Me.Label16.TabIndex = 28
		Me.Label16.Text = "Appt #:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtAppointmentNumber
		'
		Me.txtAppointmentNumber.AcceptsReturn = True
		Me.txtAppointmentNumber.AlwaysReadOnly = False
		Me.txtAppointmentNumber.BackColor = System.Drawing.SystemColors.Window
		Me.txtAppointmentNumber.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAppointmentNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAppointmentNumber.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAppointmentNumber.Location = New System.Drawing.Point(273, 277)
		Me.txtAppointmentNumber.MaxLength = 0
		Me.txtAppointmentNumber.Name = "txtAppointmentNumber"
		Me.txtAppointmentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAppointmentNumber.Size = New System.Drawing.Size(107, 21)
		Me.txtAppointmentNumber.TabIndex = 29
		'
		'chkPickupOrDropoffIsScheduled
		'
		Me.chkPickupOrDropoffIsScheduled.AutoSize = True
		Me.chkPickupOrDropoffIsScheduled.Location = New System.Drawing.Point(99, 277)
		Me.chkPickupOrDropoffIsScheduled.Name = "chkPickupOrDropoffIsScheduled"
		Me.chkPickupOrDropoffIsScheduled.Size = New System.Drawing.Size(119, 17)
		Me.chkPickupOrDropoffIsScheduled.TabIndex = 27
		Me.chkPickupOrDropoffIsScheduled.Text = "Pickup Scheduled?"
		Me.chkPickupOrDropoffIsScheduled.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(17, 174)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(35, 13)
		Me.Label15.TabIndex = 16
		Me.Label15.Text = "Email:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtAgentContactPersonEmail
		'
		Me.txtAgentContactPersonEmail.AcceptsReturn = True
		Me.txtAgentContactPersonEmail.AlwaysReadOnly = False
		Me.txtAgentContactPersonEmail.BackColor = System.Drawing.SystemColors.Window
		Me.txtAgentContactPersonEmail.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAgentContactPersonEmail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAgentContactPersonEmail.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAgentContactPersonEmail.Location = New System.Drawing.Point(99, 174)
		Me.txtAgentContactPersonEmail.MaxLength = 0
		Me.txtAgentContactPersonEmail.Name = "txtAgentContactPersonEmail"
		Me.txtAgentContactPersonEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAgentContactPersonEmail.Size = New System.Drawing.Size(280, 21)
		Me.txtAgentContactPersonEmail.TabIndex = 17
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(235, 150)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(29, 13)
		Me.Label1.TabIndex = 14
		Me.Label1.Text = "Fax:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'timPickupOrDropoffTimeEnd
		'
		Me.timPickupOrDropoffTimeEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.timPickupOrDropoffTimeEnd.Location = New System.Drawing.Point(272, 227)
		Me.timPickupOrDropoffTimeEnd.Name = "timPickupOrDropoffTimeEnd"
		Me.timPickupOrDropoffTimeEnd.ReadOnly = False
		Me.timPickupOrDropoffTimeEnd.Size = New System.Drawing.Size(77, 22)
		Me.timPickupOrDropoffTimeEnd.TabIndex = 22
		Me.timPickupOrDropoffTimeEnd.Value = ""
		'
		'tfphoAgentContactPersonFax
		'
		Me.tfphoAgentContactPersonFax.AcceptsReturn = True
		Me.tfphoAgentContactPersonFax.AlwaysReadOnly = False
		Me.tfphoAgentContactPersonFax.BackColor = System.Drawing.SystemColors.Window
		Me.tfphoAgentContactPersonFax.Country = Nothing
		Me.tfphoAgentContactPersonFax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.tfphoAgentContactPersonFax.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfphoAgentContactPersonFax.ForeColor = System.Drawing.SystemColors.WindowText
		Me.tfphoAgentContactPersonFax.Location = New System.Drawing.Point(275, 150)
		Me.tfphoAgentContactPersonFax.MaxLength = 0
		Me.tfphoAgentContactPersonFax.Name = "tfphoAgentContactPersonFax"
		Me.tfphoAgentContactPersonFax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tfphoAgentContactPersonFax.Size = New System.Drawing.Size(104, 21)
		Me.tfphoAgentContactPersonFax.TabIndex = 15
		'
		'tfphoAgentContactPersonPhone
		'
		Me.tfphoAgentContactPersonPhone.AcceptsReturn = True
		Me.tfphoAgentContactPersonPhone.AlwaysReadOnly = False
		Me.tfphoAgentContactPersonPhone.BackColor = System.Drawing.SystemColors.Window
		Me.tfphoAgentContactPersonPhone.Country = Nothing
		Me.tfphoAgentContactPersonPhone.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.tfphoAgentContactPersonPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tfphoAgentContactPersonPhone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.tfphoAgentContactPersonPhone.Location = New System.Drawing.Point(99, 150)
		Me.tfphoAgentContactPersonPhone.MaxLength = 0
		Me.tfphoAgentContactPersonPhone.Name = "tfphoAgentContactPersonPhone"
		Me.tfphoAgentContactPersonPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.tfphoAgentContactPersonPhone.Size = New System.Drawing.Size(96, 21)
		Me.tfphoAgentContactPersonPhone.TabIndex = 13
		'
		'timPickupOrDropoffTimeBegin
		'
		Me.timPickupOrDropoffTimeBegin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.timPickupOrDropoffTimeBegin.Location = New System.Drawing.Point(191, 228)
		Me.timPickupOrDropoffTimeBegin.Name = "timPickupOrDropoffTimeBegin"
		Me.timPickupOrDropoffTimeBegin.ReadOnly = False
		Me.timPickupOrDropoffTimeBegin.Size = New System.Drawing.Size(74, 22)
		Me.timPickupOrDropoffTimeBegin.TabIndex = 21
		Me.timPickupOrDropoffTimeBegin.Value = ""
		'
		'lnkGetAgentContactPerson
		'
		Me.lnkGetAgentContactPerson.AutoSize = True
		Me.lnkGetAgentContactPerson.Location = New System.Drawing.Point(15, 126)
		Me.lnkGetAgentContactPerson.Name = "lnkGetAgentContactPerson"
		Me.lnkGetAgentContactPerson.Size = New System.Drawing.Size(83, 13)
		Me.lnkGetAgentContactPerson.TabIndex = 10
		Me.lnkGetAgentContactPerson.TabStop = True
		Me.lnkGetAgentContactPerson.Text = "Contact Person:"
		Me.lnkGetAgentContactPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'datPickupOrDropoffDate
		'
		Me.datPickupOrDropoffDate.DateFormat = "MM/dd/yyyy"
		Me.datPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.datPickupOrDropoffDate.IntValue = 20030102
		Me.datPickupOrDropoffDate.Location = New System.Drawing.Point(99, 228)
		Me.datPickupOrDropoffDate.Name = "datPickupOrDropoffDate"
		Me.datPickupOrDropoffDate.ReadOnly = False
		Me.datPickupOrDropoffDate.Size = New System.Drawing.Size(90, 22)
		Me.datPickupOrDropoffDate.TabIndex = 20
		Me.datPickupOrDropoffDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
		'
		'txtSpecialInstructions
		'
		Me.txtSpecialInstructions.AcceptsReturn = True
		Me.txtSpecialInstructions.AlwaysReadOnly = False
		Me.txtSpecialInstructions.BackColor = System.Drawing.SystemColors.Window
		Me.txtSpecialInstructions.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSpecialInstructions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSpecialInstructions.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpecialInstructions.Location = New System.Drawing.Point(99, 322)
		Me.txtSpecialInstructions.MaxLength = 0
		Me.txtSpecialInstructions.Multiline = True
		Me.txtSpecialInstructions.Name = "txtSpecialInstructions"
		Me.txtSpecialInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSpecialInstructions.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtSpecialInstructions.Size = New System.Drawing.Size(280, 53)
		Me.txtSpecialInstructions.TabIndex = 32
		'
		'lblPickupOrDropoffDate
		'
		Me.lblPickupOrDropoffDate.AutoSize = True
		Me.lblPickupOrDropoffDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblPickupOrDropoffDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPickupOrDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPickupOrDropoffDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPickupOrDropoffDate.Location = New System.Drawing.Point(11, 228)
		Me.lblPickupOrDropoffDate.Name = "lblPickupOrDropoffDate"
		Me.lblPickupOrDropoffDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPickupOrDropoffDate.Size = New System.Drawing.Size(60, 13)
		Me.lblPickupOrDropoffDate.TabIndex = 19
		Me.lblPickupOrDropoffDate.Text = "Date/Time:"
		Me.lblPickupOrDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtAgentContactPersonName
		'
		Me.txtAgentContactPersonName.AcceptsReturn = True
		Me.txtAgentContactPersonName.AlwaysReadOnly = False
		Me.txtAgentContactPersonName.BackColor = System.Drawing.SystemColors.Window
		Me.txtAgentContactPersonName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAgentContactPersonName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAgentContactPersonName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAgentContactPersonName.Location = New System.Drawing.Point(99, 126)
		Me.txtAgentContactPersonName.MaxLength = 0
		Me.txtAgentContactPersonName.Name = "txtAgentContactPersonName"
		Me.txtAgentContactPersonName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAgentContactPersonName.Size = New System.Drawing.Size(280, 21)
		Me.txtAgentContactPersonName.TabIndex = 11
		'
		'lblCarrierContactHeader
		'
		Me.lblCarrierContactHeader.AutoSize = True
		Me.lblCarrierContactHeader.BackColor = System.Drawing.SystemColors.Control
		Me.lblCarrierContactHeader.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCarrierContactHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCarrierContactHeader.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCarrierContactHeader.Location = New System.Drawing.Point(5, 107)
		Me.lblCarrierContactHeader.Name = "lblCarrierContactHeader"
		Me.lblCarrierContactHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCarrierContactHeader.Size = New System.Drawing.Size(140, 13)
		Me.lblCarrierContactHeader.TabIndex = 9
		Me.lblCarrierContactHeader.Text = "Carrier Contact Information"
		Me.lblCarrierContactHeader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(17, 150)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(41, 13)
		Me.Label8.TabIndex = 12
		Me.Label8.Text = "Phone:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(184, 254)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(78, 13)
		Me.Label6.TabIndex = 25
		Me.Label6.Text = "Facility Closes:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(11, 321)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(88, 13)
		Me.Label2.TabIndex = 31
		Me.Label2.Text = "Comments/Instr:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkCancel
		'
		Me.lnkCancel.AutoSize = True
		Me.lnkCancel.Location = New System.Drawing.Point(328, 387)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
		Me.lnkCancel.TabIndex = 34
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		'
		'chkBOLOrNotificationSent
		'
		Me.chkBOLOrNotificationSent.AutoSize = True
		Me.chkBOLOrNotificationSent.Location = New System.Drawing.Point(99, 300)
		Me.chkBOLOrNotificationSent.Name = "chkBOLOrNotificationSent"
		Me.chkBOLOrNotificationSent.Size = New System.Drawing.Size(164, 17)
		Me.chkBOLOrNotificationSent.TabIndex = 30
		Me.chkBOLOrNotificationSent.Text = "BOL Sent to Pickup Location"
		Me.chkBOLOrNotificationSent.UseVisualStyleBackColor = True
		'
		'frmLoadStopSchedule
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(385, 411)
		Me.Controls.Add(Me.chkBOLOrNotificationSent)
		Me.Controls.Add(Me.lnkCancel)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.lblCarrierContactHeader)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.txtAppointmentNumber)
		Me.Controls.Add(Me.chkPickupOrDropoffIsScheduled)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.txtAgentContactPersonEmail)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.timPickupOrDropoffTimeEnd)
		Me.Controls.Add(Me.tfphoAgentContactPersonFax)
		Me.Controls.Add(Me.tfphoAgentContactPersonPhone)
		Me.Controls.Add(Me.timPickupOrDropoffTimeBegin)
		Me.Controls.Add(Me.lnkGetAgentContactPerson)
		Me.Controls.Add(Me.datPickupOrDropoffDate)
		Me.Controls.Add(Me.txtSpecialInstructions)
		Me.Controls.Add(Me.lblPickupOrDropoffDate)
		Me.Controls.Add(Me.txtAgentContactPersonName)
		Me.Controls.Add(Me.lnkOk)
		Me.Controls.Add(Me.lblSchedulingHeader)
		Me.Controls.Add(Me.timStopCloseTime)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.timStopOpenTime)
		Me.Controls.Add(Me.lblContactHeader)
		Me.Controls.Add(Me.tfphoStopContactPersonFax)
		Me.Controls.Add(Me.tfphoStopContactPersonPhone)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.txtStopContactPersonEmail)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtStopContactPersonName)
		Me.Controls.Add(Me.lnkGetStopContactPerson)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmLoadStopSchedule"
		Me.Text = "Schedule Pickup"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
