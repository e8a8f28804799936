<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShipmentRouterInvoice
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Friend WithEvents fraCarrierInvoice As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraCustomerInvoice As System.Windows.Forms.GroupBox
    Public WithEvents lblCustomerLoadInvoiceAmount As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblCustomerBillToContactName As System.Windows.Forms.Label
    Public WithEvents lblCustomerAgentContactName As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraCarrierInvoice = New System.Windows.Forms.GroupBox()
        Me.panCarrierInvoice = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCarrierPRONumber = New System.Windows.Forms.Label()
        Me.lnkEditCarrierInvoice = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblCarrierLoadInvoiceAmount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCarrierAgentContactName = New System.Windows.Forms.Label()
        Me.lblCarrierLastDropoffAddress = New System.Windows.Forms.Label()
        Me.lblCarrierBillToContactName = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblCarrierPRODate = New System.Windows.Forms.Label()
        Me.lblCarrierFirstPickupAddress = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblCarrierMethodOfPayment = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraCustomerInvoice = New System.Windows.Forms.GroupBox()
        Me.panCustomerInvoice = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblCustomerPRONumber = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCustomerPRODate = New System.Windows.Forms.Label()
        Me.lnkEditCustomerInvoice = New System.Windows.Forms.LinkLabel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblCustomerAgentContactServiceDescription = New System.Windows.Forms.Label()
        Me.lblCustomerBillToContactName = New System.Windows.Forms.Label()
        Me.lblCustomerAgentContactName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCustomerLoadInvoiceAmount = New System.Windows.Forms.Label()
        Me.chkCreateCustomerInvoice = New System.Windows.Forms.CheckBox()
        Me.fraCarrierInvoice.SuspendLayout()
        Me.panCarrierInvoice.SuspendLayout()
        Me.fraCustomerInvoice.SuspendLayout()
        Me.panCustomerInvoice.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCarrierInvoice
        '
        Me.fraCarrierInvoice.Controls.Add(Me.panCarrierInvoice)
        Me.fraCarrierInvoice.Location = New System.Drawing.Point(12, 12)
        Me.fraCarrierInvoice.Name = "fraCarrierInvoice"
        Me.fraCarrierInvoice.Size = New System.Drawing.Size(442, 121)
        Me.fraCarrierInvoice.TabIndex = 1
        Me.fraCarrierInvoice.TabStop = False
        Me.fraCarrierInvoice.Text = "Carrier Invoice"
        '
        'panCarrierInvoice
        '
        Me.panCarrierInvoice.Controls.Add(Me.Label1)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierPRONumber)
        Me.panCarrierInvoice.Controls.Add(Me.lnkEditCarrierInvoice)
        Me.panCarrierInvoice.Controls.Add(Me.Label19)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierLoadInvoiceAmount)
        Me.panCarrierInvoice.Controls.Add(Me.Label2)
        Me.panCarrierInvoice.Controls.Add(Me.Label4)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierAgentContactName)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierLastDropoffAddress)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierBillToContactName)
        Me.panCarrierInvoice.Controls.Add(Me.Label25)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierPRODate)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierFirstPickupAddress)
        Me.panCarrierInvoice.Controls.Add(Me.Label21)
        Me.panCarrierInvoice.Controls.Add(Me.Label23)
        Me.panCarrierInvoice.Controls.Add(Me.lblCarrierMethodOfPayment)
        Me.panCarrierInvoice.Controls.Add(Me.Label22)
        Me.panCarrierInvoice.Location = New System.Drawing.Point(18, 16)
        Me.panCarrierInvoice.Name = "panCarrierInvoice"
        Me.panCarrierInvoice.Size = New System.Drawing.Size(416, 99)
        Me.panCarrierInvoice.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(207, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "PRO Number:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierPRONumber
        '
        Me.lblCarrierPRONumber.AutoSize = True
        Me.lblCarrierPRONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierPRONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierPRONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierPRONumber.Location = New System.Drawing.Point(279, 2)
        Me.lblCarrierPRONumber.Name = "lblCarrierPRONumber"
        Me.lblCarrierPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierPRONumber.Size = New System.Drawing.Size(61, 13)
        Me.lblCarrierPRONumber.TabIndex = 30
        Me.lblCarrierPRONumber.Text = "lblPRODate"
        Me.lblCarrierPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEditCarrierInvoice
        '
        Me.lnkEditCarrierInvoice.AutoSize = True
        Me.lnkEditCarrierInvoice.Location = New System.Drawing.Point(316, 81)
        Me.lnkEditCarrierInvoice.Name = "lnkEditCarrierInvoice"
        Me.lnkEditCarrierInvoice.Size = New System.Drawing.Size(96, 13)
        Me.lnkEditCarrierInvoice.TabIndex = 28
        Me.lnkEditCarrierInvoice.TabStop = True
        Me.lnkEditCarrierInvoice.Text = "Edit Carrier Invoice"
        Me.lnkEditCarrierInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(207, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "PRO Date:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierLoadInvoiceAmount
        '
        Me.lblCarrierLoadInvoiceAmount.AutoSize = True
        Me.lblCarrierLoadInvoiceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierLoadInvoiceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierLoadInvoiceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierLoadInvoiceAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierLoadInvoiceAmount.Location = New System.Drawing.Point(58, 64)
        Me.lblCarrierLoadInvoiceAmount.Name = "lblCarrierLoadInvoiceAmount"
        Me.lblCarrierLoadInvoiceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierLoadInvoiceAmount.Size = New System.Drawing.Size(112, 13)
        Me.lblCarrierLoadInvoiceAmount.TabIndex = 27
        Me.lblCarrierLoadInvoiceAmount.Text = "lblLoadInvoiceAmount"
        Me.lblCarrierLoadInvoiceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(2, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Carrier:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(2, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Amount:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierAgentContactName
        '
        Me.lblCarrierAgentContactName.AutoSize = True
        Me.lblCarrierAgentContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierAgentContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierAgentContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierAgentContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierAgentContactName.Location = New System.Drawing.Point(58, 2)
        Me.lblCarrierAgentContactName.Name = "lblCarrierAgentContactName"
        Me.lblCarrierAgentContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierAgentContactName.Size = New System.Drawing.Size(111, 13)
        Me.lblCarrierAgentContactName.TabIndex = 1
        Me.lblCarrierAgentContactName.Text = "lblAgentContactName"
        Me.lblCarrierAgentContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierLastDropoffAddress
        '
        Me.lblCarrierLastDropoffAddress.AutoSize = True
        Me.lblCarrierLastDropoffAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierLastDropoffAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierLastDropoffAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierLastDropoffAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierLastDropoffAddress.Location = New System.Drawing.Point(279, 64)
        Me.lblCarrierLastDropoffAddress.Name = "lblCarrierLastDropoffAddress"
        Me.lblCarrierLastDropoffAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierLastDropoffAddress.Size = New System.Drawing.Size(113, 13)
        Me.lblCarrierLastDropoffAddress.TabIndex = 21
        Me.lblCarrierLastDropoffAddress.Text = "lblLastDropoffAddress"
        Me.lblCarrierLastDropoffAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierBillToContactName
        '
        Me.lblCarrierBillToContactName.AutoSize = True
        Me.lblCarrierBillToContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierBillToContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierBillToContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierBillToContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierBillToContactName.Location = New System.Drawing.Point(58, 23)
        Me.lblCarrierBillToContactName.Name = "lblCarrierBillToContactName"
        Me.lblCarrierBillToContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierBillToContactName.Size = New System.Drawing.Size(106, 13)
        Me.lblCarrierBillToContactName.TabIndex = 5
        Me.lblCarrierBillToContactName.Text = "lblBillToContactName"
        Me.lblCarrierBillToContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(207, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(65, 13)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Destination:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierPRODate
        '
        Me.lblCarrierPRODate.AutoSize = True
        Me.lblCarrierPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierPRODate.Location = New System.Drawing.Point(279, 23)
        Me.lblCarrierPRODate.Name = "lblCarrierPRODate"
        Me.lblCarrierPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierPRODate.Size = New System.Drawing.Size(61, 13)
        Me.lblCarrierPRODate.TabIndex = 17
        Me.lblCarrierPRODate.Text = "lblPRODate"
        Me.lblCarrierPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierFirstPickupAddress
        '
        Me.lblCarrierFirstPickupAddress.AutoSize = True
        Me.lblCarrierFirstPickupAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierFirstPickupAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierFirstPickupAddress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierFirstPickupAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierFirstPickupAddress.Location = New System.Drawing.Point(58, 44)
        Me.lblCarrierFirstPickupAddress.Name = "lblCarrierFirstPickupAddress"
        Me.lblCarrierFirstPickupAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierFirstPickupAddress.Size = New System.Drawing.Size(107, 13)
        Me.lblCarrierFirstPickupAddress.TabIndex = 11
        Me.lblCarrierFirstPickupAddress.Text = "lblFirstPickupAddress"
        Me.lblCarrierFirstPickupAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(207, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Payment:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(2, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Origin:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCarrierMethodOfPayment
        '
        Me.lblCarrierMethodOfPayment.AutoSize = True
        Me.lblCarrierMethodOfPayment.BackColor = System.Drawing.SystemColors.Control
        Me.lblCarrierMethodOfPayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCarrierMethodOfPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierMethodOfPayment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCarrierMethodOfPayment.Location = New System.Drawing.Point(279, 44)
        Me.lblCarrierMethodOfPayment.Name = "lblCarrierMethodOfPayment"
        Me.lblCarrierMethodOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCarrierMethodOfPayment.Size = New System.Drawing.Size(107, 13)
        Me.lblCarrierMethodOfPayment.TabIndex = 19
        Me.lblCarrierMethodOfPayment.Text = "lblMethodOfPayment"
        Me.lblCarrierMethodOfPayment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(2, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Customer:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(406, 260)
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
        Me.lnkOk.Location = New System.Drawing.Point(374, 260)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 24
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraCustomerInvoice
        '
        Me.fraCustomerInvoice.Controls.Add(Me.panCustomerInvoice)
        Me.fraCustomerInvoice.Controls.Add(Me.chkCreateCustomerInvoice)
        Me.fraCustomerInvoice.Location = New System.Drawing.Point(12, 138)
        Me.fraCustomerInvoice.Name = "fraCustomerInvoice"
        Me.fraCustomerInvoice.Size = New System.Drawing.Size(442, 116)
        Me.fraCustomerInvoice.TabIndex = 26
        Me.fraCustomerInvoice.TabStop = False
        Me.fraCustomerInvoice.Text = "Customer Invoice"
        '
        'panCustomerInvoice
        '
        Me.panCustomerInvoice.Controls.Add(Me.Label6)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerPRONumber)
        Me.panCustomerInvoice.Controls.Add(Me.Label8)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerPRODate)
        Me.panCustomerInvoice.Controls.Add(Me.lnkEditCustomerInvoice)
        Me.panCustomerInvoice.Controls.Add(Me.Label20)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerAgentContactServiceDescription)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerBillToContactName)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerAgentContactName)
        Me.panCustomerInvoice.Controls.Add(Me.Label3)
        Me.panCustomerInvoice.Controls.Add(Me.Label12)
        Me.panCustomerInvoice.Controls.Add(Me.Label5)
        Me.panCustomerInvoice.Controls.Add(Me.lblCustomerLoadInvoiceAmount)
        Me.panCustomerInvoice.Location = New System.Drawing.Point(20, 36)
        Me.panCustomerInvoice.Name = "panCustomerInvoice"
        Me.panCustomerInvoice.Size = New System.Drawing.Size(414, 75)
        Me.panCustomerInvoice.TabIndex = 33
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(204, 2)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "PRO Number:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerPRONumber
        '
        Me.lblCustomerPRONumber.AutoSize = True
        Me.lblCustomerPRONumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerPRONumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerPRONumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerPRONumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerPRONumber.Location = New System.Drawing.Point(276, 2)
        Me.lblCustomerPRONumber.Name = "lblCustomerPRONumber"
        Me.lblCustomerPRONumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerPRONumber.Size = New System.Drawing.Size(61, 13)
        Me.lblCustomerPRONumber.TabIndex = 37
        Me.lblCustomerPRONumber.Text = "lblPRODate"
        Me.lblCustomerPRONumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(204, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "PRO Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerPRODate
        '
        Me.lblCustomerPRODate.AutoSize = True
        Me.lblCustomerPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerPRODate.Location = New System.Drawing.Point(276, 21)
        Me.lblCustomerPRODate.Name = "lblCustomerPRODate"
        Me.lblCustomerPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerPRODate.Size = New System.Drawing.Size(61, 13)
        Me.lblCustomerPRODate.TabIndex = 35
        Me.lblCustomerPRODate.Text = "lblPRODate"
        Me.lblCustomerPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkEditCustomerInvoice
        '
        Me.lnkEditCustomerInvoice.AutoSize = True
        Me.lnkEditCustomerInvoice.Location = New System.Drawing.Point(300, 59)
        Me.lnkEditCustomerInvoice.Name = "lnkEditCustomerInvoice"
        Me.lnkEditCustomerInvoice.Size = New System.Drawing.Size(110, 13)
        Me.lnkEditCustomerInvoice.TabIndex = 33
        Me.lnkEditCustomerInvoice.TabStop = True
        Me.lnkEditCustomerInvoice.Text = "Edit Customer Invoice"
        Me.lnkEditCustomerInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(2, 2)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Bill As:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerAgentContactServiceDescription
        '
        Me.lblCustomerAgentContactServiceDescription.AutoSize = True
        Me.lblCustomerAgentContactServiceDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerAgentContactServiceDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerAgentContactServiceDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerAgentContactServiceDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerAgentContactServiceDescription.Location = New System.Drawing.Point(56, 21)
        Me.lblCustomerAgentContactServiceDescription.Name = "lblCustomerAgentContactServiceDescription"
        Me.lblCustomerAgentContactServiceDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerAgentContactServiceDescription.Size = New System.Drawing.Size(111, 13)
        Me.lblCustomerAgentContactServiceDescription.TabIndex = 32
        Me.lblCustomerAgentContactServiceDescription.Text = "lblAgentContactName"
        Me.lblCustomerAgentContactServiceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerBillToContactName
        '
        Me.lblCustomerBillToContactName.AutoSize = True
        Me.lblCustomerBillToContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerBillToContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerBillToContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerBillToContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerBillToContactName.Location = New System.Drawing.Point(276, 40)
        Me.lblCustomerBillToContactName.Name = "lblCustomerBillToContactName"
        Me.lblCustomerBillToContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerBillToContactName.Size = New System.Drawing.Size(106, 13)
        Me.lblCustomerBillToContactName.TabIndex = 5
        Me.lblCustomerBillToContactName.Text = "lblBillToContactName"
        Me.lblCustomerBillToContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerAgentContactName
        '
        Me.lblCustomerAgentContactName.AutoSize = True
        Me.lblCustomerAgentContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerAgentContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerAgentContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerAgentContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerAgentContactName.Location = New System.Drawing.Point(56, 2)
        Me.lblCustomerAgentContactName.Name = "lblCustomerAgentContactName"
        Me.lblCustomerAgentContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerAgentContactName.Size = New System.Drawing.Size(111, 13)
        Me.lblCustomerAgentContactName.TabIndex = 1
        Me.lblCustomerAgentContactName.Text = "lblAgentContactName"
        Me.lblCustomerAgentContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(2, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Service:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(204, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Customer:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(2, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Amount:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerLoadInvoiceAmount
        '
        Me.lblCustomerLoadInvoiceAmount.AutoSize = True
        Me.lblCustomerLoadInvoiceAmount.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerLoadInvoiceAmount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerLoadInvoiceAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerLoadInvoiceAmount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerLoadInvoiceAmount.Location = New System.Drawing.Point(56, 40)
        Me.lblCustomerLoadInvoiceAmount.Name = "lblCustomerLoadInvoiceAmount"
        Me.lblCustomerLoadInvoiceAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerLoadInvoiceAmount.Size = New System.Drawing.Size(112, 13)
        Me.lblCustomerLoadInvoiceAmount.TabIndex = 27
        Me.lblCustomerLoadInvoiceAmount.Text = "lblLoadInvoiceAmount"
        Me.lblCustomerLoadInvoiceAmount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkCreateCustomerInvoice
        '
        Me.chkCreateCustomerInvoice.AutoSize = True
        Me.chkCreateCustomerInvoice.Location = New System.Drawing.Point(13, 17)
        Me.chkCreateCustomerInvoice.Name = "chkCreateCustomerInvoice"
        Me.chkCreateCustomerInvoice.Size = New System.Drawing.Size(227, 17)
        Me.chkCreateCustomerInvoice.TabIndex = 33
        Me.chkCreateCustomerInvoice.Text = "Yes, I'd like to create a customer freight bill"
        Me.chkCreateCustomerInvoice.UseVisualStyleBackColor = True
        '
        'frmShipmentRouterInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(461, 280)
        Me.Controls.Add(Me.fraCustomerInvoice)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraCarrierInvoice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipmentRouterInvoice"
        Me.Text = "Freight Bills"
        Me.fraCarrierInvoice.ResumeLayout(False)
        Me.panCarrierInvoice.ResumeLayout(False)
        Me.panCarrierInvoice.PerformLayout()
        Me.fraCustomerInvoice.ResumeLayout(False)
        Me.fraCustomerInvoice.PerformLayout()
        Me.panCustomerInvoice.ResumeLayout(False)
        Me.panCustomerInvoice.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panCarrierInvoice As System.Windows.Forms.Panel
    Friend WithEvents lnkEditCarrierInvoice As System.Windows.Forms.LinkLabel
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents lblCarrierLoadInvoiceAmount As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblCarrierAgentContactName As System.Windows.Forms.Label
    Public WithEvents lblCarrierLastDropoffAddress As System.Windows.Forms.Label
    Public WithEvents lblCarrierBillToContactName As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents lblCarrierPRODate As System.Windows.Forms.Label
    Public WithEvents lblCarrierFirstPickupAddress As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents lblCarrierMethodOfPayment As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents lblCustomerAgentContactServiceDescription As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panCustomerInvoice As System.Windows.Forms.Panel
    Friend WithEvents lnkEditCustomerInvoice As System.Windows.Forms.LinkLabel
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkCreateCustomerInvoice As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblCarrierPRONumber As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents lblCustomerPRONumber As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents lblCustomerPRODate As System.Windows.Forms.Label
#End Region
End Class
