<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadStops
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwLoadStops As PRILAVEX.ctlTFListview
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.lnkCancel = New System.Windows.Forms.LinkLabel()
    Me.lnkOk = New System.Windows.Forms.LinkLabel()
    Me.tflvwLoadStops = New PRILAVEX.ctlTFListview()
    Me.SuspendLayout()
    '
    'lnkCancel
    '
    Me.lnkCancel.Location = New System.Drawing.Point(440, 32)
    Me.lnkCancel.Name = "lnkCancel"
    Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
    Me.lnkCancel.TabIndex = 5
    Me.lnkCancel.TabStop = True
    Me.lnkCancel.Text = "Cancel"
    Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lnkOk
    '
    Me.lnkOk.Location = New System.Drawing.Point(440, 8)
    Me.lnkOk.Name = "lnkOk"
    Me.lnkOk.Size = New System.Drawing.Size(56, 16)
    Me.lnkOk.TabIndex = 4
    Me.lnkOk.TabStop = True
    Me.lnkOk.Text = "Ok"
    Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'tflvwLoadStops
    '
    Me.tflvwLoadStops.CanSort = True
    Me.tflvwLoadStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tflvwLoadStops.FullRowSelect = True
    Me.tflvwLoadStops.HideSelection = False
    Me.tflvwLoadStops.Location = New System.Drawing.Point(8, 8)
    Me.tflvwLoadStops.MultiSelect = False
    Me.tflvwLoadStops.Name = "tflvwLoadStops"
    Me.tflvwLoadStops.Size = New System.Drawing.Size(432, 160)
    Me.tflvwLoadStops.TabIndex = 3
    Me.tflvwLoadStops.View = System.Windows.Forms.View.Details
    '
    'frmLoadStops
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(496, 182)
    Me.Controls.Add(Me.lnkCancel)
    Me.Controls.Add(Me.lnkOk)
    Me.Controls.Add(Me.tflvwLoadStops)
    Me.MinimumSize = New System.Drawing.Size(328, 208)
    Me.Name = "frmLoadStops"
    Me.Text = "Stops"
    Me.ResumeLayout(False)

  End Sub
End Class
