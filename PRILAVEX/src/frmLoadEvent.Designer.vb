Partial Class frmLoadEvent
    Inherits PRILAVEX.frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Overrides the Form Dispose procedure to dispose the form's components.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraStops = New System.Windows.Forms.GroupBox
        Me.tflvwLoadStops = New PRILAVEX.ctlTFListview
        Me.fraEventInfo = New System.Windows.Forms.GroupBox
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tftimEventTime = New PRILAVEX.ctlTFTime
        Me.tfdatEventDate = New PRILAVEX.ctlTFDate
        Me.Label8 = New System.Windows.Forms.Label
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.fraStops.SuspendLayout()
        Me.fraEventInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraStops
        '
        Me.fraStops.Controls.Add(Me.tflvwLoadStops)
        Me.fraStops.Location = New System.Drawing.Point(7, 2)
        Me.fraStops.Name = "fraStops"
        Me.fraStops.Size = New System.Drawing.Size(384, 120)
        Me.fraStops.TabIndex = 0
        Me.fraStops.TabStop = False
        Me.fraStops.Text = "Select Stop"
        '
        'tflvwLoadStops
        '
        Me.tflvwLoadStops.CanSort = True
        Me.tflvwLoadStops.CheckedColumnName = Nothing
        Me.tflvwLoadStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadStops.FullRowSelect = True
        Me.tflvwLoadStops.HideSelection = False
        Me.tflvwLoadStops.Location = New System.Drawing.Point(8, 16)
        Me.tflvwLoadStops.MultiSelect = False
        Me.tflvwLoadStops.Name = "tflvwLoadStops"
        Me.tflvwLoadStops.Size = New System.Drawing.Size(368, 96)
        Me.tflvwLoadStops.TabIndex = 0
        Me.tflvwLoadStops.View = System.Windows.Forms.View.Details
        '
        'fraEventInfo
        '
        Me.fraEventInfo.Controls.Add(Me.txtComments)
        Me.fraEventInfo.Controls.Add(Me.Label9)
        Me.fraEventInfo.Controls.Add(Me.Label2)
        Me.fraEventInfo.Controls.Add(Me.tftimEventTime)
        Me.fraEventInfo.Controls.Add(Me.tfdatEventDate)
        Me.fraEventInfo.Controls.Add(Me.Label8)
        Me.fraEventInfo.Location = New System.Drawing.Point(8, 123)
        Me.fraEventInfo.Name = "fraEventInfo"
        Me.fraEventInfo.Size = New System.Drawing.Size(384, 88)
        Me.fraEventInfo.TabIndex = 1
        Me.fraEventInfo.TabStop = False
        Me.fraEventInfo.Text = "Assignment Event Info"
        '
        'txtComments
        '
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.AutoSize = False
        Me.txtComments.Location = New System.Drawing.Point(72, 40)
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
        Me.Label9.Location = New System.Drawing.Point(8, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(61, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Comments:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(164, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Time:"
        '
        'tftimEventTime
        '
        Me.tftimEventTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tftimEventTime.Location = New System.Drawing.Point(199, 16)
        Me.tftimEventTime.Name = "tftimEventTime"
        Me.tftimEventTime.ReadOnly = False
        Me.tftimEventTime.Size = New System.Drawing.Size(73, 19)
        Me.tftimEventTime.TabIndex = 3
        Me.tftimEventTime.Value = ""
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
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Date:"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(352, 216)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(320, 216)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(19, 16)
        Me.lnkOk.TabIndex = 2
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLoadEvent
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(398, 238)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraEventInfo)
        Me.Controls.Add(Me.fraStops)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoadEvent"
        Me.Text = "Load Event"
        Me.fraStops.ResumeLayout(False)
        Me.fraEventInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tflvwLoadStops As PRILAVEX.ctlTFListview
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents fraStops As System.Windows.Forms.GroupBox
    Friend WithEvents fraEventInfo As System.Windows.Forms.GroupBox
    Public WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents tftimEventTime As PRILAVEX.ctlTFTime
    Friend WithEvents tfdatEventDate As PRILAVEX.ctlTFDate

End Class
