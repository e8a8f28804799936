<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadRateComparison
    Inherits frmTFBase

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

    Friend WithEvents tflvwRates As PRILAVEX.ctlTFListview
    Friend WithEvents fraCharges As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwCharges As PRILAVEX.ctlTFListview
    Friend WithEvents lnkSelect As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwRates = New PRILAVEX.ctlTFListview
        Me.fraCharges = New System.Windows.Forms.GroupBox
        Me.tflvwCharges = New PRILAVEX.ctlTFListview
        Me.lnkSelect = New System.Windows.Forms.LinkLabel
        Me.fraCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwRates
        '
        Me.tflvwRates.CanSort = True
        Me.tflvwRates.CheckedColumnName = Nothing
        Me.tflvwRates.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwRates.FullRowSelect = True
        Me.tflvwRates.HideSelection = False
        Me.tflvwRates.Location = New System.Drawing.Point(8, 16)
        Me.tflvwRates.MultiSelect = False
        Me.tflvwRates.Name = "tflvwRates"
        Me.tflvwRates.Size = New System.Drawing.Size(472, 120)
        Me.tflvwRates.TabIndex = 0
        Me.tflvwRates.TFDefaultColumnWidths = ""
        Me.tflvwRates.UseCompatibleStateImageBehavior = False
        Me.tflvwRates.View = System.Windows.Forms.View.Details
        '
        'fraCharges
        '
        Me.fraCharges.Controls.Add(Me.tflvwCharges)
        Me.fraCharges.Location = New System.Drawing.Point(8, 141)
        Me.fraCharges.Name = "fraCharges"
        Me.fraCharges.Size = New System.Drawing.Size(472, 112)
        Me.fraCharges.TabIndex = 1
        Me.fraCharges.TabStop = False
        Me.fraCharges.Text = "Charges"
        '
        'tflvwCharges
        '
        Me.tflvwCharges.CanSort = True
        Me.tflvwCharges.CheckedColumnName = Nothing
        Me.tflvwCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCharges.FullRowSelect = True
        Me.tflvwCharges.HideSelection = False
        Me.tflvwCharges.Location = New System.Drawing.Point(8, 16)
        Me.tflvwCharges.MultiSelect = False
        Me.tflvwCharges.Name = "tflvwCharges"
        Me.tflvwCharges.Size = New System.Drawing.Size(458, 86)
        Me.tflvwCharges.TabIndex = 0
        Me.tflvwCharges.TFDefaultColumnWidths = ""
        Me.tflvwCharges.UseCompatibleStateImageBehavior = False
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'lnkSelect
        '
        Me.lnkSelect.AutoSize = True
        Me.lnkSelect.Location = New System.Drawing.Point(417, 256)
        Me.lnkSelect.Name = "lnkSelect"
        Me.lnkSelect.Size = New System.Drawing.Size(63, 13)
        Me.lnkSelect.TabIndex = 3
        Me.lnkSelect.TabStop = True
        Me.lnkSelect.Text = "Select Rate"
        '
        'frmLoadRateComparison
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(489, 280)
        Me.Controls.Add(Me.lnkSelect)
        Me.Controls.Add(Me.fraCharges)
        Me.Controls.Add(Me.tflvwRates)
        Me.MinimumSize = New System.Drawing.Size(497, 314)
        Me.Name = "frmLoadRateComparison"
        Me.Text = "Rate Comparison"
        Me.fraCharges.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
