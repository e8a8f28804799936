<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRolePolicies
    Inherits PRILAVEX.frmTFBase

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cboRoles = New System.Windows.Forms.ComboBox
        Me.lblRoles = New System.Windows.Forms.Label
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.chkCanCreate = New System.Windows.Forms.CheckBox
        Me.chkCanDelete = New System.Windows.Forms.CheckBox
        Me.chkCanEdit = New System.Windows.Forms.CheckBox
        Me.chkCanView = New System.Windows.Forms.CheckBox
        Me.chkAllow = New System.Windows.Forms.CheckBox
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkPolicies = New System.Windows.Forms.Label
        Me.cboPolicies = New System.Windows.Forms.ComboBox
        Me.lnkAddPolicy = New System.Windows.Forms.LinkLabel
        Me.lnkUserRoles = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'cboRoles
        '
        Me.cboRoles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRoles.Location = New System.Drawing.Point(64, 8)
        Me.cboRoles.Name = "cboRoles"
        Me.cboRoles.Size = New System.Drawing.Size(240, 21)
        Me.cboRoles.TabIndex = 0
        '
        'lblRoles
        '
        Me.lblRoles.AutoSize = True
        Me.lblRoles.Location = New System.Drawing.Point(8, 8)
        Me.lblRoles.Name = "lblRoles"
        Me.lblRoles.Size = New System.Drawing.Size(36, 16)
        Me.lblRoles.TabIndex = 1
        Me.lblRoles.Text = "Roles:"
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
        Me.tflvwResults.Size = New System.Drawing.Size(448, 144)
        Me.tflvwResults.TabIndex = 15
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'chkCanCreate
        '
        Me.chkCanCreate.Location = New System.Drawing.Point(8, 216)
        Me.chkCanCreate.Name = "chkCanCreate"
        Me.chkCanCreate.Size = New System.Drawing.Size(64, 16)
        Me.chkCanCreate.TabIndex = 16
        Me.chkCanCreate.Text = "Create"
        '
        'chkCanDelete
        '
        Me.chkCanDelete.Location = New System.Drawing.Point(88, 216)
        Me.chkCanDelete.Name = "chkCanDelete"
        Me.chkCanDelete.Size = New System.Drawing.Size(64, 16)
        Me.chkCanDelete.TabIndex = 17
        Me.chkCanDelete.Text = "Delete"
        '
        'chkCanEdit
        '
        Me.chkCanEdit.Location = New System.Drawing.Point(168, 216)
        Me.chkCanEdit.Name = "chkCanEdit"
        Me.chkCanEdit.Size = New System.Drawing.Size(64, 16)
        Me.chkCanEdit.TabIndex = 18
        Me.chkCanEdit.Text = "Edit"
        '
        'chkCanView
        '
        Me.chkCanView.Location = New System.Drawing.Point(248, 216)
        Me.chkCanView.Name = "chkCanView"
        Me.chkCanView.Size = New System.Drawing.Size(64, 16)
        Me.chkCanView.TabIndex = 19
        Me.chkCanView.Text = "View"
        '
        'chkAllow
        '
        Me.chkAllow.Location = New System.Drawing.Point(328, 216)
        Me.chkAllow.Name = "chkAllow"
        Me.chkAllow.Size = New System.Drawing.Size(64, 16)
        Me.chkAllow.TabIndex = 20
        Me.chkAllow.Text = "Allow"
        '
        'lnkSave
        '
        Me.lnkSave.Location = New System.Drawing.Point(464, 64)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(48, 16)
        Me.lnkSave.TabIndex = 21
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(464, 88)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 22
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPolicies
        '
        Me.lnkPolicies.AutoSize = True
        Me.lnkPolicies.Location = New System.Drawing.Point(8, 32)
        Me.lnkPolicies.Name = "lnkPolicies"
        Me.lnkPolicies.Size = New System.Drawing.Size(47, 16)
        Me.lnkPolicies.TabIndex = 24
        Me.lnkPolicies.Text = "Policies:"
        '
        'cboPolicies
        '
        Me.cboPolicies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPolicies.Location = New System.Drawing.Point(64, 32)
        Me.cboPolicies.Name = "cboPolicies"
        Me.cboPolicies.Size = New System.Drawing.Size(240, 21)
        Me.cboPolicies.TabIndex = 23
        '
        'lnkAddPolicy
        '
        Me.lnkAddPolicy.Location = New System.Drawing.Point(312, 34)
        Me.lnkAddPolicy.Name = "lnkAddPolicy"
        Me.lnkAddPolicy.Size = New System.Drawing.Size(48, 16)
        Me.lnkAddPolicy.TabIndex = 25
        Me.lnkAddPolicy.TabStop = True
        Me.lnkAddPolicy.Text = "Add"
        Me.lnkAddPolicy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkUserRoles
        '
        Me.lnkUserRoles.AutoSize = True
        Me.lnkUserRoles.Location = New System.Drawing.Point(320, 8)
        Me.lnkUserRoles.Name = "lnkUserRoles"
        Me.lnkUserRoles.Size = New System.Drawing.Size(60, 16)
        Me.lnkUserRoles.TabIndex = 26
        Me.lnkUserRoles.TabStop = True
        Me.lnkUserRoles.Text = "User Roles"
        Me.lnkUserRoles.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRolePolicies
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 240)
        Me.Controls.Add(Me.lnkUserRoles)
        Me.Controls.Add(Me.lnkAddPolicy)
        Me.Controls.Add(Me.lnkPolicies)
        Me.Controls.Add(Me.cboPolicies)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.chkAllow)
        Me.Controls.Add(Me.chkCanView)
        Me.Controls.Add(Me.chkCanEdit)
        Me.Controls.Add(Me.chkCanDelete)
        Me.Controls.Add(Me.chkCanCreate)
        Me.Controls.Add(Me.tflvwResults)
        Me.Controls.Add(Me.lblRoles)
        Me.Controls.Add(Me.cboRoles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRolePolicies"
        Me.Text = "Role Policies"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cboRoles As System.Windows.Forms.ComboBox
    Friend WithEvents lblRoles As System.Windows.Forms.Label
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Friend WithEvents chkCanCreate As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanDelete As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanEdit As System.Windows.Forms.CheckBox
    Friend WithEvents chkCanView As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllow As System.Windows.Forms.CheckBox
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPolicies As System.Windows.Forms.Label
    Friend WithEvents cboPolicies As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAddPolicy As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUserRoles As System.Windows.Forms.LinkLabel
End Class
