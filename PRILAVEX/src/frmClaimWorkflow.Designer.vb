<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClaimWorkflow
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

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOK As System.Windows.Forms.LinkLabel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagInitiated As System.Windows.Forms.TabPage
    Friend WithEvents pagFiled As System.Windows.Forms.TabPage
    Friend WithEvents pagConfirmed As System.Windows.Forms.TabPage
    Friend WithEvents pagApproved As System.Windows.Forms.TabPage
    Friend WithEvents pagDenied As System.Windows.Forms.TabPage
    Friend WithEvents pagPaid As System.Windows.Forms.TabPage
    Friend WithEvents pagMailed As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents datInitiatedDate As ctlTFDate
    Friend WithEvents datFiledDate As ctlTFDate
    Friend WithEvents cboConfirmedMethod As System.Windows.Forms.ComboBox
    Public WithEvents txtConfirmedBy As ctlTFTextBox
    Friend WithEvents datConfirmedDate As ctlTFDate
    Public WithEvents txtApprovedBy As ctlTFTextBox
    Friend WithEvents datApprovedDate As ctlTFDate
    Public WithEvents tfdecApprovedAmount As ctlTFDecimal
    Public WithEvents txtDeniedNotes As ctlTFTextBox
    Public WithEvents txtDeniedBy As ctlTFTextBox
    Friend WithEvents datDeniedDate As ctlTFDate
    Public WithEvents tfdecDeniedAmount As ctlTFDecimal
    Friend WithEvents cboPaidMethod As System.Windows.Forms.ComboBox
    Public WithEvents txtPaidNotes As ctlTFTextBox
    Public WithEvents txtPaidReferenceNumber As ctlTFTextBox
    Public WithEvents tfdecPaidAmount As ctlTFDecimal
    Public WithEvents txtMailedNotes As ctlTFTextBox
    Friend WithEvents datMailedDate As ctlTFDate
    Friend WithEvents datPaidReferenceDate As ctlTFDate
    Public WithEvents txtApprovedNotes As ctlTFTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOK = New System.Windows.Forms.LinkLabel
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagInitiated = New System.Windows.Forms.TabPage
        Me.datInitiatedDate = New ctlTFDate
        Me.Label9 = New System.Windows.Forms.Label
        Me.pagFiled = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.datFiledDate = New ctlTFDate
        Me.pagConfirmed = New System.Windows.Forms.TabPage
        Me.cboConfirmedMethod = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtConfirmedBy = New ctlTFTextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.datConfirmedDate = New ctlTFDate
        Me.pagApproved = New System.Windows.Forms.TabPage
        Me.txtApprovedNotes = New ctlTFTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtApprovedBy = New ctlTFTextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.datApprovedDate = New ctlTFDate
        Me.tfdecApprovedAmount = New ctlTFDecimal
        Me.pagDenied = New System.Windows.Forms.TabPage
        Me.txtDeniedNotes = New ctlTFTextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDeniedBy = New ctlTFTextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.datDeniedDate = New ctlTFDate
        Me.tfdecDeniedAmount = New ctlTFDecimal
        Me.pagPaid = New System.Windows.Forms.TabPage
        Me.cboPaidMethod = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtPaidNotes = New ctlTFTextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtPaidReferenceNumber = New ctlTFTextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.datPaidReferenceDate = New ctlTFDate
        Me.tfdecPaidAmount = New ctlTFDecimal
        Me.pagMailed = New System.Windows.Forms.TabPage
        Me.txtMailedNotes = New ctlTFTextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.datMailedDate = New ctlTFDate
        Me.tabMain.SuspendLayout()
        Me.pagInitiated.SuspendLayout()
        Me.pagFiled.SuspendLayout()
        Me.pagConfirmed.SuspendLayout()
        Me.pagApproved.SuspendLayout()
        Me.pagDenied.SuspendLayout()
        Me.pagPaid.SuspendLayout()
        Me.pagMailed.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(344, 192)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOK
        '
        Me.lnkOK.AutoSize = True
        Me.lnkOK.Location = New System.Drawing.Point(320, 192)
        Me.lnkOK.Name = "lnkOK"
        Me.lnkOK.Size = New System.Drawing.Size(21, 16)
        Me.lnkOK.TabIndex = 1
        Me.lnkOK.TabStop = True
        Me.lnkOK.Text = "OK"
        Me.lnkOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagInitiated)
        Me.tabMain.Controls.Add(Me.pagFiled)
        Me.tabMain.Controls.Add(Me.pagConfirmed)
        Me.tabMain.Controls.Add(Me.pagApproved)
        Me.tabMain.Controls.Add(Me.pagDenied)
        Me.tabMain.Controls.Add(Me.pagPaid)
        Me.tabMain.Controls.Add(Me.pagMailed)
        Me.tabMain.Location = New System.Drawing.Point(8, 8)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(376, 176)
        Me.tabMain.TabIndex = 0
        '
        'pagInitiated
        '
        Me.pagInitiated.Controls.Add(Me.datInitiatedDate)
        Me.pagInitiated.Controls.Add(Me.Label9)
        Me.pagInitiated.Location = New System.Drawing.Point(4, 22)
        Me.pagInitiated.Name = "pagInitiated"
        Me.pagInitiated.Size = New System.Drawing.Size(368, 150)
        Me.pagInitiated.TabIndex = 0
        Me.pagInitiated.Text = "Initiated"
        '
        'datInitiatedDate
        '
        Me.datInitiatedDate.DateFormat = "MM/dd/yyyy"
        Me.datInitiatedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInitiatedDate.IntValue = 20021220
        Me.datInitiatedDate.Location = New System.Drawing.Point(64, 8)
        Me.datInitiatedDate.Name = "datInitiatedDate"
        Me.datInitiatedDate.ReadOnly = False
        Me.datInitiatedDate.Size = New System.Drawing.Size(88, 19)
        Me.datInitiatedDate.TabIndex = 1
        Me.datInitiatedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(32, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Date:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pagFiled
        '
        Me.pagFiled.Controls.Add(Me.Label10)
        Me.pagFiled.Controls.Add(Me.datFiledDate)
        Me.pagFiled.Location = New System.Drawing.Point(4, 22)
        Me.pagFiled.Name = "pagFiled"
        Me.pagFiled.Size = New System.Drawing.Size(368, 150)
        Me.pagFiled.TabIndex = 1
        Me.pagFiled.Text = "Filed"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(32, 17)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datFiledDate
        '
        Me.datFiledDate.DateFormat = "MM/dd/yyyy"
        Me.datFiledDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFiledDate.IntValue = 20021220
        Me.datFiledDate.Location = New System.Drawing.Point(64, 8)
        Me.datFiledDate.Name = "datFiledDate"
        Me.datFiledDate.ReadOnly = False
        Me.datFiledDate.Size = New System.Drawing.Size(88, 19)
        Me.datFiledDate.TabIndex = 7
        Me.datFiledDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'pagConfirmed
        '
        Me.pagConfirmed.Controls.Add(Me.cboConfirmedMethod)
        Me.pagConfirmed.Controls.Add(Me.Label13)
        Me.pagConfirmed.Controls.Add(Me.Label12)
        Me.pagConfirmed.Controls.Add(Me.txtConfirmedBy)
        Me.pagConfirmed.Controls.Add(Me.Label11)
        Me.pagConfirmed.Controls.Add(Me.datConfirmedDate)
        Me.pagConfirmed.Location = New System.Drawing.Point(4, 22)
        Me.pagConfirmed.Name = "pagConfirmed"
        Me.pagConfirmed.Size = New System.Drawing.Size(368, 150)
        Me.pagConfirmed.TabIndex = 2
        Me.pagConfirmed.Text = "Confirmed"
        '
        'cboConfirmedMethod
        '
        Me.cboConfirmedMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConfirmedMethod.Location = New System.Drawing.Point(64, 56)
        Me.cboConfirmedMethod.Name = "cboConfirmedMethod"
        Me.cboConfirmedMethod.Size = New System.Drawing.Size(184, 21)
        Me.cboConfirmedMethod.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(45, 17)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "Method:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(20, 17)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "By:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtConfirmedBy
        '
        Me.txtConfirmedBy.AcceptsReturn = True
        Me.txtConfirmedBy.AlwaysReadOnly = False
        Me.txtConfirmedBy.AutoSize = False
        Me.txtConfirmedBy.BackColor = System.Drawing.SystemColors.Window
        Me.txtConfirmedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConfirmedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConfirmedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConfirmedBy.Location = New System.Drawing.Point(64, 32)
        Me.txtConfirmedBy.MaxLength = 0
        Me.txtConfirmedBy.Name = "txtConfirmedBy"
        Me.txtConfirmedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConfirmedBy.Size = New System.Drawing.Size(184, 19)
        Me.txtConfirmedBy.TabIndex = 1
        Me.txtConfirmedBy.Text = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(32, 17)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Date:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datConfirmedDate
        '
        Me.datConfirmedDate.DateFormat = "MM/dd/yyyy"
        Me.datConfirmedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datConfirmedDate.IntValue = 20021220
        Me.datConfirmedDate.Location = New System.Drawing.Point(64, 8)
        Me.datConfirmedDate.Name = "datConfirmedDate"
        Me.datConfirmedDate.ReadOnly = False
        Me.datConfirmedDate.Size = New System.Drawing.Size(88, 19)
        Me.datConfirmedDate.TabIndex = 0
        Me.datConfirmedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'pagApproved
        '
        Me.pagApproved.Controls.Add(Me.txtApprovedNotes)
        Me.pagApproved.Controls.Add(Me.Label17)
        Me.pagApproved.Controls.Add(Me.Label14)
        Me.pagApproved.Controls.Add(Me.Label15)
        Me.pagApproved.Controls.Add(Me.txtApprovedBy)
        Me.pagApproved.Controls.Add(Me.Label16)
        Me.pagApproved.Controls.Add(Me.datApprovedDate)
        Me.pagApproved.Controls.Add(Me.tfdecApprovedAmount)
        Me.pagApproved.Location = New System.Drawing.Point(4, 22)
        Me.pagApproved.Name = "pagApproved"
        Me.pagApproved.Size = New System.Drawing.Size(368, 150)
        Me.pagApproved.TabIndex = 3
        Me.pagApproved.Text = "Approved"
        '
        'txtApprovedNotes
        '
        Me.txtApprovedNotes.AcceptsReturn = True
        Me.txtApprovedNotes.AlwaysReadOnly = False
        Me.txtApprovedNotes.AutoSize = False
        Me.txtApprovedNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtApprovedNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApprovedNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApprovedNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApprovedNotes.Location = New System.Drawing.Point(64, 80)
        Me.txtApprovedNotes.MaxLength = 0
        Me.txtApprovedNotes.Multiline = True
        Me.txtApprovedNotes.Name = "txtApprovedNotes"
        Me.txtApprovedNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApprovedNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtApprovedNotes.Size = New System.Drawing.Size(296, 64)
        Me.txtApprovedNotes.TabIndex = 3
        Me.txtApprovedNotes.Text = ""
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(37, 17)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Notes:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(47, 17)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Amount:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(20, 17)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "By:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtApprovedBy
        '
        Me.txtApprovedBy.AcceptsReturn = True
        Me.txtApprovedBy.AlwaysReadOnly = False
        Me.txtApprovedBy.AutoSize = False
        Me.txtApprovedBy.BackColor = System.Drawing.SystemColors.Window
        Me.txtApprovedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtApprovedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApprovedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtApprovedBy.Location = New System.Drawing.Point(64, 32)
        Me.txtApprovedBy.MaxLength = 0
        Me.txtApprovedBy.Name = "txtApprovedBy"
        Me.txtApprovedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtApprovedBy.Size = New System.Drawing.Size(184, 19)
        Me.txtApprovedBy.TabIndex = 1
        Me.txtApprovedBy.Text = ""
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(32, 17)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Date:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datApprovedDate
        '
        Me.datApprovedDate.DateFormat = "MM/dd/yyyy"
        Me.datApprovedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datApprovedDate.IntValue = 20021220
        Me.datApprovedDate.Location = New System.Drawing.Point(64, 8)
        Me.datApprovedDate.Name = "datApprovedDate"
        Me.datApprovedDate.ReadOnly = False
        Me.datApprovedDate.Size = New System.Drawing.Size(88, 19)
        Me.datApprovedDate.TabIndex = 0
        Me.datApprovedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'tfdecApprovedAmount
        '
        Me.tfdecApprovedAmount.AcceptsReturn = True
        Me.tfdecApprovedAmount.AlwaysReadOnly = False
        Me.tfdecApprovedAmount.AutoSize = False
        Me.tfdecApprovedAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecApprovedAmount.ClearOnZero = False
        Me.tfdecApprovedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecApprovedAmount.DecimalCharacter = "."
        Me.tfdecApprovedAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecApprovedAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecApprovedAmount.Location = New System.Drawing.Point(64, 56)
        Me.tfdecApprovedAmount.MaxLength = 0
        Me.tfdecApprovedAmount.Name = "tfdecApprovedAmount"
        Me.tfdecApprovedAmount.NumberOfDecimals = 2
        Me.tfdecApprovedAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecApprovedAmount.Size = New System.Drawing.Size(56, 19)
        Me.tfdecApprovedAmount.TabIndex = 2
        Me.tfdecApprovedAmount.Text = "0.00"
        Me.tfdecApprovedAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'pagDenied
        '
        Me.pagDenied.Controls.Add(Me.txtDeniedNotes)
        Me.pagDenied.Controls.Add(Me.Label22)
        Me.pagDenied.Controls.Add(Me.Label23)
        Me.pagDenied.Controls.Add(Me.Label24)
        Me.pagDenied.Controls.Add(Me.txtDeniedBy)
        Me.pagDenied.Controls.Add(Me.Label25)
        Me.pagDenied.Controls.Add(Me.datDeniedDate)
        Me.pagDenied.Controls.Add(Me.tfdecDeniedAmount)
        Me.pagDenied.Location = New System.Drawing.Point(4, 22)
        Me.pagDenied.Name = "pagDenied"
        Me.pagDenied.Size = New System.Drawing.Size(368, 150)
        Me.pagDenied.TabIndex = 4
        Me.pagDenied.Text = "Denied"
        '
        'txtDeniedNotes
        '
        Me.txtDeniedNotes.AcceptsReturn = True
        Me.txtDeniedNotes.AlwaysReadOnly = False
        Me.txtDeniedNotes.AutoSize = False
        Me.txtDeniedNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeniedNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeniedNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeniedNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeniedNotes.Location = New System.Drawing.Point(64, 80)
        Me.txtDeniedNotes.MaxLength = 0
        Me.txtDeniedNotes.Multiline = True
        Me.txtDeniedNotes.Name = "txtDeniedNotes"
        Me.txtDeniedNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeniedNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeniedNotes.Size = New System.Drawing.Size(296, 64)
        Me.txtDeniedNotes.TabIndex = 3
        Me.txtDeniedNotes.Text = ""
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(8, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(37, 17)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Notes:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(47, 17)
        Me.Label23.TabIndex = 35
        Me.Label23.Text = "Amount:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(20, 17)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "By:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDeniedBy
        '
        Me.txtDeniedBy.AcceptsReturn = True
        Me.txtDeniedBy.AlwaysReadOnly = False
        Me.txtDeniedBy.AutoSize = False
        Me.txtDeniedBy.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeniedBy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeniedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeniedBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeniedBy.Location = New System.Drawing.Point(64, 32)
        Me.txtDeniedBy.MaxLength = 0
        Me.txtDeniedBy.Name = "txtDeniedBy"
        Me.txtDeniedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeniedBy.Size = New System.Drawing.Size(184, 19)
        Me.txtDeniedBy.TabIndex = 1
        Me.txtDeniedBy.Text = ""
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(32, 17)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Date:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datDeniedDate
        '
        Me.datDeniedDate.DateFormat = "MM/dd/yyyy"
        Me.datDeniedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datDeniedDate.IntValue = 20021220
        Me.datDeniedDate.Location = New System.Drawing.Point(64, 8)
        Me.datDeniedDate.Name = "datDeniedDate"
        Me.datDeniedDate.ReadOnly = False
        Me.datDeniedDate.Size = New System.Drawing.Size(88, 19)
        Me.datDeniedDate.TabIndex = 0
        Me.datDeniedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'tfdecDeniedAmount
        '
        Me.tfdecDeniedAmount.AcceptsReturn = True
        Me.tfdecDeniedAmount.AlwaysReadOnly = False
        Me.tfdecDeniedAmount.AutoSize = False
        Me.tfdecDeniedAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecDeniedAmount.ClearOnZero = False
        Me.tfdecDeniedAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecDeniedAmount.DecimalCharacter = "."
        Me.tfdecDeniedAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecDeniedAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecDeniedAmount.Location = New System.Drawing.Point(64, 56)
        Me.tfdecDeniedAmount.MaxLength = 0
        Me.tfdecDeniedAmount.Name = "tfdecDeniedAmount"
        Me.tfdecDeniedAmount.NumberOfDecimals = 2
        Me.tfdecDeniedAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecDeniedAmount.Size = New System.Drawing.Size(56, 19)
        Me.tfdecDeniedAmount.TabIndex = 2
        Me.tfdecDeniedAmount.Text = "0.00"
        Me.tfdecDeniedAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'pagPaid
        '
        Me.pagPaid.Controls.Add(Me.cboPaidMethod)
        Me.pagPaid.Controls.Add(Me.Label30)
        Me.pagPaid.Controls.Add(Me.txtPaidNotes)
        Me.pagPaid.Controls.Add(Me.Label26)
        Me.pagPaid.Controls.Add(Me.Label27)
        Me.pagPaid.Controls.Add(Me.Label28)
        Me.pagPaid.Controls.Add(Me.txtPaidReferenceNumber)
        Me.pagPaid.Controls.Add(Me.Label29)
        Me.pagPaid.Controls.Add(Me.datPaidReferenceDate)
        Me.pagPaid.Controls.Add(Me.tfdecPaidAmount)
        Me.pagPaid.Location = New System.Drawing.Point(4, 22)
        Me.pagPaid.Name = "pagPaid"
        Me.pagPaid.Size = New System.Drawing.Size(368, 150)
        Me.pagPaid.TabIndex = 5
        Me.pagPaid.Text = "Paid"
        '
        'cboPaidMethod
        '
        Me.cboPaidMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaidMethod.Location = New System.Drawing.Point(184, 56)
        Me.cboPaidMethod.Name = "cboPaidMethod"
        Me.cboPaidMethod.Size = New System.Drawing.Size(64, 21)
        Me.cboPaidMethod.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(128, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(45, 17)
        Me.Label30.TabIndex = 46
        Me.Label30.Text = "Method:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaidNotes
        '
        Me.txtPaidNotes.AcceptsReturn = True
        Me.txtPaidNotes.AlwaysReadOnly = False
        Me.txtPaidNotes.AutoSize = False
        Me.txtPaidNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaidNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPaidNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPaidNotes.Location = New System.Drawing.Point(64, 80)
        Me.txtPaidNotes.MaxLength = 0
        Me.txtPaidNotes.Multiline = True
        Me.txtPaidNotes.Name = "txtPaidNotes"
        Me.txtPaidNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPaidNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPaidNotes.Size = New System.Drawing.Size(296, 64)
        Me.txtPaidNotes.TabIndex = 4
        Me.txtPaidNotes.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(37, 17)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "Notes:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 56)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(47, 17)
        Me.Label27.TabIndex = 43
        Me.Label27.Text = "Amount:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(37, 17)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Ref #:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaidReferenceNumber
        '
        Me.txtPaidReferenceNumber.AcceptsReturn = True
        Me.txtPaidReferenceNumber.AlwaysReadOnly = False
        Me.txtPaidReferenceNumber.AutoSize = False
        Me.txtPaidReferenceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaidReferenceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPaidReferenceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidReferenceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPaidReferenceNumber.Location = New System.Drawing.Point(64, 32)
        Me.txtPaidReferenceNumber.MaxLength = 0
        Me.txtPaidReferenceNumber.Name = "txtPaidReferenceNumber"
        Me.txtPaidReferenceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPaidReferenceNumber.Size = New System.Drawing.Size(184, 19)
        Me.txtPaidReferenceNumber.TabIndex = 1
        Me.txtPaidReferenceNumber.Text = ""
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(32, 17)
        Me.Label29.TabIndex = 40
        Me.Label29.Text = "Date:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPaidReferenceDate
        '
        Me.datPaidReferenceDate.DateFormat = "MM/dd/yyyy"
        Me.datPaidReferenceDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaidReferenceDate.IntValue = 20021220
        Me.datPaidReferenceDate.Location = New System.Drawing.Point(64, 8)
        Me.datPaidReferenceDate.Name = "datPaidReferenceDate"
        Me.datPaidReferenceDate.ReadOnly = False
        Me.datPaidReferenceDate.Size = New System.Drawing.Size(88, 19)
        Me.datPaidReferenceDate.TabIndex = 0
        Me.datPaidReferenceDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'tfdecPaidAmount
        '
        Me.tfdecPaidAmount.AcceptsReturn = True
        Me.tfdecPaidAmount.AlwaysReadOnly = False
        Me.tfdecPaidAmount.AutoSize = False
        Me.tfdecPaidAmount.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecPaidAmount.ClearOnZero = False
        Me.tfdecPaidAmount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecPaidAmount.DecimalCharacter = "."
        Me.tfdecPaidAmount.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecPaidAmount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecPaidAmount.Location = New System.Drawing.Point(64, 56)
        Me.tfdecPaidAmount.MaxLength = 0
        Me.tfdecPaidAmount.Name = "tfdecPaidAmount"
        Me.tfdecPaidAmount.NumberOfDecimals = 2
        Me.tfdecPaidAmount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecPaidAmount.Size = New System.Drawing.Size(56, 19)
        Me.tfdecPaidAmount.TabIndex = 2
        Me.tfdecPaidAmount.Text = "0.00"
        Me.tfdecPaidAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'pagMailed
        '
        Me.pagMailed.Controls.Add(Me.txtMailedNotes)
        Me.pagMailed.Controls.Add(Me.Label31)
        Me.pagMailed.Controls.Add(Me.Label34)
        Me.pagMailed.Controls.Add(Me.datMailedDate)
        Me.pagMailed.Location = New System.Drawing.Point(4, 22)
        Me.pagMailed.Name = "pagMailed"
        Me.pagMailed.Size = New System.Drawing.Size(368, 150)
        Me.pagMailed.TabIndex = 6
        Me.pagMailed.Text = "Mailed"
        '
        'txtMailedNotes
        '
        Me.txtMailedNotes.AcceptsReturn = True
        Me.txtMailedNotes.AlwaysReadOnly = False
        Me.txtMailedNotes.AutoSize = False
        Me.txtMailedNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtMailedNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMailedNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMailedNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMailedNotes.Location = New System.Drawing.Point(64, 33)
        Me.txtMailedNotes.MaxLength = 0
        Me.txtMailedNotes.Multiline = True
        Me.txtMailedNotes.Name = "txtMailedNotes"
        Me.txtMailedNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMailedNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMailedNotes.Size = New System.Drawing.Size(296, 64)
        Me.txtMailedNotes.TabIndex = 1
        Me.txtMailedNotes.Text = ""
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(37, 17)
        Me.Label31.TabIndex = 52
        Me.Label31.Text = "Notes:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(32, 17)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "Date:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datMailedDate
        '
        Me.datMailedDate.DateFormat = "MM/dd/yyyy"
        Me.datMailedDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datMailedDate.IntValue = 20021220
        Me.datMailedDate.Location = New System.Drawing.Point(64, 8)
        Me.datMailedDate.Name = "datMailedDate"
        Me.datMailedDate.ReadOnly = False
        Me.datMailedDate.Size = New System.Drawing.Size(88, 19)
        Me.datMailedDate.TabIndex = 0
        Me.datMailedDate.Value = New Date(2002, 12, 20, 0, 0, 0, 0)
        '
        'frmClaimWorkflow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(394, 216)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lnkOK)
        Me.Controls.Add(Me.lnkCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClaimWorkflow"
        Me.Text = "Workflow"
        Me.tabMain.ResumeLayout(False)
        Me.pagInitiated.ResumeLayout(False)
        Me.pagFiled.ResumeLayout(False)
        Me.pagConfirmed.ResumeLayout(False)
        Me.pagApproved.ResumeLayout(False)
        Me.pagDenied.ResumeLayout(False)
        Me.pagPaid.ResumeLayout(False)
        Me.pagMailed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
