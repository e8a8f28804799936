<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoutingGuideRules
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraFilters As System.Windows.Forms.GroupBox
    Friend WithEvents fraRule As System.Windows.Forms.GroupBox
    Friend WithEvents fraRules As System.Windows.Forms.GroupBox
    Friend WithEvents fraDetails As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwRules As PRILAVEX.ctlTFListview
    Friend WithEvents panFilters As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddFilter As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwFilters As PRILAVEX.ctlTFListview
    Public WithEvents txtRuleDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents panDetails As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddDetail As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwDetails As PRILAVEX.ctlTFListview

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tflvwRules = New PRILAVEX.ctlTFListview
        Me.fraFilters = New System.Windows.Forms.GroupBox
        Me.panFilters = New System.Windows.Forms.Panel
        Me.lnkDeleteFilter = New System.Windows.Forms.LinkLabel
        Me.lnkEditFilter = New System.Windows.Forms.LinkLabel
        Me.lnkAddFilter = New System.Windows.Forms.LinkLabel
        Me.tflvwFilters = New PRILAVEX.ctlTFListview
        Me.fraRule = New System.Windows.Forms.GroupBox
        Me.txtRuleDescription = New PRILAVEX.ctlTFTextBox
        Me.fraDetails = New System.Windows.Forms.GroupBox
        Me.panDetails = New System.Windows.Forms.Panel
        Me.lnkDeleteDetail = New System.Windows.Forms.LinkLabel
        Me.lnkEditDetail = New System.Windows.Forms.LinkLabel
        Me.lnkAddDetail = New System.Windows.Forms.LinkLabel
        Me.tflvwDetails = New PRILAVEX.ctlTFListview
        Me.fraRules = New System.Windows.Forms.GroupBox
        Me.fraFilters.SuspendLayout()
        Me.panFilters.SuspendLayout()
        Me.fraRule.SuspendLayout()
        Me.fraDetails.SuspendLayout()
        Me.panDetails.SuspendLayout()
        Me.fraRules.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwRules
        '
        Me.tflvwRules.CanSort = True
        Me.tflvwRules.CheckedColumnName = Nothing
        Me.tflvwRules.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwRules.FullRowSelect = True
        Me.tflvwRules.HideSelection = False
        Me.tflvwRules.Location = New System.Drawing.Point(8, 16)
        Me.tflvwRules.MultiSelect = False
        Me.tflvwRules.Name = "tflvwRules"
        Me.tflvwRules.Size = New System.Drawing.Size(201, 248)
        Me.tflvwRules.TabIndex = 1
        Me.tflvwRules.TFDefaultColumnWidths = ""
        Me.tflvwRules.View = System.Windows.Forms.View.Details
        '
        'fraFilters
        '
        Me.fraFilters.Controls.Add(Me.panFilters)
        Me.fraFilters.Controls.Add(Me.tflvwFilters)
        Me.fraFilters.Location = New System.Drawing.Point(232, 52)
        Me.fraFilters.Name = "fraFilters"
        Me.fraFilters.Size = New System.Drawing.Size(328, 114)
        Me.fraFilters.TabIndex = 2
        Me.fraFilters.TabStop = False
        Me.fraFilters.Text = "Shipment Filters"
        '
        'panFilters
        '
        Me.panFilters.Controls.Add(Me.lnkDeleteFilter)
        Me.panFilters.Controls.Add(Me.lnkEditFilter)
        Me.panFilters.Controls.Add(Me.lnkAddFilter)
        Me.panFilters.Location = New System.Drawing.Point(272, 16)
        Me.panFilters.Name = "panFilters"
        Me.panFilters.Size = New System.Drawing.Size(49, 72)
        Me.panFilters.TabIndex = 20
        '
        'lnkDeleteFilter
        '
        Me.lnkDeleteFilter.AutoSize = True
        Me.lnkDeleteFilter.Location = New System.Drawing.Point(6, 52)
        Me.lnkDeleteFilter.Name = "lnkDeleteFilter"
        Me.lnkDeleteFilter.Size = New System.Drawing.Size(37, 16)
        Me.lnkDeleteFilter.TabIndex = 2
        Me.lnkDeleteFilter.TabStop = True
        Me.lnkDeleteFilter.Text = "Delete"
        Me.lnkDeleteFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditFilter
        '
        Me.lnkEditFilter.AutoSize = True
        Me.lnkEditFilter.Location = New System.Drawing.Point(12, 28)
        Me.lnkEditFilter.Name = "lnkEditFilter"
        Me.lnkEditFilter.Size = New System.Drawing.Size(24, 16)
        Me.lnkEditFilter.TabIndex = 1
        Me.lnkEditFilter.TabStop = True
        Me.lnkEditFilter.Text = "Edit"
        Me.lnkEditFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddFilter
        '
        Me.lnkAddFilter.AutoSize = True
        Me.lnkAddFilter.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddFilter.Name = "lnkAddFilter"
        Me.lnkAddFilter.Size = New System.Drawing.Size(24, 16)
        Me.lnkAddFilter.TabIndex = 0
        Me.lnkAddFilter.TabStop = True
        Me.lnkAddFilter.Text = "Add"
        Me.lnkAddFilter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwFilters
        '
        Me.tflvwFilters.CanSort = True
        Me.tflvwFilters.CheckedColumnName = Nothing
        Me.tflvwFilters.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwFilters.FullRowSelect = True
        Me.tflvwFilters.HideSelection = False
        Me.tflvwFilters.Location = New System.Drawing.Point(8, 16)
        Me.tflvwFilters.MultiSelect = False
        Me.tflvwFilters.Name = "tflvwFilters"
        Me.tflvwFilters.Size = New System.Drawing.Size(256, 91)
        Me.tflvwFilters.TabIndex = 19
        Me.tflvwFilters.TFDefaultColumnWidths = ""
        Me.tflvwFilters.View = System.Windows.Forms.View.Details
        '
        'fraRule
        '
        Me.fraRule.Controls.Add(Me.txtRuleDescription)
        Me.fraRule.Location = New System.Drawing.Point(232, 8)
        Me.fraRule.Name = "fraRule"
        Me.fraRule.Size = New System.Drawing.Size(328, 42)
        Me.fraRule.TabIndex = 3
        Me.fraRule.TabStop = False
        Me.fraRule.Text = "Rule Description"
        '
        'txtRuleDescription
        '
        Me.txtRuleDescription.AcceptsReturn = True
        Me.txtRuleDescription.AlwaysReadOnly = False
        Me.txtRuleDescription.AutoSize = False
        Me.txtRuleDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtRuleDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRuleDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRuleDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRuleDescription.Location = New System.Drawing.Point(8, 16)
        Me.txtRuleDescription.MaxLength = 50
        Me.txtRuleDescription.Name = "txtRuleDescription"
        Me.txtRuleDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRuleDescription.Size = New System.Drawing.Size(312, 19)
        Me.txtRuleDescription.TabIndex = 4
        Me.txtRuleDescription.Text = ""
        '
        'fraDetails
        '
        Me.fraDetails.Controls.Add(Me.panDetails)
        Me.fraDetails.Controls.Add(Me.tflvwDetails)
        Me.fraDetails.Location = New System.Drawing.Point(232, 168)
        Me.fraDetails.Name = "fraDetails"
        Me.fraDetails.Size = New System.Drawing.Size(328, 114)
        Me.fraDetails.TabIndex = 4
        Me.fraDetails.TabStop = False
        Me.fraDetails.Text = "Rule Details"
        '
        'panDetails
        '
        Me.panDetails.Controls.Add(Me.lnkDeleteDetail)
        Me.panDetails.Controls.Add(Me.lnkEditDetail)
        Me.panDetails.Controls.Add(Me.lnkAddDetail)
        Me.panDetails.Location = New System.Drawing.Point(272, 16)
        Me.panDetails.Name = "panDetails"
        Me.panDetails.Size = New System.Drawing.Size(49, 72)
        Me.panDetails.TabIndex = 20
        '
        'lnkDeleteDetail
        '
        Me.lnkDeleteDetail.AutoSize = True
        Me.lnkDeleteDetail.Location = New System.Drawing.Point(6, 52)
        Me.lnkDeleteDetail.Name = "lnkDeleteDetail"
        Me.lnkDeleteDetail.Size = New System.Drawing.Size(37, 16)
        Me.lnkDeleteDetail.TabIndex = 2
        Me.lnkDeleteDetail.TabStop = True
        Me.lnkDeleteDetail.Text = "Delete"
        Me.lnkDeleteDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditDetail
        '
        Me.lnkEditDetail.AutoSize = True
        Me.lnkEditDetail.Location = New System.Drawing.Point(12, 28)
        Me.lnkEditDetail.Name = "lnkEditDetail"
        Me.lnkEditDetail.Size = New System.Drawing.Size(24, 16)
        Me.lnkEditDetail.TabIndex = 1
        Me.lnkEditDetail.TabStop = True
        Me.lnkEditDetail.Text = "Edit"
        Me.lnkEditDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddDetail
        '
        Me.lnkAddDetail.AutoSize = True
        Me.lnkAddDetail.Location = New System.Drawing.Point(12, 4)
        Me.lnkAddDetail.Name = "lnkAddDetail"
        Me.lnkAddDetail.Size = New System.Drawing.Size(24, 16)
        Me.lnkAddDetail.TabIndex = 0
        Me.lnkAddDetail.TabStop = True
        Me.lnkAddDetail.Text = "Add"
        Me.lnkAddDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwDetails
        '
        Me.tflvwDetails.CanSort = True
        Me.tflvwDetails.CheckedColumnName = Nothing
        Me.tflvwDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDetails.FullRowSelect = True
        Me.tflvwDetails.HideSelection = False
        Me.tflvwDetails.Location = New System.Drawing.Point(8, 16)
        Me.tflvwDetails.MultiSelect = False
        Me.tflvwDetails.Name = "tflvwDetails"
        Me.tflvwDetails.Size = New System.Drawing.Size(256, 91)
        Me.tflvwDetails.TabIndex = 19
        Me.tflvwDetails.TFDefaultColumnWidths = ""
        Me.tflvwDetails.View = System.Windows.Forms.View.Details
        '
        'fraRules
        '
        Me.fraRules.Controls.Add(Me.tflvwRules)
        Me.fraRules.Location = New System.Drawing.Point(8, 8)
        Me.fraRules.Name = "fraRules"
        Me.fraRules.Size = New System.Drawing.Size(216, 274)
        Me.fraRules.TabIndex = 5
        Me.fraRules.TabStop = False
        Me.fraRules.Text = "Rules"
        '
        'frmRoutingGuideRules
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(566, 294)
        Me.Controls.Add(Me.fraRules)
        Me.Controls.Add(Me.fraDetails)
        Me.Controls.Add(Me.fraRule)
        Me.Controls.Add(Me.fraFilters)
        Me.Name = "frmRoutingGuideRules"
        Me.Text = "Routing Rules"
        Me.fraFilters.ResumeLayout(False)
        Me.panFilters.ResumeLayout(False)
        Me.fraRule.ResumeLayout(False)
        Me.fraDetails.ResumeLayout(False)
        Me.panDetails.ResumeLayout(False)
        Me.fraRules.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
