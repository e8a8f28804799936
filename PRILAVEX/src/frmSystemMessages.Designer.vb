<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystemMessages
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tflvwMessages As PRILAVEX.ctlTFListview

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwMessages = New PRILAVEX.ctlTFListview
        Me.SuspendLayout()
        '
        'tflvwMessages
        '
        Me.tflvwMessages.CanSort = True
        Me.tflvwMessages.CheckedColumnName = Nothing
        Me.tflvwMessages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tflvwMessages.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwMessages.FullRowSelect = True
        Me.tflvwMessages.HideSelection = False
        Me.tflvwMessages.MultiSelect = False
        Me.tflvwMessages.Name = "tflvwMessages"
        Me.tflvwMessages.TabIndex = 0
        Me.tflvwMessages.TFDefaultColumnWidths = ""
        Me.tflvwMessages.UseCompatibleStateImageBehavior = False
        Me.tflvwMessages.View = System.Windows.Forms.View.Details
        '
        'frmSystemMessages
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 300)
        Me.Controls.Add(Me.tflvwMessages)
        Me.Name = "frmSystemMessages"
        Me.Text = "System Messages"
        Me.ResumeLayout(False)

    End Sub

End Class
