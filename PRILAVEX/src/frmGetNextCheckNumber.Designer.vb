<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetNextCheckNumber
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tfdecPaymentNumber As ctlTFDecimal
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCheckNumber As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tfdecPaymentNumber = New ctlTFDecimal()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lblCheckNumber = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tfdecPaymentNumber
        '
        Me.tfdecPaymentNumber.AlwaysReadOnly = False
        Me.tfdecPaymentNumber.AutoSize = False
        Me.tfdecPaymentNumber.ClearOnZero = True
        Me.tfdecPaymentNumber.DecimalCharacter = "."
        Me.tfdecPaymentNumber.Location = New System.Drawing.Point(112, 8)
        Me.tfdecPaymentNumber.Name = "tfdecPaymentNumber"
        Me.tfdecPaymentNumber.NumberOfDecimals = 0
        Me.tfdecPaymentNumber.Size = New System.Drawing.Size(120, 19)
        Me.tfdecPaymentNumber.TabIndex = 6
        Me.tfdecPaymentNumber.Text = ""
        Me.tfdecPaymentNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPaymentNumber.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(189, 34)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 15
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(149, 34)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 16)
        Me.lnkOk.TabIndex = 14
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCheckNumber
        '
        Me.lblCheckNumber.AutoSize = True
        Me.lblCheckNumber.Location = New System.Drawing.Point(3, 8)
        Me.lblCheckNumber.Name = "lblCheckNumber"
        Me.lblCheckNumber.Size = New System.Drawing.Size(106, 16)
        Me.lblCheckNumber.TabIndex = 16
        Me.lblCheckNumber.Text = "Next Check Number"
        Me.lblCheckNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmGetNextCheckNumber
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(242, 56)
        Me.Controls.Add(Me.lblCheckNumber)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.tfdecPaymentNumber)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGetNextCheckNumber"
        Me.Text = "Confirm Next Check Number"
        Me.ResumeLayout(False)

    End Sub

End Class
