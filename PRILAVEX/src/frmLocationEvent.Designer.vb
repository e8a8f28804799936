<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocationEvent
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraLocation = New System.Windows.Forms.GroupBox()
        Me.txtLocationContactName = New PRILAVEX.ctlTFTextBox()
        Me.lnkGetLocationContactCode = New System.Windows.Forms.LinkLabel()
        Me.txtLocationContactCode = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationDescription = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLocationZip = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationState = New PRILAVEX.ctlTFTextBox()
        Me.txtLocationCity = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfcouLocationCountry = New PRILAVEX.ctlTFCountry()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fraEventInfo = New System.Windows.Forms.GroupBox()
        Me.tftimEventTime = New PRILAVEX.ctlTFTime()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdatEventDate = New PRILAVEX.ctlTFDate()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraOrders = New System.Windows.Forms.GroupBox()
        Me.tflvwLoadOrders = New PRILAVEX.ctlTFListview()
        Me.pnlOkCancel = New System.Windows.Forms.Panel()
        Me.fraLocation.SuspendLayout()
        Me.fraEventInfo.SuspendLayout()
        Me.fraOrders.SuspendLayout()
        Me.pnlOkCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraLocation
        '
        Me.fraLocation.Controls.Add(Me.txtLocationContactName)
        Me.fraLocation.Controls.Add(Me.lnkGetLocationContactCode)
        Me.fraLocation.Controls.Add(Me.txtLocationContactCode)
        Me.fraLocation.Controls.Add(Me.txtLocationDescription)
        Me.fraLocation.Controls.Add(Me.Label1)
        Me.fraLocation.Controls.Add(Me.txtLocationZip)
        Me.fraLocation.Controls.Add(Me.txtLocationState)
        Me.fraLocation.Controls.Add(Me.txtLocationCity)
        Me.fraLocation.Controls.Add(Me.Label6)
        Me.fraLocation.Controls.Add(Me.Label7)
        Me.fraLocation.Controls.Add(Me.tfcouLocationCountry)
        Me.fraLocation.Controls.Add(Me.Label2)
        Me.fraLocation.Controls.Add(Me.Label5)
        Me.fraLocation.Location = New System.Drawing.Point(8, 88)
        Me.fraLocation.Name = "fraLocation"
        Me.fraLocation.Size = New System.Drawing.Size(384, 107)
        Me.fraLocation.TabIndex = 1
        Me.fraLocation.TabStop = False
        Me.fraLocation.Text = "Event Location"
        '
        'txtLocationContactName
        '
        Me.txtLocationContactName.AlwaysReadOnly = True
        Me.txtLocationContactName.Location = New System.Drawing.Point(164, 16)
        Me.txtLocationContactName.Name = "txtLocationContactName"
        Me.txtLocationContactName.ReadOnly = True
        Me.txtLocationContactName.Size = New System.Drawing.Size(212, 20)
        Me.txtLocationContactName.TabIndex = 2
        Me.txtLocationContactName.TabStop = False
        Me.txtLocationContactName.Text = ""
        '
        'lnkGetLocationContactCode
        '
        Me.lnkGetLocationContactCode.AutoSize = True
        Me.lnkGetLocationContactCode.Location = New System.Drawing.Point(6, 16)
        Me.lnkGetLocationContactCode.Name = "lnkGetLocationContactCode"
        Me.lnkGetLocationContactCode.Size = New System.Drawing.Size(46, 16)
        Me.lnkGetLocationContactCode.TabIndex = 0
        Me.lnkGetLocationContactCode.TabStop = True
        Me.lnkGetLocationContactCode.Text = "Contact:"
        '
        'txtLocationContactCode
        '
        Me.txtLocationContactCode.AcceptsReturn = True
        Me.txtLocationContactCode.AlwaysReadOnly = False
        Me.txtLocationContactCode.AutoSize = False
        Me.txtLocationContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocationContactCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLocationContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocationContactCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLocationContactCode.Location = New System.Drawing.Point(72, 16)
        Me.txtLocationContactCode.MaxLength = 0
        Me.txtLocationContactCode.Name = "txtLocationContactCode"
        Me.txtLocationContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLocationContactCode.Size = New System.Drawing.Size(88, 19)
        Me.txtLocationContactCode.TabIndex = 1
        Me.txtLocationContactCode.Text = ""
        '
        'txtLocationDescription
        '
        Me.txtLocationDescription.AlwaysReadOnly = False
        Me.txtLocationDescription.AutoSize = False
        Me.txtLocationDescription.Location = New System.Drawing.Point(72, 37)
        Me.txtLocationDescription.Name = "txtLocationDescription"
        Me.txtLocationDescription.Size = New System.Drawing.Size(303, 19)
        Me.txtLocationDescription.TabIndex = 4
        Me.txtLocationDescription.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLocationZip
        '
        Me.txtLocationZip.AlwaysReadOnly = False
        Me.txtLocationZip.AutoSize = False
        Me.txtLocationZip.Location = New System.Drawing.Point(72, 59)
        Me.txtLocationZip.Name = "txtLocationZip"
        Me.txtLocationZip.Size = New System.Drawing.Size(88, 19)
        Me.txtLocationZip.TabIndex = 6
        Me.txtLocationZip.Text = ""
        '
        'txtLocationState
        '
        Me.txtLocationState.AlwaysReadOnly = False
        Me.txtLocationState.AutoSize = False
        Me.txtLocationState.Location = New System.Drawing.Point(72, 81)
        Me.txtLocationState.Name = "txtLocationState"
        Me.txtLocationState.Size = New System.Drawing.Size(88, 19)
        Me.txtLocationState.TabIndex = 10
        Me.txtLocationState.Text = ""
        '
        'txtLocationCity
        '
        Me.txtLocationCity.AlwaysReadOnly = False
        Me.txtLocationCity.AutoSize = False
        Me.txtLocationCity.Location = New System.Drawing.Point(256, 59)
        Me.txtLocationCity.Name = "txtLocationCity"
        Me.txtLocationCity.Size = New System.Drawing.Size(120, 19)
        Me.txtLocationCity.TabIndex = 8
        Me.txtLocationCity.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "State/Locale:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(5, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Zip/Post:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouLocationCountry
        '
        Me.tfcouLocationCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouLocationCountry.DropDownWidth = 150
        Me.tfcouLocationCountry.Location = New System.Drawing.Point(256, 81)
        Me.tfcouLocationCountry.Name = "tfcouLocationCountry"
        Me.tfcouLocationCountry.Size = New System.Drawing.Size(120, 21)
        Me.tfcouLocationCountry.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(206, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Country:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(206, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "City:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraEventInfo
        '
        Me.fraEventInfo.Controls.Add(Me.tftimEventTime)
        Me.fraEventInfo.Controls.Add(Me.Label4)
        Me.fraEventInfo.Controls.Add(Me.tfdatEventDate)
        Me.fraEventInfo.Controls.Add(Me.Label8)
        Me.fraEventInfo.Controls.Add(Me.txtComments)
        Me.fraEventInfo.Controls.Add(Me.Label9)
        Me.fraEventInfo.Location = New System.Drawing.Point(8, 2)
        Me.fraEventInfo.Name = "fraEventInfo"
        Me.fraEventInfo.Size = New System.Drawing.Size(384, 86)
        Me.fraEventInfo.TabIndex = 0
        Me.fraEventInfo.TabStop = False
        Me.fraEventInfo.Text = "Event Info"
        '
        'tftimEventTime
        '
        Me.tftimEventTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimEventTime.Location = New System.Drawing.Point(193, 16)
        Me.tftimEventTime.Name = "tftimEventTime"
        Me.tftimEventTime.ReadOnly = False
        Me.tftimEventTime.Size = New System.Drawing.Size(73, 19)
        Me.tftimEventTime.TabIndex = 3
        Me.tftimEventTime.Value = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(161, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Time:"
        '
        'tfdatEventDate
        '
        Me.tfdatEventDate.DateFormat = "MM/dd/yyyy"
        Me.tfdatEventDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdatEventDate.IntValue = 20030129
        Me.tfdatEventDate.Location = New System.Drawing.Point(72, 16)
        Me.tfdatEventDate.Name = "tfdatEventDate"
        Me.tfdatEventDate.ReadOnly = False
        Me.tfdatEventDate.Size = New System.Drawing.Size(89, 19)
        Me.tfdatEventDate.TabIndex = 1
        Me.tfdatEventDate.Value = New Date(2003, 1, 29, 0, 0, 0, 0)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Date:"
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.AutoSize = False
        Me.txtComments.Location = New System.Drawing.Point(72, 39)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(304, 41)
        Me.txtComments.TabIndex = 5
        Me.txtComments.Text = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Comments:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(336, 8)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(296, 8)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(19, 16)
        Me.lnkOk.TabIndex = 3
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraOrders
        '
        Me.fraOrders.Controls.Add(Me.tflvwLoadOrders)
        Me.fraOrders.Location = New System.Drawing.Point(8, 197)
        Me.fraOrders.Name = "fraOrders"
        Me.fraOrders.Size = New System.Drawing.Size(384, 94)
        Me.fraOrders.TabIndex = 2
        Me.fraOrders.TabStop = False
        Me.fraOrders.Text = "Check All Orders That Apply"
        '
        'tflvwLoadOrders
        '
        Me.tflvwLoadOrders.CanSort = True
        Me.tflvwLoadOrders.CheckBoxes = True
        Me.tflvwLoadOrders.CheckedColumnName = Nothing
        Me.tflvwLoadOrders.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadOrders.FullRowSelect = True
        Me.tflvwLoadOrders.HideSelection = False
        Me.tflvwLoadOrders.Location = New System.Drawing.Point(8, 16)
        Me.tflvwLoadOrders.MultiSelect = False
        Me.tflvwLoadOrders.Name = "tflvwLoadOrders"
        Me.tflvwLoadOrders.Size = New System.Drawing.Size(368, 72)
        Me.tflvwLoadOrders.TabIndex = 0
        Me.tflvwLoadOrders.View = System.Windows.Forms.View.Details
        '
        'pnlOkCancel
        '
        Me.pnlOkCancel.Controls.Add(Me.lnkOk)
        Me.pnlOkCancel.Controls.Add(Me.lnkCancel)
        Me.pnlOkCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlOkCancel.Location = New System.Drawing.Point(0, 296)
        Me.pnlOkCancel.Name = "pnlOkCancel"
        Me.pnlOkCancel.Size = New System.Drawing.Size(398, 32)
        Me.pnlOkCancel.TabIndex = 3
        '
        'frmLocationEvent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(398, 328)
        Me.Controls.Add(Me.pnlOkCancel)
        Me.Controls.Add(Me.fraOrders)
        Me.Controls.Add(Me.fraLocation)
        Me.Controls.Add(Me.fraEventInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLocationEvent"
        Me.Text = "Location Event"
        Me.fraLocation.ResumeLayout(False)
        Me.fraEventInfo.ResumeLayout(False)
        Me.fraOrders.ResumeLayout(False)
        Me.pnlOkCancel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fraLocation As System.Windows.Forms.GroupBox
    Public WithEvents txtLocationDescription As PRILAVEX.ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtLocationZip As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationCity As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfcouLocationCountry As ctlTFCountry
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraEventInfo As System.Windows.Forms.GroupBox
    Friend WithEvents fraOrders As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOkCancel As System.Windows.Forms.Panel
    Friend WithEvents txtLocationContactName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtLocationContactCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents tftimEventTime As PRILAVEX.ctlTFTime
    Friend WithEvents tfdatEventDate As PRILAVEX.ctlTFDate
    Public WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkGetLocationContactCode As LinkLabel
    Friend WithEvents tflvwLoadOrders As PRILAVEX.ctlTFListview
End Class
