<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadDriverLogEntry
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

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblMileage As System.Windows.Forms.Label
    Friend WithEvents lnkGetDriver As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDriverName As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecDriverID As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecOdometerStart As PRILAVEX.ctlTFDecimal
    Friend WithEvents timTimeOut As PRILAVEX.ctlTFTime
    Friend WithEvents timTimeIn As PRILAVEX.ctlTFTime
    Friend WithEvents datLogDate As PRILAVEX.ctlTFDate
    Friend WithEvents tfdecOdometerEnd As PRILAVEX.ctlTFDecimal
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDriverName = New PRILAVEX.ctlTFTextBox
        Me.tfdecDriverID = New PRILAVEX.ctlTFDecimal
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.tfdecOdometerStart = New PRILAVEX.ctlTFDecimal
        Me.lblMileage = New System.Windows.Forms.Label
        Me.lnkGetDriver = New System.Windows.Forms.LinkLabel
        Me.timTimeOut = New PRILAVEX.ctlTFTime
        Me.timTimeIn = New PRILAVEX.ctlTFTime
        Me.Label3 = New System.Windows.Forms.Label
        Me.datLogDate = New PRILAVEX.ctlTFDate
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tfdecOdometerEnd = New PRILAVEX.ctlTFDecimal
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtDriverName
        '
        Me.txtDriverName.AlwaysReadOnly = True
        Me.txtDriverName.Location = New System.Drawing.Point(208, 8)
        Me.txtDriverName.Name = "txtDriverName"
        Me.txtDriverName.ReadOnly = True
        Me.txtDriverName.Size = New System.Drawing.Size(224, 20)
        Me.txtDriverName.TabIndex = 2
        Me.txtDriverName.TabStop = False
        '
        'tfdecDriverID
        '
        Me.tfdecDriverID.AlwaysReadOnly = False
        Me.tfdecDriverID.ClearOnZero = True
        Me.tfdecDriverID.DecimalCharacter = "."
        Me.tfdecDriverID.Location = New System.Drawing.Point(95, 8)
        Me.tfdecDriverID.Name = "tfdecDriverID"
        Me.tfdecDriverID.NumberOfDecimals = 0
        Me.tfdecDriverID.Size = New System.Drawing.Size(88, 20)
        Me.tfdecDriverID.TabIndex = 1
        Me.tfdecDriverID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(392, 160)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 16
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(344, 160)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(32, 13)
        Me.lnkSave.TabIndex = 15
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 13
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
        Me.txtComments.Location = New System.Drawing.Point(95, 80)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(337, 72)
        Me.txtComments.TabIndex = 14
        '
        'tfdecOdometerStart
        '
        Me.tfdecOdometerStart.AlwaysReadOnly = False
        Me.tfdecOdometerStart.ClearOnZero = False
        Me.tfdecOdometerStart.DecimalCharacter = "."
        Me.tfdecOdometerStart.Location = New System.Drawing.Point(95, 56)
        Me.tfdecOdometerStart.Name = "tfdecOdometerStart"
        Me.tfdecOdometerStart.NumberOfDecimals = 1
        Me.tfdecOdometerStart.Size = New System.Drawing.Size(88, 20)
        Me.tfdecOdometerStart.TabIndex = 10
        Me.tfdecOdometerStart.Text = "0.0"
        Me.tfdecOdometerStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecOdometerStart.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'lblMileage
        '
        Me.lblMileage.AutoSize = True
        Me.lblMileage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMileage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMileage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMileage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMileage.Location = New System.Drawing.Point(8, 56)
        Me.lblMileage.Name = "lblMileage"
        Me.lblMileage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMileage.Size = New System.Drawing.Size(86, 13)
        Me.lblMileage.TabIndex = 9
        Me.lblMileage.Text = "Odometer Start:"
        Me.lblMileage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkGetDriver
        '
        Me.lnkGetDriver.Location = New System.Drawing.Point(8, 8)
        Me.lnkGetDriver.Name = "lnkGetDriver"
        Me.lnkGetDriver.Size = New System.Drawing.Size(80, 16)
        Me.lnkGetDriver.TabIndex = 0
        Me.lnkGetDriver.TabStop = True
        Me.lnkGetDriver.Text = "Driver ID:"
        '
        'timTimeOut
        '
        Me.timTimeOut.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timTimeOut.Location = New System.Drawing.Point(364, 32)
        Me.timTimeOut.Name = "timTimeOut"
        Me.timTimeOut.ReadOnly = False
        Me.timTimeOut.Size = New System.Drawing.Size(70, 21)
        Me.timTimeOut.TabIndex = 8
        Me.timTimeOut.Value = ""
        '
        'timTimeIn
        '
        Me.timTimeIn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.timTimeIn.Location = New System.Drawing.Point(239, 32)
        Me.timTimeIn.Name = "timTimeIn"
        Me.timTimeIn.ReadOnly = False
        Me.timTimeIn.Size = New System.Drawing.Size(66, 21)
        Me.timTimeIn.TabIndex = 6
        Me.timTimeIn.Value = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(191, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Time In:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datLogDate
        '
        Me.datLogDate.DateFormat = "MM/dd/yyyy"
        Me.datLogDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datLogDate.IntValue = 20030102
        Me.datLogDate.Location = New System.Drawing.Point(95, 32)
        Me.datLogDate.Name = "datLogDate"
        Me.datLogDate.ReadOnly = False
        Me.datLogDate.Size = New System.Drawing.Size(89, 21)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(311, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Time Out:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecOdometerEnd
        '
        Me.tfdecOdometerEnd.AlwaysReadOnly = False
        Me.tfdecOdometerEnd.ClearOnZero = False
        Me.tfdecOdometerEnd.DecimalCharacter = "."
        Me.tfdecOdometerEnd.Location = New System.Drawing.Point(345, 56)
        Me.tfdecOdometerEnd.Name = "tfdecOdometerEnd"
        Me.tfdecOdometerEnd.NumberOfDecimals = 1
        Me.tfdecOdometerEnd.Size = New System.Drawing.Size(88, 20)
        Me.tfdecOdometerEnd.TabIndex = 12
        Me.tfdecOdometerEnd.Text = "0.0"
        Me.tfdecOdometerEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecOdometerEnd.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(264, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Odometer End:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadDriverLogEntry
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 176)
        Me.Controls.Add(Me.tfdecOdometerEnd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.timTimeOut)
        Me.Controls.Add(Me.timTimeIn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.datLogDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtDriverName)
        Me.Controls.Add(Me.tfdecDriverID)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.tfdecOdometerStart)
        Me.Controls.Add(Me.lblMileage)
        Me.Controls.Add(Me.lnkGetDriver)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadDriverLogEntry"
        Me.Text = "Driver Log Entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
