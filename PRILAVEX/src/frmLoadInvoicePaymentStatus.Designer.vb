<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoicePaymentStatus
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
        Me.fraPaymentStatus = New System.Windows.Forms.GroupBox()
        Me.cboPaymentStatusReason = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPaymentStatusReasonDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboPaymentStatus = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraPaymentStatus.SuspendLayout
        Me.SuspendLayout
        '
        'fraPaymentStatus
        '
        Me.fraPaymentStatus.Controls.Add(Me.cboPaymentStatusReason)
        Me.fraPaymentStatus.Controls.Add(Me.Label3)
        Me.fraPaymentStatus.Controls.Add(Me.txtPaymentStatusReasonDescription)
        Me.fraPaymentStatus.Controls.Add(Me.Label6)
        Me.fraPaymentStatus.Controls.Add(Me.cboPaymentStatus)
        Me.fraPaymentStatus.Controls.Add(Me.Label7)
        Me.fraPaymentStatus.Location = New System.Drawing.Point(5, 3)
        Me.fraPaymentStatus.Name = "fraPaymentStatus"
        Me.fraPaymentStatus.Size = New System.Drawing.Size(520, 90)
        Me.fraPaymentStatus.TabIndex = 0
        Me.fraPaymentStatus.TabStop = false
        Me.fraPaymentStatus.Text = "Approval Status"
        '
        'cboPaymentStatusReason
        '
        Me.cboPaymentStatusReason.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatusReason.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatusReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatusReason.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboPaymentStatusReason.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatusReason.ItemHeight = 13
        Me.cboPaymentStatusReason.Location = New System.Drawing.Point(232, 18)
        Me.cboPaymentStatusReason.Name = "cboPaymentStatusReason"
        Me.cboPaymentStatusReason.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatusReason.Size = New System.Drawing.Size(280, 21)
        Me.cboPaymentStatusReason.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(184, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Reason:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaymentStatusReasonDescription
        '
        Me.txtPaymentStatusReasonDescription.AcceptsReturn = true
        Me.txtPaymentStatusReasonDescription.AlwaysReadOnly = false
        Me.txtPaymentStatusReasonDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaymentStatusReasonDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPaymentStatusReasonDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtPaymentStatusReasonDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPaymentStatusReasonDescription.Location = New System.Drawing.Point(80, 44)
        Me.txtPaymentStatusReasonDescription.MaxLength = 0
        Me.txtPaymentStatusReasonDescription.Multiline = true
        Me.txtPaymentStatusReasonDescription.Name = "txtPaymentStatusReasonDescription"
        Me.txtPaymentStatusReasonDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPaymentStatusReasonDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPaymentStatusReasonDescription.Size = New System.Drawing.Size(432, 39)
        Me.txtPaymentStatusReasonDescription.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Description:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPaymentStatus
        '
        Me.cboPaymentStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaymentStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaymentStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cboPaymentStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaymentStatus.ItemHeight = 13
        Me.cboPaymentStatus.Location = New System.Drawing.Point(80, 18)
        Me.cboPaymentStatus.Name = "cboPaymentStatus"
        Me.cboPaymentStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaymentStatus.Size = New System.Drawing.Size(96, 21)
        Me.cboPaymentStatus.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Status:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = true
        Me.lnkCancel.Location = New System.Drawing.Point(479, 105)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = true
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = true
        Me.lnkOk.Location = New System.Drawing.Point(450, 105)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = true
        Me.lnkOk.Text = "Ok"
        '
        'frmLoadInvoicePaymentStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 127)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraPaymentStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = false
        Me.Name = "frmLoadInvoicePaymentStatus"
        Me.Text = "Update Payment Status"
        Me.fraPaymentStatus.ResumeLayout(false)
        Me.fraPaymentStatus.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents fraPaymentStatus As System.Windows.Forms.GroupBox
    Public WithEvents cboPaymentStatusReason As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPaymentStatusReasonDescription As ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboPaymentStatus As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
End Class
