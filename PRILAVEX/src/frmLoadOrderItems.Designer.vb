Partial Class frmLoadOrderItems
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwOrderItems As PRILAVEX.ctlTFListview

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.tflvwOrderItems = New PRILAVEX.ctlTFListview()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(408, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 5
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(408, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 4
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwOrderItems
        '
        Me.tflvwOrderItems.CanSort = True
        Me.tflvwOrderItems.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwOrderItems.FullRowSelect = True
        Me.tflvwOrderItems.HideSelection = False
        Me.tflvwOrderItems.Location = New System.Drawing.Point(8, 8)
        Me.tflvwOrderItems.MultiSelect = False
        Me.tflvwOrderItems.Name = "tflvwOrderItems"
        Me.tflvwOrderItems.Size = New System.Drawing.Size(392, 160)
        Me.tflvwOrderItems.TabIndex = 3
        Me.tflvwOrderItems.View = System.Windows.Forms.View.Details
        '
        'frmLoadOrderItems
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(472, 174)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.tflvwOrderItems)
        Me.MinimumSize = New System.Drawing.Size(480, 208)
        Me.Name = "frmLoadOrderItems"
        Me.Text = "Order Items"
        Me.ResumeLayout(False)

    End Sub

End Class
