<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadEvents
    Inherits PRILAVEX.frmTFBase

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ctlEvents = New ctlLoadEvents
        Me.SuspendLayout()
        '
        'ctlEvents
        '
        Me.ctlEvents.LoadID = 0
        Me.ctlEvents.Location = New System.Drawing.Point(2, -1)
        Me.ctlEvents.Name = "ctlEvents"
        Me.ctlEvents.ReturnForm = Nothing
        Me.ctlEvents.Size = New System.Drawing.Size(433, 186)
        Me.ctlEvents.TabIndex = 0
        '
        'frmLoadEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(447, 189)
        Me.Controls.Add(Me.ctlEvents)
        Me.Name = "frmLoadEvents"
        Me.Text = "Load Events"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctlEvents As ctlLoadEvents

End Class
