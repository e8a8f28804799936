Partial Class frmContactSalesRep
	Inherits frmTFBase

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents cboSalesRep As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecCommissionPercentage As ctlTFDecimal

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSalesRep = New System.Windows.Forms.ComboBox()
        Me.tfdecCommissionPercentage = New ctlTFDecimal()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tfdecCommissionPercentage)
        Me.fraMain.Controls.Add(Me.cboSalesRep)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Location = New System.Drawing.Point(9, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(280, 63)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sales Rep:"
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(234, 66)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(175, 66)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 1
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Commission %:"
        '
        'cboSalesRep
        '
        Me.cboSalesRep.BackColor = System.Drawing.SystemColors.Window
        Me.cboSalesRep.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSalesRep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSalesRep.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSalesRep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSalesRep.Location = New System.Drawing.Point(96, 12)
        Me.cboSalesRep.Name = "cboSalesRep"
        Me.cboSalesRep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSalesRep.Size = New System.Drawing.Size(176, 21)
        Me.cboSalesRep.TabIndex = 7
        '
        'tfdecCommissionPercentage
        '
        Me.tfdecCommissionPercentage.AlwaysReadOnly = False
        Me.tfdecCommissionPercentage.AutoSize = False
        Me.tfdecCommissionPercentage.ClearOnZero = False
        Me.tfdecCommissionPercentage.DecimalCharacter = "."
        Me.tfdecCommissionPercentage.Location = New System.Drawing.Point(96, 36)
        Me.tfdecCommissionPercentage.Name = "tfdecCommissionPercentage"
        Me.tfdecCommissionPercentage.NumberOfDecimals = 2
        Me.tfdecCommissionPercentage.Size = New System.Drawing.Size(48, 19)
        Me.tfdecCommissionPercentage.TabIndex = 26
        Me.tfdecCommissionPercentage.Text = "0.00"
        Me.tfdecCommissionPercentage.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'frmContactSalesRep
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(298, 88)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactSalesRep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Contact SalesRep"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
