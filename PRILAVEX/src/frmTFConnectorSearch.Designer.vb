Partial Class frmTFConnectorSearch
#Region "Windows Form Designer generated code "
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkFind = New System.Windows.Forms.LinkLabel
        Me.txtCountry = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMCNumber = New PRILAVEX.ctlTFTextBox
        Me.lblMCNumber = New System.Windows.Forms.Label
        Me.txtPhone = New PRILAVEX.ctlTFTextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.tflvwResults = New PRILAVEX.ctlTFListview
        Me.txtZip = New PRILAVEX.ctlTFTextBox
        Me.txtState = New PRILAVEX.ctlTFTextBox
        Me.txtCity = New PRILAVEX.ctlTFTextBox
        Me.txtName = New PRILAVEX.ctlTFTextBox
        Me.txtTFConnector = New PRILAVEX.ctlTFTextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.lblState = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblContactName = New System.Windows.Forms.Label
        Me.lblContactCode = New System.Windows.Forms.Label
        Me.lblSearchResults = New System.Windows.Forms.Label
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.lnkCancel)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.txtCountry)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtMCNumber)
        Me.fraMain.Controls.Add(Me.lblMCNumber)
        Me.fraMain.Controls.Add(Me.txtPhone)
        Me.fraMain.Controls.Add(Me.lblPhone)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtZip)
        Me.fraMain.Controls.Add(Me.txtState)
        Me.fraMain.Controls.Add(Me.txtCity)
        Me.fraMain.Controls.Add(Me.txtName)
        Me.fraMain.Controls.Add(Me.txtTFConnector)
        Me.fraMain.Controls.Add(Me.lblZip)
        Me.fraMain.Controls.Add(Me.lblState)
        Me.fraMain.Controls.Add(Me.lblCity)
        Me.fraMain.Controls.Add(Me.lblContactName)
        Me.fraMain.Controls.Add(Me.lblContactCode)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(464, 248)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(416, 40)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(37, 17)
        Me.lnkCancel.TabIndex = 10
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkFind
        '
        Me.lnkFind.AutoSize = True
        Me.lnkFind.Location = New System.Drawing.Point(416, 16)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(38, 17)
        Me.lnkFind.TabIndex = 9
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.AutoSize = False
        Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(67, 88)
        Me.txtCountry.MaxLength = 0
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(160, 19)
        Me.txtCountry.TabIndex = 4
        Me.txtCountry.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(47, 17)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Country:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMCNumber
        '
        Me.txtMCNumber.AcceptsReturn = True
        Me.txtMCNumber.AutoSize = False
        Me.txtMCNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtMCNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMCNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMCNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMCNumber.Location = New System.Drawing.Point(307, 112)
        Me.txtMCNumber.MaxLength = 0
        Me.txtMCNumber.Name = "txtMCNumber"
        Me.txtMCNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMCNumber.Size = New System.Drawing.Size(88, 19)
        Me.txtMCNumber.TabIndex = 8
        Me.txtMCNumber.Text = ""
        '
        'lblMCNumber
        '
        Me.lblMCNumber.AutoSize = True
        Me.lblMCNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblMCNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMCNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMCNumber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMCNumber.Location = New System.Drawing.Point(235, 112)
        Me.lblMCNumber.Name = "lblMCNumber"
        Me.lblMCNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMCNumber.Size = New System.Drawing.Size(67, 17)
        Me.lblMCNumber.TabIndex = 40
        Me.lblMCNumber.Text = "MC Number:"
        Me.lblMCNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.txtPhone.AcceptsReturn = True
        Me.txtPhone.AutoSize = False
        Me.txtPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Location = New System.Drawing.Point(67, 112)
        Me.txtPhone.MaxLength = 0
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhone.Size = New System.Drawing.Size(160, 19)
        Me.txtPhone.TabIndex = 5
        Me.txtPhone.Text = ""
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPhone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPhone.Location = New System.Drawing.Point(8, 112)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPhone.Size = New System.Drawing.Size(39, 17)
        Me.lblPhone.TabIndex = 25
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 152)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(448, 88)
        Me.tflvwResults.TabIndex = 11
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtZip
        '
        Me.txtZip.AcceptsReturn = True
        Me.txtZip.AutoSize = False
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZip.Location = New System.Drawing.Point(307, 88)
        Me.txtZip.MaxLength = 0
        Me.txtZip.Name = "txtZip"
        Me.txtZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZip.Size = New System.Drawing.Size(88, 19)
        Me.txtZip.TabIndex = 7
        Me.txtZip.Text = ""
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.AutoSize = False
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(307, 64)
        Me.txtState.MaxLength = 0
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(88, 19)
        Me.txtState.TabIndex = 6
        Me.txtState.Text = ""
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.AutoSize = False
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(67, 64)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(160, 19)
        Me.txtCity.TabIndex = 3
        Me.txtCity.Text = ""
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.AutoSize = False
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(67, 40)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(328, 19)
        Me.txtName.TabIndex = 2
        Me.txtName.Text = ""
        '
        'txtTFConnector
        '
        Me.txtTFConnector.AcceptsReturn = True
        Me.txtTFConnector.AutoSize = False
        Me.txtTFConnector.BackColor = System.Drawing.SystemColors.Window
        Me.txtTFConnector.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTFConnector.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTFConnector.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTFConnector.Location = New System.Drawing.Point(67, 16)
        Me.txtTFConnector.MaxLength = 10
        Me.txtTFConnector.Name = "txtTFConnector"
        Me.txtTFConnector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTFConnector.Size = New System.Drawing.Size(93, 19)
        Me.txtTFConnector.TabIndex = 1
        Me.txtTFConnector.Text = ""
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.BackColor = System.Drawing.SystemColors.Control
        Me.lblZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZip.Location = New System.Drawing.Point(235, 88)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZip.Size = New System.Drawing.Size(78, 17)
        Me.lblZip.TabIndex = 22
        Me.lblZip.Text = "Zip/Post Code:"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.BackColor = System.Drawing.SystemColors.Control
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.Location = New System.Drawing.Point(235, 64)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(70, 17)
        Me.lblState.TabIndex = 21
        Me.lblState.Text = "State/Locale:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.Location = New System.Drawing.Point(8, 64)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(27, 17)
        Me.lblCity.TabIndex = 20
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.Location = New System.Drawing.Point(8, 40)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(37, 17)
        Me.lblContactName.TabIndex = 19
        Me.lblContactName.Text = "Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactCode
        '
        Me.lblContactCode.AutoSize = True
        Me.lblContactCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactCode.Location = New System.Drawing.Point(8, 16)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactCode.Size = New System.Drawing.Size(59, 17)
        Me.lblContactCode.TabIndex = 18
        Me.lblContactCode.Text = "Connector:"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 136)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(104, 15)
        Me.lblSearchResults.TabIndex = 16
        Me.lblSearchResults.Text = "Search Results"
        Me.lblSearchResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTFConnectorSearch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 254)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(488, 288)
        Me.Name = "frmTFConnectorSearch"
        Me.Text = "Search TFConnectors"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
	Public WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Public WithEvents txtCountry As PRILAVEX.ctlTFTextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtMCNumber As PRILAVEX.ctlTFTextBox
	Public WithEvents lblMCNumber As System.Windows.Forms.Label
    Public WithEvents txtPhone As PRILAVEX.ctlTFTextBox
	Public WithEvents lblPhone As System.Windows.Forms.Label
    Public WithEvents txtZip As PRILAVEX.ctlTFTextBox
    Public WithEvents txtState As PRILAVEX.ctlTFTextBox
    Public WithEvents txtCity As PRILAVEX.ctlTFTextBox
    Public WithEvents txtName As PRILAVEX.ctlTFTextBox
	Public WithEvents lblZip As System.Windows.Forms.Label
	Public WithEvents lblState As System.Windows.Forms.Label
	Public WithEvents lblCity As System.Windows.Forms.Label
	Public WithEvents lblContactName As System.Windows.Forms.Label
	Public WithEvents lblContactCode As System.Windows.Forms.Label
	Public WithEvents lblSearchResults As System.Windows.Forms.Label
	Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents txtTFConnector As PRILAVEX.ctlTFTextBox
End Class
