<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlNewLoadWizard_Error
    Inherits PRILAVEX.ctlTFWizardControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblError As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblError = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblError
        '
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(8, 8)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(368, 216)
        Me.lblError.TabIndex = 0
        Me.lblError.Text = "Label1"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ctlNewLoadWizard_Error
        '
        Me.Controls.Add(Me.lblError)
        Me.Name = "ctlNewLoadWizard_Error"
        Me.Size = New System.Drawing.Size(384, 232)
        Me.ResumeLayout(False)

    End Sub

End Class
