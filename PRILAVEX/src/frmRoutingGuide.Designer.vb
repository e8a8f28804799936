Partial Class frmRoutingGuide
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents datValidToDate As PRILAVEX.ctlTFDate
    Friend WithEvents datValidFromDate As PRILAVEX.ctlTFDate
    Public WithEvents lblValidFromDate As System.Windows.Forms.Label
    Public WithEvents lblValidToDate As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.datValidToDate = New PRILAVEX.ctlTFDate
        Me.datValidFromDate = New PRILAVEX.ctlTFDate
        Me.lblValidFromDate = New System.Windows.Forms.Label
        Me.lblValidToDate = New System.Windows.Forms.Label
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'datValidToDate
        '
        Me.datValidToDate.DateFormat = "MM/dd/yyyy"
        Me.datValidToDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValidToDate.IntValue = 0
        Me.datValidToDate.Location = New System.Drawing.Point(80, 56)
        Me.datValidToDate.Name = "datValidToDate"
        Me.datValidToDate.ReadOnly = False
        Me.datValidToDate.Size = New System.Drawing.Size(91, 22)
        Me.datValidToDate.TabIndex = 4
        Me.datValidToDate.Value = New Date(CType(0, Long))
        '
        'datValidFromDate
        '
        Me.datValidFromDate.DateFormat = "MM/dd/yyyy"
        Me.datValidFromDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValidFromDate.IntValue = 0
        Me.datValidFromDate.Location = New System.Drawing.Point(80, 32)
        Me.datValidFromDate.Name = "datValidFromDate"
        Me.datValidFromDate.ReadOnly = False
        Me.datValidFromDate.Size = New System.Drawing.Size(91, 22)
        Me.datValidFromDate.TabIndex = 2
        Me.datValidFromDate.Value = New Date(CType(0, Long))
        '
        'lblValidFromDate
        '
        Me.lblValidFromDate.AutoSize = True
        Me.lblValidFromDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidFromDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidFromDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidFromDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidFromDate.Location = New System.Drawing.Point(8, 32)
        Me.lblValidFromDate.Name = "lblValidFromDate"
        Me.lblValidFromDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidFromDate.Size = New System.Drawing.Size(60, 13)
        Me.lblValidFromDate.TabIndex = 1
        Me.lblValidFromDate.Text = "Valid From:"
        Me.lblValidFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValidToDate
        '
        Me.lblValidToDate.AutoSize = True
        Me.lblValidToDate.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidToDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValidToDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidToDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidToDate.Location = New System.Drawing.Point(8, 56)
        Me.lblValidToDate.Name = "lblValidToDate"
        Me.lblValidToDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValidToDate.Size = New System.Drawing.Size(48, 13)
        Me.lblValidToDate.TabIndex = 3
        Me.lblValidToDate.Text = "Valid To:"
        Me.lblValidToDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(194, 32)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 5
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(186, 56)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 6
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter valid date range for these routing rules:"
        '
        'frmRoutingGuide
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(240, 86)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.datValidToDate)
        Me.Controls.Add(Me.datValidFromDate)
        Me.Controls.Add(Me.lblValidFromDate)
        Me.Controls.Add(Me.lblValidToDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRoutingGuide"
        Me.Text = "Routing Guide"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
