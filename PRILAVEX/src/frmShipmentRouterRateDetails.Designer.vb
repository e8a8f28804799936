<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShipmentRouterRateDetails
    Inherits frmTFBase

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
        Me.fraCharges = New System.Windows.Forms.GroupBox()
        Me.tflvwCharges = New PRILAVEX.ctlTFListview()
        Me.lnkSaveAsBid = New System.Windows.Forms.LinkLabel()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.fraCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCharges
        '
        Me.fraCharges.Controls.Add(Me.tflvwCharges)
        Me.fraCharges.Location = New System.Drawing.Point(7, 7)
        Me.fraCharges.Name = "fraCharges"
        Me.fraCharges.Size = New System.Drawing.Size(356, 112)
        Me.fraCharges.TabIndex = 0
        Me.fraCharges.TabStop = False
        Me.fraCharges.Text = "Charges"
        '
        'tflvwCharges
        '
        Me.tflvwCharges.CanSort = True
        Me.tflvwCharges.CheckedColumnName = Nothing
        Me.tflvwCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCharges.FullRowSelect = True
        Me.tflvwCharges.HideSelection = False
        Me.tflvwCharges.Location = New System.Drawing.Point(8, 16)
        Me.tflvwCharges.MultiSelect = False
        Me.tflvwCharges.Name = "tflvwCharges"
        Me.tflvwCharges.Size = New System.Drawing.Size(340, 86)
        Me.tflvwCharges.TabIndex = 0
        Me.tflvwCharges.TFDefaultColumnWidths = ""
        Me.tflvwCharges.UseCompatibleStateImageBehavior = False
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'lnkSaveAsBid
        '
        Me.lnkSaveAsBid.AutoSize = True
        Me.lnkSaveAsBid.Location = New System.Drawing.Point(12, 122)
        Me.lnkSaveAsBid.Name = "lnkSaveAsBid"
        Me.lnkSaveAsBid.Size = New System.Drawing.Size(65, 13)
        Me.lnkSaveAsBid.TabIndex = 1
        Me.lnkSaveAsBid.TabStop = True
        Me.lnkSaveAsBid.Text = "Save As Bid"
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(322, 122)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 13)
        Me.lnkClose.TabIndex = 2
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        '
        'frmShipmentRouterRateDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 144)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.lnkSaveAsBid)
        Me.Controls.Add(Me.fraCharges)
        Me.MinimumSize = New System.Drawing.Size(379, 178)
        Me.Name = "frmShipmentRouterRateDetails"
        Me.Text = "Rate Details"
        Me.fraCharges.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraCharges As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwCharges As PRILAVEX.ctlTFListview
    Friend WithEvents lnkSaveAsBid As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
End Class
