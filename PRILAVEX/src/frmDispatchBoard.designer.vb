Partial Class frmDispatchBoard
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabTracking = New System.Windows.Forms.TabControl()
        Me.pagAssigned = New System.Windows.Forms.TabPage()
        Me.pagNeedsReview = New System.Windows.Forms.TabPage()
        Me.tflvwNeedsReview = New PRILAVEX.ctlTFListview()
        Me.pagWaitingOnRateConf = New System.Windows.Forms.TabPage()
        Me.tflvwWaitingOnRateConf = New PRILAVEX.ctlTFListview()
        Me.pagConfirmPayment = New System.Windows.Forms.TabPage()
        Me.tflvwConfirmPayment = New PRILAVEX.ctlTFListview()
        Me.pagReadyForDispatch = New System.Windows.Forms.TabPage()
        Me.tflvwReadyForDispatch = New PRILAVEX.ctlTFListview()
        Me.pagDispatched = New System.Windows.Forms.TabPage()
        Me.tflvwDispatched = New PRILAVEX.ctlTFListview()
        Me.pagOnHold = New System.Windows.Forms.TabPage()
        Me.tflvwOnHold = New PRILAVEX.ctlTFListview()
        Me.lnkMapCurrentView = New System.Windows.Forms.LinkLabel()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.fraFilters = New System.Windows.Forms.GroupBox()
        Me.txtAgentContactCode = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkBrokerageOnly = New System.Windows.Forms.CheckBox()
        Me.chkAssignedToMeOnly = New System.Windows.Forms.CheckBox()
        Me.txtLoadOrderContactCode = New PRILAVEX.ctlTFTextBox()
        Me.lblOrderedByContactCode = New System.Windows.Forms.Label()
        Me.lnkRefresh = New System.Windows.Forms.LinkLabel()
        Me.tflvwAssigned = New PRILAVEX.ctlTFListview()
        Me.tabTracking.SuspendLayout()
        Me.pagAssigned.SuspendLayout()
        Me.pagNeedsReview.SuspendLayout()
        Me.pagWaitingOnRateConf.SuspendLayout()
        Me.pagConfirmPayment.SuspendLayout()
        Me.pagReadyForDispatch.SuspendLayout()
        Me.pagDispatched.SuspendLayout()
        Me.pagOnHold.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.fraFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTracking
        '
        Me.tabTracking.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabTracking.Controls.Add(Me.pagAssigned)
        Me.tabTracking.Controls.Add(Me.pagNeedsReview)
        Me.tabTracking.Controls.Add(Me.pagWaitingOnRateConf)
        Me.tabTracking.Controls.Add(Me.pagConfirmPayment)
        Me.tabTracking.Controls.Add(Me.pagReadyForDispatch)
        Me.tabTracking.Controls.Add(Me.pagDispatched)
        Me.tabTracking.Controls.Add(Me.pagOnHold)
        Me.tabTracking.Location = New System.Drawing.Point(8, 68)
        Me.tabTracking.Name = "tabTracking"
        Me.tabTracking.SelectedIndex = 0
        Me.tabTracking.Size = New System.Drawing.Size(529, 290)
        Me.tabTracking.TabIndex = 4
        '
        'pagAssigned
        '
        Me.pagAssigned.Controls.Add(Me.tflvwAssigned)
        Me.pagAssigned.Location = New System.Drawing.Point(4, 25)
        Me.pagAssigned.Name = "pagAssigned"
        Me.pagAssigned.Size = New System.Drawing.Size(521, 261)
        Me.pagAssigned.TabIndex = 6
        Me.pagAssigned.Text = "Assigned"
        Me.pagAssigned.UseVisualStyleBackColor = True
        '
        'pagNeedsReview
        '
        Me.pagNeedsReview.Controls.Add(Me.tflvwNeedsReview)
        Me.pagNeedsReview.Location = New System.Drawing.Point(4, 25)
        Me.pagNeedsReview.Name = "pagNeedsReview"
        Me.pagNeedsReview.Size = New System.Drawing.Size(521, 261)
        Me.pagNeedsReview.TabIndex = 4
        Me.pagNeedsReview.Text = "Needs Review"
        Me.pagNeedsReview.UseVisualStyleBackColor = True
        '
        'tflvwNeedsReview
        '
        Me.tflvwNeedsReview.CanSort = True
        Me.tflvwNeedsReview.CheckedColumnName = Nothing
        Me.tflvwNeedsReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwNeedsReview.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwNeedsReview.FullRowSelect = True
        Me.tflvwNeedsReview.GridLines = True
        Me.tflvwNeedsReview.HideSelection = False
        Me.tflvwNeedsReview.Location = New System.Drawing.Point(0, 0)
        Me.tflvwNeedsReview.MultiSelect = False
        Me.tflvwNeedsReview.Name = "tflvwNeedsReview"
        Me.tflvwNeedsReview.Size = New System.Drawing.Size(521, 261)
        Me.tflvwNeedsReview.TabIndex = 4
        Me.tflvwNeedsReview.TFDefaultColumnWidths = ""
        Me.tflvwNeedsReview.UseCompatibleStateImageBehavior = False
        Me.tflvwNeedsReview.View = System.Windows.Forms.View.Details
        '
        'pagWaitingOnRateConf
        '
        Me.pagWaitingOnRateConf.Controls.Add(Me.tflvwWaitingOnRateConf)
        Me.pagWaitingOnRateConf.Location = New System.Drawing.Point(4, 25)
        Me.pagWaitingOnRateConf.Name = "pagWaitingOnRateConf"
        Me.pagWaitingOnRateConf.Size = New System.Drawing.Size(521, 261)
        Me.pagWaitingOnRateConf.TabIndex = 0
        Me.pagWaitingOnRateConf.Text = "Waiting on Rate Conf"
        '
        'tflvwWaitingOnRateConf
        '
        Me.tflvwWaitingOnRateConf.CanSort = True
        Me.tflvwWaitingOnRateConf.CheckedColumnName = Nothing
        Me.tflvwWaitingOnRateConf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwWaitingOnRateConf.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwWaitingOnRateConf.FullRowSelect = True
        Me.tflvwWaitingOnRateConf.GridLines = True
        Me.tflvwWaitingOnRateConf.HideSelection = False
        Me.tflvwWaitingOnRateConf.Location = New System.Drawing.Point(0, 0)
        Me.tflvwWaitingOnRateConf.MultiSelect = False
        Me.tflvwWaitingOnRateConf.Name = "tflvwWaitingOnRateConf"
        Me.tflvwWaitingOnRateConf.Size = New System.Drawing.Size(521, 261)
        Me.tflvwWaitingOnRateConf.TabIndex = 3
        Me.tflvwWaitingOnRateConf.TFDefaultColumnWidths = ""
        Me.tflvwWaitingOnRateConf.UseCompatibleStateImageBehavior = False
        Me.tflvwWaitingOnRateConf.View = System.Windows.Forms.View.Details
        '
        'pagConfirmPayment
        '
        Me.pagConfirmPayment.Controls.Add(Me.tflvwConfirmPayment)
        Me.pagConfirmPayment.Location = New System.Drawing.Point(4, 25)
        Me.pagConfirmPayment.Name = "pagConfirmPayment"
        Me.pagConfirmPayment.Size = New System.Drawing.Size(521, 261)
        Me.pagConfirmPayment.TabIndex = 1
        Me.pagConfirmPayment.Text = "Confirm Payment"
        '
        'tflvwConfirmPayment
        '
        Me.tflvwConfirmPayment.CanSort = True
        Me.tflvwConfirmPayment.CheckedColumnName = Nothing
        Me.tflvwConfirmPayment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwConfirmPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwConfirmPayment.FullRowSelect = True
        Me.tflvwConfirmPayment.GridLines = True
        Me.tflvwConfirmPayment.HideSelection = False
        Me.tflvwConfirmPayment.Location = New System.Drawing.Point(0, 0)
        Me.tflvwConfirmPayment.MultiSelect = False
        Me.tflvwConfirmPayment.Name = "tflvwConfirmPayment"
        Me.tflvwConfirmPayment.Size = New System.Drawing.Size(521, 261)
        Me.tflvwConfirmPayment.TabIndex = 4
        Me.tflvwConfirmPayment.TFDefaultColumnWidths = ""
        Me.tflvwConfirmPayment.UseCompatibleStateImageBehavior = False
        Me.tflvwConfirmPayment.View = System.Windows.Forms.View.Details
        '
        'pagReadyForDispatch
        '
        Me.pagReadyForDispatch.Controls.Add(Me.tflvwReadyForDispatch)
        Me.pagReadyForDispatch.Location = New System.Drawing.Point(4, 25)
        Me.pagReadyForDispatch.Name = "pagReadyForDispatch"
        Me.pagReadyForDispatch.Size = New System.Drawing.Size(521, 261)
        Me.pagReadyForDispatch.TabIndex = 2
        Me.pagReadyForDispatch.Text = "Ready For Dispatch"
        '
        'tflvwReadyForDispatch
        '
        Me.tflvwReadyForDispatch.CanSort = True
        Me.tflvwReadyForDispatch.CheckedColumnName = Nothing
        Me.tflvwReadyForDispatch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwReadyForDispatch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwReadyForDispatch.FullRowSelect = True
        Me.tflvwReadyForDispatch.GridLines = True
        Me.tflvwReadyForDispatch.HideSelection = False
        Me.tflvwReadyForDispatch.Location = New System.Drawing.Point(0, 0)
        Me.tflvwReadyForDispatch.MultiSelect = False
        Me.tflvwReadyForDispatch.Name = "tflvwReadyForDispatch"
        Me.tflvwReadyForDispatch.Size = New System.Drawing.Size(521, 261)
        Me.tflvwReadyForDispatch.TabIndex = 4
        Me.tflvwReadyForDispatch.TFDefaultColumnWidths = ""
        Me.tflvwReadyForDispatch.UseCompatibleStateImageBehavior = False
        Me.tflvwReadyForDispatch.View = System.Windows.Forms.View.Details
        '
        'pagDispatched
        '
        Me.pagDispatched.Controls.Add(Me.tflvwDispatched)
        Me.pagDispatched.Location = New System.Drawing.Point(4, 25)
        Me.pagDispatched.Name = "pagDispatched"
        Me.pagDispatched.Size = New System.Drawing.Size(521, 261)
        Me.pagDispatched.TabIndex = 3
        Me.pagDispatched.Text = "Dispatched"
        Me.pagDispatched.UseVisualStyleBackColor = True
        '
        'tflvwDispatched
        '
        Me.tflvwDispatched.CanSort = True
        Me.tflvwDispatched.CheckedColumnName = Nothing
        Me.tflvwDispatched.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwDispatched.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDispatched.FullRowSelect = True
        Me.tflvwDispatched.GridLines = True
        Me.tflvwDispatched.HideSelection = False
        Me.tflvwDispatched.Location = New System.Drawing.Point(0, 0)
        Me.tflvwDispatched.MultiSelect = False
        Me.tflvwDispatched.Name = "tflvwDispatched"
        Me.tflvwDispatched.Size = New System.Drawing.Size(521, 261)
        Me.tflvwDispatched.TabIndex = 5
        Me.tflvwDispatched.TFDefaultColumnWidths = ""
        Me.tflvwDispatched.UseCompatibleStateImageBehavior = False
        Me.tflvwDispatched.View = System.Windows.Forms.View.Details
        '
        'pagOnHold
        '
        Me.pagOnHold.Controls.Add(Me.tflvwOnHold)
        Me.pagOnHold.Location = New System.Drawing.Point(4, 25)
        Me.pagOnHold.Name = "pagOnHold"
        Me.pagOnHold.Size = New System.Drawing.Size(521, 261)
        Me.pagOnHold.TabIndex = 5
        Me.pagOnHold.Text = "On Hold"
        Me.pagOnHold.UseVisualStyleBackColor = True
        '
        'tflvwOnHold
        '
        Me.tflvwOnHold.CanSort = True
        Me.tflvwOnHold.CheckedColumnName = Nothing
        Me.tflvwOnHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwOnHold.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOnHold.FullRowSelect = True
        Me.tflvwOnHold.GridLines = True
        Me.tflvwOnHold.HideSelection = False
        Me.tflvwOnHold.Location = New System.Drawing.Point(0, 0)
        Me.tflvwOnHold.MultiSelect = False
        Me.tflvwOnHold.Name = "tflvwOnHold"
        Me.tflvwOnHold.Size = New System.Drawing.Size(521, 261)
        Me.tflvwOnHold.TabIndex = 5
        Me.tflvwOnHold.TFDefaultColumnWidths = ""
        Me.tflvwOnHold.UseCompatibleStateImageBehavior = False
        Me.tflvwOnHold.View = System.Windows.Forms.View.Details
        '
        'lnkMapCurrentView
        '
        Me.lnkMapCurrentView.AutoSize = True
        Me.lnkMapCurrentView.Location = New System.Drawing.Point(458, 9)
        Me.lnkMapCurrentView.Name = "lnkMapCurrentView"
        Me.lnkMapCurrentView.Size = New System.Drawing.Size(65, 13)
        Me.lnkMapCurrentView.TabIndex = 2
        Me.lnkMapCurrentView.TabStop = True
        Me.lnkMapCurrentView.Text = "Display Map"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(8, 2)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 60)
        Me.fraSearchIn.TabIndex = 0
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Show Records For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(12, 36)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(117, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(12, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'fraFilters
        '
        Me.fraFilters.Controls.Add(Me.txtAgentContactCode)
        Me.fraFilters.Controls.Add(Me.Label1)
        Me.fraFilters.Controls.Add(Me.chkBrokerageOnly)
        Me.fraFilters.Controls.Add(Me.chkAssignedToMeOnly)
        Me.fraFilters.Controls.Add(Me.txtLoadOrderContactCode)
        Me.fraFilters.Controls.Add(Me.lblOrderedByContactCode)
        Me.fraFilters.Location = New System.Drawing.Point(152, 2)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Size = New System.Drawing.Size(300, 60)
        Me.fraFilters.TabIndex = 1
        Me.fraFilters.TabStop = False
        Me.fraFilters.Text = "Filters"
        '
        'txtAgentContactCode
        '
        Me.txtAgentContactCode.AcceptsReturn = True
        Me.txtAgentContactCode.AlwaysReadOnly = False
        Me.txtAgentContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentContactCode.Location = New System.Drawing.Point(209, 15)
        Me.txtAgentContactCode.MaxLength = 0
        Me.txtAgentContactCode.Name = "txtAgentContactCode"
        Me.txtAgentContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentContactCode.Size = New System.Drawing.Size(81, 21)
        Me.txtAgentContactCode.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(161, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Carrier:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkBrokerageOnly
        '
        Me.chkBrokerageOnly.AutoSize = True
        Me.chkBrokerageOnly.Location = New System.Drawing.Point(164, 37)
        Me.chkBrokerageOnly.Name = "chkBrokerageOnly"
        Me.chkBrokerageOnly.Size = New System.Drawing.Size(131, 17)
        Me.chkBrokerageOnly.TabIndex = 5
        Me.chkBrokerageOnly.Text = "Brokerage Loads Only"
        Me.chkBrokerageOnly.UseVisualStyleBackColor = True
        '
        'chkAssignedToMeOnly
        '
        Me.chkAssignedToMeOnly.AutoSize = True
        Me.chkAssignedToMeOnly.Location = New System.Drawing.Point(9, 39)
        Me.chkAssignedToMeOnly.Name = "chkAssignedToMeOnly"
        Me.chkAssignedToMeOnly.Size = New System.Drawing.Size(127, 17)
        Me.chkAssignedToMeOnly.TabIndex = 2
        Me.chkAssignedToMeOnly.Text = "Assigned To Me Only"
        Me.chkAssignedToMeOnly.UseVisualStyleBackColor = True
        '
        'txtLoadOrderContactCode
        '
        Me.txtLoadOrderContactCode.AcceptsReturn = True
        Me.txtLoadOrderContactCode.AlwaysReadOnly = False
        Me.txtLoadOrderContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLoadOrderContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLoadOrderContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoadOrderContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLoadOrderContactCode.Location = New System.Drawing.Point(74, 16)
        Me.txtLoadOrderContactCode.MaxLength = 0
        Me.txtLoadOrderContactCode.Name = "txtLoadOrderContactCode"
        Me.txtLoadOrderContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLoadOrderContactCode.Size = New System.Drawing.Size(81, 21)
        Me.txtLoadOrderContactCode.TabIndex = 1
        '
        'lblOrderedByContactCode
        '
        Me.lblOrderedByContactCode.AutoSize = True
        Me.lblOrderedByContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrderedByContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrderedByContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderedByContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrderedByContactCode.Location = New System.Drawing.Point(6, 19)
        Me.lblOrderedByContactCode.Name = "lblOrderedByContactCode"
        Me.lblOrderedByContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrderedByContactCode.Size = New System.Drawing.Size(66, 13)
        Me.lblOrderedByContactCode.TabIndex = 0
        Me.lblOrderedByContactCode.Text = "Ordered By:"
        Me.lblOrderedByContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkRefresh
        '
        Me.lnkRefresh.AutoSize = True
        Me.lnkRefresh.Location = New System.Drawing.Point(458, 33)
        Me.lnkRefresh.Name = "lnkRefresh"
        Me.lnkRefresh.Size = New System.Drawing.Size(44, 13)
        Me.lnkRefresh.TabIndex = 3
        Me.lnkRefresh.TabStop = True
        Me.lnkRefresh.Text = "Refresh"
        '
        'tflvwAssigned
        '
        Me.tflvwAssigned.CanSort = True
        Me.tflvwAssigned.CheckedColumnName = Nothing
        Me.tflvwAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwAssigned.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAssigned.FullRowSelect = True
        Me.tflvwAssigned.GridLines = True
        Me.tflvwAssigned.HideSelection = False
        Me.tflvwAssigned.Location = New System.Drawing.Point(0, 0)
        Me.tflvwAssigned.MultiSelect = False
        Me.tflvwAssigned.Name = "tflvwAssigned"
        Me.tflvwAssigned.Size = New System.Drawing.Size(521, 261)
        Me.tflvwAssigned.TabIndex = 0
        Me.tflvwAssigned.TFDefaultColumnWidths = ""
        Me.tflvwAssigned.UseCompatibleStateImageBehavior = False
        Me.tflvwAssigned.View = System.Windows.Forms.View.Details
        '
        'frmDispatchBoard
        '
        Me.ClientSize = New System.Drawing.Size(932, 362)
        Me.Controls.Add(Me.lnkRefresh)
        Me.Controls.Add(Me.fraFilters)
        Me.Controls.Add(Me.fraSearchIn)
        Me.Controls.Add(Me.lnkMapCurrentView)
        Me.Controls.Add(Me.tabTracking)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(948, 400)
        Me.Name = "frmDispatchBoard"
        Me.Text = "Load Tracking"
        Me.tabTracking.ResumeLayout(False)
        Me.pagAssigned.ResumeLayout(False)
        Me.pagNeedsReview.ResumeLayout(False)
        Me.pagWaitingOnRateConf.ResumeLayout(False)
        Me.pagConfirmPayment.ResumeLayout(False)
        Me.pagReadyForDispatch.ResumeLayout(False)
        Me.pagDispatched.ResumeLayout(False)
        Me.pagOnHold.ResumeLayout(False)
        Me.fraSearchIn.ResumeLayout(False)
        Me.fraFilters.ResumeLayout(False)
        Me.fraFilters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tabTracking As System.Windows.Forms.TabControl
    Friend WithEvents pagWaitingOnRateConf As System.Windows.Forms.TabPage
    Friend WithEvents pagConfirmPayment As System.Windows.Forms.TabPage
    Friend WithEvents pagReadyForDispatch As System.Windows.Forms.TabPage
    Friend WithEvents tflvwWaitingOnRateConf As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwConfirmPayment As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwReadyForDispatch As PRILAVEX.ctlTFListview
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents fraFilters As System.Windows.Forms.GroupBox
    Friend WithEvents lnkRefresh As System.Windows.Forms.LinkLabel
    Public WithEvents lblOrderedByContactCode As System.Windows.Forms.Label
    Public WithEvents txtLoadOrderContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkAssignedToMeOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrokerageOnly As System.Windows.Forms.CheckBox
    Public WithEvents txtAgentContactCode As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pagDispatched As System.Windows.Forms.TabPage
    Friend WithEvents tflvwDispatched As PRILAVEX.ctlTFListview
    Friend WithEvents pagNeedsReview As System.Windows.Forms.TabPage
    Friend WithEvents tflvwNeedsReview As PRILAVEX.ctlTFListview
    Friend WithEvents pagOnHold As System.Windows.Forms.TabPage
    Friend WithEvents tflvwOnHold As PRILAVEX.ctlTFListview
    Friend WithEvents pagAssigned As System.Windows.Forms.TabPage
    Friend WithEvents tflvwAssigned As PRILAVEX.ctlTFListview
    Friend WithEvents lnkMapCurrentView As System.Windows.Forms.LinkLabel
End Class
