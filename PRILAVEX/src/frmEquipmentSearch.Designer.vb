Partial Class frmEquipmentSearch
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

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents lblLastName As System.Windows.Forms.Label
    Public WithEvents lblDriverNumber As System.Windows.Forms.Label
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents txtEquipmentDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents txtEquipmentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblEquipmentCategory2 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentCategory2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblEquipmentCategory1 As System.Windows.Forms.Label
    Public WithEvents cboEquipmentCategory1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lnkDefaultDriver As System.Windows.Forms.LinkLabel
    Public WithEvents cboEquipmentStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lnkClearQuickSearch As System.Windows.Forms.LinkLabel
    Public WithEvents txtDefaultDriverName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationState As PRILAVEX.ctlTFTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtDefaultDriverName = New PRILAVEX.ctlTFTextBox()
        Me.lnkClearQuickSearch = New System.Windows.Forms.LinkLabel()
        Me.lnkDefaultDriver = New System.Windows.Forms.LinkLabel()
        Me.txtLocationState = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboEquipmentStatus = New System.Windows.Forms.ComboBox()
        Me.lblEquipmentCategory2 = New System.Windows.Forms.Label()
        Me.cboEquipmentCategory2 = New System.Windows.Forms.ComboBox()
        Me.lblEquipmentCategory1 = New System.Windows.Forms.Label()
        Me.cboEquipmentCategory1 = New System.Windows.Forms.ComboBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.txtEquipmentDescription = New PRILAVEX.ctlTFTextBox()
        Me.txtEquipmentNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.lblDriverNumber = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.fraMain.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.txtDefaultDriverName)
        Me.fraMain.Controls.Add(Me.lnkClearQuickSearch)
        Me.fraMain.Controls.Add(Me.lnkDefaultDriver)
        Me.fraMain.Controls.Add(Me.txtLocationState)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.cboEquipmentStatus)
        Me.fraMain.Controls.Add(Me.lblEquipmentCategory2)
        Me.fraMain.Controls.Add(Me.cboEquipmentCategory2)
        Me.fraMain.Controls.Add(Me.lblEquipmentCategory1)
        Me.fraMain.Controls.Add(Me.cboEquipmentCategory1)
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtEquipmentDescription)
        Me.fraMain.Controls.Add(Me.txtEquipmentNumber)
        Me.fraMain.Controls.Add(Me.lblLastName)
        Me.fraMain.Controls.Add(Me.lblDriverNumber)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(584, 285)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        Me.fraMain.Text = "Quick Search"
        '
        'txtDefaultDriverName
        '
        Me.txtDefaultDriverName.AlwaysReadOnly = True
        Me.txtDefaultDriverName.Location = New System.Drawing.Point(259, 18)
        Me.txtDefaultDriverName.Name = "txtDefaultDriverName"
        Me.txtDefaultDriverName.ReadOnly = True
        Me.txtDefaultDriverName.Size = New System.Drawing.Size(117, 19)
        Me.txtDefaultDriverName.TabIndex = 3
        '
        'lnkClearQuickSearch
        '
        Me.lnkClearQuickSearch.AutoSize = True
        Me.lnkClearQuickSearch.Location = New System.Drawing.Point(81, 0)
        Me.lnkClearQuickSearch.Name = "lnkClearQuickSearch"
        Me.lnkClearQuickSearch.Size = New System.Drawing.Size(40, 13)
        Me.lnkClearQuickSearch.TabIndex = 19
        Me.lnkClearQuickSearch.TabStop = True
        Me.lnkClearQuickSearch.Text = "(Clear)"
        '
        'lnkDefaultDriver
        '
        Me.lnkDefaultDriver.Location = New System.Drawing.Point(168, 18)
        Me.lnkDefaultDriver.Name = "lnkDefaultDriver"
        Me.lnkDefaultDriver.Size = New System.Drawing.Size(80, 16)
        Me.lnkDefaultDriver.TabIndex = 2
        Me.lnkDefaultDriver.TabStop = True
        Me.lnkDefaultDriver.Text = "Default Driver:"
        Me.lnkDefaultDriver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocationState
        '
        Me.txtLocationState.AcceptsReturn = True
        Me.txtLocationState.AlwaysReadOnly = False
        Me.txtLocationState.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationState.Location = New System.Drawing.Point(259, 66)
        Me.txtLocationState.MaxLength = 2
        Me.txtLocationState.Name = "txtLocationState"
        Me.txtLocationState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationState.Size = New System.Drawing.Size(117, 19)
        Me.txtLocationState.TabIndex = 11
        Me.txtLocationState.Tag = "Pickup\StopState\="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(168, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 10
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
        Me.Label1.Location = New System.Drawing.Point(8, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentStatus
        '
        Me.cboEquipmentStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentStatus.Location = New System.Drawing.Point(68, 66)
        Me.cboEquipmentStatus.Name = "cboEquipmentStatus"
        Me.cboEquipmentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentStatus.Size = New System.Drawing.Size(98, 21)
        Me.cboEquipmentStatus.TabIndex = 9
        '
        'lblEquipmentCategory2
        '
        Me.lblEquipmentCategory2.AutoSize = True
        Me.lblEquipmentCategory2.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentCategory2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentCategory2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentCategory2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentCategory2.Location = New System.Drawing.Point(168, 41)
        Me.lblEquipmentCategory2.Name = "lblEquipmentCategory2"
        Me.lblEquipmentCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentCategory2.Size = New System.Drawing.Size(78, 13)
        Me.lblEquipmentCategory2.TabIndex = 6
        Me.lblEquipmentCategory2.Text = "Sub-Category:"
        Me.lblEquipmentCategory2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentCategory2
        '
        Me.cboEquipmentCategory2.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentCategory2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentCategory2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentCategory2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentCategory2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentCategory2.Location = New System.Drawing.Point(259, 41)
        Me.cboEquipmentCategory2.Name = "cboEquipmentCategory2"
        Me.cboEquipmentCategory2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentCategory2.Size = New System.Drawing.Size(117, 21)
        Me.cboEquipmentCategory2.TabIndex = 7
        '
        'lblEquipmentCategory1
        '
        Me.lblEquipmentCategory1.AutoSize = True
        Me.lblEquipmentCategory1.BackColor = System.Drawing.SystemColors.Control
        Me.lblEquipmentCategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEquipmentCategory1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipmentCategory1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEquipmentCategory1.Location = New System.Drawing.Point(8, 41)
        Me.lblEquipmentCategory1.Name = "lblEquipmentCategory1"
        Me.lblEquipmentCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEquipmentCategory1.Size = New System.Drawing.Size(56, 13)
        Me.lblEquipmentCategory1.TabIndex = 4
        Me.lblEquipmentCategory1.Text = "Category:"
        Me.lblEquipmentCategory1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboEquipmentCategory1
        '
        Me.cboEquipmentCategory1.BackColor = System.Drawing.SystemColors.Window
        Me.cboEquipmentCategory1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEquipmentCategory1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEquipmentCategory1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEquipmentCategory1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEquipmentCategory1.Location = New System.Drawing.Point(68, 42)
        Me.cboEquipmentCategory1.Name = "cboEquipmentCategory1"
        Me.cboEquipmentCategory1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEquipmentCategory1.Size = New System.Drawing.Size(98, 21)
        Me.cboEquipmentCategory1.TabIndex = 5
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(520, 42)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(59, 16)
        Me.lnkCancel.TabIndex = 16
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(520, 18)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(59, 16)
        Me.lnkFind.TabIndex = 15
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 137)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(456, 124)
        Me.tflvwResults.TabIndex = 18
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtEquipmentDescription
        '
        Me.txtEquipmentDescription.AcceptsReturn = True
        Me.txtEquipmentDescription.AlwaysReadOnly = False
        Me.txtEquipmentDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentDescription.Location = New System.Drawing.Point(68, 90)
        Me.txtEquipmentDescription.MaxLength = 0
        Me.txtEquipmentDescription.Name = "txtEquipmentDescription"
        Me.txtEquipmentDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentDescription.Size = New System.Drawing.Size(310, 19)
        Me.txtEquipmentDescription.TabIndex = 13
        '
        'txtEquipmentNumber
        '
        Me.txtEquipmentNumber.AcceptsReturn = True
        Me.txtEquipmentNumber.AlwaysReadOnly = False
        Me.txtEquipmentNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquipmentNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquipmentNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquipmentNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquipmentNumber.Location = New System.Drawing.Point(68, 18)
        Me.txtEquipmentNumber.MaxLength = 10
        Me.txtEquipmentNumber.Name = "txtEquipmentNumber"
        Me.txtEquipmentNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquipmentNumber.Size = New System.Drawing.Size(98, 19)
        Me.txtEquipmentNumber.TabIndex = 1
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = True
        Me.lblLastName.BackColor = System.Drawing.SystemColors.Control
        Me.lblLastName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastName.Location = New System.Drawing.Point(8, 90)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastName.Size = New System.Drawing.Size(64, 13)
        Me.lblLastName.TabIndex = 12
        Me.lblLastName.Text = "Description:"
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
        Me.lblDriverNumber.TabIndex = 0
        Me.lblDriverNumber.Text = "Number:"
        Me.lblDriverNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 118)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 17
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(385, 12)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(131, 64)
        Me.fraSearchIn.TabIndex = 14
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Equipment For"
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
        Me.optSearchInCompany.Size = New System.Drawing.Size(108, 16)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'frmEquipmentSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 294)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(608, 328)
        Me.Name = "frmEquipmentSearch"
        Me.Text = "Search Equipment"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
