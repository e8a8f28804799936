Partial Class frmLoadOrders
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

    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwLoadOrders As PRILAVEX.ctlTFListview
    Friend WithEvents lnkNewOrder As System.Windows.Forms.LinkLabel
    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwLoadOrders = New PRILAVEX.ctlTFListview()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkNewOrder = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'tflvwLoadOrders
        '
        Me.tflvwLoadOrders.CanSort = True
        Me.tflvwLoadOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadOrders.FullRowSelect = True
        Me.tflvwLoadOrders.HideSelection = False
        Me.tflvwLoadOrders.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLoadOrders.MultiSelect = False
        Me.tflvwLoadOrders.Name = "tflvwLoadOrders"
        Me.tflvwLoadOrders.Size = New System.Drawing.Size(240, 160)
        Me.tflvwLoadOrders.TabIndex = 0
        Me.tflvwLoadOrders.View = System.Windows.Forms.View.Details
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(256, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(256, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkNewOrder
        '
        Me.lnkNewOrder.Location = New System.Drawing.Point(256, 152)
        Me.lnkNewOrder.Name = "lnkNewOrder"
        Me.lnkNewOrder.Size = New System.Drawing.Size(56, 16)
        Me.lnkNewOrder.TabIndex = 3
        Me.lnkNewOrder.TabStop = True
        Me.lnkNewOrder.Text = "Add New"
        Me.lnkNewOrder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLoadOrders
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 174)
        Me.Controls.Add(Me.lnkNewOrder)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.tflvwLoadOrders)
        Me.MinimumSize = New System.Drawing.Size(328, 208)
        Me.Name = "frmLoadOrders"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Orders"
        Me.ResumeLayout(False)

    End Sub

End Class
