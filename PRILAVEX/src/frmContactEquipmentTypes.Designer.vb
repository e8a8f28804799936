Partial Class frmContactEquipmentTypes
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwEquipmentTypes As PRILAVEX.ctlTFListview
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.tflvwEquipmentTypes = New PRILAVEX.ctlTFListview()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(192, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 15)
        Me.lnkCancel.TabIndex = 7
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(192, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 15)
        Me.lnkOk.TabIndex = 6
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwEquipmentTypes
        '
        Me.tflvwEquipmentTypes.CanSort = True
        Me.tflvwEquipmentTypes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEquipmentTypes.FullRowSelect = True
        Me.tflvwEquipmentTypes.HideSelection = False
        Me.tflvwEquipmentTypes.Location = New System.Drawing.Point(8, 8)
        Me.tflvwEquipmentTypes.MultiSelect = False
        Me.tflvwEquipmentTypes.Name = "tflvwEquipmentTypes"
        Me.tflvwEquipmentTypes.Size = New System.Drawing.Size(176, 112)
        Me.tflvwEquipmentTypes.TabIndex = 5
        Me.tflvwEquipmentTypes.View = System.Windows.Forms.View.Details
        '
        'frmContactEquipmentTypes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(240, 126)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.tflvwEquipmentTypes)
        Me.MinimumSize = New System.Drawing.Size(240, 160)
        Me.Name = "frmContactEquipmentTypes"
        Me.Text = "Carrier Equipment"
        Me.ResumeLayout(False)

    End Sub

End Class
