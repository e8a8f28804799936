Partial Public Class ctlTFTime
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents txtHour As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkClock As System.Windows.Forms.LinkLabel
    Friend WithEvents txtMinute As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtHour = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMinute = New System.Windows.Forms.TextBox
        Me.lnkClock = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'txtHour
        '
        Me.txtHour.Location = New System.Drawing.Point(0, 0)
        Me.txtHour.Name = "txtHour"
        Me.txtHour.Size = New System.Drawing.Size(24, 21)
        Me.txtHour.TabIndex = 0
        Me.txtHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = ":"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMinute
        '
        Me.txtMinute.Location = New System.Drawing.Point(31, 0)
        Me.txtMinute.Name = "txtMinute"
        Me.txtMinute.Size = New System.Drawing.Size(24, 21)
        Me.txtMinute.TabIndex = 2
        Me.txtMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkClock
        '
        Me.lnkClock.AutoSize = True
        Me.lnkClock.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lnkClock.Location = New System.Drawing.Point(55, 3)
        Me.lnkClock.Name = "lnkClock"
        Me.lnkClock.Size = New System.Drawing.Size(15, 12)
        Me.lnkClock.TabIndex = 3
        Me.lnkClock.TabStop = True
        Me.lnkClock.Text = "¾"
        '
        'ctlTFTime
        '
        Me.Controls.Add(Me.lnkClock)
        Me.Controls.Add(Me.txtMinute)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtHour)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ctlTFTime"
        Me.Size = New System.Drawing.Size(68, 19)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
