<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankAccounts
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

    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents lblSubAccountName As System.Windows.Forms.Label
    Friend WithEvents tflvwBankAccounts As ctlTFListview
    Friend WithEvents txtBankName As ctlTFTextBox
    Friend WithEvents lblBankName As System.Windows.Forms.Label
    Friend WithEvents lblRoutingNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfdecNextCheckNumber As ctlTFDecimal
    Friend WithEvents chkPrintCheckNumberFirst As System.Windows.Forms.CheckBox
    Friend WithEvents panBankAccount As System.Windows.Forms.Panel
    Friend WithEvents txtRoutingNumber As ctlTFTextBox
    Friend WithEvents txtAccountNumber As ctlTFTextBox
    Friend WithEvents txtAccountName As ctlTFTextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cboAPCheckReport As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tflvwBankAccounts = New ctlTFListview
        Me.panBankAccount = New System.Windows.Forms.Panel
        Me.chkPrintCheckNumberFirst = New System.Windows.Forms.CheckBox
        Me.tfdecNextCheckNumber = New ctlTFDecimal
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRoutingNumber = New ctlTFTextBox
        Me.lblAccountName = New System.Windows.Forms.Label
        Me.lblSubAccountName = New System.Windows.Forms.Label
        Me.txtAccountNumber = New ctlTFTextBox
        Me.txtBankName = New ctlTFTextBox
        Me.lblBankName = New System.Windows.Forms.Label
        Me.lblRoutingNumber = New System.Windows.Forms.Label
        Me.txtAccountName = New ctlTFTextBox
        Me.cboAPCheckReport = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.fraMain.SuspendLayout()
        Me.panBankAccount.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkAddNew
        '
        Me.lnkAddNew.AutoSize = True
        Me.lnkAddNew.Location = New System.Drawing.Point(16, 300)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(50, 16)
        Me.lnkAddNew.TabIndex = 1
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(448, 300)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(408, 300)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(19, 16)
        Me.lnkSave.TabIndex = 2
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tflvwBankAccounts)
        Me.fraMain.Controls.Add(Me.panBankAccount)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(499, 296)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tflvwBankAccounts
        '
        Me.tflvwBankAccounts.CanSort = True
        Me.tflvwBankAccounts.CheckedColumnName = Nothing
        Me.tflvwBankAccounts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwBankAccounts.FullRowSelect = True
        Me.tflvwBankAccounts.HideSelection = False
        Me.tflvwBankAccounts.Location = New System.Drawing.Point(9, 15)
        Me.tflvwBankAccounts.MultiSelect = False
        Me.tflvwBankAccounts.Name = "tflvwBankAccounts"
        Me.tflvwBankAccounts.Size = New System.Drawing.Size(480, 120)
        Me.tflvwBankAccounts.TabIndex = 0
        Me.tflvwBankAccounts.TFDefaultColumnWidths = ""
        Me.tflvwBankAccounts.View = System.Windows.Forms.View.Details
        '
        'panBankAccount
        '
        Me.panBankAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panBankAccount.Controls.Add(Me.cboAPCheckReport)
        Me.panBankAccount.Controls.Add(Me.Label7)
        Me.panBankAccount.Controls.Add(Me.chkPrintCheckNumberFirst)
        Me.panBankAccount.Controls.Add(Me.tfdecNextCheckNumber)
        Me.panBankAccount.Controls.Add(Me.Label1)
        Me.panBankAccount.Controls.Add(Me.txtRoutingNumber)
        Me.panBankAccount.Controls.Add(Me.lblAccountName)
        Me.panBankAccount.Controls.Add(Me.lblSubAccountName)
        Me.panBankAccount.Controls.Add(Me.txtAccountNumber)
        Me.panBankAccount.Controls.Add(Me.txtBankName)
        Me.panBankAccount.Controls.Add(Me.lblBankName)
        Me.panBankAccount.Controls.Add(Me.lblRoutingNumber)
        Me.panBankAccount.Controls.Add(Me.txtAccountName)
        Me.panBankAccount.Location = New System.Drawing.Point(8, 144)
        Me.panBankAccount.Name = "panBankAccount"
        Me.panBankAccount.Size = New System.Drawing.Size(480, 145)
        Me.panBankAccount.TabIndex = 1
        '
        'chkPrintCheckNumberFirst
        '
        Me.chkPrintCheckNumberFirst.Location = New System.Drawing.Point(216, 120)
        Me.chkPrintCheckNumberFirst.Name = "chkPrintCheckNumberFirst"
        Me.chkPrintCheckNumberFirst.Size = New System.Drawing.Size(232, 19)
        Me.chkPrintCheckNumberFirst.TabIndex = 12
        Me.chkPrintCheckNumberFirst.Text = "Check Number Prints on Left (MICR only)"
        '
        'tfdecNextCheckNumber
        '
        Me.tfdecNextCheckNumber.AlwaysReadOnly = False
        Me.tfdecNextCheckNumber.AutoSize = False
        Me.tfdecNextCheckNumber.ClearOnZero = False
        Me.tfdecNextCheckNumber.DecimalCharacter = "."
        Me.tfdecNextCheckNumber.Location = New System.Drawing.Point(120, 119)
        Me.tfdecNextCheckNumber.Name = "tfdecNextCheckNumber"
        Me.tfdecNextCheckNumber.NumberOfDecimals = 0
        Me.tfdecNextCheckNumber.Size = New System.Drawing.Size(80, 19)
        Me.tfdecNextCheckNumber.TabIndex = 11
        Me.tfdecNextCheckNumber.Text = "0"
        Me.tfdecNextCheckNumber.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Next Check #"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRoutingNumber
        '
        Me.txtRoutingNumber.AlwaysReadOnly = False
        Me.txtRoutingNumber.AutoSize = False
        Me.txtRoutingNumber.Location = New System.Drawing.Point(120, 52)
        Me.txtRoutingNumber.Name = "txtRoutingNumber"
        Me.txtRoutingNumber.Size = New System.Drawing.Size(352, 19)
        Me.txtRoutingNumber.TabIndex = 5
        Me.txtRoutingNumber.Text = ""
        '
        'lblAccountName
        '
        Me.lblAccountName.AutoSize = True
        Me.lblAccountName.Location = New System.Drawing.Point(8, 29)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(78, 16)
        Me.lblAccountName.TabIndex = 2
        Me.lblAccountName.Text = "Account Name"
        '
        'lblSubAccountName
        '
        Me.lblSubAccountName.AutoSize = True
        Me.lblSubAccountName.Location = New System.Drawing.Point(8, 75)
        Me.lblSubAccountName.Name = "lblSubAccountName"
        Me.lblSubAccountName.Size = New System.Drawing.Size(88, 16)
        Me.lblSubAccountName.TabIndex = 6
        Me.lblSubAccountName.Text = "Account Number"
        Me.lblSubAccountName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AlwaysReadOnly = False
        Me.txtAccountNumber.AutoSize = False
        Me.txtAccountNumber.Location = New System.Drawing.Point(120, 75)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(352, 19)
        Me.txtAccountNumber.TabIndex = 7
        Me.txtAccountNumber.Text = ""
        '
        'txtBankName
        '
        Me.txtBankName.AlwaysReadOnly = False
        Me.txtBankName.AutoSize = False
        Me.txtBankName.Location = New System.Drawing.Point(120, 6)
        Me.txtBankName.Name = "txtBankName"
        Me.txtBankName.Size = New System.Drawing.Size(352, 19)
        Me.txtBankName.TabIndex = 1
        Me.txtBankName.Text = ""
        '
        'lblBankName
        '
        Me.lblBankName.AutoSize = True
        Me.lblBankName.Location = New System.Drawing.Point(8, 6)
        Me.lblBankName.Name = "lblBankName"
        Me.lblBankName.Size = New System.Drawing.Size(63, 16)
        Me.lblBankName.TabIndex = 0
        Me.lblBankName.Text = "Bank Name"
        '
        'lblRoutingNumber
        '
        Me.lblRoutingNumber.AutoSize = True
        Me.lblRoutingNumber.Location = New System.Drawing.Point(8, 52)
        Me.lblRoutingNumber.Name = "lblRoutingNumber"
        Me.lblRoutingNumber.Size = New System.Drawing.Size(87, 16)
        Me.lblRoutingNumber.TabIndex = 4
        Me.lblRoutingNumber.Text = "Routing Number"
        Me.lblRoutingNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountName
        '
        Me.txtAccountName.AlwaysReadOnly = False
        Me.txtAccountName.AutoSize = False
        Me.txtAccountName.Location = New System.Drawing.Point(120, 29)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(352, 19)
        Me.txtAccountName.TabIndex = 3
        Me.txtAccountName.Text = ""
        '
        'cboAPCheckReport
        '
        Me.cboAPCheckReport.BackColor = System.Drawing.SystemColors.Window
        Me.cboAPCheckReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAPCheckReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAPCheckReport.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAPCheckReport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAPCheckReport.ItemHeight = 13
        Me.cboAPCheckReport.Location = New System.Drawing.Point(120, 96)
        Me.cboAPCheckReport.Name = "cboAPCheckReport"
        Me.cboAPCheckReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAPCheckReport.Size = New System.Drawing.Size(216, 21)
        Me.cboAPCheckReport.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "A/P Check Report"
        '
        'frmBankAccounts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(512, 318)
        Me.Controls.Add(Me.lnkAddNew)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(520, 336)
        Me.Name = "frmBankAccounts"
        Me.Text = "Bank Accounts"
        Me.fraMain.ResumeLayout(False)
        Me.panBankAccount.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
