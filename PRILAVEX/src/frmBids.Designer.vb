<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBids
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.ctlBids = New PRILAVEX.ctlTFBidsNew()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.fraSendOptions = New System.Windows.Forms.GroupBox()
        Me.chkAllowOnlineBidSubmission = New System.Windows.Forms.CheckBox()
        Me.chkShowDetailedAddressInfo = New System.Windows.Forms.CheckBox()
        Me.fraMain.SuspendLayout()
        Me.fraSendOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.ctlBids)
        Me.fraMain.Location = New System.Drawing.Point(3, 1)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(535, 173)
        Me.fraMain.TabIndex = 1
        Me.fraMain.TabStop = False
        '
        'ctlBids
        '
        Me.ctlBids.IsReadOnly = False
        Me.ctlBids.Location = New System.Drawing.Point(4, 9)
        Me.ctlBids.Name = "ctlBids"
        Me.ctlBids.ReturnForm = Nothing
        Me.ctlBids.Size = New System.Drawing.Size(516, 137)
        Me.ctlBids.TabIndex = 0
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(479, 185)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 13)
        Me.lnkClose.TabIndex = 2
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        '
        'fraSendOptions
        '
        Me.fraSendOptions.Controls.Add(Me.chkAllowOnlineBidSubmission)
        Me.fraSendOptions.Controls.Add(Me.chkShowDetailedAddressInfo)
        Me.fraSendOptions.Location = New System.Drawing.Point(7, 185)
        Me.fraSendOptions.Name = "fraSendOptions"
        Me.fraSendOptions.Size = New System.Drawing.Size(453, 35)
        Me.fraSendOptions.TabIndex = 3
        Me.fraSendOptions.TabStop = False
        Me.fraSendOptions.Text = "Print / Send Options"
        '
        'chkAllowOnlineBidSubmission
        '
        Me.chkAllowOnlineBidSubmission.AutoSize = True
        Me.chkAllowOnlineBidSubmission.Checked = True
        Me.chkAllowOnlineBidSubmission.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllowOnlineBidSubmission.Location = New System.Drawing.Point(206, 15)
        Me.chkAllowOnlineBidSubmission.Name = "chkAllowOnlineBidSubmission"
        Me.chkAllowOnlineBidSubmission.Size = New System.Drawing.Size(176, 17)
        Me.chkAllowOnlineBidSubmission.TabIndex = 1
        Me.chkAllowOnlineBidSubmission.Text = "Allow carrier to submit bid online"
        Me.chkAllowOnlineBidSubmission.UseVisualStyleBackColor = True
        '
        'chkShowDetailedAddressInfo
        '
        Me.chkShowDetailedAddressInfo.AutoSize = True
        Me.chkShowDetailedAddressInfo.Location = New System.Drawing.Point(13, 14)
        Me.chkShowDetailedAddressInfo.Name = "chkShowDetailedAddressInfo"
        Me.chkShowDetailedAddressInfo.Size = New System.Drawing.Size(187, 17)
        Me.chkShowDetailedAddressInfo.TabIndex = 0
        Me.chkShowDetailedAddressInfo.Text = "Show detailed address information"
        Me.chkShowDetailedAddressInfo.UseVisualStyleBackColor = True
        '
        'frmBids
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 256)
        Me.Controls.Add(Me.fraSendOptions)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(558, 239)
        Me.Name = "frmBids"
        Me.Text = "Bids"
        Me.fraMain.ResumeLayout(False)
        Me.fraSendOptions.ResumeLayout(False)
        Me.fraSendOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ctlBids As PRILAVEX.ctlTFBidsNew
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents fraSendOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkAllowOnlineBidSubmission As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowDetailedAddressInfo As System.Windows.Forms.CheckBox
End Class
