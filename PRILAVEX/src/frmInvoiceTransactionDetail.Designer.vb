Partial Class frmInvoiceTransactionDetail
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents panLoadInvoices As ctlTFGridPanel
    Friend WithEvents lblTotalAmountToApply As System.Windows.Forms.Label
    Friend WithEvents lblTotalAmountToApplyData As System.Windows.Forms.Label
    Friend WithEvents lblAppliedAmountData As System.Windows.Forms.Label
    Friend WithEvents lblAppliedAmount As System.Windows.Forms.Label
    Friend WithEvents lblRemainingAmountData As System.Windows.Forms.Label
    Friend WithEvents lblRemainingAmount As System.Windows.Forms.Label
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panLoadInvoices = New PRILAVEX.ctlTFGridPanel
        Me.lblTotalAmountToApply = New System.Windows.Forms.Label
        Me.lblTotalAmountToApplyData = New System.Windows.Forms.Label
        Me.lblAppliedAmountData = New System.Windows.Forms.Label
        Me.lblAppliedAmount = New System.Windows.Forms.Label
        Me.lblRemainingAmountData = New System.Windows.Forms.Label
        Me.lblRemainingAmount = New System.Windows.Forms.Label
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'panLoadInvoices
        '
        Me.panLoadInvoices.AutoScroll = True
        Me.panLoadInvoices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panLoadInvoices.GridMemberType = Nothing
        Me.panLoadInvoices.HeaderRowDisplay = PRILAVEX.ctlTFGridPanel.tfHeaderRowDisplay.NoHeader
        Me.panLoadInvoices.IsReadOnly = False
        Me.panLoadInvoices.LoadInvoiceIsReadOnly = False
        Me.panLoadInvoices.Location = New System.Drawing.Point(3, 8)
        Me.panLoadInvoices.Name = "panLoadInvoices"
        Me.panLoadInvoices.RowPadding = 0
        Me.panLoadInvoices.Size = New System.Drawing.Size(680, 280)
        Me.panLoadInvoices.TabIndex = 1
        '
        'lblTotalAmountToApply
        '
        Me.lblTotalAmountToApply.AutoSize = True
        Me.lblTotalAmountToApply.Location = New System.Drawing.Point(8, 296)
        Me.lblTotalAmountToApply.Name = "lblTotalAmountToApply"
        Me.lblTotalAmountToApply.Size = New System.Drawing.Size(52, 16)
        Me.lblTotalAmountToApply.TabIndex = 2
        Me.lblTotalAmountToApply.Text = "To Apply:"
        '
        'lblTotalAmountToApplyData
        '
        Me.lblTotalAmountToApplyData.AutoSize = True
        Me.lblTotalAmountToApplyData.Location = New System.Drawing.Point(64, 296)
        Me.lblTotalAmountToApplyData.Name = "lblTotalAmountToApplyData"
        Me.lblTotalAmountToApplyData.Size = New System.Drawing.Size(51, 16)
        Me.lblTotalAmountToApplyData.TabIndex = 3
        Me.lblTotalAmountToApplyData.Text = "$0000.00"
        '
        'lblAppliedAmountData
        '
        Me.lblAppliedAmountData.AutoSize = True
        Me.lblAppliedAmountData.Location = New System.Drawing.Point(176, 296)
        Me.lblAppliedAmountData.Name = "lblAppliedAmountData"
        Me.lblAppliedAmountData.Size = New System.Drawing.Size(51, 16)
        Me.lblAppliedAmountData.TabIndex = 5
        Me.lblAppliedAmountData.Text = "$0000.00"
        '
        'lblAppliedAmount
        '
        Me.lblAppliedAmount.AutoSize = True
        Me.lblAppliedAmount.Location = New System.Drawing.Point(128, 296)
        Me.lblAppliedAmount.Name = "lblAppliedAmount"
        Me.lblAppliedAmount.Size = New System.Drawing.Size(45, 16)
        Me.lblAppliedAmount.TabIndex = 4
        Me.lblAppliedAmount.Text = "Applied:"
        '
        'lblRemainingAmountData
        '
        Me.lblRemainingAmountData.AutoSize = True
        Me.lblRemainingAmountData.Location = New System.Drawing.Point(296, 296)
        Me.lblRemainingAmountData.Name = "lblRemainingAmountData"
        Me.lblRemainingAmountData.Size = New System.Drawing.Size(51, 16)
        Me.lblRemainingAmountData.TabIndex = 7
        Me.lblRemainingAmountData.Text = "$0000.00"
        '
        'lblRemainingAmount
        '
        Me.lblRemainingAmount.AutoSize = True
        Me.lblRemainingAmount.Location = New System.Drawing.Point(232, 296)
        Me.lblRemainingAmount.Name = "lblRemainingAmount"
        Me.lblRemainingAmount.Size = New System.Drawing.Size(62, 16)
        Me.lblRemainingAmount.TabIndex = 6
        Me.lblRemainingAmount.Text = "Remaining:"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(600, 296)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(30, 16)
        Me.lnkSave.TabIndex = 8
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(640, 296)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 9
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'frmInvoiceTransactionDetail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(698, 328)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.lblRemainingAmountData)
        Me.Controls.Add(Me.lblRemainingAmount)
        Me.Controls.Add(Me.lblAppliedAmountData)
        Me.Controls.Add(Me.lblAppliedAmount)
        Me.Controls.Add(Me.lblTotalAmountToApplyData)
        Me.Controls.Add(Me.lblTotalAmountToApply)
        Me.Controls.Add(Me.panLoadInvoices)
        Me.MinimumSize = New System.Drawing.Size(706, 362)
        Me.Name = "frmInvoiceTransactionDetail"
        Me.Text = "Apply Funds"
        Me.ResumeLayout(False)

    End Sub

End Class
