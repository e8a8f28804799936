Partial Class frmCharges
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tflvwCharges As ctlTFListview
    Friend WithEvents panCharges As System.Windows.Forms.Panel
    Public WithEvents cboChargeType As System.Windows.Forms.ComboBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtExportChargeCode As ctlTFTextBox
    Friend WithEvents txtChargeCode As ctlTFTextBox
    Friend WithEvents lblChargeCode As System.Windows.Forms.Label
    Friend WithEvents lblChargeDescription As System.Windows.Forms.Label
    Friend WithEvents txtChargeDescription As ctlTFTextBox
    Friend WithEvents lblExportChargeCode As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tflvwCharges = New ctlTFListview
        Me.panCharges = New System.Windows.Forms.Panel
        Me.cboChargeType = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtExportChargeCode = New ctlTFTextBox
        Me.lblExportChargeCode = New System.Windows.Forms.Label
        Me.txtChargeCode = New ctlTFTextBox
        Me.lblChargeCode = New System.Windows.Forms.Label
        Me.lblChargeDescription = New System.Windows.Forms.Label
        Me.txtChargeDescription = New ctlTFTextBox
        Me.panCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwCharges
        '
        Me.tflvwCharges.CanSort = True
        Me.tflvwCharges.CheckBoxes = True
        Me.tflvwCharges.CheckedColumnName = Nothing
        Me.tflvwCharges.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCharges.FullRowSelect = True
        Me.tflvwCharges.HideSelection = False
        Me.tflvwCharges.Location = New System.Drawing.Point(8, 8)
        Me.tflvwCharges.MultiSelect = False
        Me.tflvwCharges.Name = "tflvwCharges"
        Me.tflvwCharges.Size = New System.Drawing.Size(480, 200)
        Me.tflvwCharges.TabIndex = 8
        Me.tflvwCharges.View = System.Windows.Forms.View.Details
        '
        'panCharges
        '
        Me.panCharges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCharges.Controls.Add(Me.cboChargeType)
        Me.panCharges.Controls.Add(Me.Label18)
        Me.panCharges.Controls.Add(Me.txtExportChargeCode)
        Me.panCharges.Controls.Add(Me.lblExportChargeCode)
        Me.panCharges.Controls.Add(Me.txtChargeCode)
        Me.panCharges.Controls.Add(Me.lblChargeCode)
        Me.panCharges.Controls.Add(Me.lblChargeDescription)
        Me.panCharges.Controls.Add(Me.txtChargeDescription)
        Me.panCharges.Location = New System.Drawing.Point(8, 214)
        Me.panCharges.Name = "panCharges"
        Me.panCharges.Size = New System.Drawing.Size(480, 79)
        Me.panCharges.TabIndex = 9
        '
        'cboChargeType
        '
        Me.cboChargeType.BackColor = System.Drawing.SystemColors.Window
        Me.cboChargeType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboChargeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChargeType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboChargeType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboChargeType.Location = New System.Drawing.Point(120, 29)
        Me.cboChargeType.Name = "cboChargeType"
        Me.cboChargeType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboChargeType.Size = New System.Drawing.Size(128, 21)
        Me.cboChargeType.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(72, 17)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Charge Type:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExportChargeCode
        '
        Me.txtExportChargeCode.AlwaysReadOnly = False
        Me.txtExportChargeCode.AutoSize = False
        Me.txtExportChargeCode.Location = New System.Drawing.Point(376, 29)
        Me.txtExportChargeCode.Name = "txtExportChargeCode"
        Me.txtExportChargeCode.Size = New System.Drawing.Size(98, 19)
        Me.txtExportChargeCode.TabIndex = 5
        Me.txtExportChargeCode.Text = ""
        '
        'lblExportChargeCode
        '
        Me.lblExportChargeCode.AutoSize = True
        Me.lblExportChargeCode.Location = New System.Drawing.Point(296, 29)
        Me.lblExportChargeCode.Name = "lblExportChargeCode"
        Me.lblExportChargeCode.Size = New System.Drawing.Size(69, 17)
        Me.lblExportChargeCode.TabIndex = 4
        Me.lblExportChargeCode.Text = "Export Code:"
        '
        'txtChargeCode
        '
        Me.txtChargeCode.AlwaysReadOnly = False
        Me.txtChargeCode.AutoSize = False
        Me.txtChargeCode.Location = New System.Drawing.Point(120, 7)
        Me.txtChargeCode.Name = "txtChargeCode"
        Me.txtChargeCode.Size = New System.Drawing.Size(128, 19)
        Me.txtChargeCode.TabIndex = 1
        Me.txtChargeCode.Text = ""
        '
        'lblChargeCode
        '
        Me.lblChargeCode.AutoSize = True
        Me.lblChargeCode.Location = New System.Drawing.Point(8, 7)
        Me.lblChargeCode.Name = "lblChargeCode"
        Me.lblChargeCode.Size = New System.Drawing.Size(72, 17)
        Me.lblChargeCode.TabIndex = 0
        Me.lblChargeCode.Text = "Charge Code:"
        '
        'lblChargeDescription
        '
        Me.lblChargeDescription.AutoSize = True
        Me.lblChargeDescription.Location = New System.Drawing.Point(8, 53)
        Me.lblChargeDescription.Name = "lblChargeDescription"
        Me.lblChargeDescription.Size = New System.Drawing.Size(103, 17)
        Me.lblChargeDescription.TabIndex = 6
        Me.lblChargeDescription.Text = "Charge Description:"
        Me.lblChargeDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtChargeDescription
        '
        Me.txtChargeDescription.AlwaysReadOnly = False
        Me.txtChargeDescription.AutoSize = False
        Me.txtChargeDescription.Location = New System.Drawing.Point(120, 51)
        Me.txtChargeDescription.Name = "txtChargeDescription"
        Me.txtChargeDescription.Size = New System.Drawing.Size(352, 19)
        Me.txtChargeDescription.TabIndex = 7
        Me.txtChargeDescription.Text = ""
        '
        'frmCharges
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(496, 302)
        Me.Controls.Add(Me.tflvwCharges)
        Me.Controls.Add(Me.panCharges)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumSize = New System.Drawing.Size(504, 336)
        Me.Name = "frmCharges"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Charges"
        Me.panCharges.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
