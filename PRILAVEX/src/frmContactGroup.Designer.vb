<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactGroup
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tflvwMembers As ctlTFListview
    Friend WithEvents txtContactGroupName As ctlTFTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtContactGroupName = New PRILAVEX.ctlTFTextBox()
        Me.tflvwMembers = New PRILAVEX.ctlTFListview()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtContactGroupName)
        Me.fraMain.Location = New System.Drawing.Point(8, 8)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(432, 48)
        Me.fraMain.TabIndex = 1
        Me.fraMain.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Name:"
        '
        'txtContactGroupName
        '
        Me.txtContactGroupName.AlwaysReadOnly = False
        Me.txtContactGroupName.Location = New System.Drawing.Point(48, 16)
        Me.txtContactGroupName.Name = "txtContactGroupName"
        Me.txtContactGroupName.ReadOnly = True
        Me.txtContactGroupName.Size = New System.Drawing.Size(376, 20)
        Me.txtContactGroupName.TabIndex = 2
        '
        'tflvwMembers
        '
        Me.tflvwMembers.CanSort = True
        Me.tflvwMembers.CheckedColumnName = Nothing
        Me.tflvwMembers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwMembers.FullRowSelect = True
        Me.tflvwMembers.HideSelection = False
        Me.tflvwMembers.Location = New System.Drawing.Point(12, 62)
        Me.tflvwMembers.MultiSelect = False
        Me.tflvwMembers.Name = "tflvwMembers"
        Me.tflvwMembers.Size = New System.Drawing.Size(428, 200)
        Me.tflvwMembers.TabIndex = 9
        Me.tflvwMembers.TFDefaultColumnWidths = ""
        Me.tflvwMembers.UseCompatibleStateImageBehavior = False
        Me.tflvwMembers.View = System.Windows.Forms.View.Details
        '
        'frmContactGroup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(448, 273)
        Me.Controls.Add(Me.tflvwMembers)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(456, 307)
        Me.Name = "frmContactGroup"
        Me.Text = "Contact Group"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
