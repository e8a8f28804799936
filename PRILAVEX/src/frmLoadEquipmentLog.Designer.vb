<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadEquipmentLog
    Inherits frmTFBase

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

    Friend WithEvents tflvwLog As PRILAVEX.ctlTFListview
    Friend WithEvents panLog As System.Windows.Forms.Panel
    Friend WithEvents lnkEditLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddLog As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwLog = New PRILAVEX.ctlTFListview()
        Me.panLog = New System.Windows.Forms.Panel()
        Me.lnkEditLog = New System.Windows.Forms.LinkLabel()
        Me.lnkDeleteLog = New System.Windows.Forms.LinkLabel()
        Me.lnkAddLog = New System.Windows.Forms.LinkLabel()
        Me.panLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwLog
        '
        Me.tflvwLog.CanSort = True
        Me.tflvwLog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLog.FullRowSelect = True
        Me.tflvwLog.HideSelection = False
        Me.tflvwLog.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLog.MultiSelect = False
        Me.tflvwLog.Name = "tflvwLog"
        Me.tflvwLog.Size = New System.Drawing.Size(392, 200)
        Me.tflvwLog.TabIndex = 0
        Me.tflvwLog.View = System.Windows.Forms.View.Details
        '
        'panLog
        '
        Me.panLog.Controls.Add(Me.lnkEditLog)
        Me.panLog.Controls.Add(Me.lnkDeleteLog)
        Me.panLog.Controls.Add(Me.lnkAddLog)
        Me.panLog.Location = New System.Drawing.Point(408, 8)
        Me.panLog.Name = "panLog"
        Me.panLog.Size = New System.Drawing.Size(45, 64)
        Me.panLog.TabIndex = 1
        '
        'lnkEditLog
        '
        Me.lnkEditLog.Location = New System.Drawing.Point(2, 24)
        Me.lnkEditLog.Name = "lnkEditLog"
        Me.lnkEditLog.Size = New System.Drawing.Size(40, 16)
        Me.lnkEditLog.TabIndex = 1
        Me.lnkEditLog.TabStop = True
        Me.lnkEditLog.Text = "Edit"
        Me.lnkEditLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDeleteLog
        '
        Me.lnkDeleteLog.Location = New System.Drawing.Point(1, 44)
        Me.lnkDeleteLog.Name = "lnkDeleteLog"
        Me.lnkDeleteLog.Size = New System.Drawing.Size(40, 16)
        Me.lnkDeleteLog.TabIndex = 2
        Me.lnkDeleteLog.TabStop = True
        Me.lnkDeleteLog.Text = "Delete"
        Me.lnkDeleteLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddLog
        '
        Me.lnkAddLog.Location = New System.Drawing.Point(1, 4)
        Me.lnkAddLog.Name = "lnkAddLog"
        Me.lnkAddLog.Size = New System.Drawing.Size(40, 16)
        Me.lnkAddLog.TabIndex = 0
        Me.lnkAddLog.TabStop = True
        Me.lnkAddLog.Text = "Add"
        Me.lnkAddLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLoadEquipmentLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 214)
        Me.Controls.Add(Me.panLog)
        Me.Controls.Add(Me.tflvwLog)
        Me.MinimumSize = New System.Drawing.Size(464, 248)
        Me.Name = "frmLoadEquipmentLog"
        Me.Text = "Equipment Log"
        Me.panLog.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
