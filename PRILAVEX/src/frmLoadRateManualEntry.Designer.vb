<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadRateManualEntry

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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfdecFreightAmount As ctlTFDecimal

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tfdecFreightAmount = New ctlTFDecimal()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tfdecFreightAmount
        '
        Me.tfdecFreightAmount.AlwaysReadOnly = False
        Me.tfdecFreightAmount.ClearOnZero = False
        Me.tfdecFreightAmount.DecimalCharacter = "."
        Me.tfdecFreightAmount.Location = New System.Drawing.Point(88, 16)
        Me.tfdecFreightAmount.Name = "tfdecFreightAmount"
        Me.tfdecFreightAmount.NumberOfDecimals = 2
        Me.tfdecFreightAmount.Size = New System.Drawing.Size(77, 19)
        Me.tfdecFreightAmount.TabIndex = 1
        Me.tfdecFreightAmount.Text = "0.00"
        Me.tfdecFreightAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecFreightAmount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(120, 48)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(72, 48)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(48, 16)
        Me.lnkOk.TabIndex = 2
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Freight Amt:"
        '
        'frmLoadRateManualEntry
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(186, 70)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tfdecFreightAmount)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadRateManualEntry"
        Me.Text = "Enter freight rate"
        Me.ResumeLayout(False)

    End Sub

End Class
