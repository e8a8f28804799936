<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectSubscriberLogin
    Inherits frmTFBase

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
    Friend WithEvents cboCompanySubscribers As System.Windows.Forms.ComboBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.cboCompanySubscribers = New System.Windows.Forms.ComboBox
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(211, 38)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(19, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'cboCompanySubscribers
        '
        Me.cboCompanySubscribers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCompanySubscribers.Location = New System.Drawing.Point(8, 8)
        Me.cboCompanySubscribers.Name = "cboCompanySubscribers"
        Me.cboCompanySubscribers.Size = New System.Drawing.Size(280, 21)
        Me.cboCompanySubscribers.TabIndex = 0
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(240, 38)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'frmSelectSubscriberLogin
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(292, 56)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.cboCompanySubscribers)
        Me.Controls.Add(Me.lnkOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelectSubscriberLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select the subscriber you want to log into"
        Me.ResumeLayout(False)

    End Sub

End Class
