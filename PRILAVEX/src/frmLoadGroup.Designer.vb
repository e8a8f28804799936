<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLoadGroup
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraLoadGroup = New System.Windows.Forms.GroupBox()
        Me.cboLoadGroupStatus = New System.Windows.Forms.ComboBox()
        Me.lnkUpdateLoadGroup = New System.Windows.Forms.LinkLabel()
        Me.lblNumberOfLoads = New System.Windows.Forms.Label()
        Me.txtNumberOfLoads = New PRILAVEX.ctlTFTextBox()
        Me.lnkRefresh = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLoadGroupMessage = New PRILAVEX.ctlTFTextBox()
        Me.tfdecLoadGroupID = New PRILAVEX.ctlTFDecimal()
        Me.lnkGetLoadGroup = New System.Windows.Forms.LinkLabel()
        Me.txtLoadGroupDescription = New PRILAVEX.ctlTFTextBox()
        Me.lblPRODateFrom = New System.Windows.Forms.Label()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel()
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel()
        Me.panTotals = New System.Windows.Forms.Panel()
        Me.lnkImages = New System.Windows.Forms.LinkLabel()
        Me.lnkCreateLoadGroup = New System.Windows.Forms.LinkLabel()
        Me.chkAP = New System.Windows.Forms.CheckBox()
        Me.chkAR = New System.Windows.Forms.CheckBox()
        Me.lnkCloseout = New System.Windows.Forms.LinkLabel()
        Me.lnkUpdateLoadGroupLoadStatuses = New System.Windows.Forms.LinkLabel()
        Me.tfdecSelectedLoads = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.fraFilters = New System.Windows.Forms.GroupBox()
        Me.chkDeliveredOnly = New System.Windows.Forms.CheckBox()
        Me.cboServiceMode = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboAssignedTo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPaymentStatus = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPRONumber = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentContactName = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetAgentContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtBillToContactName = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetOpenLoads = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBillToContactCode = New PRILAVEX.ctlTFTextBox()
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal()
        Me.lnkGetBillToContactCode = New System.Windows.Forms.LinkLabel()
        Me.fraLoadGroup.SuspendLayout()
        Me.fraResults.SuspendLayout()
        Me.panTotals.SuspendLayout()
        Me.fraFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLoadGroup
        '
        Me.fraLoadGroup.Controls.Add(Me.cboLoadGroupStatus)
        Me.fraLoadGroup.Controls.Add(Me.lnkUpdateLoadGroup)
        Me.fraLoadGroup.Controls.Add(Me.lblNumberOfLoads)
        Me.fraLoadGroup.Controls.Add(Me.txtNumberOfLoads)
        Me.fraLoadGroup.Controls.Add(Me.lnkRefresh)
        Me.fraLoadGroup.Controls.Add(Me.Label3)
        Me.fraLoadGroup.Controls.Add(Me.Label1)
        Me.fraLoadGroup.Controls.Add(Me.txtLoadGroupMessage)
        Me.fraLoadGroup.Controls.Add(Me.tfdecLoadGroupID)
        Me.fraLoadGroup.Controls.Add(Me.lnkGetLoadGroup)
        Me.fraLoadGroup.Controls.Add(Me.txtLoadGroupDescription)
        Me.fraLoadGroup.Controls.Add(Me.lblPRODateFrom)
        Me.fraLoadGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLoadGroup.Location = New System.Drawing.Point(6, -2)
        Me.fraLoadGroup.Name = "fraLoadGroup"
        Me.fraLoadGroup.Size = New System.Drawing.Size(517, 93)
        Me.fraLoadGroup.TabIndex = 0
        Me.fraLoadGroup.TabStop = False
        '
        'cboLoadGroupStatus
        '
        Me.cboLoadGroupStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboLoadGroupStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLoadGroupStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLoadGroupStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLoadGroupStatus.Location = New System.Drawing.Point(80, 62)
        Me.cboLoadGroupStatus.Name = "cboLoadGroupStatus"
        Me.cboLoadGroupStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoadGroupStatus.Size = New System.Drawing.Size(244, 21)
        Me.cboLoadGroupStatus.TabIndex = 7
        '
        'lnkUpdateLoadGroup
        '
        Me.lnkUpdateLoadGroup.AutoSize = True
        Me.lnkUpdateLoadGroup.Location = New System.Drawing.Point(464, 17)
        Me.lnkUpdateLoadGroup.Name = "lnkUpdateLoadGroup"
        Me.lnkUpdateLoadGroup.Size = New System.Drawing.Size(42, 13)
        Me.lnkUpdateLoadGroup.TabIndex = 3
        Me.lnkUpdateLoadGroup.TabStop = True
        Me.lnkUpdateLoadGroup.Text = "Update"
        Me.lnkUpdateLoadGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNumberOfLoads
        '
        Me.lblNumberOfLoads.AutoSize = True
        Me.lblNumberOfLoads.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumberOfLoads.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumberOfLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberOfLoads.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumberOfLoads.Location = New System.Drawing.Point(330, 65)
        Me.lblNumberOfLoads.Name = "lblNumberOfLoads"
        Me.lblNumberOfLoads.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumberOfLoads.Size = New System.Drawing.Size(39, 13)
        Me.lblNumberOfLoads.TabIndex = 8
        Me.lblNumberOfLoads.Text = "Loads:"
        Me.lblNumberOfLoads.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNumberOfLoads
        '
        Me.txtNumberOfLoads.AlwaysReadOnly = True
        Me.txtNumberOfLoads.Location = New System.Drawing.Point(372, 65)
        Me.txtNumberOfLoads.Name = "txtNumberOfLoads"
        Me.txtNumberOfLoads.ReadOnly = True
        Me.txtNumberOfLoads.Size = New System.Drawing.Size(74, 21)
        Me.txtNumberOfLoads.TabIndex = 9
        Me.txtNumberOfLoads.TabStop = False
        '
        'lnkRefresh
        '
        Me.lnkRefresh.AutoSize = True
        Me.lnkRefresh.Location = New System.Drawing.Point(464, 40)
        Me.lnkRefresh.Name = "lnkRefresh"
        Me.lnkRefresh.Size = New System.Drawing.Size(45, 13)
        Me.lnkRefresh.TabIndex = 11
        Me.lnkRefresh.TabStop = True
        Me.lnkRefresh.Text = "Refresh"
        Me.lnkRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Notes:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoadGroupMessage
        '
        Me.txtLoadGroupMessage.AlwaysReadOnly = False
        Me.txtLoadGroupMessage.Location = New System.Drawing.Point(80, 39)
        Me.txtLoadGroupMessage.Name = "txtLoadGroupMessage"
        Me.txtLoadGroupMessage.Size = New System.Drawing.Size(366, 21)
        Me.txtLoadGroupMessage.TabIndex = 5
        Me.txtLoadGroupMessage.TabStop = False
        '
        'tfdecLoadGroupID
        '
        Me.tfdecLoadGroupID.AlwaysReadOnly = False
        Me.tfdecLoadGroupID.ClearOnZero = True
        Me.tfdecLoadGroupID.DecimalCharacter = "."
        Me.tfdecLoadGroupID.Location = New System.Drawing.Point(80, 16)
        Me.tfdecLoadGroupID.Name = "tfdecLoadGroupID"
        Me.tfdecLoadGroupID.NumberOfDecimals = 0
        Me.tfdecLoadGroupID.ReadOnly = True
        Me.tfdecLoadGroupID.Size = New System.Drawing.Size(66, 21)
        Me.tfdecLoadGroupID.TabIndex = 1
        Me.tfdecLoadGroupID.TabStop = False
        Me.tfdecLoadGroupID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLoadGroupID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkGetLoadGroup
        '
        Me.lnkGetLoadGroup.AutoSize = True
        Me.lnkGetLoadGroup.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetLoadGroup.Name = "lnkGetLoadGroup"
        Me.lnkGetLoadGroup.Size = New System.Drawing.Size(68, 13)
        Me.lnkGetLoadGroup.TabIndex = 0
        Me.lnkGetLoadGroup.TabStop = True
        Me.lnkGetLoadGroup.Text = "Load Grp ID:"
        Me.lnkGetLoadGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoadGroupDescription
        '
        Me.txtLoadGroupDescription.AlwaysReadOnly = False
        Me.txtLoadGroupDescription.Location = New System.Drawing.Point(217, 16)
        Me.txtLoadGroupDescription.Name = "txtLoadGroupDescription"
        Me.txtLoadGroupDescription.Size = New System.Drawing.Size(229, 21)
        Me.txtLoadGroupDescription.TabIndex = 3
        Me.txtLoadGroupDescription.TabStop = False
        '
        'lblPRODateFrom
        '
        Me.lblPRODateFrom.AutoSize = True
        Me.lblPRODateFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODateFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODateFrom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODateFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODateFrom.Location = New System.Drawing.Point(152, 17)
        Me.lblPRODateFrom.Name = "lblPRODateFrom"
        Me.lblPRODateFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODateFrom.Size = New System.Drawing.Size(64, 13)
        Me.lblPRODateFrom.TabIndex = 2
        Me.lblPRODateFrom.Text = "Description:"
        Me.lblPRODateFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.lnkDeselectAll)
        Me.fraResults.Controls.Add(Me.lnkSelectAll)
        Me.fraResults.Controls.Add(Me.panTotals)
        Me.fraResults.Controls.Add(Me.tflvwResults)
        Me.fraResults.Location = New System.Drawing.Point(7, 93)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(745, 229)
        Me.fraResults.TabIndex = 0
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Loads (drag && drop from load search or 'Open Loads' to add loads to this group)"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(63, 172)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(63, 13)
        Me.lnkDeselectAll.TabIndex = 1
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(5, 172)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 13)
        Me.lnkSelectAll.TabIndex = 0
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'panTotals
        '
        Me.panTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTotals.Controls.Add(Me.lnkImages)
        Me.panTotals.Controls.Add(Me.lnkCreateLoadGroup)
        Me.panTotals.Controls.Add(Me.chkAP)
        Me.panTotals.Controls.Add(Me.chkAR)
        Me.panTotals.Controls.Add(Me.lnkCloseout)
        Me.panTotals.Controls.Add(Me.lnkUpdateLoadGroupLoadStatuses)
        Me.panTotals.Controls.Add(Me.tfdecSelectedLoads)
        Me.panTotals.Controls.Add(Me.Label5)
        Me.panTotals.Location = New System.Drawing.Point(8, 189)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(707, 32)
        Me.panTotals.TabIndex = 2
        '
        'lnkImages
        '
        Me.lnkImages.AutoSize = True
        Me.lnkImages.Location = New System.Drawing.Point(262, 9)
        Me.lnkImages.Name = "lnkImages"
        Me.lnkImages.Size = New System.Drawing.Size(41, 13)
        Me.lnkImages.TabIndex = 3
        Me.lnkImages.TabStop = True
        Me.lnkImages.Text = "Images"
        '
        'lnkCreateLoadGroup
        '
        Me.lnkCreateLoadGroup.AutoSize = True
        Me.lnkCreateLoadGroup.Location = New System.Drawing.Point(487, 9)
        Me.lnkCreateLoadGroup.Name = "lnkCreateLoadGroup"
        Me.lnkCreateLoadGroup.Size = New System.Drawing.Size(97, 13)
        Me.lnkCreateLoadGroup.TabIndex = 7
        Me.lnkCreateLoadGroup.TabStop = True
        Me.lnkCreateLoadGroup.Text = "Create Load Group"
        '
        'chkAP
        '
        Me.chkAP.AutoSize = True
        Me.chkAP.Checked = True
        Me.chkAP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAP.Location = New System.Drawing.Point(419, 8)
        Me.chkAP.Name = "chkAP"
        Me.chkAP.Size = New System.Drawing.Size(45, 17)
        Me.chkAP.TabIndex = 6
        Me.chkAP.Text = "A/P"
        '
        'chkAR
        '
        Me.chkAR.AutoSize = True
        Me.chkAR.Checked = True
        Me.chkAR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAR.Location = New System.Drawing.Point(373, 8)
        Me.chkAR.Name = "chkAR"
        Me.chkAR.Size = New System.Drawing.Size(46, 17)
        Me.chkAR.TabIndex = 5
        Me.chkAR.Text = "A/R"
        '
        'lnkCloseout
        '
        Me.lnkCloseout.AutoSize = True
        Me.lnkCloseout.Location = New System.Drawing.Point(314, 9)
        Me.lnkCloseout.Name = "lnkCloseout"
        Me.lnkCloseout.Size = New System.Drawing.Size(56, 13)
        Me.lnkCloseout.TabIndex = 4
        Me.lnkCloseout.TabStop = True
        Me.lnkCloseout.Text = "Close Out:"
        '
        'lnkUpdateLoadGroupLoadStatuses
        '
        Me.lnkUpdateLoadGroupLoadStatuses.AutoSize = True
        Me.lnkUpdateLoadGroupLoadStatuses.Location = New System.Drawing.Point(162, 9)
        Me.lnkUpdateLoadGroupLoadStatuses.Name = "lnkUpdateLoadGroupLoadStatuses"
        Me.lnkUpdateLoadGroupLoadStatuses.Size = New System.Drawing.Size(87, 13)
        Me.lnkUpdateLoadGroupLoadStatuses.TabIndex = 2
        Me.lnkUpdateLoadGroupLoadStatuses.TabStop = True
        Me.lnkUpdateLoadGroupLoadStatuses.Text = "Update Selected"
        '
        'tfdecSelectedLoads
        '
        Me.tfdecSelectedLoads.AlwaysReadOnly = True
        Me.tfdecSelectedLoads.ClearOnZero = False
        Me.tfdecSelectedLoads.DecimalCharacter = "."
        Me.tfdecSelectedLoads.Location = New System.Drawing.Point(94, 5)
        Me.tfdecSelectedLoads.Name = "tfdecSelectedLoads"
        Me.tfdecSelectedLoads.NumberOfDecimals = 0
        Me.tfdecSelectedLoads.ReadOnly = True
        Me.tfdecSelectedLoads.Size = New System.Drawing.Size(64, 20)
        Me.tfdecSelectedLoads.TabIndex = 1
        Me.tfdecSelectedLoads.TabStop = False
        Me.tfdecSelectedLoads.Text = "0"
        Me.tfdecSelectedLoads.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecSelectedLoads.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Selected Loads:"
        '
        'tflvwResults
        '
        Me.tflvwResults.AllowDrop = True
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckBoxes = True
        Me.tflvwResults.CheckedColumnName = "IsChecked"
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 15)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(500, 153)
        Me.tflvwResults.TabIndex = 0
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'fraFilters
        '
        Me.fraFilters.Controls.Add(Me.chkDeliveredOnly)
        Me.fraFilters.Controls.Add(Me.cboServiceMode)
        Me.fraFilters.Controls.Add(Me.Label8)
        Me.fraFilters.Controls.Add(Me.cboAssignedTo)
        Me.fraFilters.Controls.Add(Me.Label6)
        Me.fraFilters.Controls.Add(Me.cboPaymentStatus)
        Me.fraFilters.Controls.Add(Me.Label7)
        Me.fraFilters.Controls.Add(Me.Label2)
        Me.fraFilters.Controls.Add(Me.txtPRONumber)
        Me.fraFilters.Controls.Add(Me.txtAgentContactName)
        Me.fraFilters.Controls.Add(Me.txtAgentContactCode)
        Me.fraFilters.Controls.Add(Me.lnkGetAgentContactCode)
        Me.fraFilters.Controls.Add(Me.txtBillToContactName)
        Me.fraFilters.Controls.Add(Me.lnkGetOpenLoads)
        Me.fraFilters.Controls.Add(Me.Label4)
        Me.fraFilters.Controls.Add(Me.txtBillToContactCode)
        Me.fraFilters.Controls.Add(Me.tfdecLoadID)
        Me.fraFilters.Controls.Add(Me.lnkGetBillToContactCode)
        Me.fraFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraFilters.Location = New System.Drawing.Point(205, -2)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Size = New System.Drawing.Size(664, 93)
        Me.fraFilters.TabIndex = 0
        Me.fraFilters.TabStop = False
        '
        'chkDeliveredOnly
        '
        Me.chkDeliveredOnly.AutoSize = True
        Me.chkDeliveredOnly.Location = New System.Drawing.Point(471, 39)
        Me.chkDeliveredOnly.Name = "chkDeliveredOnly"
        Me.chkDeliveredOnly.Size = New System.Drawing.Size(96, 17)
        Me.chkDeliveredOnly.TabIndex = 14
        Me.chkDeliveredOnly.Text = "Delivered Only"
        Me.chkDeliveredOnly.UseVisualStyleBackColor = True
        '
        'cboServiceMode
        '
        Me.cboServiceMode.BackColor = System.Drawing.SystemColors.Window
        Me.cboServiceMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboServiceMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServiceMode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboServiceMode.ItemHeight = 13
        Me.cboServiceMode.Location = New System.Drawing.Point(562, 62)
        Me.cboServiceMode.Name = "cboServiceMode"
        Me.cboServiceMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboServiceMode.Size = New System.Drawing.Size(96, 21)
        Me.cboServiceMode.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(492, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Ship Mode:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboAssignedTo
        '
        Me.cboAssignedTo.BackColor = System.Drawing.SystemColors.Window
        Me.cboAssignedTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboAssignedTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssignedTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAssignedTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboAssignedTo.ItemHeight = 13
        Me.cboAssignedTo.Location = New System.Drawing.Point(78, 62)
        Me.cboAssignedTo.Name = "cboAssignedTo"
        Me.cboAssignedTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboAssignedTo.Size = New System.Drawing.Size(232, 21)
        Me.cboAssignedTo.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Assigned To:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentStatus
        '
        Me.cboPaymentStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPaymentStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatus.ItemHeight = 13
        Me.cboPaymentStatus.Location = New System.Drawing.Point(387, 62)
        Me.cboPaymentStatus.Name = "cboPaymentStatus"
        Me.cboPaymentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatus.Size = New System.Drawing.Size(96, 21)
        Me.cboPaymentStatus.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(317, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Pymt Status:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(316, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Carr. PRO:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPRONumber
        '
        Me.txtPRONumber.AlwaysReadOnly = False
        Me.txtPRONumber.Location = New System.Drawing.Point(387, 37)
        Me.txtPRONumber.Name = "txtPRONumber"
        Me.txtPRONumber.Size = New System.Drawing.Size(73, 21)
        Me.txtPRONumber.TabIndex = 13
        Me.txtPRONumber.TabStop = False
        '
        'txtAgentContactName
        '
        Me.txtAgentContactName.AlwaysReadOnly = True
        Me.txtAgentContactName.Location = New System.Drawing.Point(138, 37)
        Me.txtAgentContactName.Name = "txtAgentContactName"
        Me.txtAgentContactName.ReadOnly = True
        Me.txtAgentContactName.Size = New System.Drawing.Size(172, 21)
        Me.txtAgentContactName.TabIndex = 6
        Me.txtAgentContactName.TabStop = False
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.Location = New System.Drawing.Point(78, 37)
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.Size = New System.Drawing.Size(57, 21)
        Me.txtAgentContactCode.TabIndex = 5
        Me.txtAgentContactCode.TabStop = False
        '
        'lnkGetAgentContactCode
        '
        Me.lnkGetAgentContactCode.AutoSize = True
        Me.lnkGetAgentContactCode.Location = New System.Drawing.Point(8, 39)
        Me.lnkGetAgentContactCode.Name = "lnkGetAgentContactCode"
        Me.lnkGetAgentContactCode.Size = New System.Drawing.Size(44, 13)
        Me.lnkGetAgentContactCode.TabIndex = 4
        Me.lnkGetAgentContactCode.TabStop = True
        Me.lnkGetAgentContactCode.Text = "Carrier:"
        Me.lnkGetAgentContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToContactName
        '
        Me.txtBillToContactName.AlwaysReadOnly = True
        Me.txtBillToContactName.Location = New System.Drawing.Point(138, 14)
        Me.txtBillToContactName.Name = "txtBillToContactName"
        Me.txtBillToContactName.ReadOnly = True
        Me.txtBillToContactName.Size = New System.Drawing.Size(172, 21)
        Me.txtBillToContactName.TabIndex = 3
        Me.txtBillToContactName.TabStop = False
        '
        'lnkGetOpenLoads
        '
        Me.lnkGetOpenLoads.AutoSize = True
        Me.lnkGetOpenLoads.Location = New System.Drawing.Point(468, 17)
        Me.lnkGetOpenLoads.Name = "lnkGetOpenLoads"
        Me.lnkGetOpenLoads.Size = New System.Drawing.Size(84, 13)
        Me.lnkGetOpenLoads.TabIndex = 11
        Me.lnkGetOpenLoads.TabStop = True
        Me.lnkGetOpenLoads.Text = "Get Open Loads"
        Me.lnkGetOpenLoads.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(317, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Load ID:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBillToContactCode
        '
        Me.txtBillToContactCode.AlwaysReadOnly = False
        Me.txtBillToContactCode.Location = New System.Drawing.Point(78, 14)
        Me.txtBillToContactCode.Name = "txtBillToContactCode"
        Me.txtBillToContactCode.Size = New System.Drawing.Size(57, 21)
        Me.txtBillToContactCode.TabIndex = 2
        Me.txtBillToContactCode.TabStop = False
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AlwaysReadOnly = False
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Location = New System.Drawing.Point(387, 14)
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.Size = New System.Drawing.Size(73, 21)
        Me.tfdecLoadID.TabIndex = 10
        Me.tfdecLoadID.TabStop = False
        Me.tfdecLoadID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkGetBillToContactCode
        '
        Me.lnkGetBillToContactCode.AutoSize = True
        Me.lnkGetBillToContactCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetBillToContactCode.Name = "lnkGetBillToContactCode"
        Me.lnkGetBillToContactCode.Size = New System.Drawing.Size(38, 13)
        Me.lnkGetBillToContactCode.TabIndex = 1
        Me.lnkGetBillToContactCode.TabStop = True
        Me.lnkGetBillToContactCode.Text = "Bill To:"
        Me.lnkGetBillToContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1075, 327)
        Me.Controls.Add(Me.fraFilters)
        Me.Controls.Add(Me.fraResults)
        Me.Controls.Add(Me.fraLoadGroup)
        Me.Name = "frmLoadGroup"
        Me.Text = "Load Group"
        Me.fraLoadGroup.ResumeLayout(False)
        Me.fraLoadGroup.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        Me.fraResults.PerformLayout()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.fraFilters.ResumeLayout(False)
        Me.fraFilters.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraLoadGroup As System.Windows.Forms.GroupBox
    Friend WithEvents lnkGetLoadGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents txtLoadGroupDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents lblPRODateFrom As System.Windows.Forms.Label
    Friend WithEvents tfdecLoadGroupID As PRILAVEX.ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoadGroupMessage As PRILAVEX.ctlTFTextBox
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents lblNumberOfLoads As System.Windows.Forms.Label
    Friend WithEvents txtNumberOfLoads As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkRefresh As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUpdateLoadGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Friend WithEvents lnkUpdateLoadGroupLoadStatuses As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecSelectedLoads As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCloseout As System.Windows.Forms.LinkLabel
    Public WithEvents cboLoadGroupStatus As System.Windows.Forms.ComboBox
    Friend WithEvents fraFilters As System.Windows.Forms.GroupBox
    Friend WithEvents txtBillToContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetOpenLoads As System.Windows.Forms.LinkLabel
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBillToContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecLoadID As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkGetBillToContactCode As System.Windows.Forms.LinkLabel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPRONumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtAgentContactName As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetAgentContactCode As System.Windows.Forms.LinkLabel
    Friend WithEvents chkAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkAR As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCreateLoadGroup As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkImages As System.Windows.Forms.LinkLabel
    Public WithEvents cboAssignedTo As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboPaymentStatus As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cboServiceMode As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkDeliveredOnly As System.Windows.Forms.CheckBox
End Class
