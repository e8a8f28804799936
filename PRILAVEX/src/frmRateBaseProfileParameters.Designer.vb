Partial Class frmRateBaseProfileParameters
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraLane As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cboDestinationPointType As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents txtDestinationPoint As PRILAVEX.ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboOriginPointType As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents txtOriginPoint As PRILAVEX.ctlTFTextBox
    Public WithEvents lblOriginPoint As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraShipment As System.Windows.Forms.GroupBox
    Friend WithEvents chkLaneSpecific As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Public WithEvents cboDirectOrIndirect As System.Windows.Forms.ComboBox
    Public WithEvents cboMethodOfPayment As System.Windows.Forms.ComboBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents cboIntrastateOrInterstate As System.Windows.Forms.ComboBox
    Friend WithEvents tfcouOriginCountry As ctlTFCountry
    Friend WithEvents tfcouDestinationCountry As PRILAVEX.ctlTFCountry
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraLane = New System.Windows.Forms.GroupBox()
        Me.tfcouDestinationCountry = New PRILAVEX.ctlTFCountry()
        Me.tfcouOriginCountry = New PRILAVEX.ctlTFCountry()
        Me.chkLaneSpecific = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboDestinationPointType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDestinationPoint = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboOriginPointType = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtOriginPoint = New PRILAVEX.ctlTFTextBox()
        Me.lblOriginPoint = New System.Windows.Forms.Label()
        Me.fraShipment = New System.Windows.Forms.GroupBox()
        Me.cboIntrastateOrInterstate = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboDirectOrIndirect = New System.Windows.Forms.ComboBox()
        Me.cboMethodOfPayment = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.fraLane.SuspendLayout()
        Me.fraShipment.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLane
        '
        Me.fraLane.Controls.Add(Me.tfcouDestinationCountry)
        Me.fraLane.Controls.Add(Me.tfcouOriginCountry)
        Me.fraLane.Controls.Add(Me.chkLaneSpecific)
        Me.fraLane.Controls.Add(Me.Label7)
        Me.fraLane.Controls.Add(Me.cboDestinationPointType)
        Me.fraLane.Controls.Add(Me.Label4)
        Me.fraLane.Controls.Add(Me.txtDestinationPoint)
        Me.fraLane.Controls.Add(Me.Label5)
        Me.fraLane.Controls.Add(Me.Label6)
        Me.fraLane.Controls.Add(Me.cboOriginPointType)
        Me.fraLane.Controls.Add(Me.Label8)
        Me.fraLane.Controls.Add(Me.txtOriginPoint)
        Me.fraLane.Controls.Add(Me.lblOriginPoint)
        Me.fraLane.Location = New System.Drawing.Point(8, 115)
        Me.fraLane.Name = "fraLane"
        Me.fraLane.Size = New System.Drawing.Size(224, 176)
        Me.fraLane.TabIndex = 1
        Me.fraLane.TabStop = False
        '
        'tfcouDestinationCountry
        '
        Me.tfcouDestinationCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouDestinationCountry.DropDownWidth = 150
        Me.tfcouDestinationCountry.Location = New System.Drawing.Point(88, 144)
        Me.tfcouDestinationCountry.Name = "tfcouDestinationCountry"
        Me.tfcouDestinationCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouDestinationCountry.TabIndex = 12
        Me.tfcouDestinationCountry.Value = Nothing
        '
        'tfcouOriginCountry
        '
        Me.tfcouOriginCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouOriginCountry.DropDownWidth = 150
        Me.tfcouOriginCountry.Location = New System.Drawing.Point(88, 72)
        Me.tfcouOriginCountry.Name = "tfcouOriginCountry"
        Me.tfcouOriginCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouOriginCountry.TabIndex = 6
        Me.tfcouOriginCountry.Value = Nothing
        '
        'chkLaneSpecific
        '
        Me.chkLaneSpecific.Location = New System.Drawing.Point(12, -1)
        Me.chkLaneSpecific.Name = "chkLaneSpecific"
        Me.chkLaneSpecific.Size = New System.Drawing.Size(96, 16)
        Me.chkLaneSpecific.TabIndex = 0
        Me.chkLaneSpecific.Text = "Lane Specific"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Country:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDestinationPointType
        '
        Me.cboDestinationPointType.BackColor = System.Drawing.SystemColors.Window
        Me.cboDestinationPointType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDestinationPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDestinationPointType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDestinationPointType.Location = New System.Drawing.Point(88, 120)
        Me.cboDestinationPointType.Name = "cboDestinationPointType"
        Me.cboDestinationPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDestinationPointType.Size = New System.Drawing.Size(128, 21)
        Me.cboDestinationPointType.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Type:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDestinationPoint
        '
        Me.txtDestinationPoint.AcceptsReturn = True
        Me.txtDestinationPoint.AlwaysReadOnly = False
        Me.txtDestinationPoint.AutoSize = False
        Me.txtDestinationPoint.BackColor = System.Drawing.Color.White
        Me.txtDestinationPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDestinationPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinationPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDestinationPoint.Location = New System.Drawing.Point(88, 96)
        Me.txtDestinationPoint.MaxLength = 0
        Me.txtDestinationPoint.Name = "txtDestinationPoint"
        Me.txtDestinationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDestinationPoint.Size = New System.Drawing.Size(128, 19)
        Me.txtDestinationPoint.TabIndex = 8
        Me.txtDestinationPoint.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(63, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Dest. Point:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(47, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Country:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOriginPointType
        '
        Me.cboOriginPointType.BackColor = System.Drawing.SystemColors.Window
        Me.cboOriginPointType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOriginPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOriginPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOriginPointType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOriginPointType.Location = New System.Drawing.Point(88, 48)
        Me.cboOriginPointType.Name = "cboOriginPointType"
        Me.cboOriginPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOriginPointType.Size = New System.Drawing.Size(128, 21)
        Me.cboOriginPointType.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(33, 17)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Type:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOriginPoint
        '
        Me.txtOriginPoint.AcceptsReturn = True
        Me.txtOriginPoint.AlwaysReadOnly = False
        Me.txtOriginPoint.AutoSize = False
        Me.txtOriginPoint.BackColor = System.Drawing.Color.White
        Me.txtOriginPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOriginPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOriginPoint.Location = New System.Drawing.Point(88, 24)
        Me.txtOriginPoint.MaxLength = 0
        Me.txtOriginPoint.Name = "txtOriginPoint"
        Me.txtOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOriginPoint.Size = New System.Drawing.Size(128, 19)
        Me.txtOriginPoint.TabIndex = 2
        Me.txtOriginPoint.Text = ""
        '
        'lblOriginPoint
        '
        Me.lblOriginPoint.AutoSize = True
        Me.lblOriginPoint.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginPoint.Location = New System.Drawing.Point(16, 24)
        Me.lblOriginPoint.Name = "lblOriginPoint"
        Me.lblOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginPoint.Size = New System.Drawing.Size(67, 17)
        Me.lblOriginPoint.TabIndex = 1
        Me.lblOriginPoint.Text = "Origin Point:"
        Me.lblOriginPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraShipment
        '
        Me.fraShipment.Controls.Add(Me.cboIntrastateOrInterstate)
        Me.fraShipment.Controls.Add(Me.Label9)
        Me.fraShipment.Controls.Add(Me.cboDirectOrIndirect)
        Me.fraShipment.Controls.Add(Me.cboMethodOfPayment)
        Me.fraShipment.Controls.Add(Me.Label2)
        Me.fraShipment.Controls.Add(Me.Label1)
        Me.fraShipment.Location = New System.Drawing.Point(8, 8)
        Me.fraShipment.Name = "fraShipment"
        Me.fraShipment.Size = New System.Drawing.Size(224, 102)
        Me.fraShipment.TabIndex = 0
        Me.fraShipment.TabStop = False
        Me.fraShipment.Text = "Shipment Parameters"
        '
        'cboIntrastateOrInterstate
        '
        Me.cboIntrastateOrInterstate.BackColor = System.Drawing.SystemColors.Window
        Me.cboIntrastateOrInterstate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboIntrastateOrInterstate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIntrastateOrInterstate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIntrastateOrInterstate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboIntrastateOrInterstate.Location = New System.Drawing.Point(128, 73)
        Me.cboIntrastateOrInterstate.Name = "cboIntrastateOrInterstate"
        Me.cboIntrastateOrInterstate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboIntrastateOrInterstate.Size = New System.Drawing.Size(88, 21)
        Me.cboIntrastateOrInterstate.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Intrastate/Interstate:"
        '
        'cboDirectOrIndirect
        '
        Me.cboDirectOrIndirect.BackColor = System.Drawing.SystemColors.Window
        Me.cboDirectOrIndirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDirectOrIndirect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDirectOrIndirect.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDirectOrIndirect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDirectOrIndirect.Location = New System.Drawing.Point(128, 24)
        Me.cboDirectOrIndirect.Name = "cboDirectOrIndirect"
        Me.cboDirectOrIndirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDirectOrIndirect.Size = New System.Drawing.Size(88, 21)
        Me.cboDirectOrIndirect.TabIndex = 1
        '
        'cboMethodOfPayment
        '
        Me.cboMethodOfPayment.BackColor = System.Drawing.SystemColors.Window
        Me.cboMethodOfPayment.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMethodOfPayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMethodOfPayment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMethodOfPayment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMethodOfPayment.Location = New System.Drawing.Point(128, 48)
        Me.cboMethodOfPayment.Name = "cboMethodOfPayment"
        Me.cboMethodOfPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMethodOfPayment.Size = New System.Drawing.Size(88, 21)
        Me.cboMethodOfPayment.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Method of Payment:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Direct/Indirect:"
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(120, 291)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(48, 16)
        Me.lnkOk.TabIndex = 2
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(176, 291)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmRateBaseProfileParameters
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 312)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraShipment)
        Me.Controls.Add(Me.fraLane)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRateBaseProfileParameters"
        Me.Text = "Parameters"
        Me.fraLane.ResumeLayout(False)
        Me.fraShipment.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
