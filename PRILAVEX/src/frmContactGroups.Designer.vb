<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactGroups
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tflvwContactGroups As PRILAVEX.ctlTFListview
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.tflvwContactGroups = New PRILAVEX.ctlTFListview
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.panContactGroup = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtContactGroupName = New PRILAVEX.ctlTFTextBox
        Me.fraMain.SuspendLayout()
        Me.panContactGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.panContactGroup)
        Me.fraMain.Controls.Add(Me.tflvwContactGroups)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(424, 260)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tflvwContactGroups
        '
        Me.tflvwContactGroups.CanSort = True
        Me.tflvwContactGroups.CheckedColumnName = Nothing
        Me.tflvwContactGroups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwContactGroups.FullRowSelect = True
        Me.tflvwContactGroups.HideSelection = False
        Me.tflvwContactGroups.Location = New System.Drawing.Point(8, 16)
        Me.tflvwContactGroups.MultiSelect = False
        Me.tflvwContactGroups.Name = "tflvwContactGroups"
        Me.tflvwContactGroups.Size = New System.Drawing.Size(408, 184)
        Me.tflvwContactGroups.TabIndex = 0
        Me.tflvwContactGroups.View = System.Windows.Forms.View.Details
        '
        'lnkAddNew
        '
        Me.lnkAddNew.AutoSize = True
        Me.lnkAddNew.Location = New System.Drawing.Point(11, 272)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(50, 16)
        Me.lnkAddNew.TabIndex = 15
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(387, 272)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 17
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(347, 272)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(19, 16)
        Me.lnkSave.TabIndex = 16
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        '
        'panContactGroup
        '
        Me.panContactGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panContactGroup.Controls.Add(Me.Label5)
        Me.panContactGroup.Controls.Add(Me.txtContactGroupName)
        Me.panContactGroup.Location = New System.Drawing.Point(8, 208)
        Me.panContactGroup.Name = "panContactGroup"
        Me.panContactGroup.Size = New System.Drawing.Size(408, 41)
        Me.panContactGroup.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Name:"
        '
        'txtContactGroupName
        '
        Me.txtContactGroupName.AlwaysReadOnly = False
        Me.txtContactGroupName.Location = New System.Drawing.Point(48, 8)
        Me.txtContactGroupName.Name = "txtContactGroupName"
        Me.txtContactGroupName.Size = New System.Drawing.Size(351, 21)
        Me.txtContactGroupName.TabIndex = 3
        Me.txtContactGroupName.Text = ""
        '
        'frmContactGroups
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 302)
        Me.Controls.Add(Me.lnkAddNew)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(448, 296)
        Me.Name = "frmContactGroups"
        Me.Text = "Contact Groups"
        Me.fraMain.ResumeLayout(False)
        Me.panContactGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panContactGroup As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtContactGroupName As PRILAVEX.ctlTFTextBox
End Class
