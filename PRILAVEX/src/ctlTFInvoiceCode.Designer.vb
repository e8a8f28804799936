<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlTFInvoiceCode
    Inherits ctlTFGridMember

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents lblCodeValue As System.Windows.Forms.Label
    Friend WithEvents lblCodeName As System.Windows.Forms.Label
    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents cboCodeValue As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodeName As PRILAVEX.ctlTFTextBox
    Friend WithEvents cboCodeValueList As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodeValue As PRILAVEX.ctlTFTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panHeader = New System.Windows.Forms.Panel()
        Me.lblCodeValue = New System.Windows.Forms.Label()
        Me.lblCodeName = New System.Windows.Forms.Label()
        Me.panControls = New System.Windows.Forms.Panel()
        Me.txtCodeValue = New PRILAVEX.ctlTFTextBox()
        Me.cboCodeValueList = New System.Windows.Forms.ComboBox()
        Me.txtCodeName = New PRILAVEX.ctlTFTextBox()
        Me.lnkDelete = New System.Windows.Forms.LinkLabel()
        Me.cboCodeValue = New System.Windows.Forms.ComboBox()
        Me.panHeader.SuspendLayout()
        Me.panControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.lblCodeValue)
        Me.panHeader.Controls.Add(Me.lblCodeName)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(184, 16)
        Me.panHeader.TabIndex = 0
        '
        'lblCodeValue
        '
        Me.lblCodeValue.Location = New System.Drawing.Point(91, 0)
        Me.lblCodeValue.Name = "lblCodeValue"
        Me.lblCodeValue.Size = New System.Drawing.Size(40, 16)
        Me.lblCodeValue.TabIndex = 1
        Me.lblCodeValue.Text = "Value"
        '
        'lblCodeName
        '
        Me.lblCodeName.Location = New System.Drawing.Point(4, 0)
        Me.lblCodeName.Name = "lblCodeName"
        Me.lblCodeName.Size = New System.Drawing.Size(32, 16)
        Me.lblCodeName.TabIndex = 0
        Me.lblCodeName.Text = "Desc"
        '
        'panControls
        '
        Me.panControls.Controls.Add(Me.txtCodeValue)
        Me.panControls.Controls.Add(Me.cboCodeValueList)
        Me.panControls.Controls.Add(Me.txtCodeName)
        Me.panControls.Controls.Add(Me.lnkDelete)
        Me.panControls.Controls.Add(Me.cboCodeValue)
        Me.panControls.Location = New System.Drawing.Point(0, 32)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(184, 24)
        Me.panControls.TabIndex = 1
        '
        'txtCodeValue
        '
        Me.txtCodeValue.AlwaysReadOnly = False
        Me.txtCodeValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeValue.Location = New System.Drawing.Point(120, 2)
        Me.txtCodeValue.Name = "txtCodeValue"
        Me.txtCodeValue.Size = New System.Drawing.Size(36, 20)
        Me.txtCodeValue.TabIndex = 3
        Me.txtCodeValue.Text = ""
        '
        'cboCodeValueList
        '
        Me.cboCodeValueList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodeValueList.Location = New System.Drawing.Point(88, 2)
        Me.cboCodeValueList.Name = "cboCodeValueList"
        Me.cboCodeValueList.Size = New System.Drawing.Size(32, 21)
        Me.cboCodeValueList.TabIndex = 2
        '
        'txtCodeName
        '
        Me.txtCodeName.AlwaysReadOnly = False
        Me.txtCodeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodeName.Location = New System.Drawing.Point(8, 2)
        Me.txtCodeName.Name = "txtCodeName"
        Me.txtCodeName.Size = New System.Drawing.Size(36, 20)
        Me.txtCodeName.TabIndex = 0
        Me.txtCodeName.Text = ""
        '
        'lnkDelete
        '
        Me.lnkDelete.AutoSize = True
        Me.lnkDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDelete.LinkColor = System.Drawing.Color.Red
        Me.lnkDelete.Location = New System.Drawing.Point(168, 2)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(14, 18)
        Me.lnkDelete.TabIndex = 4
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "X"
        '
        'cboCodeValue
        '
        Me.cboCodeValue.Location = New System.Drawing.Point(56, 2)
        Me.cboCodeValue.Name = "cboCodeValue"
        Me.cboCodeValue.Size = New System.Drawing.Size(32, 21)
        Me.cboCodeValue.TabIndex = 1
        '
        'ctlTFInvoiceCode
        '
        Me.Controls.Add(Me.panControls)
        Me.Controls.Add(Me.panHeader)
        Me.Name = "ctlTFInvoiceCode"
        Me.Size = New System.Drawing.Size(192, 64)
        Me.panHeader.ResumeLayout(False)
        Me.panControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
