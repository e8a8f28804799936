Partial Public Class frmTFBase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Release components
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' remove form from the global Forms collection
            basFormUtilities.Forms.Remove(Me)
            MyBase.Dispose(disposing)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'frmTFBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.MaximizeBox = False
        Me.Name = "frmTFBase"
        Me.Text = "frmTFBase"
        Me.ResumeLayout(False)

    End Sub

End Class
