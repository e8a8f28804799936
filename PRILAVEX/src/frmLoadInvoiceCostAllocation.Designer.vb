<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoiceCostAllocation
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' The load's LoadInvoices table outlives this form, so its handler is released here.
            If disposing AndAlso mdtInvoices IsNot Nothing Then RemoveHandler mdtInvoices.RowChanged, AddressOf Invoices_RowChanged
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
        Me.dgvInvoices = New System.Windows.Forms.DataGridView
        Me.panTotals = New System.Windows.Forms.Panel
        Me.lblAllocatedCosts = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTotalCosts = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvInvoices
        '
        Me.dgvInvoices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInvoices.EnableHeadersVisualStyles = False
        Me.dgvInvoices.Location = New System.Drawing.Point(12, 12)
        Me.dgvInvoices.Name = "dgvInvoices"
        Me.dgvInvoices.RowHeadersWidth = 35
        Me.dgvInvoices.Size = New System.Drawing.Size(384, 129)
        Me.dgvInvoices.TabIndex = 1
        '
        'panTotals
        '
        Me.panTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTotals.Controls.Add(Me.lblAllocatedCosts)
        Me.panTotals.Controls.Add(Me.Label1)
        Me.panTotals.Controls.Add(Me.lblTotalCosts)
        Me.panTotals.Controls.Add(Me.Label10)
        Me.panTotals.Location = New System.Drawing.Point(12, 146)
        Me.panTotals.Name = "panTotals"
        Me.panTotals.Size = New System.Drawing.Size(383, 30)
        Me.panTotals.TabIndex = 2
        '
        'lblAllocatedCosts
        '
        Me.lblAllocatedCosts.AutoSize = True
        Me.lblAllocatedCosts.BackColor = System.Drawing.SystemColors.Control
        Me.lblAllocatedCosts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAllocatedCosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocatedCosts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllocatedCosts.Location = New System.Drawing.Point(243, 8)
        Me.lblAllocatedCosts.Name = "lblAllocatedCosts"
        Me.lblAllocatedCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllocatedCosts.Size = New System.Drawing.Size(35, 13)
        Me.lblAllocatedCosts.TabIndex = 4
        Me.lblAllocatedCosts.Text = "$0.00"
        Me.lblAllocatedCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(158, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Allocated Costs:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalCosts
        '
        Me.lblTotalCosts.AutoSize = True
        Me.lblTotalCosts.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalCosts.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalCosts.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCosts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalCosts.Location = New System.Drawing.Point(72, 8)
        Me.lblTotalCosts.Name = "lblTotalCosts"
        Me.lblTotalCosts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalCosts.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalCosts.TabIndex = 2
        Me.lblTotalCosts.Text = "$0.00"
        Me.lblTotalCosts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Total Costs:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(323, 182)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 11
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(354, 182)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 12
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmLoadInvoiceCostAllocation
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(407, 204)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.panTotals)
        Me.Controls.Add(Me.dgvInvoices)
        Me.MinimumSize = New System.Drawing.Size(423, 242)
        Me.Name = "frmLoadInvoiceCostAllocation"
        Me.Text = "Allocate Costs"
        CType(Me.dgvInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panTotals.ResumeLayout(False)
        Me.panTotals.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvInvoices As System.Windows.Forms.DataGridView
    Friend WithEvents panTotals As System.Windows.Forms.Panel
    Public WithEvents lblAllocatedCosts As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblTotalCosts As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
End Class
