<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriverLoadHistory
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents tflvwLoads As PRILAVEX.ctlTFListview

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwLoads = New PRILAVEX.ctlTFListview()
        Me.SuspendLayout()
        '
        'tflvwLoads
        '
        Me.tflvwLoads.CanSort = True
        Me.tflvwLoads.CheckedColumnName = Nothing
        Me.tflvwLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoads.FullRowSelect = True
        Me.tflvwLoads.HideSelection = False
        Me.tflvwLoads.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLoads.MultiSelect = False
        Me.tflvwLoads.Name = "tflvwLoads"
        Me.tflvwLoads.Size = New System.Drawing.Size(376, 192)
        Me.tflvwLoads.TabIndex = 1
        Me.tflvwLoads.TFDefaultColumnWidths = ""
        Me.tflvwLoads.View = System.Windows.Forms.View.Details
        '
        'frmDriverLoadHistory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 206)
        Me.Controls.Add(Me.tflvwLoads)
        Me.Name = "frmDriverLoadHistory"
        Me.Text = "Driver Load History"
        Me.ResumeLayout(False)

    End Sub

End Class
