Partial Class frmAirport
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.tfcouCountry = New PRILAVEX.ctlTFCountry()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtZip = New PRILAVEX.ctlTFTextBox()
        Me.txtState = New PRILAVEX.ctlTFTextBox()
        Me.txtCity = New PRILAVEX.ctlTFTextBox()
        Me.txtAirportName = New PRILAVEX.ctlTFTextBox()
        Me.txtAirportCode = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAirportName = New System.Windows.Forms.Label()
        Me.lblAirportCode = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.tfcouCountry)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtZip)
        Me.fraMain.Controls.Add(Me.txtState)
        Me.fraMain.Controls.Add(Me.txtCity)
        Me.fraMain.Controls.Add(Me.txtAirportName)
        Me.fraMain.Controls.Add(Me.txtAirportCode)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.lblAirportName)
        Me.fraMain.Controls.Add(Me.lblAirportCode)
        Me.fraMain.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 2)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(452, 90)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'tfcouCountry
        '
        Me.tfcouCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouCountry.DropDownWidth = 150
        Me.tfcouCountry.Location = New System.Drawing.Point(308, 16)
        Me.tfcouCountry.Name = "tfcouCountry"
        Me.tfcouCountry.Size = New System.Drawing.Size(135, 22)
        Me.tfcouCountry.TabIndex = 2
        Me.tfcouCountry.Value = Nothing
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(256, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Country:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AlwaysReadOnly = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(374, 62)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(69, 19)
        Me.txtZip.TabIndex = 6
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AlwaysReadOnly = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(256, 62)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(33, 19)
        Me.txtState.TabIndex = 5
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AlwaysReadOnly = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(56, 62)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(120, 19)
        Me.txtCity.TabIndex = 4
        '
        'txtAirportName
        '
        Me.txtAirportName.AcceptsReturn = True
        Me.txtAirportName.AlwaysReadOnly = False
        Me.txtAirportName.BackColor = System.Drawing.SystemColors.Window
        Me.txtAirportName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAirportName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirportName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAirportName.Location = New System.Drawing.Point(56, 40)
        Me.txtAirportName.MaxLength = 0
        Me.txtAirportName.Name = "txtAirportName"
        Me.txtAirportName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirportName.Size = New System.Drawing.Size(386, 19)
        Me.txtAirportName.TabIndex = 3
        '
        'txtAirportCode
        '
        Me.txtAirportCode.AcceptsReturn = True
        Me.txtAirportCode.AlwaysReadOnly = False
        Me.txtAirportCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAirportCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAirportCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAirportCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAirportCode.Location = New System.Drawing.Point(56, 16)
        Me.txtAirportCode.MaxLength = 5
        Me.txtAirportCode.Name = "txtAirportCode"
        Me.txtAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAirportCode.Size = New System.Drawing.Size(64, 19)
        Me.txtAirportCode.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(296, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(77, 14)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Zip/Post Code:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(184, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "State/Locale:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(28, 14)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "City:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAirportName
        '
        Me.lblAirportName.AutoSize = True
        Me.lblAirportName.BackColor = System.Drawing.SystemColors.Control
        Me.lblAirportName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAirportName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAirportName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAirportName.Location = New System.Drawing.Point(8, 40)
        Me.lblAirportName.Name = "lblAirportName"
        Me.lblAirportName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAirportName.Size = New System.Drawing.Size(37, 14)
        Me.lblAirportName.TabIndex = 6
        Me.lblAirportName.Text = "Name:"
        Me.lblAirportName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAirportCode
        '
        Me.lblAirportCode.AutoSize = True
        Me.lblAirportCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblAirportCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAirportCode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAirportCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAirportCode.Location = New System.Drawing.Point(8, 16)
        Me.lblAirportCode.Name = "lblAirportCode"
        Me.lblAirportCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAirportCode.Size = New System.Drawing.Size(35, 14)
        Me.lblAirportCode.TabIndex = 5
        Me.lblAirportCode.Text = "Code:"
        Me.lblAirportCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAirport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(466, 104)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(472, 136)
        Me.Name = "frmAirport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Airports"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtZip As ctlTFTextBox
    Public WithEvents txtState As ctlTFTextBox
    Public WithEvents txtCity As ctlTFTextBox
    Public WithEvents txtAirportName As ctlTFTextBox
    Public WithEvents txtAirportCode As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblAirportName As System.Windows.Forms.Label
    Public WithEvents lblAirportCode As System.Windows.Forms.Label
    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfcouCountry As ctlTFCountry
#End Region
End Class
