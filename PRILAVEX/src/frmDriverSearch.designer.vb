<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriverSearch
    Inherits PRILAVEX.frmTFBase

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents lblDriverNumber As System.Windows.Forms.Label
    Friend WithEvents tflvwDrivers As PRILAVEX.ctlTFListview
    Public WithEvents txtTaxIDNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtFirstName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLastName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtDriverNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents lblTaxIDNumber As System.Windows.Forms.Label
    Public WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Public WithEvents txtLocationState As PRILAVEX.ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Friend WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Public WithEvents cboDriverStatus As System.Windows.Forms.ComboBox
    Friend WithEvents chkPhysicalExpired As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsured As System.Windows.Forms.CheckBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel()
        Me.chkInsured = New System.Windows.Forms.CheckBox()
        Me.chkPhysicalExpired = New System.Windows.Forms.CheckBox()
        Me.txtLocationState = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboDriverStatus = New System.Windows.Forms.ComboBox()
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwDrivers = New PRILAVEX.ctlTFListview()
        Me.txtTaxIDNumber = New PRILAVEX.ctlTFTextBox()
        Me.txtFirstName = New PRILAVEX.ctlTFTextBox()
        Me.txtLastName = New PRILAVEX.ctlTFTextBox()
        Me.txtDriverNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblTaxIDNumber = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblDriverNumber = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraMain.Controls.Add(Me.chkInsured)
        Me.fraMain.Controls.Add(Me.chkPhysicalExpired)
        Me.fraMain.Controls.Add(Me.txtLocationState)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.cboDriverStatus)
        Me.fraMain.Controls.Add(Me.chkActiveOnly)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwDrivers)
        Me.fraMain.Controls.Add(Me.txtTaxIDNumber)
        Me.fraMain.Controls.Add(Me.txtFirstName)
        Me.fraMain.Controls.Add(Me.txtLastName)
        Me.fraMain.Controls.Add(Me.txtDriverNumber)
        Me.fraMain.Controls.Add(Me.lblTaxIDNumber)
        Me.fraMain.Controls.Add(Me.lblFirstName)
        Me.fraMain.Controls.Add(Me.lblLastName)
        Me.fraMain.Controls.Add(Me.lblDriverNumber)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(664, 280)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Quick Search"
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(80, 0)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearQuickSearch.TabIndex = 0
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'chkInsured
        '
        Me.chkInsured.Location = New System.Drawing.Point(200, 90)
        Me.chkInsured.Name = "chkInsured"
        Me.chkInsured.Size = New System.Drawing.Size(112, 16)
        Me.chkInsured.TabIndex = 15
        Me.chkInsured.Text = "Insured?"
        '
        'chkPhysicalExpired
        '
        Me.chkPhysicalExpired.Location = New System.Drawing.Point(88, 90)
        Me.chkPhysicalExpired.Name = "chkPhysicalExpired"
        Me.chkPhysicalExpired.Size = New System.Drawing.Size(112, 16)
        Me.chkPhysicalExpired.TabIndex = 14
        Me.chkPhysicalExpired.Text = "Physical Expired?"
        '
        'txtLocationState
        '
        Me.txtLocationState.AcceptsReturn = True
        Me.txtLocationState.AlwaysReadOnly = False
        Me.txtLocationState.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationState.Location = New System.Drawing.Point(105, 66)
        Me.txtLocationState.MaxLength = 2
        Me.txtLocationState.Name = "txtLocationState"
        Me.txtLocationState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationState.Size = New System.Drawing.Size(144, 19)
        Me.txtLocationState.TabIndex = 10
        Me.txtLocationState.Tag = "Pickup\StopState\="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Last Known State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(256, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDriverStatus
        '
        Me.cboDriverStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboDriverStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDriverStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDriverStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDriverStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDriverStatus.Location = New System.Drawing.Point(320, 18)
        Me.cboDriverStatus.Name = "cboDriverStatus"
        Me.cboDriverStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDriverStatus.Size = New System.Drawing.Size(144, 21)
        Me.cboDriverStatus.TabIndex = 4
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(24, 90)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(64, 16)
        Me.chkActiveOnly.TabIndex = 13
        Me.chkActiveOnly.Text = "Active?"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(472, 11)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(120, 64)
        Me.fraSearchIn.TabIndex = 16
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Drivers For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(12, 40)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(94, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(12, 20)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 16)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(598, 42)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(59, 16)
        Me.lnkCancel.TabIndex = 18
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(598, 18)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(59, 16)
        Me.lnkFind.TabIndex = 17
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwDrivers
        '
        Me.tflvwDrivers.CanSort = True
        Me.tflvwDrivers.CheckedColumnName = Nothing
        Me.tflvwDrivers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDrivers.FullRowSelect = True
        Me.tflvwDrivers.HideSelection = False
        Me.tflvwDrivers.Location = New System.Drawing.Point(8, 130)
        Me.tflvwDrivers.MultiSelect = False
        Me.tflvwDrivers.Name = "tflvwDrivers"
        Me.tflvwDrivers.Size = New System.Drawing.Size(472, 112)
        Me.tflvwDrivers.TabIndex = 20
        Me.tflvwDrivers.TFDefaultColumnWidths = ""
        Me.tflvwDrivers.UseCompatibleStateImageBehavior = False
        Me.tflvwDrivers.View = System.Windows.Forms.View.Details
        '
        'txtTaxIDNumber
        '
        Me.txtTaxIDNumber.AcceptsReturn = True
        Me.txtTaxIDNumber.AlwaysReadOnly = False
        Me.txtTaxIDNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxIDNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxIDNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxIDNumber.Location = New System.Drawing.Point(320, 66)
        Me.txtTaxIDNumber.MaxLength = 0
        Me.txtTaxIDNumber.Name = "txtTaxIDNumber"
        Me.txtTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxIDNumber.Size = New System.Drawing.Size(144, 19)
        Me.txtTaxIDNumber.TabIndex = 12
        '
        'txtFirstName
        '
        Me.txtFirstName.AcceptsReturn = True
        Me.txtFirstName.AlwaysReadOnly = False
        Me.txtFirstName.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(320, 42)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(144, 19)
        Me.txtFirstName.TabIndex = 8
        '
        'txtLastName
        '
        Me.txtLastName.AcceptsReturn = True
        Me.txtLastName.AlwaysReadOnly = False
        Me.txtLastName.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastName.Location = New System.Drawing.Point(105, 42)
        Me.txtLastName.MaxLength = 0
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastName.Size = New System.Drawing.Size(144, 19)
        Me.txtLastName.TabIndex = 6
        '
        'txtDriverNumber
        '
        Me.txtDriverNumber.AcceptsReturn = True
        Me.txtDriverNumber.AlwaysReadOnly = False
        Me.txtDriverNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtDriverNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDriverNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriverNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDriverNumber.Location = New System.Drawing.Point(105, 18)
        Me.txtDriverNumber.MaxLength = 10
        Me.txtDriverNumber.Name = "txtDriverNumber"
        Me.txtDriverNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDriverNumber.Size = New System.Drawing.Size(144, 19)
        Me.txtDriverNumber.TabIndex = 2
        '
        'lblTaxIDNumber
        '
        Me.lblTaxIDNumber.AutoSize = True
        Me.lblTaxIDNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxIDNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxIDNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxIDNumber.Location = New System.Drawing.Point(256, 66)
        Me.lblTaxIDNumber.Name = "lblTaxIDNumber"
        Me.lblTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTaxIDNumber.Size = New System.Drawing.Size(59, 13)
        Me.lblTaxIDNumber.TabIndex = 11
        Me.lblTaxIDNumber.Text = "Tax ID No:"
        Me.lblTaxIDNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstName.Location = New System.Drawing.Point(256, 42)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstName.Size = New System.Drawing.Size(62, 13)
        Me.lblFirstName.TabIndex = 7
        Me.lblFirstName.Text = "First Name:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.BackColor = System.Drawing.SystemColors.Control
        Me.lblLastName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastName.Location = New System.Drawing.Point(8, 42)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 5
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDriverNumber
        '
        Me.lblDriverNumber.AutoSize = True
        Me.lblDriverNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblDriverNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDriverNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDriverNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDriverNumber.Location = New System.Drawing.Point(8, 18)
        Me.lblDriverNumber.Name = "lblDriverNumber"
        Me.lblDriverNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDriverNumber.Size = New System.Drawing.Size(48, 13)
        Me.lblDriverNumber.TabIndex = 1
        Me.lblDriverNumber.Text = "Number:"
        Me.lblDriverNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 114)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 19
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDriverSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 286)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(688, 320)
        Me.Name = "frmDriverSearch"
        Me.Text = "Search Drivers"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
