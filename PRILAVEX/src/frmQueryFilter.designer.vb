<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQueryFilter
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

    Friend WithEvents lstValues As System.Windows.Forms.ListBox
    Friend WithEvents cboQueryFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cboOperator As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtValue1 As ctlTFTextBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents txtValue2 As ctlTFTextBox
    Friend WithEvents datValue1 As ctlTFDate
    Friend WithEvents datValue2 As ctlTFDate
    Friend WithEvents cboValue1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboValue2 As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAddValue As System.Windows.Forms.LinkLabel
    Friend WithEvents lblValues As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstValues = New System.Windows.Forms.ListBox
        Me.cboQueryFilter = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblValues = New System.Windows.Forms.Label
        Me.cboOperator = New System.Windows.Forms.ComboBox
        Me.txtValue1 = New ctlTFTextBox
        Me.txtValue2 = New ctlTFTextBox
        Me.lnkAddValue = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.datValue1 = New ctlTFDate
        Me.datValue2 = New ctlTFDate
        Me.cboValue1 = New System.Windows.Forms.ComboBox
        Me.cboValue2 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lstValues
        '
        Me.lstValues.Location = New System.Drawing.Point(48, 80)
        Me.lstValues.Name = "lstValues"
        Me.lstValues.Size = New System.Drawing.Size(160, 95)
        Me.lstValues.TabIndex = 0
        '
        'cboQueryFilter
        '
        Me.cboQueryFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQueryFilter.Location = New System.Drawing.Point(48, 8)
        Me.cboQueryFilter.Name = "cboQueryFilter"
        Me.cboQueryFilter.Size = New System.Drawing.Size(160, 21)
        Me.cboQueryFilter.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Type"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Filter"
        '
        'lblValues
        '
        Me.lblValues.AutoSize = True
        Me.lblValues.Location = New System.Drawing.Point(8, 56)
        Me.lblValues.Name = "lblValues"
        Me.lblValues.Size = New System.Drawing.Size(39, 13)
        Me.lblValues.TabIndex = 4
        Me.lblValues.Text = "Values"
        '
        'cboOperator
        '
        Me.cboOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperator.Location = New System.Drawing.Point(48, 32)
        Me.cboOperator.Name = "cboOperator"
        Me.cboOperator.Size = New System.Drawing.Size(160, 21)
        Me.cboOperator.TabIndex = 5
        '
        'txtValue1
        '
        Me.txtValue1.AlwaysReadOnly = False
        Me.txtValue1.Location = New System.Drawing.Point(48, 56)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(128, 20)
        Me.txtValue1.TabIndex = 6
        '
        'txtValue2
        '
        Me.txtValue2.AlwaysReadOnly = False
        Me.txtValue2.Location = New System.Drawing.Point(48, 80)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(128, 20)
        Me.txtValue2.TabIndex = 7
        '
        'lnkAddValue
        '
        Me.lnkAddValue.AutoSize = True
        Me.lnkAddValue.Location = New System.Drawing.Point(183, 58)
        Me.lnkAddValue.Name = "lnkAddValue"
        Me.lnkAddValue.Size = New System.Drawing.Size(26, 13)
        Me.lnkAddValue.TabIndex = 8
        Me.lnkAddValue.TabStop = True
        Me.lnkAddValue.Text = "Add"
        Me.lnkAddValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(221, 32)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 11
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(221, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(40, 16)
        Me.lnkOk.TabIndex = 10
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'datValue1
        '
        Me.datValue1.DateFormat = "MM/dd/yyyy"
        Me.datValue1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValue1.IntValue = 0
        Me.datValue1.Location = New System.Drawing.Point(48, 184)
        Me.datValue1.Name = "datValue1"
        Me.datValue1.ReadOnly = False
        Me.datValue1.Size = New System.Drawing.Size(88, 23)
        Me.datValue1.TabIndex = 12
        Me.datValue1.Value = New Date(CType(0, Long))
        '
        'datValue2
        '
        Me.datValue2.DateFormat = "MM/dd/yyyy"
        Me.datValue2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValue2.IntValue = 0
        Me.datValue2.Location = New System.Drawing.Point(48, 216)
        Me.datValue2.Name = "datValue2"
        Me.datValue2.ReadOnly = False
        Me.datValue2.Size = New System.Drawing.Size(88, 23)
        Me.datValue2.TabIndex = 13
        Me.datValue2.Value = New Date(CType(0, Long))
        '
        'cboValue1
        '
        Me.cboValue1.Location = New System.Drawing.Point(48, 248)
        Me.cboValue1.Name = "cboValue1"
        Me.cboValue1.Size = New System.Drawing.Size(160, 21)
        Me.cboValue1.TabIndex = 14
        '
        'cboValue2
        '
        Me.cboValue2.Location = New System.Drawing.Point(48, 272)
        Me.cboValue2.Name = "cboValue2"
        Me.cboValue2.Size = New System.Drawing.Size(160, 21)
        Me.cboValue2.TabIndex = 15
        '
        'frmQueryFilter
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(274, 318)
        Me.Controls.Add(Me.cboValue2)
        Me.Controls.Add(Me.cboValue1)
        Me.Controls.Add(Me.datValue2)
        Me.Controls.Add(Me.datValue1)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkAddValue)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.lblValues)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboOperator)
        Me.Controls.Add(Me.cboQueryFilter)
        Me.Controls.Add(Me.lstValues)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQueryFilter"
        Me.Text = "Add Filter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
