<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadEquipmentLogEntry
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblMileage As System.Windows.Forms.Label
    Friend WithEvents lnkGetEquipment As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecEquipmentID As PRILAVEX.ctlTFDecimal
    Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecMilesLogged As PRILAVEX.ctlTFDecimal
    Friend WithEvents datLogDate As PRILAVEX.ctlTFDate
    Friend WithEvents txtEquipmentDescription As PRILAVEX.ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.tfdecMilesLogged = New PRILAVEX.ctlTFDecimal()
        Me.lblMileage = New System.Windows.Forms.Label()
        Me.lnkGetEquipment = New System.Windows.Forms.LinkLabel()
        Me.datLogDate = New PRILAVEX.ctlTFDate()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkSave = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.tfdecEquipmentID = New PRILAVEX.ctlTFDecimal()
        Me.txtEquipmentDescription = New PRILAVEX.ctlTFTextBox()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Comments:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(88, 56)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(320, 72)
        Me.txtComments.TabIndex = 8
        '
        'tfdecMilesLogged
        '
        Me.tfdecMilesLogged.AlwaysReadOnly = False
        Me.tfdecMilesLogged.ClearOnZero = False
        Me.tfdecMilesLogged.DecimalCharacter = "."
        Me.tfdecMilesLogged.Location = New System.Drawing.Point(272, 32)
        Me.tfdecMilesLogged.Name = "tfdecMilesLogged"
        Me.tfdecMilesLogged.NumberOfDecimals = 2
        Me.tfdecMilesLogged.Size = New System.Drawing.Size(88, 19)
        Me.tfdecMilesLogged.TabIndex = 6
        Me.tfdecMilesLogged.Text = "0.00"
        Me.tfdecMilesLogged.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMilesLogged.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblMileage
        '
        Me.lblMileage.AutoSize = True
        Me.lblMileage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMileage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMileage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMileage.Location = New System.Drawing.Point(184, 32)
        Me.lblMileage.Name = "lblMileage"
        Me.lblMileage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMileage.Size = New System.Drawing.Size(72, 13)
        Me.lblMileage.TabIndex = 5
        Me.lblMileage.Text = "Miles Logged:"
        Me.lblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetEquipment
        '
        Me.lnkGetEquipment.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetEquipment.Name = "lnkGetEquipment"
        Me.lnkGetEquipment.Size = New System.Drawing.Size(80, 16)
        Me.lnkGetEquipment.TabIndex = 0
        Me.lnkGetEquipment.TabStop = True
        Me.lnkGetEquipment.Text = "Equipment ID:"
        '
        'datLogDate
        '
        Me.datLogDate.DateFormat = "MM/dd/yyyy"
        Me.datLogDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datLogDate.IntValue = 20030102
        Me.datLogDate.Location = New System.Drawing.Point(88, 32)
        Me.datLogDate.Name = "datLogDate"
        Me.datLogDate.ReadOnly = False
        Me.datLogDate.Size = New System.Drawing.Size(90, 21)
        Me.datLogDate.TabIndex = 4
        Me.datLogDate.Value = New Date(2003, 1, 2, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Log Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(312, 136)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(32, 13)
        Me.lnkSave.TabIndex = 9
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(360, 136)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 10
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'tfdecEquipmentID
        '
        Me.tfdecEquipmentID.AlwaysReadOnly = False
        Me.tfdecEquipmentID.ClearOnZero = True
        Me.tfdecEquipmentID.DecimalCharacter = "."
        Me.tfdecEquipmentID.Location = New System.Drawing.Point(88, 8)
        Me.tfdecEquipmentID.Name = "tfdecEquipmentID"
        Me.tfdecEquipmentID.NumberOfDecimals = 0
        Me.tfdecEquipmentID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecEquipmentID.TabIndex = 1
        Me.tfdecEquipmentID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtEquipmentDescription
        '
        Me.txtEquipmentDescription.AlwaysReadOnly = True
        Me.txtEquipmentDescription.Location = New System.Drawing.Point(184, 8)
        Me.txtEquipmentDescription.Name = "txtEquipmentDescription"
        Me.txtEquipmentDescription.ReadOnly = True
        Me.txtEquipmentDescription.Size = New System.Drawing.Size(224, 19)
        Me.txtEquipmentDescription.TabIndex = 2
        Me.txtEquipmentDescription.TabStop = False
        '
        'frmLoadEquipmentLogEntry
        '
        Me.AcceptButton = Me.lnkSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(416, 160)
        Me.Controls.Add(Me.txtEquipmentDescription)
        Me.Controls.Add(Me.tfdecEquipmentID)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.tfdecMilesLogged)
        Me.Controls.Add(Me.lblMileage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkGetEquipment)
        Me.Controls.Add(Me.datLogDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadEquipmentLogEntry"
        Me.Text = "Equipment Log Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
