Partial Class frmLoadTracking
    Inherits PRILAVEX.frmTFBase

    Friend WithEvents panTrackingTypes As System.Windows.Forms.Panel
    Friend WithEvents tabTracking As System.Windows.Forms.TabControl
    Friend WithEvents tabPageLoads As System.Windows.Forms.TabPage
    Friend WithEvents tabPageDrivers As System.Windows.Forms.TabPage
    Friend WithEvents tabPageEquipment As System.Windows.Forms.TabPage
    Friend WithEvents tflvwLoads As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwDrivers As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwEquipment As PRILAVEX.ctlTFListview
    Friend WithEvents lblQuickSearch As System.Windows.Forms.Label
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents fraFilters As System.Windows.Forms.GroupBox
    Friend WithEvents lnkRefresh As System.Windows.Forms.LinkLabel
    Public WithEvents lblOrderedByContactCode As System.Windows.Forms.Label
    Public WithEvents txtLoadOrderContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkAssignedToMeOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrokerageOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lnkMapCurrentView As System.Windows.Forms.LinkLabel

#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabTracking = New System.Windows.Forms.TabControl()
        Me.tabPageLoads = New System.Windows.Forms.TabPage()
        Me.tflvwLoads = New PRILAVEX.ctlTFListview()
        Me.tabPageDrivers = New System.Windows.Forms.TabPage()
        Me.tflvwDrivers = New PRILAVEX.ctlTFListview()
        Me.tabPageEquipment = New System.Windows.Forms.TabPage()
        Me.tflvwEquipment = New PRILAVEX.ctlTFListview()
        Me.lnkMapCurrentView = New System.Windows.Forms.LinkLabel()
        Me.panTrackingTypes = New System.Windows.Forms.Panel()
        Me.lblQuickSearch = New System.Windows.Forms.Label()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.fraFilters = New System.Windows.Forms.GroupBox()
        Me.chkAssignedToMeOnly = New System.Windows.Forms.CheckBox()
        Me.txtLoadOrderContactCode = New PRILAVEX.ctlTFTextBox()
        Me.lblOrderedByContactCode = New System.Windows.Forms.Label()
        Me.lnkRefresh = New System.Windows.Forms.LinkLabel()
        Me.chkBrokerageOnly = New System.Windows.Forms.CheckBox()
        Me.tabTracking.SuspendLayout()
        Me.tabPageLoads.SuspendLayout()
        Me.tabPageDrivers.SuspendLayout()
        Me.tabPageEquipment.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.fraFilters.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabTracking
        '
        Me.tabTracking.Controls.Add(Me.tabPageLoads)
        Me.tabTracking.Controls.Add(Me.tabPageDrivers)
        Me.tabTracking.Controls.Add(Me.tabPageEquipment)
        Me.tabTracking.Location = New System.Drawing.Point(8, 73)
        Me.tabTracking.Name = "tabTracking"
        Me.tabTracking.SelectedIndex = 0
        Me.tabTracking.Size = New System.Drawing.Size(529, 285)
        Me.tabTracking.TabIndex = 5
        '
        'tabPageLoads
        '
        Me.tabPageLoads.Controls.Add(Me.tflvwLoads)
        Me.tabPageLoads.Location = New System.Drawing.Point(4, 22)
        Me.tabPageLoads.Name = "tabPageLoads"
        Me.tabPageLoads.Size = New System.Drawing.Size(521, 259)
        Me.tabPageLoads.TabIndex = 0
        Me.tabPageLoads.Text = "Loads"
        '
        'tflvwLoads
        '
        Me.tflvwLoads.CanSort = True
        Me.tflvwLoads.CheckedColumnName = Nothing
        Me.tflvwLoads.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoads.FullRowSelect = True
        Me.tflvwLoads.GridLines = True
        Me.tflvwLoads.HideSelection = False
        Me.tflvwLoads.Location = New System.Drawing.Point(0, 0)
        Me.tflvwLoads.MultiSelect = False
        Me.tflvwLoads.Name = "tflvwLoads"
        Me.tflvwLoads.Size = New System.Drawing.Size(521, 259)
        Me.tflvwLoads.TabIndex = 3
        Me.tflvwLoads.TFDefaultColumnWidths = ""
        Me.tflvwLoads.UseCompatibleStateImageBehavior = False
        Me.tflvwLoads.View = System.Windows.Forms.View.Details
        '
        'tabPageDrivers
        '
        Me.tabPageDrivers.Controls.Add(Me.tflvwDrivers)
        Me.tabPageDrivers.Location = New System.Drawing.Point(4, 22)
        Me.tabPageDrivers.Name = "tabPageDrivers"
        Me.tabPageDrivers.Size = New System.Drawing.Size(521, 259)
        Me.tabPageDrivers.TabIndex = 1
        Me.tabPageDrivers.Text = "Drivers"
        '
        'tflvwDrivers
        '
        Me.tflvwDrivers.CanSort = True
        Me.tflvwDrivers.CheckedColumnName = Nothing
        Me.tflvwDrivers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwDrivers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDrivers.FullRowSelect = True
        Me.tflvwDrivers.GridLines = True
        Me.tflvwDrivers.HideSelection = False
        Me.tflvwDrivers.Location = New System.Drawing.Point(0, 0)
        Me.tflvwDrivers.MultiSelect = False
        Me.tflvwDrivers.Name = "tflvwDrivers"
        Me.tflvwDrivers.Size = New System.Drawing.Size(521, 259)
        Me.tflvwDrivers.TabIndex = 4
        Me.tflvwDrivers.TFDefaultColumnWidths = ""
        Me.tflvwDrivers.UseCompatibleStateImageBehavior = False
        Me.tflvwDrivers.View = System.Windows.Forms.View.Details
        '
        'tabPageEquipment
        '
        Me.tabPageEquipment.Controls.Add(Me.tflvwEquipment)
        Me.tabPageEquipment.Location = New System.Drawing.Point(4, 22)
        Me.tabPageEquipment.Name = "tabPageEquipment"
        Me.tabPageEquipment.Size = New System.Drawing.Size(521, 259)
        Me.tabPageEquipment.TabIndex = 2
        Me.tabPageEquipment.Text = "Equipment"
        '
        'tflvwEquipment
        '
        Me.tflvwEquipment.CanSort = True
        Me.tflvwEquipment.CheckedColumnName = Nothing
        Me.tflvwEquipment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwEquipment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEquipment.FullRowSelect = True
        Me.tflvwEquipment.GridLines = True
        Me.tflvwEquipment.HideSelection = False
        Me.tflvwEquipment.Location = New System.Drawing.Point(0, 0)
        Me.tflvwEquipment.MultiSelect = False
        Me.tflvwEquipment.Name = "tflvwEquipment"
        Me.tflvwEquipment.Size = New System.Drawing.Size(521, 259)
        Me.tflvwEquipment.TabIndex = 4
        Me.tflvwEquipment.TFDefaultColumnWidths = ""
        Me.tflvwEquipment.UseCompatibleStateImageBehavior = False
        Me.tflvwEquipment.View = System.Windows.Forms.View.Details
        '
        'lnkMapCurrentView
        '
        Me.lnkMapCurrentView.AutoSize = True
        Me.lnkMapCurrentView.Location = New System.Drawing.Point(861, 9)
        Me.lnkMapCurrentView.Name = "lnkMapCurrentView"
        Me.lnkMapCurrentView.Size = New System.Drawing.Size(65, 13)
        Me.lnkMapCurrentView.TabIndex = 3
        Me.lnkMapCurrentView.TabStop = True
        Me.lnkMapCurrentView.Text = "Display Map"
        '
        'panTrackingTypes
        '
        Me.panTrackingTypes.Location = New System.Drawing.Point(8, 5)
        Me.panTrackingTypes.Name = "panTrackingTypes"
        Me.panTrackingTypes.Size = New System.Drawing.Size(529, 62)
        Me.panTrackingTypes.TabIndex = 1
        '
        'lblQuickSearch
        '
        Me.lblQuickSearch.AutoSize = True
        Me.lblQuickSearch.Location = New System.Drawing.Point(5, 5)
        Me.lblQuickSearch.Name = "lblQuickSearch"
        Me.lblQuickSearch.Size = New System.Drawing.Size(583, 13)
        Me.lblQuickSearch.TabIndex = 0
        Me.lblQuickSearch.Text = "The quick search you are viewing is based on unrouted orders, current quotes, and " & _
    "loads modified within the past 30 days."
        Me.lblQuickSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(552, 5)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(138, 78)
        Me.fraSearchIn.TabIndex = 1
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
        Me.fraFilters.Controls.Add(Me.chkBrokerageOnly)
        Me.fraFilters.Controls.Add(Me.chkAssignedToMeOnly)
        Me.fraFilters.Controls.Add(Me.txtLoadOrderContactCode)
        Me.fraFilters.Controls.Add(Me.lblOrderedByContactCode)
        Me.fraFilters.Location = New System.Drawing.Point(695, 5)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Size = New System.Drawing.Size(160, 78)
        Me.fraFilters.TabIndex = 2
        Me.fraFilters.TabStop = False
        Me.fraFilters.Text = "Filters"
        '
        'chkAssignedToMeOnly
        '
        Me.chkAssignedToMeOnly.AutoSize = True
        Me.chkAssignedToMeOnly.Location = New System.Drawing.Point(9, 40)
        Me.chkAssignedToMeOnly.Name = "chkAssignedToMeOnly"
        Me.chkAssignedToMeOnly.Size = New System.Drawing.Size(127, 17)
        Me.chkAssignedToMeOnly.TabIndex = 6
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
        Me.txtLoadOrderContactCode.TabIndex = 5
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
        Me.lblOrderedByContactCode.TabIndex = 4
        Me.lblOrderedByContactCode.Text = "Ordered By:"
        Me.lblOrderedByContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkRefresh
        '
        Me.lnkRefresh.AutoSize = True
        Me.lnkRefresh.Location = New System.Drawing.Point(861, 33)
        Me.lnkRefresh.Name = "lnkRefresh"
        Me.lnkRefresh.Size = New System.Drawing.Size(44, 13)
        Me.lnkRefresh.TabIndex = 4
        Me.lnkRefresh.TabStop = True
        Me.lnkRefresh.Text = "Refresh"
        '
        'chkBrokerageOnly
        '
        Me.chkBrokerageOnly.AutoSize = True
        Me.chkBrokerageOnly.Location = New System.Drawing.Point(9, 58)
        Me.chkBrokerageOnly.Name = "chkBrokerageOnly"
        Me.chkBrokerageOnly.Size = New System.Drawing.Size(131, 17)
        Me.chkBrokerageOnly.TabIndex = 7
        Me.chkBrokerageOnly.Text = "Brokerage Loads Only"
        Me.chkBrokerageOnly.UseVisualStyleBackColor = True
        '
        'frmLoadTracking
        '
        Me.ClientSize = New System.Drawing.Size(932, 362)
        Me.Controls.Add(Me.lnkRefresh)
        Me.Controls.Add(Me.fraFilters)
        Me.Controls.Add(Me.fraSearchIn)
        Me.Controls.Add(Me.lblQuickSearch)
        Me.Controls.Add(Me.panTrackingTypes)
        Me.Controls.Add(Me.lnkMapCurrentView)
        Me.Controls.Add(Me.tabTracking)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(948, 400)
        Me.Name = "frmLoadTracking"
        Me.Text = "Load Tracking"
        Me.tabTracking.ResumeLayout(False)
        Me.tabPageLoads.ResumeLayout(False)
        Me.tabPageDrivers.ResumeLayout(False)
        Me.tabPageEquipment.ResumeLayout(False)
        Me.fraSearchIn.ResumeLayout(False)
        Me.fraFilters.ResumeLayout(False)
        Me.fraFilters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
