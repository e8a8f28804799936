<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactRoutingGuides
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
		Me.fraRoutingGuides = New System.Windows.Forms.GroupBox()
		Me.panRoutingGuides = New System.Windows.Forms.Panel()
		Me.lnkEditRoutingGuide = New System.Windows.Forms.LinkLabel()
		Me.lnkEditRoutingGuideDetails = New System.Windows.Forms.LinkLabel()
		Me.lnkAddRoutingGuide = New System.Windows.Forms.LinkLabel()
		Me.tflvwRoutingGuides = New ctlTFListview()
		Me.fraRoutingGuides.SuspendLayout()
		Me.panRoutingGuides.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraRoutingGuides
		'
		Me.fraRoutingGuides.Controls.Add(Me.panRoutingGuides)
		Me.fraRoutingGuides.Controls.Add(Me.tflvwRoutingGuides)
		Me.fraRoutingGuides.Location = New System.Drawing.Point(3, 2)
		Me.fraRoutingGuides.Name = "fraRoutingGuides"
		Me.fraRoutingGuides.Size = New System.Drawing.Size(386, 148)
		Me.fraRoutingGuides.TabIndex = 0
		Me.fraRoutingGuides.TabStop = False
		Me.fraRoutingGuides.Text = "Routing Rules"
		'
		'panRoutingGuides
		'
		Me.panRoutingGuides.Controls.Add(Me.lnkEditRoutingGuide)
		Me.panRoutingGuides.Controls.Add(Me.lnkEditRoutingGuideDetails)
		Me.panRoutingGuides.Controls.Add(Me.lnkAddRoutingGuide)
		Me.panRoutingGuides.Location = New System.Drawing.Point(275, 16)
		Me.panRoutingGuides.Name = "panRoutingGuides"
		Me.panRoutingGuides.Size = New System.Drawing.Size(103, 73)
		Me.panRoutingGuides.TabIndex = 1
		'
		'lnkEditRoutingGuide
		'
		Me.lnkEditRoutingGuide.AutoSize = True
		Me.lnkEditRoutingGuide.Location = New System.Drawing.Point(3, 25)
		Me.lnkEditRoutingGuide.Name = "lnkEditRoutingGuide"
		Me.lnkEditRoutingGuide.Size = New System.Drawing.Size(86, 13)
		Me.lnkEditRoutingGuide.TabIndex = 1
		Me.lnkEditRoutingGuide.TabStop = True
		Me.lnkEditRoutingGuide.Text = "Edit Date Range"
		Me.lnkEditRoutingGuide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkEditRoutingGuideDetails
		'
		Me.lnkEditRoutingGuideDetails.Location = New System.Drawing.Point(3, 50)
		Me.lnkEditRoutingGuideDetails.Name = "lnkEditRoutingGuideDetails"
		Me.lnkEditRoutingGuideDetails.Size = New System.Drawing.Size(101, 15)
		Me.lnkEditRoutingGuideDetails.TabIndex = 2
		Me.lnkEditRoutingGuideDetails.TabStop = True
		Me.lnkEditRoutingGuideDetails.Text = "Edit Routing Rules"
		Me.lnkEditRoutingGuideDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lnkAddRoutingGuide
		'
		Me.lnkAddRoutingGuide.AutoSize = True
		Me.lnkAddRoutingGuide.Location = New System.Drawing.Point(3, 0)
		Me.lnkAddRoutingGuide.Name = "lnkAddRoutingGuide"
		Me.lnkAddRoutingGuide.Size = New System.Drawing.Size(87, 13)
		Me.lnkAddRoutingGuide.TabIndex = 0
		Me.lnkAddRoutingGuide.TabStop = True
		Me.lnkAddRoutingGuide.Text = "Add Date Range"
		Me.lnkAddRoutingGuide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'tflvwRoutingGuides
		'
		Me.tflvwRoutingGuides.CanSort = True
		Me.tflvwRoutingGuides.CheckedColumnName = Nothing
		Me.tflvwRoutingGuides.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwRoutingGuides.FullRowSelect = True
		Me.tflvwRoutingGuides.HideSelection = False
		Me.tflvwRoutingGuides.Location = New System.Drawing.Point(8, 16)
		Me.tflvwRoutingGuides.MultiSelect = False
		Me.tflvwRoutingGuides.Name = "tflvwRoutingGuides"
		Me.tflvwRoutingGuides.Size = New System.Drawing.Size(261, 125)
		Me.tflvwRoutingGuides.TabIndex = 0
		Me.tflvwRoutingGuides.TFDefaultColumnWidths = ""
		Me.tflvwRoutingGuides.UseCompatibleStateImageBehavior = False
		Me.tflvwRoutingGuides.View = System.Windows.Forms.View.Details
		'
		'frmContactRoutingGuides
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(395, 155)
		Me.Controls.Add(Me.fraRoutingGuides)
		Me.MinimumSize = New System.Drawing.Size(403, 189)
		Me.Name = "frmContactRoutingGuides"
		Me.Text = "Routing Rules"
		Me.fraRoutingGuides.ResumeLayout(False)
		Me.panRoutingGuides.ResumeLayout(False)
		Me.panRoutingGuides.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents fraRoutingGuides As System.Windows.Forms.GroupBox
    Friend WithEvents panRoutingGuides As System.Windows.Forms.Panel
    Friend WithEvents lnkEditRoutingGuide As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditRoutingGuideDetails As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddRoutingGuide As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwRoutingGuides As ctlTFListview
End Class
