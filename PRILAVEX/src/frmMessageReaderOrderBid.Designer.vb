<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageReaderOrderBid
    Inherits frmTFBase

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
    Friend WithEvents txtMessageID As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtConsigneeContactCode As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtConsigneeZip As System.Windows.Forms.TextBox
    Friend WithEvents txtConsigneeCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtConsigneeState As System.Windows.Forms.TextBox
    Friend WithEvents txtConsigneeCity As System.Windows.Forms.TextBox
    Friend WithEvents txtConsigneeStreet As System.Windows.Forms.TextBox
    Friend WithEvents txtConsigneeName As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtConsigneeContactName As System.Windows.Forms.TextBox
    Friend WithEvents panShipper As System.Windows.Forms.Panel
    Friend WithEvents txtShipperContactCode As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtShipperZip As System.Windows.Forms.TextBox
    Friend WithEvents txtShipperCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtShipperState As System.Windows.Forms.TextBox
    Friend WithEvents txtShipperCity As System.Windows.Forms.TextBox
    Friend WithEvents txtShipperStreet As System.Windows.Forms.TextBox
    Friend WithEvents txtShipperName As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblContactName As System.Windows.Forms.Label
    Public WithEvents lblAddress1 As System.Windows.Forms.Label
    Public WithEvents lblCity As System.Windows.Forms.Label
    Public WithEvents lblState As System.Windows.Forms.Label
    Public WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtShipperContactName As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtOrderedByContactCode As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtOrderedByZip As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderedByCountry As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderedByState As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderedByCity As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderedByStreet As System.Windows.Forms.TextBox
    Friend WithEvents txtOrderedByName As System.Windows.Forms.TextBox
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtOrderedByContactName As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tfdecMileage As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents txtOrderContactPersonPhone As System.Windows.Forms.TextBox
    Public WithEvents txtBOLNumber As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents txtOrderNumber As System.Windows.Forms.TextBox
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents txtOrderContactPersonName As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtMOP As System.Windows.Forms.TextBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents txtPickupDate As System.Windows.Forms.TextBox
    Public WithEvents lblDropoffDate As System.Windows.Forms.Label
    Public WithEvents txtDropoffDate As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents grdItems As System.Windows.Forms.DataGrid
    Public WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lnkDecline As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAccept As System.Windows.Forms.LinkLabel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkAccept = New System.Windows.Forms.LinkLabel
        Me.lnkDecline = New System.Windows.Forms.LinkLabel
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMessageID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.grdItems = New System.Windows.Forms.DataGrid
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.lblDropoffDate = New System.Windows.Forms.Label
        Me.txtDropoffDate = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtPickupDate = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtMOP = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tfdecMileage = New PRILAVEX.ctlTFDecimal
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtOrderContactPersonPhone = New System.Windows.Forms.TextBox
        Me.txtBOLNumber = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtOrderNumber = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtOrderContactPersonName = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txtOrderedByContactCode = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtOrderedByZip = New System.Windows.Forms.TextBox
        Me.txtOrderedByCountry = New System.Windows.Forms.TextBox
        Me.txtOrderedByState = New System.Windows.Forms.TextBox
        Me.txtOrderedByCity = New System.Windows.Forms.TextBox
        Me.txtOrderedByStreet = New System.Windows.Forms.TextBox
        Me.txtOrderedByName = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtOrderedByContactName = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtConsigneeContactCode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtConsigneeZip = New System.Windows.Forms.TextBox
        Me.txtConsigneeCountry = New System.Windows.Forms.TextBox
        Me.txtConsigneeState = New System.Windows.Forms.TextBox
        Me.txtConsigneeCity = New System.Windows.Forms.TextBox
        Me.txtConsigneeStreet = New System.Windows.Forms.TextBox
        Me.txtConsigneeName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtConsigneeContactName = New System.Windows.Forms.TextBox
        Me.panShipper = New System.Windows.Forms.Panel
        Me.txtShipperContactCode = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtShipperZip = New System.Windows.Forms.TextBox
        Me.txtShipperCountry = New System.Windows.Forms.TextBox
        Me.txtShipperState = New System.Windows.Forms.TextBox
        Me.txtShipperCity = New System.Windows.Forms.TextBox
        Me.txtShipperStreet = New System.Windows.Forms.TextBox
        Me.txtShipperName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblContactName = New System.Windows.Forms.Label
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtShipperContactName = New System.Windows.Forms.TextBox
        Me.fraMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panShipper.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.lnkAccept)
        Me.fraMain.Controls.Add(Me.lnkDecline)
        Me.fraMain.Controls.Add(Me.txtNote)
        Me.fraMain.Controls.Add(Me.Label16)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtMessageID)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.txtTo)
        Me.fraMain.Controls.Add(Me.txtFrom)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(752, 72)
        Me.fraMain.TabIndex = 102
        Me.fraMain.TabStop = False
        '
        'lnkAccept
        '
        Me.lnkAccept.AutoSize = True
        Me.lnkAccept.Location = New System.Drawing.Point(648, 48)
        Me.lnkAccept.Name = "lnkAccept"
        Me.lnkAccept.Size = New System.Drawing.Size(39, 16)
        Me.lnkAccept.TabIndex = 109
        Me.lnkAccept.TabStop = True
        Me.lnkAccept.Text = "Accept"
        '
        'lnkDecline
        '
        Me.lnkDecline.AutoSize = True
        Me.lnkDecline.Location = New System.Drawing.Point(696, 48)
        Me.lnkDecline.Name = "lnkDecline"
        Me.lnkDecline.Size = New System.Drawing.Size(42, 16)
        Me.lnkDecline.TabIndex = 108
        Me.lnkDecline.TabStop = True
        Me.lnkDecline.Text = "Decline"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(64, 40)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.Size = New System.Drawing.Size(528, 20)
        Me.txtNote.TabIndex = 107
        Me.txtNote.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(32, 17)
        Me.Label16.TabIndex = 106
        Me.Label16.Text = "Note:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(608, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(21, 17)
        Me.Label3.TabIndex = 105
        Me.Label3.Text = "To:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMessageID
        '
        Me.txtMessageID.Location = New System.Drawing.Point(64, 16)
        Me.txtMessageID.Name = "txtMessageID"
        Me.txtMessageID.ReadOnly = True
        Me.txtMessageID.Size = New System.Drawing.Size(88, 20)
        Me.txtMessageID.TabIndex = 104
        Me.txtMessageID.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(20, 17)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "ID:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(632, 16)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ReadOnly = True
        Me.txtTo.Size = New System.Drawing.Size(112, 20)
        Me.txtTo.TabIndex = 102
        Me.txtTo.Text = ""
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(216, 16)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.ReadOnly = True
        Me.txtFrom.Size = New System.Drawing.Size(376, 20)
        Me.txtFrom.TabIndex = 99
        Me.txtFrom.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(176, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(34, 17)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "From:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.panShipper)
        Me.Panel1.Location = New System.Drawing.Point(8, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 504)
        Me.Panel1.TabIndex = 103
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(16, 388)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(43, 17)
        Me.Label34.TabIndex = 81
        Me.Label34.Text = "General"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.grdItems)
        Me.Panel6.Location = New System.Drawing.Point(8, 396)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(736, 100)
        Me.Panel6.TabIndex = 80
        '
        'grdItems
        '
        Me.grdItems.CaptionVisible = False
        Me.grdItems.DataMember = ""
        Me.grdItems.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdItems.Location = New System.Drawing.Point(8, 8)
        Me.grdItems.Name = "grdItems"
        Me.grdItems.Size = New System.Drawing.Size(720, 88)
        Me.grdItems.TabIndex = 43
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.lblDropoffDate)
        Me.Panel5.Controls.Add(Me.txtDropoffDate)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.txtPickupDate)
        Me.Panel5.Location = New System.Drawing.Point(8, 352)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(736, 34)
        Me.Panel5.TabIndex = 79
        '
        'lblDropoffDate
        '
        Me.lblDropoffDate.AutoSize = True
        Me.lblDropoffDate.BackColor = System.Drawing.Color.White
        Me.lblDropoffDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDropoffDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDropoffDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDropoffDate.Location = New System.Drawing.Point(384, 8)
        Me.lblDropoffDate.Name = "lblDropoffDate"
        Me.lblDropoffDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDropoffDate.Size = New System.Drawing.Size(46, 17)
        Me.lblDropoffDate.TabIndex = 200
        Me.lblDropoffDate.Text = "Dropoff:"
        Me.lblDropoffDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDropoffDate
        '
        Me.txtDropoffDate.AutoSize = False
        Me.txtDropoffDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDropoffDate.Location = New System.Drawing.Point(440, 8)
        Me.txtDropoffDate.Name = "txtDropoffDate"
        Me.txtDropoffDate.Size = New System.Drawing.Size(288, 19)
        Me.txtDropoffDate.TabIndex = 199
        Me.txtDropoffDate.Text = ""
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(40, 17)
        Me.Label33.TabIndex = 198
        Me.Label33.Text = "Pickup:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPickupDate
        '
        Me.txtPickupDate.AutoSize = False
        Me.txtPickupDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPickupDate.Location = New System.Drawing.Point(64, 8)
        Me.txtPickupDate.Name = "txtPickupDate"
        Me.txtPickupDate.Size = New System.Drawing.Size(288, 19)
        Me.txtPickupDate.TabIndex = 197
        Me.txtPickupDate.Text = ""
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(16, 176)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(43, 17)
        Me.Label24.TabIndex = 78
        Me.Label24.Text = "General"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtMOP)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.tfdecMileage)
        Me.Panel4.Controls.Add(Me.txtComments)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.txtOrderContactPersonPhone)
        Me.Panel4.Controls.Add(Me.txtBOLNumber)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.txtOrderNumber)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.txtOrderContactPersonName)
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel4.Location = New System.Drawing.Point(8, 184)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(360, 160)
        Me.Panel4.TabIndex = 77
        '
        'txtMOP
        '
        Me.txtMOP.AutoSize = False
        Me.txtMOP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMOP.Location = New System.Drawing.Point(64, 56)
        Me.txtMOP.Name = "txtMOP"
        Me.txtMOP.Size = New System.Drawing.Size(120, 19)
        Me.txtMOP.TabIndex = 193
        Me.txtMOP.Text = ""
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.White
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(192, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(32, 16)
        Me.Label25.TabIndex = 192
        Me.Label25.Text = "Dist:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.AutoSize = False
        Me.tfdecMileage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(235, 56)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 2
        Me.tfdecMileage.Size = New System.Drawing.Size(56, 19)
        Me.tfdecMileage.TabIndex = 183
        Me.tfdecMileage.Text = "0.00"
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtComments
        '
        Me.txtComments.AutoSize = False
        Me.txtComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComments.Location = New System.Drawing.Point(63, 80)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(289, 72)
        Me.txtComments.TabIndex = 184
        Me.txtComments.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(61, 17)
        Me.Label26.TabIndex = 191
        Me.Label26.Text = "Comments:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(52, 17)
        Me.Label28.TabIndex = 189
        Me.Label28.Text = "Payment:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(192, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(39, 17)
        Me.Label29.TabIndex = 188
        Me.Label29.Text = "Phone:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonPhone
        '
        Me.txtOrderContactPersonPhone.AutoSize = False
        Me.txtOrderContactPersonPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderContactPersonPhone.Location = New System.Drawing.Point(235, 32)
        Me.txtOrderContactPersonPhone.Name = "txtOrderContactPersonPhone"
        Me.txtOrderContactPersonPhone.Size = New System.Drawing.Size(117, 19)
        Me.txtOrderContactPersonPhone.TabIndex = 180
        Me.txtOrderContactPersonPhone.Text = ""
        '
        'txtBOLNumber
        '
        Me.txtBOLNumber.AutoSize = False
        Me.txtBOLNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBOLNumber.Location = New System.Drawing.Point(235, 8)
        Me.txtBOLNumber.Name = "txtBOLNumber"
        Me.txtBOLNumber.Size = New System.Drawing.Size(117, 19)
        Me.txtBOLNumber.TabIndex = 178
        Me.txtBOLNumber.Text = ""
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(192, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(40, 15)
        Me.Label30.TabIndex = 187
        Me.Label30.Text = "BOL #:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderNumber
        '
        Me.txtOrderNumber.AutoSize = False
        Me.txtOrderNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderNumber.Location = New System.Drawing.Point(64, 8)
        Me.txtOrderNumber.Name = "txtOrderNumber"
        Me.txtOrderNumber.Size = New System.Drawing.Size(120, 19)
        Me.txtOrderNumber.TabIndex = 177
        Me.txtOrderNumber.Text = ""
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.White
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(48, 15)
        Me.Label31.TabIndex = 186
        Me.Label31.Text = "Order #:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(46, 17)
        Me.Label32.TabIndex = 185
        Me.Label32.Text = "Contact:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderContactPersonName
        '
        Me.txtOrderContactPersonName.AutoSize = False
        Me.txtOrderContactPersonName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderContactPersonName.Location = New System.Drawing.Point(64, 32)
        Me.txtOrderContactPersonName.Name = "txtOrderContactPersonName"
        Me.txtOrderContactPersonName.Size = New System.Drawing.Size(120, 19)
        Me.txtOrderContactPersonName.TabIndex = 179
        Me.txtOrderContactPersonName.Text = ""
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(16, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(61, 17)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Ordered By"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtOrderedByContactCode)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txtOrderedByZip)
        Me.Panel3.Controls.Add(Me.txtOrderedByCountry)
        Me.Panel3.Controls.Add(Me.txtOrderedByState)
        Me.Panel3.Controls.Add(Me.txtOrderedByCity)
        Me.Panel3.Controls.Add(Me.txtOrderedByStreet)
        Me.Panel3.Controls.Add(Me.txtOrderedByName)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.txtOrderedByContactName)
        Me.Panel3.Location = New System.Drawing.Point(8, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(360, 160)
        Me.Panel3.TabIndex = 75
        '
        'txtOrderedByContactCode
        '
        Me.txtOrderedByContactCode.BackColor = System.Drawing.Color.White
        Me.txtOrderedByContactCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByContactCode.Location = New System.Drawing.Point(63, 9)
        Me.txtOrderedByContactCode.Name = "txtOrderedByContactCode"
        Me.txtOrderedByContactCode.ReadOnly = True
        Me.txtOrderedByContactCode.Size = New System.Drawing.Size(88, 20)
        Me.txtOrderedByContactCode.TabIndex = 87
        Me.txtOrderedByContactCode.TabStop = False
        Me.txtOrderedByContactCode.Text = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(7, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(48, 17)
        Me.Label17.TabIndex = 86
        Me.Label17.Text = "Code:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderedByZip
        '
        Me.txtOrderedByZip.BackColor = System.Drawing.Color.White
        Me.txtOrderedByZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByZip.Location = New System.Drawing.Point(271, 129)
        Me.txtOrderedByZip.Name = "txtOrderedByZip"
        Me.txtOrderedByZip.ReadOnly = True
        Me.txtOrderedByZip.Size = New System.Drawing.Size(80, 20)
        Me.txtOrderedByZip.TabIndex = 79
        Me.txtOrderedByZip.TabStop = False
        Me.txtOrderedByZip.Text = ""
        '
        'txtOrderedByCountry
        '
        Me.txtOrderedByCountry.BackColor = System.Drawing.Color.White
        Me.txtOrderedByCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByCountry.Location = New System.Drawing.Point(63, 129)
        Me.txtOrderedByCountry.Name = "txtOrderedByCountry"
        Me.txtOrderedByCountry.ReadOnly = True
        Me.txtOrderedByCountry.Size = New System.Drawing.Size(120, 20)
        Me.txtOrderedByCountry.TabIndex = 78
        Me.txtOrderedByCountry.TabStop = False
        Me.txtOrderedByCountry.Text = ""
        '
        'txtOrderedByState
        '
        Me.txtOrderedByState.BackColor = System.Drawing.Color.White
        Me.txtOrderedByState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByState.Location = New System.Drawing.Point(271, 105)
        Me.txtOrderedByState.Name = "txtOrderedByState"
        Me.txtOrderedByState.ReadOnly = True
        Me.txtOrderedByState.Size = New System.Drawing.Size(80, 20)
        Me.txtOrderedByState.TabIndex = 77
        Me.txtOrderedByState.TabStop = False
        Me.txtOrderedByState.Text = ""
        '
        'txtOrderedByCity
        '
        Me.txtOrderedByCity.BackColor = System.Drawing.Color.White
        Me.txtOrderedByCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByCity.Location = New System.Drawing.Point(63, 105)
        Me.txtOrderedByCity.Name = "txtOrderedByCity"
        Me.txtOrderedByCity.ReadOnly = True
        Me.txtOrderedByCity.Size = New System.Drawing.Size(120, 20)
        Me.txtOrderedByCity.TabIndex = 76
        Me.txtOrderedByCity.TabStop = False
        Me.txtOrderedByCity.Text = ""
        '
        'txtOrderedByStreet
        '
        Me.txtOrderedByStreet.BackColor = System.Drawing.Color.White
        Me.txtOrderedByStreet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByStreet.Location = New System.Drawing.Point(63, 57)
        Me.txtOrderedByStreet.Multiline = True
        Me.txtOrderedByStreet.Name = "txtOrderedByStreet"
        Me.txtOrderedByStreet.ReadOnly = True
        Me.txtOrderedByStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtOrderedByStreet.TabIndex = 75
        Me.txtOrderedByStreet.TabStop = False
        Me.txtOrderedByStreet.Text = ""
        '
        'txtOrderedByName
        '
        Me.txtOrderedByName.BackColor = System.Drawing.Color.White
        Me.txtOrderedByName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByName.Location = New System.Drawing.Point(63, 33)
        Me.txtOrderedByName.Name = "txtOrderedByName"
        Me.txtOrderedByName.ReadOnly = True
        Me.txtOrderedByName.Size = New System.Drawing.Size(288, 20)
        Me.txtOrderedByName.TabIndex = 74
        Me.txtOrderedByName.TabStop = False
        Me.txtOrderedByName.Text = ""
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(7, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(48, 17)
        Me.Label18.TabIndex = 85
        Me.Label18.Text = "Country:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(7, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(48, 17)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Name:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(7, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(48, 17)
        Me.Label20.TabIndex = 83
        Me.Label20.Text = "Street:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(7, 105)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(48, 17)
        Me.Label21.TabIndex = 82
        Me.Label21.Text = "City:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(191, 105)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(70, 17)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "State/Locale:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(191, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(78, 17)
        Me.Label23.TabIndex = 80
        Me.Label23.Text = "Zip/Post Code:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOrderedByContactName
        '
        Me.txtOrderedByContactName.BackColor = System.Drawing.Color.White
        Me.txtOrderedByContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOrderedByContactName.Location = New System.Drawing.Point(159, 9)
        Me.txtOrderedByContactName.Name = "txtOrderedByContactName"
        Me.txtOrderedByContactName.ReadOnly = True
        Me.txtOrderedByContactName.Size = New System.Drawing.Size(192, 20)
        Me.txtOrderedByContactName.TabIndex = 73
        Me.txtOrderedByContactName.TabStop = False
        Me.txtOrderedByContactName.Text = ""
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(392, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(42, 17)
        Me.Label14.TabIndex = 74
        Me.Label14.Text = "Shipper"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(392, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(56, 17)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "Consignee"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtConsigneeContactCode)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtConsigneeZip)
        Me.Panel2.Controls.Add(Me.txtConsigneeCountry)
        Me.Panel2.Controls.Add(Me.txtConsigneeState)
        Me.Panel2.Controls.Add(Me.txtConsigneeCity)
        Me.Panel2.Controls.Add(Me.txtConsigneeStreet)
        Me.Panel2.Controls.Add(Me.txtConsigneeName)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtConsigneeContactName)
        Me.Panel2.Location = New System.Drawing.Point(384, 184)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 160)
        Me.Panel2.TabIndex = 60
        '
        'txtConsigneeContactCode
        '
        Me.txtConsigneeContactCode.BackColor = System.Drawing.Color.White
        Me.txtConsigneeContactCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeContactCode.Location = New System.Drawing.Point(64, 8)
        Me.txtConsigneeContactCode.Name = "txtConsigneeContactCode"
        Me.txtConsigneeContactCode.ReadOnly = True
        Me.txtConsigneeContactCode.Size = New System.Drawing.Size(88, 20)
        Me.txtConsigneeContactCode.TabIndex = 72
        Me.txtConsigneeContactCode.TabStop = False
        Me.txtConsigneeContactCode.Text = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 17)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Code:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeZip
        '
        Me.txtConsigneeZip.BackColor = System.Drawing.Color.White
        Me.txtConsigneeZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeZip.Location = New System.Drawing.Point(272, 128)
        Me.txtConsigneeZip.Name = "txtConsigneeZip"
        Me.txtConsigneeZip.ReadOnly = True
        Me.txtConsigneeZip.Size = New System.Drawing.Size(80, 20)
        Me.txtConsigneeZip.TabIndex = 64
        Me.txtConsigneeZip.TabStop = False
        Me.txtConsigneeZip.Text = ""
        '
        'txtConsigneeCountry
        '
        Me.txtConsigneeCountry.BackColor = System.Drawing.Color.White
        Me.txtConsigneeCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeCountry.Location = New System.Drawing.Point(64, 128)
        Me.txtConsigneeCountry.Name = "txtConsigneeCountry"
        Me.txtConsigneeCountry.ReadOnly = True
        Me.txtConsigneeCountry.Size = New System.Drawing.Size(120, 20)
        Me.txtConsigneeCountry.TabIndex = 63
        Me.txtConsigneeCountry.TabStop = False
        Me.txtConsigneeCountry.Text = ""
        '
        'txtConsigneeState
        '
        Me.txtConsigneeState.BackColor = System.Drawing.Color.White
        Me.txtConsigneeState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeState.Location = New System.Drawing.Point(272, 104)
        Me.txtConsigneeState.Name = "txtConsigneeState"
        Me.txtConsigneeState.ReadOnly = True
        Me.txtConsigneeState.Size = New System.Drawing.Size(80, 20)
        Me.txtConsigneeState.TabIndex = 62
        Me.txtConsigneeState.TabStop = False
        Me.txtConsigneeState.Text = ""
        '
        'txtConsigneeCity
        '
        Me.txtConsigneeCity.BackColor = System.Drawing.Color.White
        Me.txtConsigneeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeCity.Location = New System.Drawing.Point(64, 104)
        Me.txtConsigneeCity.Name = "txtConsigneeCity"
        Me.txtConsigneeCity.ReadOnly = True
        Me.txtConsigneeCity.Size = New System.Drawing.Size(120, 20)
        Me.txtConsigneeCity.TabIndex = 61
        Me.txtConsigneeCity.TabStop = False
        Me.txtConsigneeCity.Text = ""
        '
        'txtConsigneeStreet
        '
        Me.txtConsigneeStreet.BackColor = System.Drawing.Color.White
        Me.txtConsigneeStreet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeStreet.Location = New System.Drawing.Point(64, 56)
        Me.txtConsigneeStreet.Multiline = True
        Me.txtConsigneeStreet.Name = "txtConsigneeStreet"
        Me.txtConsigneeStreet.ReadOnly = True
        Me.txtConsigneeStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtConsigneeStreet.TabIndex = 60
        Me.txtConsigneeStreet.TabStop = False
        Me.txtConsigneeStreet.Text = ""
        '
        'txtConsigneeName
        '
        Me.txtConsigneeName.BackColor = System.Drawing.Color.White
        Me.txtConsigneeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeName.Location = New System.Drawing.Point(64, 32)
        Me.txtConsigneeName.Name = "txtConsigneeName"
        Me.txtConsigneeName.ReadOnly = True
        Me.txtConsigneeName.Size = New System.Drawing.Size(288, 20)
        Me.txtConsigneeName.TabIndex = 59
        Me.txtConsigneeName.TabStop = False
        Me.txtConsigneeName.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(48, 17)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Country:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(48, 17)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Name:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(48, 17)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Street:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "City:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(192, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(70, 17)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "State/Locale:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(192, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(78, 17)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Zip/Post Code:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConsigneeContactName
        '
        Me.txtConsigneeContactName.BackColor = System.Drawing.Color.White
        Me.txtConsigneeContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConsigneeContactName.Location = New System.Drawing.Point(160, 8)
        Me.txtConsigneeContactName.Name = "txtConsigneeContactName"
        Me.txtConsigneeContactName.ReadOnly = True
        Me.txtConsigneeContactName.Size = New System.Drawing.Size(192, 20)
        Me.txtConsigneeContactName.TabIndex = 58
        Me.txtConsigneeContactName.TabStop = False
        Me.txtConsigneeContactName.Text = ""
        '
        'panShipper
        '
        Me.panShipper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panShipper.Controls.Add(Me.txtShipperContactCode)
        Me.panShipper.Controls.Add(Me.Label4)
        Me.panShipper.Controls.Add(Me.txtShipperZip)
        Me.panShipper.Controls.Add(Me.txtShipperCountry)
        Me.panShipper.Controls.Add(Me.txtShipperState)
        Me.panShipper.Controls.Add(Me.txtShipperCity)
        Me.panShipper.Controls.Add(Me.txtShipperStreet)
        Me.panShipper.Controls.Add(Me.txtShipperName)
        Me.panShipper.Controls.Add(Me.Label12)
        Me.panShipper.Controls.Add(Me.lblContactName)
        Me.panShipper.Controls.Add(Me.lblAddress1)
        Me.panShipper.Controls.Add(Me.lblCity)
        Me.panShipper.Controls.Add(Me.lblState)
        Me.panShipper.Controls.Add(Me.lblZip)
        Me.panShipper.Controls.Add(Me.txtShipperContactName)
        Me.panShipper.Location = New System.Drawing.Point(384, 8)
        Me.panShipper.Name = "panShipper"
        Me.panShipper.Size = New System.Drawing.Size(360, 160)
        Me.panShipper.TabIndex = 59
        '
        'txtShipperContactCode
        '
        Me.txtShipperContactCode.BackColor = System.Drawing.Color.White
        Me.txtShipperContactCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperContactCode.Location = New System.Drawing.Point(64, 8)
        Me.txtShipperContactCode.Name = "txtShipperContactCode"
        Me.txtShipperContactCode.ReadOnly = True
        Me.txtShipperContactCode.Size = New System.Drawing.Size(88, 20)
        Me.txtShipperContactCode.TabIndex = 72
        Me.txtShipperContactCode.TabStop = False
        Me.txtShipperContactCode.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 17)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Code:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipperZip
        '
        Me.txtShipperZip.BackColor = System.Drawing.Color.White
        Me.txtShipperZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperZip.Location = New System.Drawing.Point(272, 128)
        Me.txtShipperZip.Name = "txtShipperZip"
        Me.txtShipperZip.ReadOnly = True
        Me.txtShipperZip.Size = New System.Drawing.Size(80, 20)
        Me.txtShipperZip.TabIndex = 64
        Me.txtShipperZip.TabStop = False
        Me.txtShipperZip.Text = ""
        '
        'txtShipperCountry
        '
        Me.txtShipperCountry.BackColor = System.Drawing.Color.White
        Me.txtShipperCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperCountry.Location = New System.Drawing.Point(64, 128)
        Me.txtShipperCountry.Name = "txtShipperCountry"
        Me.txtShipperCountry.ReadOnly = True
        Me.txtShipperCountry.Size = New System.Drawing.Size(120, 20)
        Me.txtShipperCountry.TabIndex = 63
        Me.txtShipperCountry.TabStop = False
        Me.txtShipperCountry.Text = ""
        '
        'txtShipperState
        '
        Me.txtShipperState.BackColor = System.Drawing.Color.White
        Me.txtShipperState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperState.Location = New System.Drawing.Point(272, 104)
        Me.txtShipperState.Name = "txtShipperState"
        Me.txtShipperState.ReadOnly = True
        Me.txtShipperState.Size = New System.Drawing.Size(80, 20)
        Me.txtShipperState.TabIndex = 62
        Me.txtShipperState.TabStop = False
        Me.txtShipperState.Text = ""
        '
        'txtShipperCity
        '
        Me.txtShipperCity.BackColor = System.Drawing.Color.White
        Me.txtShipperCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperCity.Location = New System.Drawing.Point(64, 104)
        Me.txtShipperCity.Name = "txtShipperCity"
        Me.txtShipperCity.ReadOnly = True
        Me.txtShipperCity.Size = New System.Drawing.Size(120, 20)
        Me.txtShipperCity.TabIndex = 61
        Me.txtShipperCity.TabStop = False
        Me.txtShipperCity.Text = ""
        '
        'txtShipperStreet
        '
        Me.txtShipperStreet.BackColor = System.Drawing.Color.White
        Me.txtShipperStreet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperStreet.Location = New System.Drawing.Point(64, 56)
        Me.txtShipperStreet.Multiline = True
        Me.txtShipperStreet.Name = "txtShipperStreet"
        Me.txtShipperStreet.ReadOnly = True
        Me.txtShipperStreet.Size = New System.Drawing.Size(288, 40)
        Me.txtShipperStreet.TabIndex = 60
        Me.txtShipperStreet.TabStop = False
        Me.txtShipperStreet.Text = ""
        '
        'txtShipperName
        '
        Me.txtShipperName.BackColor = System.Drawing.Color.White
        Me.txtShipperName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperName.Location = New System.Drawing.Point(64, 32)
        Me.txtShipperName.Name = "txtShipperName"
        Me.txtShipperName.ReadOnly = True
        Me.txtShipperName.Size = New System.Drawing.Size(288, 20)
        Me.txtShipperName.TabIndex = 59
        Me.txtShipperName.TabStop = False
        Me.txtShipperName.Text = ""
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(48, 17)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "Country:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.BackColor = System.Drawing.Color.White
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(8, 32)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(48, 17)
        Me.lblContactName.TabIndex = 69
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress1
        '
        Me.lblAddress1.BackColor = System.Drawing.Color.White
        Me.lblAddress1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress1.Location = New System.Drawing.Point(8, 56)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress1.Size = New System.Drawing.Size(48, 17)
        Me.lblAddress1.TabIndex = 68
        Me.lblAddress1.Text = "Street:"
        Me.lblAddress1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.BackColor = System.Drawing.Color.White
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(8, 104)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(48, 17)
        Me.lblCity.TabIndex = 67
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.BackColor = System.Drawing.Color.White
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Location = New System.Drawing.Point(192, 104)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(70, 17)
        Me.lblState.TabIndex = 66
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.BackColor = System.Drawing.Color.White
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZip.Location = New System.Drawing.Point(192, 128)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZip.Size = New System.Drawing.Size(78, 17)
        Me.lblZip.TabIndex = 65
        Me.lblZip.Text = "Zip/Post Code:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShipperContactName
        '
        Me.txtShipperContactName.BackColor = System.Drawing.Color.White
        Me.txtShipperContactName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtShipperContactName.Location = New System.Drawing.Point(160, 8)
        Me.txtShipperContactName.Name = "txtShipperContactName"
        Me.txtShipperContactName.ReadOnly = True
        Me.txtShipperContactName.Size = New System.Drawing.Size(192, 20)
        Me.txtShipperContactName.TabIndex = 58
        Me.txtShipperContactName.TabStop = False
        Me.txtShipperContactName.Text = ""
        '
        'frmMessageReaderOrderBid
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(770, 600)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(776, 504)
        Me.Name = "frmMessageReaderOrderBid"
        Me.Text = "Read Customer Order Bid Message"
        Me.fraMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.grdItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.panShipper.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
