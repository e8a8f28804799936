<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateInvoicesOptions
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public WithEvents lblFirstInvoiceNumber As System.Windows.Forms.Label
    Public WithEvents txtFirstInvoiceNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents datInvoiceDate As PRILAVEX.ctlTFDate
    Public WithEvents lblInvoiceDate As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFirstInvoiceNumber = New System.Windows.Forms.Label
        Me.txtFirstInvoiceNumber = New PRILAVEX.ctlTFTextBox
        Me.datInvoiceDate = New PRILAVEX.ctlTFDate
        Me.lblInvoiceDate = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lblFirstInvoiceNumber
        '
        Me.lblFirstInvoiceNumber.AutoSize = True
        Me.lblFirstInvoiceNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblFirstInvoiceNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstInvoiceNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstInvoiceNumber.Location = New System.Drawing.Point(8, 32)
        Me.lblFirstInvoiceNumber.Name = "lblFirstInvoiceNumber"
        Me.lblFirstInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstInvoiceNumber.Size = New System.Drawing.Size(81, 13)
        Me.lblFirstInvoiceNumber.TabIndex = 6
        Me.lblFirstInvoiceNumber.Text = "First Invoice #:"
        Me.lblFirstInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFirstInvoiceNumber
        '
        Me.txtFirstInvoiceNumber.AcceptsReturn = True
        Me.txtFirstInvoiceNumber.AlwaysReadOnly = False
        Me.txtFirstInvoiceNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtFirstInvoiceNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstInvoiceNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstInvoiceNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstInvoiceNumber.Location = New System.Drawing.Point(96, 32)
        Me.txtFirstInvoiceNumber.MaxLength = 0
        Me.txtFirstInvoiceNumber.Name = "txtFirstInvoiceNumber"
        Me.txtFirstInvoiceNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstInvoiceNumber.Size = New System.Drawing.Size(127, 19)
        Me.txtFirstInvoiceNumber.TabIndex = 7
        '
        'datInvoiceDate
        '
        Me.datInvoiceDate.DateFormat = "MM/dd/yyyy"
        Me.datInvoiceDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInvoiceDate.IntValue = CType(20021220, Object)
        Me.datInvoiceDate.Location = New System.Drawing.Point(96, 8)
        Me.datInvoiceDate.Name = "datInvoiceDate"
        Me.datInvoiceDate.ReadOnly = False
        Me.datInvoiceDate.Size = New System.Drawing.Size(91, 21)
        Me.datInvoiceDate.TabIndex = 5
        Me.datInvoiceDate.Value = CType(New Date(2002, 12, 20, 0, 0, 0, 0), Object)
        '
        'lblInvoiceDate
        '
        Me.lblInvoiceDate.AutoSize = True
        Me.lblInvoiceDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvoiceDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInvoiceDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInvoiceDate.Location = New System.Drawing.Point(8, 8)
        Me.lblInvoiceDate.Name = "lblInvoiceDate"
        Me.lblInvoiceDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInvoiceDate.Size = New System.Drawing.Size(72, 13)
        Me.lblInvoiceDate.TabIndex = 4
        Me.lblInvoiceDate.Text = "Invoice Date:"
        Me.lblInvoiceDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(256, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 8
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(248, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 9
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'frmCreateInvoicesOptions
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(298, 59)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lblFirstInvoiceNumber)
        Me.Controls.Add(Me.txtFirstInvoiceNumber)
        Me.Controls.Add(Me.datInvoiceDate)
        Me.Controls.Add(Me.lblInvoiceDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateInvoicesOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create A/R Invoices"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
