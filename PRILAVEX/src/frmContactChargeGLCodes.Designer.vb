<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactChargeGLCodes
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
        Me.fraCharges = New System.Windows.Forms.GroupBox()
        Me.tflvwCharges = New PRILAVEX.ctlTFListview()
        Me.panCharges = New System.Windows.Forms.Panel()
        Me.lnkClose = New System.Windows.Forms.LinkLabel()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.lnkEdit = New System.Windows.Forms.LinkLabel()
        Me.lnkAdd = New System.Windows.Forms.LinkLabel()
        Me.fraCharges.SuspendLayout()
        Me.panCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCharges
        '
        Me.fraCharges.Controls.Add(Me.panCharges)
        Me.fraCharges.Controls.Add(Me.tflvwCharges)
        Me.fraCharges.Location = New System.Drawing.Point(5, 1)
        Me.fraCharges.Name = "fraCharges"
        Me.fraCharges.Size = New System.Drawing.Size(307, 216)
        Me.fraCharges.TabIndex = 0
        Me.fraCharges.TabStop = False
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
        Me.tflvwCharges.Size = New System.Drawing.Size(227, 192)
        Me.tflvwCharges.TabIndex = 1
        Me.tflvwCharges.TFDefaultColumnWidths = ""
        Me.tflvwCharges.UseCompatibleStateImageBehavior = False
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'panCharges
        '
        Me.panCharges.Controls.Add(Me.lnkClose)
        Me.panCharges.Controls.Add(Me.lnkDelete)
        Me.panCharges.Controls.Add(Me.lnkEdit)
        Me.panCharges.Controls.Add(Me.lnkAdd)
        Me.panCharges.Location = New System.Drawing.Point(241, 16)
        Me.panCharges.Name = "panCharges"
        Me.panCharges.Size = New System.Drawing.Size(60, 192)
        Me.panCharges.TabIndex = 0
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(2, 171)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(56, 16)
        Me.lnkClose.TabIndex = 3
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(2, 53)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(56, 16)
        Me.lnkDelete.TabIndex = 2
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(2, 29)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(56, 16)
        Me.lnkEdit.TabIndex = 1
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(2, 5)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(56, 16)
        Me.lnkAdd.TabIndex = 0
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmContactChargeGLCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 225)
        Me.Controls.Add(Me.fraCharges)
        Me.Name = "frmContactChargeGLCodes"
        Me.Text = "Charge GL Code Mapping"
        Me.fraCharges.ResumeLayout(False)
        Me.panCharges.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraCharges As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwCharges As PRILAVEX.ctlTFListview
    Friend WithEvents panCharges As System.Windows.Forms.Panel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
End Class
