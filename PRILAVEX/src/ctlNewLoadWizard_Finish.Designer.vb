<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewLoadWizard_Finish
    Inherits PRILAVEX.ctlTFWizardControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lnkClassicView As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblMessage As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lnkClassicView = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Black
        Me.lblMessage.Location = New System.Drawing.Point(42, 27)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(299, 88)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "Your load has been created and is ready to be saved.  Click Continue to finalize " & _
            "the load and open it now."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkClassicView
        '
        Me.lnkClassicView.AutoSize = True
        Me.lnkClassicView.Location = New System.Drawing.Point(118, 146)
        Me.lnkClassicView.Name = "lnkClassicView"
        Me.lnkClassicView.Size = New System.Drawing.Size(49, 13)
        Me.lnkClassicView.TabIndex = 1
        Me.lnkClassicView.TabStop = True
        Me.lnkClassicView.Text = "Continue"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(193, 146)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(69, 13)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel && Exit"
        '
        'ctlNewLoadWizard_Finish
        '
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkClassicView)
        Me.Controls.Add(Me.lblMessage)
        Me.Name = "ctlNewLoadWizard_Finish"
        Me.Size = New System.Drawing.Size(384, 232)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
