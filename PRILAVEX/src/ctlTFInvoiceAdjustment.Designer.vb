<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlTFInvoiceAdjustment
    Inherits ctlTFGridMember

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents txtChargeCode As ctlTFTextBox
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents cboChargeDescription As System.Windows.Forms.ComboBox
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents lblChargeDescription As System.Windows.Forms.Label
    Friend WithEvents lblChargeCode As System.Windows.Forms.Label
    Friend WithEvents tfdecAdjustmentAmount As ctlTFDecimal
    Friend WithEvents lblAdjustmentAmount As System.Windows.Forms.Label
    Friend WithEvents cboAdjustmentReason As System.Windows.Forms.ComboBox
    Friend WithEvents lblAdjustmentReason As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panControls = New System.Windows.Forms.Panel
        Me.cboAdjustmentReason = New System.Windows.Forms.ComboBox
        Me.tfdecAdjustmentAmount = New PRILAVEX.ctlTFDecimal
        Me.txtChargeCode = New PRILAVEX.ctlTFTextBox
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.cboChargeDescription = New System.Windows.Forms.ComboBox
        Me.panHeader = New System.Windows.Forms.Panel
        Me.lblAdjustmentReason = New System.Windows.Forms.Label
        Me.lblChargeDescription = New System.Windows.Forms.Label
        Me.lblAdjustmentAmount = New System.Windows.Forms.Label
        Me.lblChargeCode = New System.Windows.Forms.Label
        Me.panControls.SuspendLayout()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.cboAdjustmentReason)
        Me.panControls.Controls.Add(Me.tfdecAdjustmentAmount)
        Me.panControls.Controls.Add(Me.txtChargeCode)
        Me.panControls.Controls.Add(Me.lnkDelete)
        Me.panControls.Controls.Add(Me.cboChargeDescription)
        Me.panControls.Location = New System.Drawing.Point(0, 33)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(336, 31)
        Me.panControls.TabIndex = 1
        '
        'cboAdjustmentReason
        '
        Me.cboAdjustmentReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAdjustmentReason.Location = New System.Drawing.Point(210, 6)
        Me.cboAdjustmentReason.Name = "cboAdjustmentReason"
        Me.cboAdjustmentReason.Size = New System.Drawing.Size(102, 21)
        Me.cboAdjustmentReason.TabIndex = 3
        '
        'tfdecAdjustmentAmount
        '
        Me.tfdecAdjustmentAmount.AlwaysReadOnly = False
        Me.tfdecAdjustmentAmount.AutoSize = False
        Me.tfdecAdjustmentAmount.ClearOnZero = False
        Me.tfdecAdjustmentAmount.DecimalCharacter = "."
        Me.tfdecAdjustmentAmount.Location = New System.Drawing.Point(144, 6)
        Me.tfdecAdjustmentAmount.Name = "tfdecAdjustmentAmount"
        Me.tfdecAdjustmentAmount.NumberOfDecimals = 2
        Me.tfdecAdjustmentAmount.Size = New System.Drawing.Size(64, 21)
        Me.tfdecAdjustmentAmount.TabIndex = 2
        Me.tfdecAdjustmentAmount.Text = "0.00"
        Me.tfdecAdjustmentAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAdjustmentAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtChargeCode
        '
        Me.txtChargeCode.AlwaysReadOnly = False
        Me.txtChargeCode.AutoSize = False
        Me.txtChargeCode.Location = New System.Drawing.Point(0, 6)
        Me.txtChargeCode.Name = "txtChargeCode"
        Me.txtChargeCode.Size = New System.Drawing.Size(40, 21)
        Me.txtChargeCode.TabIndex = 0
        Me.txtChargeCode.Text = ""
        Me.txtChargeCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lnkDelete
        '
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDelete.LinkColor = System.Drawing.Color.Red
        Me.lnkDelete.Location = New System.Drawing.Point(316, 6)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(14, 18)
        Me.lnkDelete.TabIndex = 4
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "X"
        '
        'cboChargeDescription
        '
        Me.cboChargeDescription.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeDescription.DropDownWidth = 250
        Me.cboChargeDescription.Location = New System.Drawing.Point(42, 6)
        Me.cboChargeDescription.Name = "cboChargeDescription"
        Me.cboChargeDescription.Size = New System.Drawing.Size(102, 21)
        Me.cboChargeDescription.TabIndex = 1
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.lblAdjustmentReason)
        Me.panHeader.Controls.Add(Me.lblChargeDescription)
        Me.panHeader.Controls.Add(Me.lblAdjustmentAmount)
        Me.panHeader.Controls.Add(Me.lblChargeCode)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(336, 16)
        Me.panHeader.TabIndex = 0
        '
        'lblAdjustmentReason
        '
        Me.lblAdjustmentReason.AutoSize = True
        Me.lblAdjustmentReason.Location = New System.Drawing.Point(210, 0)
        Me.lblAdjustmentReason.Name = "lblAdjustmentReason"
        Me.lblAdjustmentReason.Size = New System.Drawing.Size(66, 16)
        Me.lblAdjustmentReason.TabIndex = 3
        Me.lblAdjustmentReason.Text = "Adj. Reason"
        '
        'lblChargeDescription
        '
        Me.lblChargeDescription.AutoSize = True
        Me.lblChargeDescription.Location = New System.Drawing.Point(42, 0)
        Me.lblChargeDescription.Name = "lblChargeDescription"
        Me.lblChargeDescription.Size = New System.Drawing.Size(61, 16)
        Me.lblChargeDescription.TabIndex = 1
        Me.lblChargeDescription.Text = "Description"
        '
        'lblAdjustmentAmount
        '
        Me.lblAdjustmentAmount.AutoSize = True
        Me.lblAdjustmentAmount.Location = New System.Drawing.Point(144, 0)
        Me.lblAdjustmentAmount.Name = "lblAdjustmentAmount"
        Me.lblAdjustmentAmount.Size = New System.Drawing.Size(43, 16)
        Me.lblAdjustmentAmount.TabIndex = 2
        Me.lblAdjustmentAmount.Text = "Amount"
        '
        'lblChargeCode
        '
        Me.lblChargeCode.Location = New System.Drawing.Point(0, 0)
        Me.lblChargeCode.Name = "lblChargeCode"
        Me.lblChargeCode.Size = New System.Drawing.Size(32, 16)
        Me.lblChargeCode.TabIndex = 0
        Me.lblChargeCode.Text = "Code"
        '
        'ctlTFInvoiceAdjustment
        '
        Me.Controls.Add(Me.panControls)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "ctlTFInvoiceAdjustment"
        Me.Size = New System.Drawing.Size(336, 64)
        Me.panControls.ResumeLayout(False)
        Me.panHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
