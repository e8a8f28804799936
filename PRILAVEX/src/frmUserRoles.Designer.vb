<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserRoles
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblRoles As System.Windows.Forms.Label
    Friend WithEvents cboRoles As System.Windows.Forms.ComboBox
    Friend WithEvents tflvwResults As ctlTFListview
    Friend WithEvents lblUsers As System.Windows.Forms.Label
    Friend WithEvents cboUsers As System.Windows.Forms.ComboBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkAddRole = New System.Windows.Forms.LinkLabel
        Me.lblRoles = New System.Windows.Forms.Label
        Me.cboRoles = New System.Windows.Forms.ComboBox
        Me.tflvwResults = New ctlTFListview
        Me.lblUsers = New System.Windows.Forms.Label
        Me.cboUsers = New System.Windows.Forms.ComboBox
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lnkAddRole
        '
        Me.lnkAddRole.Location = New System.Drawing.Point(312, 32)
        Me.lnkAddRole.Name = "lnkAddRole"
        Me.lnkAddRole.Size = New System.Drawing.Size(48, 16)
        Me.lnkAddRole.TabIndex = 31
        Me.lnkAddRole.TabStop = True
        Me.lnkAddRole.Text = "Add"
        Me.lnkAddRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRoles
        '
        Me.lblRoles.AutoSize = True
        Me.lblRoles.Location = New System.Drawing.Point(8, 32)
        Me.lblRoles.Name = "lblRoles"
        Me.lblRoles.Size = New System.Drawing.Size(36, 16)
        Me.lblRoles.TabIndex = 30
        Me.lblRoles.Text = "Roles:"
        '
        'cboRoles
        '
        Me.cboRoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoles.Location = New System.Drawing.Point(64, 32)
        Me.cboRoles.Name = "cboRoles"
        Me.cboRoles.Size = New System.Drawing.Size(240, 21)
        Me.cboRoles.TabIndex = 29
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 64)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(352, 144)
        Me.tflvwResults.TabIndex = 28
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'lblUsers
        '
        Me.lblUsers.AutoSize = True
        Me.lblUsers.Location = New System.Drawing.Point(8, 8)
        Me.lblUsers.Name = "lblUsers"
        Me.lblUsers.Size = New System.Drawing.Size(37, 16)
        Me.lblUsers.TabIndex = 27
        Me.lblUsers.Text = "Users:"
        '
        'cboUsers
        '
        Me.cboUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUsers.Location = New System.Drawing.Point(64, 8)
        Me.cboUsers.Name = "cboUsers"
        Me.cboUsers.Size = New System.Drawing.Size(240, 21)
        Me.cboUsers.TabIndex = 26
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(360, 88)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 33
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSave
        '
        Me.lnkSave.Location = New System.Drawing.Point(360, 64)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(48, 16)
        Me.lnkSave.TabIndex = 32
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmUserRoles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(408, 214)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.lnkAddRole)
        Me.Controls.Add(Me.lblRoles)
        Me.Controls.Add(Me.cboRoles)
        Me.Controls.Add(Me.tflvwResults)
        Me.Controls.Add(Me.lblUsers)
        Me.Controls.Add(Me.cboUsers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserRoles"
        Me.Text = "User Roles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddRole As System.Windows.Forms.LinkLabel
End Class
