<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployeeSearch
    Inherits PRILAVEX.frmTFBase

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwEmployees = New PRILAVEX.ctlTFListview()
        Me.txtTaxIDNumber = New PRILAVEX.ctlTFTextBox()
        Me.txtFirstName = New PRILAVEX.ctlTFTextBox()
        Me.txtLastName = New PRILAVEX.ctlTFTextBox()
        Me.lblTaxIDNumber = New System.Windows.Forms.Label()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.txtEmployeeState = New PRILAVEX.ctlTFTextBox()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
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
        'tflvwEmployees
        '
        Me.tflvwEmployees.CanSort = True
        Me.tflvwEmployees.CheckedColumnName = Nothing
        Me.tflvwEmployees.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEmployees.FullRowSelect = True
        Me.tflvwEmployees.HideSelection = False
        Me.tflvwEmployees.Location = New System.Drawing.Point(8, 83)
        Me.tflvwEmployees.MultiSelect = False
        Me.tflvwEmployees.Name = "tflvwEmployees"
        Me.tflvwEmployees.Size = New System.Drawing.Size(593, 187)
        Me.tflvwEmployees.TabIndex = 20
        Me.tflvwEmployees.TFDefaultColumnWidths = ""
        Me.tflvwEmployees.UseCompatibleStateImageBehavior = False
        Me.tflvwEmployees.View = System.Windows.Forms.View.Details
        '
        'txtTaxIDNumber
        '
        Me.txtTaxIDNumber.AcceptsReturn = True
        Me.txtTaxIDNumber.AlwaysReadOnly = False
        Me.txtTaxIDNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxIDNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTaxIDNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxIDNumber.Location = New System.Drawing.Point(320, 42)
        Me.txtTaxIDNumber.MaxLength = 0
        Me.txtTaxIDNumber.Name = "txtTaxIDNumber"
        Me.txtTaxIDNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxIDNumber.Size = New System.Drawing.Size(144, 21)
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
        Me.txtFirstName.Location = New System.Drawing.Point(320, 18)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(144, 21)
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
        Me.txtLastName.Location = New System.Drawing.Point(105, 18)
        Me.txtLastName.MaxLength = 0
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastName.Size = New System.Drawing.Size(144, 21)
        Me.txtLastName.TabIndex = 6
        '
        'lblTaxIDNumber
        '
        Me.lblTaxIDNumber.AutoSize = True
        Me.lblTaxIDNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblTaxIDNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTaxIDNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTaxIDNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTaxIDNumber.Location = New System.Drawing.Point(256, 42)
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
        Me.lblFirstName.Location = New System.Drawing.Point(256, 18)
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
        Me.lblLastName.Location = New System.Drawing.Point(8, 18)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastName.Size = New System.Drawing.Size(61, 13)
        Me.lblLastName.TabIndex = 5
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 67)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 19
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmployeeState
        '
        Me.txtEmployeeState.AcceptsReturn = True
        Me.txtEmployeeState.AlwaysReadOnly = False
        Me.txtEmployeeState.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmployeeState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmployeeState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmployeeState.Location = New System.Drawing.Point(105, 42)
        Me.txtEmployeeState.MaxLength = 2
        Me.txtEmployeeState.Name = "txtEmployeeState"
        Me.txtEmployeeState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmployeeState.Size = New System.Drawing.Size(144, 21)
        Me.txtEmployeeState.TabIndex = 10
        Me.txtEmployeeState.Tag = ""
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraMain.Controls.Add(Me.txtEmployeeState)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwEmployees)
        Me.fraMain.Controls.Add(Me.txtTaxIDNumber)
        Me.fraMain.Controls.Add(Me.txtFirstName)
        Me.fraMain.Controls.Add(Me.txtLastName)
        Me.fraMain.Controls.Add(Me.lblTaxIDNumber)
        Me.fraMain.Controls.Add(Me.lblFirstName)
        Me.fraMain.Controls.Add(Me.lblLastName)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(3, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(664, 276)
        Me.fraMain.TabIndex = 1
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "State:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(470, 11)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(131, 64)
        Me.fraSearchIn.TabIndex = 16
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Employees For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(12, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(94, 24)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(12, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 24)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'frmEmployeeSearch
        '
        Me.AcceptButton = Me.lnkFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(674, 290)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(682, 324)
        Me.Name = "frmEmployeeSearch"
        Me.Text = "Employee Search"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwEmployees As PRILAVEX.ctlTFListview
    Public WithEvents txtTaxIDNumber As PRILAVEX.ctlTFTextBox
    Public WithEvents txtFirstName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLastName As PRILAVEX.ctlTFTextBox
    Public WithEvents lblTaxIDNumber As System.Windows.Forms.Label
    Public WithEvents lblFirstName As System.Windows.Forms.Label
    Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Public WithEvents txtEmployeeState As PRILAVEX.ctlTFTextBox
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
End Class
