<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileAgents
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

    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents fraPricing As System.Windows.Forms.GroupBox
    Friend WithEvents panAgents As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteAgent As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddAgent As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwAgents As PRILAVEX.ctlTFListview
    Friend WithEvents lblExplanation As Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.fraPricing = New System.Windows.Forms.GroupBox()
        Me.panAgents = New System.Windows.Forms.Panel()
        Me.lnkDeleteAgent = New System.Windows.Forms.LinkLabel()
        Me.lnkAddAgent = New System.Windows.Forms.LinkLabel()
        Me.tflvwAgents = New PRILAVEX.ctlTFListview()
        Me.lblExplanation = New System.Windows.Forms.Label()
        Me.fraPricing.SuspendLayout()
        Me.panAgents.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(352, 152)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 16)
        Me.lnkClose.TabIndex = 1
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraPricing
        '
        Me.fraPricing.Controls.Add(Me.panAgents)
        Me.fraPricing.Controls.Add(Me.tflvwAgents)
        Me.fraPricing.Location = New System.Drawing.Point(8, 2)
        Me.fraPricing.Name = "fraPricing"
        Me.fraPricing.Size = New System.Drawing.Size(376, 144)
        Me.fraPricing.TabIndex = 0
        Me.fraPricing.TabStop = False
        Me.fraPricing.Text = "Carrier List"
        '
        'panAgents
        '
        Me.panAgents.Controls.Add(Me.lnkDeleteAgent)
        Me.panAgents.Controls.Add(Me.lnkAddAgent)
        Me.panAgents.Location = New System.Drawing.Point(321, 16)
        Me.panAgents.Name = "panAgents"
        Me.panAgents.Size = New System.Drawing.Size(48, 120)
        Me.panAgents.TabIndex = 1
        '
        'lnkDeleteAgent
        '
        Me.lnkDeleteAgent.Location = New System.Drawing.Point(3, 24)
        Me.lnkDeleteAgent.Name = "lnkDeleteAgent"
        Me.lnkDeleteAgent.Size = New System.Drawing.Size(42, 15)
        Me.lnkDeleteAgent.TabIndex = 1
        Me.lnkDeleteAgent.TabStop = True
        Me.lnkDeleteAgent.Text = "Delete"
        Me.lnkDeleteAgent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddAgent
        '
        Me.lnkAddAgent.Location = New System.Drawing.Point(3, 0)
        Me.lnkAddAgent.Name = "lnkAddAgent"
        Me.lnkAddAgent.Size = New System.Drawing.Size(42, 15)
        Me.lnkAddAgent.TabIndex = 0
        Me.lnkAddAgent.TabStop = True
        Me.lnkAddAgent.Text = "Add"
        Me.lnkAddAgent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwAgents
        '
        Me.tflvwAgents.CanSort = True
        Me.tflvwAgents.CheckedColumnName = Nothing
        Me.tflvwAgents.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwAgents.FullRowSelect = True
        Me.tflvwAgents.HideSelection = False
        Me.tflvwAgents.Location = New System.Drawing.Point(8, 16)
        Me.tflvwAgents.MultiSelect = False
        Me.tflvwAgents.Name = "tflvwAgents"
        Me.tflvwAgents.Size = New System.Drawing.Size(312, 120)
        Me.tflvwAgents.TabIndex = 0
        Me.tflvwAgents.TFDefaultColumnWidths = ""
        Me.tflvwAgents.View = System.Windows.Forms.View.Details
        '
        'lblExplanation
        '
        Me.lblExplanation.AutoSize = True
        Me.lblExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExplanation.Location = New System.Drawing.Point(8, 152)
        Me.lblExplanation.Name = "lblExplanation"
        Me.lblExplanation.Size = New System.Drawing.Size(313, 16)
        Me.lblExplanation.TabIndex = 2
        Me.lblExplanation.Text = "If no carriers are listed, this rate profile will apply to all carriers"
        '
        'frmRateProfileAgents
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(390, 174)
        Me.Controls.Add(Me.lblExplanation)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.fraPricing)
        Me.MinimumSize = New System.Drawing.Size(398, 208)
        Me.Name = "frmRateProfileAgents"
        Me.Text = "Carrier Restrictions"
        Me.fraPricing.ResumeLayout(False)
        Me.panAgents.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
