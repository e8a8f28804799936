Partial Class frmGLCodes
    Inherits PRILAVEX.frmTFBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtGLCode As ctlTFTextBox
    Friend WithEvents lblGLCode As System.Windows.Forms.Label
    Friend WithEvents lblServiceDescription As System.Windows.Forms.Label
    Friend WithEvents txtGLCodeDescription As ctlTFTextBox
    Friend WithEvents tflvwGLCodes As ctlTFListview
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents panGLCode As System.Windows.Forms.Panel
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents lblSubAccountName As System.Windows.Forms.Label
    Friend WithEvents fraInvoiceType As System.Windows.Forms.GroupBox
    Friend WithEvents optCharge As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optCost As System.Windows.Forms.RadioButton
    Friend WithEvents txtAccountName As ctlTFTextBox
    Friend WithEvents txtSubAccountName As ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.tflvwGLCodes = New PRILAVEX.ctlTFListview()
        Me.panGLCode = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fraInvoiceType = New System.Windows.Forms.GroupBox()
        Me.optCost = New System.Windows.Forms.RadioButton()
        Me.optCharge = New System.Windows.Forms.RadioButton()
        Me.txtAccountName = New PRILAVEX.ctlTFTextBox()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.lblSubAccountName = New System.Windows.Forms.Label()
        Me.txtSubAccountName = New PRILAVEX.ctlTFTextBox()
        Me.txtGLCode = New PRILAVEX.ctlTFTextBox()
        Me.lblGLCode = New System.Windows.Forms.Label()
        Me.lblServiceDescription = New System.Windows.Forms.Label()
        Me.txtGLCodeDescription = New PRILAVEX.ctlTFTextBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkSave = New System.Windows.Forms.LinkLabel()
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.panGLCode.SuspendLayout()
        Me.fraInvoiceType.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.tflvwGLCodes)
        Me.fraMain.Controls.Add(Me.panGLCode)
        Me.fraMain.Location = New System.Drawing.Point(7, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(499, 277)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tflvwGLCodes
        '
        Me.tflvwGLCodes.CanSort = True
        Me.tflvwGLCodes.CheckedColumnName = Nothing
        Me.tflvwGLCodes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwGLCodes.FullRowSelect = True
        Me.tflvwGLCodes.HideSelection = False
        Me.tflvwGLCodes.Location = New System.Drawing.Point(9, 15)
        Me.tflvwGLCodes.MultiSelect = False
        Me.tflvwGLCodes.Name = "tflvwGLCodes"
        Me.tflvwGLCodes.Size = New System.Drawing.Size(480, 116)
        Me.tflvwGLCodes.TabIndex = 0
        Me.tflvwGLCodes.TFDefaultColumnWidths = ""
        Me.tflvwGLCodes.View = System.Windows.Forms.View.Details
        '
        'panGLCode
        '
        Me.panGLCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panGLCode.Controls.Add(Me.Label1)
        Me.panGLCode.Controls.Add(Me.fraInvoiceType)
        Me.panGLCode.Controls.Add(Me.txtAccountName)
        Me.panGLCode.Controls.Add(Me.lblAccountName)
        Me.panGLCode.Controls.Add(Me.lblSubAccountName)
        Me.panGLCode.Controls.Add(Me.txtSubAccountName)
        Me.panGLCode.Controls.Add(Me.txtGLCode)
        Me.panGLCode.Controls.Add(Me.lblGLCode)
        Me.panGLCode.Controls.Add(Me.lblServiceDescription)
        Me.panGLCode.Controls.Add(Me.txtGLCodeDescription)
        Me.panGLCode.Location = New System.Drawing.Point(8, 138)
        Me.panGLCode.Name = "panGLCode"
        Me.panGLCode.Size = New System.Drawing.Size(480, 132)
        Me.panGLCode.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Accounting System Export Information"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraInvoiceType
        '
        Me.fraInvoiceType.Controls.Add(Me.optCost)
        Me.fraInvoiceType.Controls.Add(Me.optCharge)
        Me.fraInvoiceType.Location = New System.Drawing.Point(8, 72)
        Me.fraInvoiceType.Name = "fraInvoiceType"
        Me.fraInvoiceType.Size = New System.Drawing.Size(88, 52)
        Me.fraInvoiceType.TabIndex = 5
        Me.fraInvoiceType.TabStop = False
        Me.fraInvoiceType.Text = "Charge Type"
        '
        'optCost
        '
        Me.optCost.Location = New System.Drawing.Point(8, 32)
        Me.optCost.Name = "optCost"
        Me.optCost.Size = New System.Drawing.Size(58, 16)
        Me.optCost.TabIndex = 1
        Me.optCost.Text = "Carrier"
        '
        'optCharge
        '
        Me.optCharge.Checked = True
        Me.optCharge.Location = New System.Drawing.Point(8, 16)
        Me.optCharge.Name = "optCharge"
        Me.optCharge.Size = New System.Drawing.Size(72, 16)
        Me.optCharge.TabIndex = 0
        Me.optCharge.TabStop = True
        Me.optCharge.Text = "Customer"
        '
        'txtAccountName
        '
        Me.txtAccountName.AlwaysReadOnly = False
        Me.txtAccountName.AutoSize = False
        Me.txtAccountName.Location = New System.Drawing.Point(208, 80)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(264, 19)
        Me.txtAccountName.TabIndex = 7
        Me.txtAccountName.Text = ""
        '
        'lblAccountName
        '
        Me.lblAccountName.AutoSize = True
        Me.lblAccountName.Location = New System.Drawing.Point(104, 80)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(98, 17)
        Me.lblAccountName.TabIndex = 6
        Me.lblAccountName.Text = "A/R Account Name"
        '
        'lblSubAccountName
        '
        Me.lblSubAccountName.AutoSize = True
        Me.lblSubAccountName.Location = New System.Drawing.Point(104, 104)
        Me.lblSubAccountName.Name = "lblSubAccountName"
        Me.lblSubAccountName.Size = New System.Drawing.Size(90, 17)
        Me.lblSubAccountName.TabIndex = 8
        Me.lblSubAccountName.Text = "Income Category"
        Me.lblSubAccountName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubAccountName
        '
        Me.txtSubAccountName.AlwaysReadOnly = False
        Me.txtSubAccountName.AutoSize = False
        Me.txtSubAccountName.Location = New System.Drawing.Point(208, 104)
        Me.txtSubAccountName.Name = "txtSubAccountName"
        Me.txtSubAccountName.Size = New System.Drawing.Size(264, 19)
        Me.txtSubAccountName.TabIndex = 9
        Me.txtSubAccountName.Text = ""
        '
        'txtGLCode
        '
        Me.txtGLCode.AlwaysReadOnly = False
        Me.txtGLCode.AutoSize = False
        Me.txtGLCode.Location = New System.Drawing.Point(120, 6)
        Me.txtGLCode.Name = "txtGLCode"
        Me.txtGLCode.Size = New System.Drawing.Size(120, 19)
        Me.txtGLCode.TabIndex = 1
        Me.txtGLCode.Text = ""
        '
        'lblGLCode
        '
        Me.lblGLCode.AutoSize = True
        Me.lblGLCode.Location = New System.Drawing.Point(8, 6)
        Me.lblGLCode.Name = "lblGLCode"
        Me.lblGLCode.Size = New System.Drawing.Size(46, 17)
        Me.lblGLCode.TabIndex = 0
        Me.lblGLCode.Text = "GL Code"
        '
        'lblServiceDescription
        '
        Me.lblServiceDescription.AutoSize = True
        Me.lblServiceDescription.Location = New System.Drawing.Point(8, 29)
        Me.lblServiceDescription.Name = "lblServiceDescription"
        Me.lblServiceDescription.Size = New System.Drawing.Size(105, 17)
        Me.lblServiceDescription.TabIndex = 2
        Me.lblServiceDescription.Text = "GL Code Description"
        Me.lblServiceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtGLCodeDescription
        '
        Me.txtGLCodeDescription.AlwaysReadOnly = False
        Me.txtGLCodeDescription.AutoSize = False
        Me.txtGLCodeDescription.Location = New System.Drawing.Point(120, 29)
        Me.txtGLCodeDescription.Name = "txtGLCodeDescription"
        Me.txtGLCodeDescription.Size = New System.Drawing.Size(352, 19)
        Me.txtGLCodeDescription.TabIndex = 3
        Me.txtGLCodeDescription.Text = ""
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(456, 283)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(37, 17)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(416, 283)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(18, 17)
        Me.lnkSave.TabIndex = 2
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        '
        'lnkAddNew
        '
        Me.lnkAddNew.AutoSize = True
        Me.lnkAddNew.Location = New System.Drawing.Point(16, 283)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(49, 17)
        Me.lnkAddNew.TabIndex = 1
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        '
        'frmGLCodes
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(514, 301)
        Me.Controls.Add(Me.lnkAddNew)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(522, 320)
        Me.Name = "frmGLCodes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GL Codes"
        Me.fraMain.ResumeLayout(False)
        Me.panGLCode.ResumeLayout(False)
        Me.fraInvoiceType.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
