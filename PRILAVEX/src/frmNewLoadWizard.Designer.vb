Partial Class frmNewLoadWizard
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents panControl As System.Windows.Forms.Panel
    Friend WithEvents lnkNext As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClassicView As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancelNewLoad As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrevious As System.Windows.Forms.LinkLabel
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkNext = New System.Windows.Forms.LinkLabel
        Me.lnkClassicView = New System.Windows.Forms.LinkLabel
        Me.lnkCancelNewLoad = New System.Windows.Forms.LinkLabel
        Me.lnkPrevious = New System.Windows.Forms.LinkLabel
        Me.panControl = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'lnkNext
        '
        Me.lnkNext.AutoSize = True
        Me.lnkNext.Location = New System.Drawing.Point(368, 320)
        Me.lnkNext.Name = "lnkNext"
        Me.lnkNext.Size = New System.Drawing.Size(27, 16)
        Me.lnkNext.TabIndex = 0
        Me.lnkNext.TabStop = True
        Me.lnkNext.Text = "Next"
        '
        'lnkClassicView
        '
        Me.lnkClassicView.AutoSize = True
        Me.lnkClassicView.Location = New System.Drawing.Point(8, 320)
        Me.lnkClassicView.Name = "lnkClassicView"
        Me.lnkClassicView.Size = New System.Drawing.Size(121, 16)
        Me.lnkClassicView.TabIndex = 1
        Me.lnkClassicView.TabStop = True
        Me.lnkClassicView.Text = "Switch To Classic View"
        '
        'lnkCancelNewLoad
        '
        Me.lnkCancelNewLoad.AutoSize = True
        Me.lnkCancelNewLoad.Location = New System.Drawing.Point(144, 320)
        Me.lnkCancelNewLoad.Name = "lnkCancelNewLoad"
        Me.lnkCancelNewLoad.Size = New System.Drawing.Size(93, 16)
        Me.lnkCancelNewLoad.TabIndex = 2
        Me.lnkCancelNewLoad.TabStop = True
        Me.lnkCancelNewLoad.Text = "Cancel New Load"
        '
        'lnkPrevious
        '
        Me.lnkPrevious.AutoSize = True
        Me.lnkPrevious.Location = New System.Drawing.Point(312, 320)
        Me.lnkPrevious.Name = "lnkPrevious"
        Me.lnkPrevious.Size = New System.Drawing.Size(48, 16)
        Me.lnkPrevious.TabIndex = 3
        Me.lnkPrevious.TabStop = True
        Me.lnkPrevious.Text = "Previous"
        '
        'panControl
        '
        Me.panControl.Location = New System.Drawing.Point(8, 8)
        Me.panControl.Name = "panControl"
        Me.panControl.Size = New System.Drawing.Size(384, 304)
        Me.panControl.TabIndex = 4
        '
        'frmNewLoadWizard
        '
        Me.AcceptButton = Me.lnkNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 344)
        Me.Controls.Add(Me.panControl)
        Me.Controls.Add(Me.lnkPrevious)
        Me.Controls.Add(Me.lnkCancelNewLoad)
        Me.Controls.Add(Me.lnkClassicView)
        Me.Controls.Add(Me.lnkNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewLoadWizard"
        Me.Text = "New Load"
        Me.ResumeLayout(False)

    End Sub

End Class
