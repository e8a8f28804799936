<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmLoadDriverLog
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraDriverLog As System.Windows.Forms.GroupBox
    Friend WithEvents panLog As System.Windows.Forms.Panel
    Friend WithEvents lnkEditLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteLog As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddLog As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwLog As ctlTFListview
    Friend WithEvents fraDriverPay As System.Windows.Forms.GroupBox
    Friend WithEvents panPay As System.Windows.Forms.Panel
    Friend WithEvents lnkEditPay As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeletePay As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddPay As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwPay As ctlTFListview
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.fraDriverLog = New System.Windows.Forms.GroupBox
		Me.panLog = New System.Windows.Forms.Panel
		Me.lnkEditLog = New System.Windows.Forms.LinkLabel
		Me.lnkDeleteLog = New System.Windows.Forms.LinkLabel
		Me.lnkAddLog = New System.Windows.Forms.LinkLabel
		Me.tflvwLog = New ctlTFListview
		Me.fraDriverPay = New System.Windows.Forms.GroupBox
		Me.panPay = New System.Windows.Forms.Panel
		Me.lnkEditPay = New System.Windows.Forms.LinkLabel
		Me.lnkDeletePay = New System.Windows.Forms.LinkLabel
		Me.lnkAddPay = New System.Windows.Forms.LinkLabel
		Me.tflvwPay = New ctlTFListview
		Me.fraDriverLog.SuspendLayout()
		Me.panLog.SuspendLayout()
		Me.fraDriverPay.SuspendLayout()
		Me.panPay.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraDriverLog
		'
		Me.fraDriverLog.Controls.Add(Me.panLog)
		Me.fraDriverLog.Controls.Add(Me.tflvwLog)
		Me.fraDriverLog.Location = New System.Drawing.Point(8, 4)
		Me.fraDriverLog.Name = "fraDriverLog"
		Me.fraDriverLog.Size = New System.Drawing.Size(452, 139)
		Me.fraDriverLog.TabIndex = 4
		Me.fraDriverLog.TabStop = False
		Me.fraDriverLog.Text = "Driver Log"
		'
		'panLog
		'
		Me.panLog.Controls.Add(Me.lnkEditLog)
		Me.panLog.Controls.Add(Me.lnkDeleteLog)
		Me.panLog.Controls.Add(Me.lnkAddLog)
		Me.panLog.Location = New System.Drawing.Point(403, 17)
		Me.panLog.Name = "panLog"
		Me.panLog.Size = New System.Drawing.Size(45, 64)
		Me.panLog.TabIndex = 4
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
		'tflvwLog
		'
		Me.tflvwLog.CanSort = True
		Me.tflvwLog.CheckedColumnName = Nothing
		Me.tflvwLog.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwLog.FullRowSelect = True
		Me.tflvwLog.HideSelection = False
		Me.tflvwLog.Location = New System.Drawing.Point(8, 17)
		Me.tflvwLog.MultiSelect = False
		Me.tflvwLog.Name = "tflvwLog"
		Me.tflvwLog.Size = New System.Drawing.Size(392, 116)
		Me.tflvwLog.TabIndex = 3
		Me.tflvwLog.TFDefaultColumnWidths = ""
		Me.tflvwLog.UseCompatibleStateImageBehavior = False
		Me.tflvwLog.View = System.Windows.Forms.View.Details
		'
		'fraDriverPay
		'
		Me.fraDriverPay.Controls.Add(Me.panPay)
		Me.fraDriverPay.Controls.Add(Me.tflvwPay)
		Me.fraDriverPay.Location = New System.Drawing.Point(8, 150)
		Me.fraDriverPay.Name = "fraDriverPay"
		Me.fraDriverPay.Size = New System.Drawing.Size(452, 139)
		Me.fraDriverPay.TabIndex = 5
		Me.fraDriverPay.TabStop = False
		Me.fraDriverPay.Text = "Driver Pay"
		'
		'panPay
		'
		Me.panPay.Controls.Add(Me.lnkEditPay)
		Me.panPay.Controls.Add(Me.lnkDeletePay)
		Me.panPay.Controls.Add(Me.lnkAddPay)
		Me.panPay.Location = New System.Drawing.Point(403, 17)
		Me.panPay.Name = "panPay"
		Me.panPay.Size = New System.Drawing.Size(45, 64)
		Me.panPay.TabIndex = 4
		'
		'lnkEditPay
		'
		Me.lnkEditPay.Location = New System.Drawing.Point(2, 24)
		Me.lnkEditPay.Name = "lnkEditPay"
		Me.lnkEditPay.Size = New System.Drawing.Size(40, 16)
		Me.lnkEditPay.TabIndex = 1
		Me.lnkEditPay.TabStop = True
		Me.lnkEditPay.Text = "Edit"
		Me.lnkEditPay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkDeletePay
		'
		Me.lnkDeletePay.Location = New System.Drawing.Point(1, 44)
		Me.lnkDeletePay.Name = "lnkDeletePay"
		Me.lnkDeletePay.Size = New System.Drawing.Size(40, 16)
		Me.lnkDeletePay.TabIndex = 2
		Me.lnkDeletePay.TabStop = True
		Me.lnkDeletePay.Text = "Delete"
		Me.lnkDeletePay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkAddPay
		'
		Me.lnkAddPay.Location = New System.Drawing.Point(1, 4)
		Me.lnkAddPay.Name = "lnkAddPay"
		Me.lnkAddPay.Size = New System.Drawing.Size(40, 16)
		Me.lnkAddPay.TabIndex = 0
		Me.lnkAddPay.TabStop = True
		Me.lnkAddPay.Text = "Add"
		Me.lnkAddPay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'tflvwPay
		'
		Me.tflvwPay.CanSort = True
		Me.tflvwPay.CheckedColumnName = Nothing
		Me.tflvwPay.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tflvwPay.FullRowSelect = True
		Me.tflvwPay.HideSelection = False
		Me.tflvwPay.Location = New System.Drawing.Point(8, 17)
		Me.tflvwPay.MultiSelect = False
		Me.tflvwPay.Name = "tflvwPay"
		Me.tflvwPay.Size = New System.Drawing.Size(392, 116)
		Me.tflvwPay.TabIndex = 3
		Me.tflvwPay.TFDefaultColumnWidths = ""
		Me.tflvwPay.UseCompatibleStateImageBehavior = False
		Me.tflvwPay.View = System.Windows.Forms.View.Details
		'
		'frmLoadDriverLog
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(462, 296)
		Me.Controls.Add(Me.fraDriverPay)
		Me.Controls.Add(Me.fraDriverLog)
		Me.MinimumSize = New System.Drawing.Size(470, 330)
		Me.Name = "frmLoadDriverLog"
		Me.Text = "Driver Log"
		Me.fraDriverLog.ResumeLayout(False)
		Me.panLog.ResumeLayout(False)
		Me.fraDriverPay.ResumeLayout(False)
		Me.panPay.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
