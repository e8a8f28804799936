Partial Class frmContactPersons
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents fraCharges As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwNames As ctlTFListview
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraCharges = New System.Windows.Forms.GroupBox
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.lnkEdit = New System.Windows.Forms.LinkLabel
        Me.lnkAdd = New System.Windows.Forms.LinkLabel
        Me.tflvwNames = New ctlTFListview
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraCharges
        '
        Me.fraCharges.Controls.Add(Me.lnkOk)
        Me.fraCharges.Controls.Add(Me.lnkClose)
        Me.fraCharges.Controls.Add(Me.lnkDelete)
        Me.fraCharges.Controls.Add(Me.lnkEdit)
        Me.fraCharges.Controls.Add(Me.lnkAdd)
        Me.fraCharges.Controls.Add(Me.tflvwNames)
        Me.fraCharges.Location = New System.Drawing.Point(8, 0)
        Me.fraCharges.Name = "fraCharges"
        Me.fraCharges.Size = New System.Drawing.Size(504, 216)
        Me.fraCharges.TabIndex = 0
        Me.fraCharges.TabStop = False
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(432, 184)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(64, 16)
        Me.lnkClose.TabIndex = 5
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Cancel"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(432, 72)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(64, 16)
        Me.lnkDelete.TabIndex = 3
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(432, 48)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(64, 16)
        Me.lnkEdit.TabIndex = 2
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(432, 24)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(64, 16)
        Me.lnkAdd.TabIndex = 1
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwNames
        '
        Me.tflvwNames.CanSort = True
        Me.tflvwNames.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwNames.FullRowSelect = True
        Me.tflvwNames.HideSelection = False
        Me.tflvwNames.Location = New System.Drawing.Point(8, 16)
        Me.tflvwNames.MultiSelect = False
        Me.tflvwNames.Name = "tflvwNames"
        Me.tflvwNames.Size = New System.Drawing.Size(416, 192)
        Me.tflvwNames.TabIndex = 0
        Me.tflvwNames.View = System.Windows.Forms.View.Details
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(432, 160)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(64, 16)
        Me.lnkOk.TabIndex = 4
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "OK"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmContactPersons
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 222)
        Me.Controls.Add(Me.fraCharges)
        Me.MinimumSize = New System.Drawing.Size(528, 256)
        Me.Name = "frmContactPersons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contact Names"
        Me.fraCharges.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
