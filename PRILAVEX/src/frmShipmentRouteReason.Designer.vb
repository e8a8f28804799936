Partial Public Class frmShipmentRouteReason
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents txtOverrideComments As System.Windows.Forms.TextBox
    Friend WithEvents cboOverrideReason As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.txtOverrideComments = New System.Windows.Forms.TextBox
        Me.cboOverrideReason = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please enter a category and description for the reason you are overriding the sys" & _
            "tem routing recommendations:"
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(219, 120)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(19, 16)
        Me.lnkOk.TabIndex = 3
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(248, 120)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'txtOverrideComments
        '
        Me.txtOverrideComments.Location = New System.Drawing.Point(8, 65)
        Me.txtOverrideComments.Multiline = True
        Me.txtOverrideComments.Name = "txtOverrideComments"
        Me.txtOverrideComments.Size = New System.Drawing.Size(280, 48)
        Me.txtOverrideComments.TabIndex = 2
        Me.txtOverrideComments.Text = ""
        '
        'cboOverrideReason
        '
        Me.cboOverrideReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOverrideReason.Location = New System.Drawing.Point(8, 40)
        Me.cboOverrideReason.Name = "cboOverrideReason"
        Me.cboOverrideReason.Size = New System.Drawing.Size(280, 21)
        Me.cboOverrideReason.TabIndex = 1
        '
        'frmShipmentRouteReason
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(295, 144)
        Me.Controls.Add(Me.cboOverrideReason)
        Me.Controls.Add(Me.txtOverrideComments)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipmentRouteReason"
        Me.Text = "Routing Explanation"
        Me.ResumeLayout(False)

    End Sub

End Class
