<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileCustomerRestrictions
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

    Friend WithEvents fraInclusions As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwInclusions As ctlTFListview
    Friend WithEvents panInclusions As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteInclusion As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddInclusion As System.Windows.Forms.LinkLabel
    Friend WithEvents lblInclusions As System.Windows.Forms.Label
    Friend WithEvents lblExclusions As System.Windows.Forms.Label
    Friend WithEvents fraExclusions As System.Windows.Forms.GroupBox
    Friend WithEvents panExclusions As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteExclusion As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddExclusion As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwExclusions As ctlTFListview
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRateProfileCustomerRestrictions))
        Me.fraInclusions = New System.Windows.Forms.GroupBox()
        Me.panInclusions = New System.Windows.Forms.Panel()
        Me.lnkDeleteInclusion = New System.Windows.Forms.LinkLabel()
        Me.lnkAddInclusion = New System.Windows.Forms.LinkLabel()
        Me.tflvwInclusions = New ctlTFListview()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.lblInclusions = New System.Windows.Forms.Label()
        Me.lblExclusions = New System.Windows.Forms.Label()
        Me.fraExclusions = New System.Windows.Forms.GroupBox()
        Me.panExclusions = New System.Windows.Forms.Panel()
        Me.lnkDeleteExclusion = New System.Windows.Forms.LinkLabel()
        Me.lnkAddExclusion = New System.Windows.Forms.LinkLabel()
        Me.tflvwExclusions = New ctlTFListview()
        Me.fraInclusions.SuspendLayout()
        Me.panInclusions.SuspendLayout()
        Me.fraExclusions.SuspendLayout()
        Me.panExclusions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraInclusions
        '
        Me.fraInclusions.Controls.Add(Me.panInclusions)
        Me.fraInclusions.Controls.Add(Me.tflvwInclusions)
        Me.fraInclusions.Location = New System.Drawing.Point(8, 70)
        Me.fraInclusions.Name = "fraInclusions"
        Me.fraInclusions.Size = New System.Drawing.Size(376, 105)
        Me.fraInclusions.TabIndex = 0
        Me.fraInclusions.TabStop = False
        Me.fraInclusions.Text = "Included Customers"
        '
        'panInclusions
        '
        Me.panInclusions.Controls.Add(Me.lnkDeleteInclusion)
        Me.panInclusions.Controls.Add(Me.lnkAddInclusion)
        Me.panInclusions.Location = New System.Drawing.Point(321, 16)
        Me.panInclusions.Name = "panInclusions"
        Me.panInclusions.Size = New System.Drawing.Size(48, 82)
        Me.panInclusions.TabIndex = 1
        '
        'lnkDeleteInclusion
        '
        Me.lnkDeleteInclusion.Location = New System.Drawing.Point(3, 24)
        Me.lnkDeleteInclusion.Name = "lnkDeleteInclusion"
        Me.lnkDeleteInclusion.Size = New System.Drawing.Size(42, 15)
        Me.lnkDeleteInclusion.TabIndex = 2
        Me.lnkDeleteInclusion.TabStop = True
        Me.lnkDeleteInclusion.Text = "Delete"
        Me.lnkDeleteInclusion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddInclusion
        '
        Me.lnkAddInclusion.Location = New System.Drawing.Point(3, 2)
        Me.lnkAddInclusion.Name = "lnkAddInclusion"
        Me.lnkAddInclusion.Size = New System.Drawing.Size(42, 15)
        Me.lnkAddInclusion.TabIndex = 0
        Me.lnkAddInclusion.TabStop = True
        Me.lnkAddInclusion.Text = "Add"
        Me.lnkAddInclusion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwInclusions
        '
        Me.tflvwInclusions.CanSort = True
        Me.tflvwInclusions.CheckedColumnName = Nothing
        Me.tflvwInclusions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwInclusions.FullRowSelect = True
        Me.tflvwInclusions.HideSelection = False
        Me.tflvwInclusions.Location = New System.Drawing.Point(8, 16)
        Me.tflvwInclusions.MultiSelect = False
        Me.tflvwInclusions.Name = "tflvwInclusions"
        Me.tflvwInclusions.Size = New System.Drawing.Size(312, 82)
        Me.tflvwInclusions.TabIndex = 0
        Me.tflvwInclusions.TFDefaultColumnWidths = ""
        Me.tflvwInclusions.UseCompatibleStateImageBehavior = False
        Me.tflvwInclusions.View = System.Windows.Forms.View.Details
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(351, 336)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 13)
        Me.lnkClose.TabIndex = 1
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInclusions
        '
        Me.lblInclusions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInclusions.Location = New System.Drawing.Point(16, 9)
        Me.lblInclusions.Name = "lblInclusions"
        Me.lblInclusions.Size = New System.Drawing.Size(346, 63)
        Me.lblInclusions.TabIndex = 2
        Me.lblInclusions.Text = resources.GetString("lblInclusions.Text")
        '
        'lblExclusions
        '
        Me.lblExclusions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExclusions.Location = New System.Drawing.Point(12, 181)
        Me.lblExclusions.Name = "lblExclusions"
        Me.lblExclusions.Size = New System.Drawing.Size(346, 43)
        Me.lblExclusions.TabIndex = 3
        Me.lblExclusions.Text = "If certain parties need to be excluded from these rates specify the excluded customers below (e.g. to prevent conflict between blanket rates and customer-specific rates)."
        '
        'fraExclusions
        '
        Me.fraExclusions.Controls.Add(Me.panExclusions)
        Me.fraExclusions.Controls.Add(Me.tflvwExclusions)
        Me.fraExclusions.Location = New System.Drawing.Point(8, 225)
        Me.fraExclusions.Name = "fraExclusions"
        Me.fraExclusions.Size = New System.Drawing.Size(376, 105)
        Me.fraExclusions.TabIndex = 4
        Me.fraExclusions.TabStop = False
        Me.fraExclusions.Text = "Excluded Customers"
        '
        'panExclusions
        '
        Me.panExclusions.Controls.Add(Me.lnkDeleteExclusion)
        Me.panExclusions.Controls.Add(Me.lnkAddExclusion)
        Me.panExclusions.Location = New System.Drawing.Point(321, 16)
        Me.panExclusions.Name = "panExclusions"
        Me.panExclusions.Size = New System.Drawing.Size(48, 82)
        Me.panExclusions.TabIndex = 1
        '
        'lnkDeleteExclusion
        '
        Me.lnkDeleteExclusion.Location = New System.Drawing.Point(3, 24)
        Me.lnkDeleteExclusion.Name = "lnkDeleteExclusion"
        Me.lnkDeleteExclusion.Size = New System.Drawing.Size(42, 15)
        Me.lnkDeleteExclusion.TabIndex = 2
        Me.lnkDeleteExclusion.TabStop = True
        Me.lnkDeleteExclusion.Text = "Delete"
        Me.lnkDeleteExclusion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddExclusion
        '
        Me.lnkAddExclusion.Location = New System.Drawing.Point(3, 2)
        Me.lnkAddExclusion.Name = "lnkAddExclusion"
        Me.lnkAddExclusion.Size = New System.Drawing.Size(42, 15)
        Me.lnkAddExclusion.TabIndex = 0
        Me.lnkAddExclusion.TabStop = True
        Me.lnkAddExclusion.Text = "Add"
        Me.lnkAddExclusion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwExclusions
        '
        Me.tflvwExclusions.CanSort = True
        Me.tflvwExclusions.CheckedColumnName = Nothing
        Me.tflvwExclusions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwExclusions.FullRowSelect = True
        Me.tflvwExclusions.HideSelection = False
        Me.tflvwExclusions.Location = New System.Drawing.Point(8, 16)
        Me.tflvwExclusions.MultiSelect = False
        Me.tflvwExclusions.Name = "tflvwExclusions"
        Me.tflvwExclusions.Size = New System.Drawing.Size(312, 82)
        Me.tflvwExclusions.TabIndex = 0
        Me.tflvwExclusions.TFDefaultColumnWidths = ""
        Me.tflvwExclusions.UseCompatibleStateImageBehavior = False
        Me.tflvwExclusions.View = System.Windows.Forms.View.Details
        '
        'frmRateProfileCustomerRestrictions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 355)
        Me.Controls.Add(Me.fraExclusions)
        Me.Controls.Add(Me.lblExclusions)
        Me.Controls.Add(Me.lblInclusions)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.fraInclusions)
        Me.MinimumSize = New System.Drawing.Size(400, 208)
        Me.Name = "frmRateProfileCustomerRestrictions"
        Me.Text = "Valid Customers"
        Me.fraInclusions.ResumeLayout(False)
        Me.panInclusions.ResumeLayout(False)
        Me.fraExclusions.ResumeLayout(False)
        Me.panExclusions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
