<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkflowStatusChange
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
        Me.cboWorkflowStatus = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWorkflowStatusNotes = New PRILAVEX.ctlTFTextBox
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCurrentWorkflowStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboWorkflowStatus
        '
        Me.cboWorkflowStatus.BackColor = System.Drawing.SystemColors.Window
        Me.cboWorkflowStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboWorkflowStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWorkflowStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboWorkflowStatus.Location = New System.Drawing.Point(107, 29)
        Me.cboWorkflowStatus.Name = "cboWorkflowStatus"
        Me.cboWorkflowStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboWorkflowStatus.Size = New System.Drawing.Size(131, 21)
        Me.cboWorkflowStatus.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Notes/Reason:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Change Status To:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWorkflowStatusNotes
        '
        Me.txtWorkflowStatusNotes.AlwaysReadOnly = False
        Me.txtWorkflowStatusNotes.Location = New System.Drawing.Point(107, 54)
        Me.txtWorkflowStatusNotes.Name = "txtWorkflowStatusNotes"
        Me.txtWorkflowStatusNotes.Size = New System.Drawing.Size(244, 20)
        Me.txtWorkflowStatusNotes.TabIndex = 3
        Me.txtWorkflowStatusNotes.TabStop = False
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(277, 78)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 4
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(306, 78)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 5
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Current Status:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrentWorkflowStatus
        '
        Me.lblCurrentWorkflowStatus.AutoSize = True
        Me.lblCurrentWorkflowStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentWorkflowStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentWorkflowStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentWorkflowStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentWorkflowStatus.Location = New System.Drawing.Point(107, 9)
        Me.lblCurrentWorkflowStatus.Name = "lblCurrentWorkflowStatus"
        Me.lblCurrentWorkflowStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentWorkflowStatus.Size = New System.Drawing.Size(110, 13)
        Me.lblCurrentWorkflowStatus.TabIndex = 7
        Me.lblCurrentWorkflowStatus.Text = "[No Workflow Status]"
        Me.lblCurrentWorkflowStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmWorkflowStatusChange
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(358, 99)
        Me.Controls.Add(Me.lblCurrentWorkflowStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.cboWorkflowStatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWorkflowStatusNotes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkflowStatusChange"
        Me.Text = "Change Workflow Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cboWorkflowStatus As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWorkflowStatusNotes As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblCurrentWorkflowStatus As System.Windows.Forms.Label
End Class
