Partial Class ctlNewLoadWizard_Carrier
    Inherits ctlTFWizardControl

    'Component overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panCarrier As System.Windows.Forms.Panel
    Friend WithEvents radNoCarrier As System.Windows.Forms.RadioButton
    Friend WithEvents lnkGetCarrierCode As System.Windows.Forms.LinkLabel
    Friend WithEvents radSingleCarrier As System.Windows.Forms.RadioButton
    Friend WithEvents panAssign As System.Windows.Forms.Panel
    Friend WithEvents txtAgentName As ctlTFTextBox
    Public WithEvents txtAgentCode As ctlTFTextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.panCarrier = New System.Windows.Forms.Panel
        Me.panAssign = New System.Windows.Forms.Panel
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox
        Me.lnkGetCarrierCode = New System.Windows.Forms.LinkLabel
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox
        Me.radSingleCarrier = New System.Windows.Forms.RadioButton
        Me.radNoCarrier = New System.Windows.Forms.RadioButton
        Me.panCarrier.SuspendLayout()
        Me.panAssign.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Who is the carrier on this load?"
        '
        'panCarrier
        '
        Me.panCarrier.Controls.Add(Me.panAssign)
        Me.panCarrier.Controls.Add(Me.radSingleCarrier)
        Me.panCarrier.Controls.Add(Me.radNoCarrier)
        Me.panCarrier.Location = New System.Drawing.Point(0, 24)
        Me.panCarrier.Name = "panCarrier"
        Me.panCarrier.Size = New System.Drawing.Size(368, 88)
        Me.panCarrier.TabIndex = 1
        '
        'panAssign
        '
        Me.panAssign.Controls.Add(Me.txtAgentName)
        Me.panAssign.Controls.Add(Me.lnkGetCarrierCode)
        Me.panAssign.Controls.Add(Me.txtAgentCode)
        Me.panAssign.Location = New System.Drawing.Point(24, 40)
        Me.panAssign.Name = "panAssign"
        Me.panAssign.Size = New System.Drawing.Size(336, 40)
        Me.panAssign.TabIndex = 2
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtAgentName.Location = New System.Drawing.Point(121, 8)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(207, 20)
        Me.txtAgentName.TabIndex = 2
        Me.txtAgentName.TabStop = False
        '
        'lnkGetCarrierCode
        '
        Me.lnkGetCarrierCode.AutoSize = True
        Me.lnkGetCarrierCode.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetCarrierCode.Name = "lnkGetCarrierCode"
        Me.lnkGetCarrierCode.Size = New System.Drawing.Size(40, 13)
        Me.lnkGetCarrierCode.TabIndex = 0
        Me.lnkGetCarrierCode.TabStop = True
        Me.lnkGetCarrierCode.Text = "Carrier:"
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(56, 8)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(59, 20)
        Me.txtAgentCode.TabIndex = 1
        '
        'radSingleCarrier
        '
        Me.radSingleCarrier.Location = New System.Drawing.Point(4, 20)
        Me.radSingleCarrier.Name = "radSingleCarrier"
        Me.radSingleCarrier.Size = New System.Drawing.Size(360, 16)
        Me.radSingleCarrier.TabIndex = 1
        Me.radSingleCarrier.Text = "I have selected the following carrier:"
        '
        'radNoCarrier
        '
        Me.radNoCarrier.Checked = True
        Me.radNoCarrier.Location = New System.Drawing.Point(4, 4)
        Me.radNoCarrier.Name = "radNoCarrier"
        Me.radNoCarrier.Size = New System.Drawing.Size(360, 16)
        Me.radNoCarrier.TabIndex = 0
        Me.radNoCarrier.TabStop = True
        Me.radNoCarrier.Text = "I have not determined the carrier"
        '
        'ctlNewLoadWizard_Carrier
        '
        Me.Controls.Add(Me.panCarrier)
        Me.Controls.Add(Me.Label1)
        Me.Name = "ctlNewLoadWizard_Carrier"
        Me.Size = New System.Drawing.Size(384, 232)
        Me.panCarrier.ResumeLayout(False)
        Me.panAssign.ResumeLayout(False)
        Me.panAssign.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
