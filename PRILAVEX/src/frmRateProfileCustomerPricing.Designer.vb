<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileCustomerPricing
    Inherits PRILAVEX.frmTFBase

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

    Friend WithEvents fraPricing As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwPricing As PRILAVEX.ctlTFListview

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents panPricing As System.Windows.Forms.Panel
    Friend WithEvents lnkEditCustomerPricing As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteCustomerPricing As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddCustomerPricing As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraPricing = New System.Windows.Forms.GroupBox()
        Me.panPricing = New System.Windows.Forms.Panel()
        Me.lnkEditCustomerPricing = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteCustomerPricing = New System.Windows.Forms.LinkLabel()
        Me.lnkAddCustomerPricing = New System.Windows.Forms.LinkLabel()
        Me.tflvwPricing = New PRILAVEX.ctlTFListview()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.fraPricing.SuspendLayout()
        Me.panPricing.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraPricing
        '
        Me.fraPricing.Controls.Add(Me.panPricing)
        Me.fraPricing.Controls.Add(Me.tflvwPricing)
        Me.fraPricing.Location = New System.Drawing.Point(8, 4)
        Me.fraPricing.Name = "fraPricing"
        Me.fraPricing.Size = New System.Drawing.Size(376, 144)
        Me.fraPricing.TabIndex = 0
        Me.fraPricing.TabStop = False
        Me.fraPricing.Text = "Carrier Rate Profiles"
        '
        'panPricing
        '
        Me.panPricing.Controls.Add(Me.lnkEditCustomerPricing)
        Me.panPricing.Controls.Add(Me.lnkDeleteCustomerPricing)
        Me.panPricing.Controls.Add(Me.lnkAddCustomerPricing)
        Me.panPricing.Location = New System.Drawing.Point(321, 16)
        Me.panPricing.Name = "panPricing"
        Me.panPricing.Size = New System.Drawing.Size(48, 120)
        Me.panPricing.TabIndex = 1
        '
        'lnkEditCustomerPricing
        '
        Me.lnkEditCustomerPricing.Location = New System.Drawing.Point(3, 24)
        Me.lnkEditCustomerPricing.Name = "lnkEditCustomerPricing"
        Me.lnkEditCustomerPricing.Size = New System.Drawing.Size(42, 15)
        Me.lnkEditCustomerPricing.TabIndex = 1
        Me.lnkEditCustomerPricing.TabStop = True
        Me.lnkEditCustomerPricing.Text = "Edit"
        Me.lnkEditCustomerPricing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteCustomerPricing
        '
        Me.lnkDeleteCustomerPricing.Location = New System.Drawing.Point(3, 48)
        Me.lnkDeleteCustomerPricing.Name = "lnkDeleteCustomerPricing"
        Me.lnkDeleteCustomerPricing.Size = New System.Drawing.Size(42, 15)
        Me.lnkDeleteCustomerPricing.TabIndex = 2
        Me.lnkDeleteCustomerPricing.TabStop = True
        Me.lnkDeleteCustomerPricing.Text = "Delete"
        Me.lnkDeleteCustomerPricing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddCustomerPricing
        '
        Me.lnkAddCustomerPricing.Location = New System.Drawing.Point(3, 0)
        Me.lnkAddCustomerPricing.Name = "lnkAddCustomerPricing"
        Me.lnkAddCustomerPricing.Size = New System.Drawing.Size(42, 15)
        Me.lnkAddCustomerPricing.TabIndex = 0
        Me.lnkAddCustomerPricing.TabStop = True
        Me.lnkAddCustomerPricing.Text = "Add"
        Me.lnkAddCustomerPricing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwPricing
        '
        Me.tflvwPricing.CanSort = True
        Me.tflvwPricing.CheckedColumnName = Nothing
        Me.tflvwPricing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPricing.FullRowSelect = True
        Me.tflvwPricing.HideSelection = False
        Me.tflvwPricing.Location = New System.Drawing.Point(8, 16)
        Me.tflvwPricing.MultiSelect = False
        Me.tflvwPricing.Name = "tflvwPricing"
        Me.tflvwPricing.Size = New System.Drawing.Size(312, 120)
        Me.tflvwPricing.TabIndex = 0
        Me.tflvwPricing.TFDefaultColumnWidths = ""
        Me.tflvwPricing.View = System.Windows.Forms.View.Details
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(351, 152)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 16)
        Me.lnkClose.TabIndex = 1
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRateProfileCustomerPricing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(392, 174)
        Me.Controls.Add(Me.lnkClose)
        Me.Controls.Add(Me.fraPricing)
        Me.MinimumSize = New System.Drawing.Size(400, 208)
        Me.Name = "frmRateProfileCustomerPricing"
        Me.Text = "Profile-Specific Customer Pricing"
        Me.fraPricing.ResumeLayout(False)
        Me.panPricing.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
