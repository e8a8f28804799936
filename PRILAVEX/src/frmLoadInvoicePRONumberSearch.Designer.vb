<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoicePRONumberSearch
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

    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents txtPRONumbers As ctlTFTextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.txtPRONumbers = New ctlTFTextBox()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtPRONumbers)
        Me.fraMain.Location = New System.Drawing.Point(7, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(192, 228)
        Me.fraMain.TabIndex = 12
        Me.fraMain.TabStop = False
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCancel.Location = New System.Drawing.Point(151, 233)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 13)
        Me.lnkCancel.TabIndex = 11
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkOk.Location = New System.Drawing.Point(119, 233)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(20, 13)
        Me.lnkOk.TabIndex = 10
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPRONumbers
        '
        Me.txtPRONumbers.AcceptsReturn = True
        Me.txtPRONumbers.AlwaysReadOnly = False
        Me.txtPRONumbers.BackColor = System.Drawing.SystemColors.Window
        Me.txtPRONumbers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPRONumbers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPRONumbers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPRONumbers.Location = New System.Drawing.Point(6, 19)
        Me.txtPRONumbers.MaxLength = 0
        Me.txtPRONumbers.Multiline = True
        Me.txtPRONumbers.Name = "txtPRONumbers"
        Me.txtPRONumbers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPRONumbers.Size = New System.Drawing.Size(177, 203)
        Me.txtPRONumbers.TabIndex = 5
        '
        'frmLoadInvoicePRONumberSearch
        '
        Me.ClientSize = New System.Drawing.Size(206, 254)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(222, 293)
        Me.Name = "frmLoadInvoicePRONumberSearch"
        Me.Text = "PRO Number(s) Search"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
