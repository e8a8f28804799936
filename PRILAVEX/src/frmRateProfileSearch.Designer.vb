<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileSearch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents fraMain As System.Windows.Forms.GroupBox
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Public WithEvents txtAgentCode As PRILAVEX.ctlTFTextBox
    Public WithEvents lblSearchResults As System.Windows.Forms.Label
    Friend WithEvents datValidDate As PRILAVEX.ctlTFDate
    Friend WithEvents txtAgentName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtBillToCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkFind As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetAgentCode As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetBillToCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillToName As PRILAVEX.ctlTFTextBox
    Friend WithEvents tflvwResults As PRILAVEX.ctlTFListview
    Public WithEvents lblRateProfileDescription As System.Windows.Forms.Label
    Public WithEvents txtRateProfileDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents optCustomer As System.Windows.Forms.RadioButton
    Friend WithEvents optCarrier As System.Windows.Forms.RadioButton
    Friend WithEvents fraSearchIn As System.Windows.Forms.GroupBox
    Friend WithEvents optSearchInSubscriber As System.Windows.Forms.RadioButton
    Friend WithEvents optSearchInCompany As System.Windows.Forms.RadioButton
    Friend WithEvents fraRateProfileType As System.Windows.Forms.GroupBox
    Friend WithEvents optBenchmark As System.Windows.Forms.RadioButton
    Friend WithEvents lnkGetCustomerCode As System.Windows.Forms.LinkLabel
    Friend WithEvents txtCustomerName As PRILAVEX.ctlTFTextBox
    Public WithEvents txtCustomerCode As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkBlanketPricingOnly As System.Windows.Forms.CheckBox
    Friend WithEvents optClient As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.chkBlanketPricingOnly = New System.Windows.Forms.CheckBox()
        Me.lnkGetCustomerCode = New System.Windows.Forms.LinkLabel()
        Me.txtCustomerName = New PRILAVEX.ctlTFTextBox()
        Me.txtCustomerCode = New PRILAVEX.ctlTFTextBox()
        Me.fraRateProfileType = New System.Windows.Forms.GroupBox()
        Me.optClient = New System.Windows.Forms.RadioButton()
        Me.optBenchmark = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.optCustomer = New System.Windows.Forms.RadioButton()
        Me.optCarrier = New System.Windows.Forms.RadioButton()
        Me.fraSearchIn = New System.Windows.Forms.GroupBox()
        Me.optSearchInSubscriber = New System.Windows.Forms.RadioButton()
        Me.optSearchInCompany = New System.Windows.Forms.RadioButton()
        Me.lnkGetBillToCode = New System.Windows.Forms.LinkLabel()
        Me.lnkGetAgentCode = New System.Windows.Forms.LinkLabel()
        Me.lnkFind = New System.Windows.Forms.LinkLabel()
        Me.txtBillToName = New PRILAVEX.ctlTFTextBox()
        Me.txtBillToCode = New PRILAVEX.ctlTFTextBox()
        Me.txtAgentName = New PRILAVEX.ctlTFTextBox()
        Me.datValidDate = New PRILAVEX.ctlTFDate()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.txtAgentCode = New PRILAVEX.ctlTFTextBox()
        Me.tflvwResults = New PRILAVEX.ctlTFListview()
        Me.txtRateProfileDescription = New PRILAVEX.ctlTFTextBox()
        Me.lblRateProfileDescription = New System.Windows.Forms.Label()
        Me.lblSearchResults = New System.Windows.Forms.Label()
        Me.fraMain.SuspendLayout()
        Me.fraRateProfileType.SuspendLayout()
        Me.fraSearchIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.BackColor = System.Drawing.SystemColors.Control
        Me.fraMain.Controls.Add(Me.chkBlanketPricingOnly)
        Me.fraMain.Controls.Add(Me.lnkGetCustomerCode)
        Me.fraMain.Controls.Add(Me.txtCustomerName)
        Me.fraMain.Controls.Add(Me.txtCustomerCode)
        Me.fraMain.Controls.Add(Me.fraRateProfileType)
        Me.fraMain.Controls.Add(Me.fraSearchIn)
        Me.fraMain.Controls.Add(Me.lnkGetBillToCode)
        Me.fraMain.Controls.Add(Me.lnkGetAgentCode)
        Me.fraMain.Controls.Add(Me.lnkFind)
        Me.fraMain.Controls.Add(Me.txtBillToName)
        Me.fraMain.Controls.Add(Me.txtBillToCode)
        Me.fraMain.Controls.Add(Me.txtAgentName)
        Me.fraMain.Controls.Add(Me.datValidDate)
        Me.fraMain.Controls.Add(Me.lblPRODate)
        Me.fraMain.Controls.Add(Me.txtAgentCode)
        Me.fraMain.Controls.Add(Me.tflvwResults)
        Me.fraMain.Controls.Add(Me.txtRateProfileDescription)
        Me.fraMain.Controls.Add(Me.lblRateProfileDescription)
        Me.fraMain.Controls.Add(Me.lblSearchResults)
        Me.fraMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMain.Location = New System.Drawing.Point(8, 2)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraMain.Size = New System.Drawing.Size(710, 331)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'chkBlanketPricingOnly
        '
        Me.chkBlanketPricingOnly.AutoSize = True
        Me.chkBlanketPricingOnly.Location = New System.Drawing.Point(181, 115)
        Me.chkBlanketPricingOnly.Name = "chkBlanketPricingOnly"
        Me.chkBlanketPricingOnly.Size = New System.Drawing.Size(120, 17)
        Me.chkBlanketPricingOnly.TabIndex = 13
        Me.chkBlanketPricingOnly.Text = "Blanket Pricing Only"
        Me.chkBlanketPricingOnly.UseVisualStyleBackColor = True
        '
        'lnkGetCustomerCode
        '
        Me.lnkGetCustomerCode.Location = New System.Drawing.Point(8, 64)
        Me.lnkGetCustomerCode.Name = "lnkGetCustomerCode"
        Me.lnkGetCustomerCode.Size = New System.Drawing.Size(60, 16)
        Me.lnkGetCustomerCode.TabIndex = 6
        Me.lnkGetCustomerCode.TabStop = True
        Me.lnkGetCustomerCode.Text = "Includes:"
        '
        'txtCustomerName
        '
        Me.txtCustomerName.AlwaysReadOnly = True
        Me.txtCustomerName.Location = New System.Drawing.Point(144, 64)
        Me.txtCustomerName.Name = "txtCustomerName"
        Me.txtCustomerName.ReadOnly = True
        Me.txtCustomerName.Size = New System.Drawing.Size(208, 21)
        Me.txtCustomerName.TabIndex = 8
        Me.txtCustomerName.TabStop = False
        '
        'txtCustomerCode
        '
        Me.txtCustomerCode.AcceptsReturn = True
        Me.txtCustomerCode.AlwaysReadOnly = False
        Me.txtCustomerCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerCode.Location = New System.Drawing.Point(72, 64)
        Me.txtCustomerCode.MaxLength = 0
        Me.txtCustomerCode.Name = "txtCustomerCode"
        Me.txtCustomerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerCode.Size = New System.Drawing.Size(65, 21)
        Me.txtCustomerCode.TabIndex = 7
        '
        'fraRateProfileType
        '
        Me.fraRateProfileType.Controls.Add(Me.optClient)
        Me.fraRateProfileType.Controls.Add(Me.optBenchmark)
        Me.fraRateProfileType.Controls.Add(Me.optAll)
        Me.fraRateProfileType.Controls.Add(Me.optCustomer)
        Me.fraRateProfileType.Controls.Add(Me.optCarrier)
        Me.fraRateProfileType.Location = New System.Drawing.Point(360, 9)
        Me.fraRateProfileType.Name = "fraRateProfileType"
        Me.fraRateProfileType.Size = New System.Drawing.Size(144, 105)
        Me.fraRateProfileType.TabIndex = 14
        Me.fraRateProfileType.TabStop = False
        Me.fraRateProfileType.Text = "Profile Type"
        '
        'optClient
        '
        Me.optClient.Location = New System.Drawing.Point(8, 63)
        Me.optClient.Name = "optClient"
        Me.optClient.Size = New System.Drawing.Size(124, 21)
        Me.optClient.TabIndex = 3
        Me.optClient.Text = "Client Pricing"
        '
        'optBenchmark
        '
        Me.optBenchmark.Location = New System.Drawing.Point(8, 80)
        Me.optBenchmark.Name = "optBenchmark"
        Me.optBenchmark.Size = New System.Drawing.Size(124, 21)
        Me.optBenchmark.TabIndex = 4
        Me.optBenchmark.Text = "Benchmark Only"
        '
        'optAll
        '
        Me.optAll.Checked = True
        Me.optAll.Location = New System.Drawing.Point(8, 13)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(124, 21)
        Me.optAll.TabIndex = 0
        Me.optAll.TabStop = True
        Me.optAll.Text = "All"
        '
        'optCustomer
        '
        Me.optCustomer.Location = New System.Drawing.Point(8, 46)
        Me.optCustomer.Name = "optCustomer"
        Me.optCustomer.Size = New System.Drawing.Size(124, 21)
        Me.optCustomer.TabIndex = 2
        Me.optCustomer.Text = "Customer Pricing"
        '
        'optCarrier
        '
        Me.optCarrier.Location = New System.Drawing.Point(8, 29)
        Me.optCarrier.Name = "optCarrier"
        Me.optCarrier.Size = New System.Drawing.Size(124, 21)
        Me.optCarrier.TabIndex = 1
        Me.optCarrier.Text = "Carrier Tarriff/Rates"
        '
        'fraSearchIn
        '
        Me.fraSearchIn.Controls.Add(Me.optSearchInSubscriber)
        Me.fraSearchIn.Controls.Add(Me.optSearchInCompany)
        Me.fraSearchIn.Location = New System.Drawing.Point(511, 9)
        Me.fraSearchIn.Name = "fraSearchIn"
        Me.fraSearchIn.Size = New System.Drawing.Size(144, 55)
        Me.fraSearchIn.TabIndex = 15
        Me.fraSearchIn.TabStop = False
        Me.fraSearchIn.Text = "Search Rate Profiles For"
        '
        'optSearchInSubscriber
        '
        Me.optSearchInSubscriber.Checked = True
        Me.optSearchInSubscriber.Location = New System.Drawing.Point(8, 34)
        Me.optSearchInSubscriber.Name = "optSearchInSubscriber"
        Me.optSearchInSubscriber.Size = New System.Drawing.Size(119, 16)
        Me.optSearchInSubscriber.TabIndex = 1
        Me.optSearchInSubscriber.TabStop = True
        Me.optSearchInSubscriber.Text = "Just My Subscriber"
        '
        'optSearchInCompany
        '
        Me.optSearchInCompany.Location = New System.Drawing.Point(8, 16)
        Me.optSearchInCompany.Name = "optSearchInCompany"
        Me.optSearchInCompany.Size = New System.Drawing.Size(104, 18)
        Me.optSearchInCompany.TabIndex = 0
        Me.optSearchInCompany.Text = "Entire Company"
        '
        'lnkGetBillToCode
        '
        Me.lnkGetBillToCode.Location = New System.Drawing.Point(8, 40)
        Me.lnkGetBillToCode.Name = "lnkGetBillToCode"
        Me.lnkGetBillToCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetBillToCode.TabIndex = 3
        Me.lnkGetBillToCode.TabStop = True
        Me.lnkGetBillToCode.Text = "Bill To:"
        '
        'lnkGetAgentCode
        '
        Me.lnkGetAgentCode.Location = New System.Drawing.Point(8, 16)
        Me.lnkGetAgentCode.Name = "lnkGetAgentCode"
        Me.lnkGetAgentCode.Size = New System.Drawing.Size(56, 16)
        Me.lnkGetAgentCode.TabIndex = 0
        Me.lnkGetAgentCode.TabStop = True
        Me.lnkGetAgentCode.Text = "Carrier:"
        '
        'lnkFind
        '
        Me.lnkFind.Location = New System.Drawing.Point(662, 16)
        Me.lnkFind.Name = "lnkFind"
        Me.lnkFind.Size = New System.Drawing.Size(40, 16)
        Me.lnkFind.TabIndex = 16
        Me.lnkFind.TabStop = True
        Me.lnkFind.Text = "Search"
        Me.lnkFind.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBillToName
        '
        Me.txtBillToName.AlwaysReadOnly = True
        Me.txtBillToName.Location = New System.Drawing.Point(144, 40)
        Me.txtBillToName.Name = "txtBillToName"
        Me.txtBillToName.ReadOnly = True
        Me.txtBillToName.Size = New System.Drawing.Size(208, 21)
        Me.txtBillToName.TabIndex = 5
        Me.txtBillToName.TabStop = False
        '
        'txtBillToCode
        '
        Me.txtBillToCode.AcceptsReturn = True
        Me.txtBillToCode.AlwaysReadOnly = False
        Me.txtBillToCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtBillToCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBillToCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBillToCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBillToCode.Location = New System.Drawing.Point(72, 40)
        Me.txtBillToCode.MaxLength = 0
        Me.txtBillToCode.Name = "txtBillToCode"
        Me.txtBillToCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBillToCode.Size = New System.Drawing.Size(65, 21)
        Me.txtBillToCode.TabIndex = 4
        '
        'txtAgentName
        '
        Me.txtAgentName.AlwaysReadOnly = True
        Me.txtAgentName.Location = New System.Drawing.Point(144, 16)
        Me.txtAgentName.Name = "txtAgentName"
        Me.txtAgentName.ReadOnly = True
        Me.txtAgentName.Size = New System.Drawing.Size(208, 21)
        Me.txtAgentName.TabIndex = 2
        Me.txtAgentName.TabStop = False
        '
        'datValidDate
        '
        Me.datValidDate.DateFormat = "MM/dd/yyyy"
        Me.datValidDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datValidDate.IntValue = 0
        Me.datValidDate.Location = New System.Drawing.Point(72, 112)
        Me.datValidDate.Name = "datValidDate"
        Me.datValidDate.ReadOnly = False
        Me.datValidDate.Size = New System.Drawing.Size(90, 21)
        Me.datValidDate.TabIndex = 12
        Me.datValidDate.Value = New Date(CType(0, Long))
        '
        'lblPRODate
        '
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(8, 112)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(72, 17)
        Me.lblPRODate.TabIndex = 11
        Me.lblPRODate.Text = "Valid Date:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAgentCode
        '
        Me.txtAgentCode.AcceptsReturn = True
        Me.txtAgentCode.AlwaysReadOnly = False
        Me.txtAgentCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtAgentCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAgentCode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAgentCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAgentCode.Location = New System.Drawing.Point(72, 16)
        Me.txtAgentCode.MaxLength = 0
        Me.txtAgentCode.Name = "txtAgentCode"
        Me.txtAgentCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAgentCode.Size = New System.Drawing.Size(65, 21)
        Me.txtAgentCode.TabIndex = 1
        '
        'tflvwResults
        '
        Me.tflvwResults.CanSort = True
        Me.tflvwResults.CheckedColumnName = Nothing
        Me.tflvwResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwResults.FullRowSelect = True
        Me.tflvwResults.HideSelection = False
        Me.tflvwResults.Location = New System.Drawing.Point(8, 156)
        Me.tflvwResults.MultiSelect = False
        Me.tflvwResults.Name = "tflvwResults"
        Me.tflvwResults.Size = New System.Drawing.Size(392, 168)
        Me.tflvwResults.TabIndex = 18
        Me.tflvwResults.TFDefaultColumnWidths = ""
        Me.tflvwResults.UseCompatibleStateImageBehavior = False
        Me.tflvwResults.View = System.Windows.Forms.View.Details
        '
        'txtRateProfileDescription
        '
        Me.txtRateProfileDescription.AcceptsReturn = True
        Me.txtRateProfileDescription.AlwaysReadOnly = False
        Me.txtRateProfileDescription.BackColor = System.Drawing.Color.White
        Me.txtRateProfileDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRateProfileDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateProfileDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRateProfileDescription.Location = New System.Drawing.Point(72, 88)
        Me.txtRateProfileDescription.MaxLength = 0
        Me.txtRateProfileDescription.Name = "txtRateProfileDescription"
        Me.txtRateProfileDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRateProfileDescription.Size = New System.Drawing.Size(280, 21)
        Me.txtRateProfileDescription.TabIndex = 10
        '
        'lblRateProfileDescription
        '
        Me.lblRateProfileDescription.AutoSize = True
        Me.lblRateProfileDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateProfileDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRateProfileDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateProfileDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateProfileDescription.Location = New System.Drawing.Point(8, 88)
        Me.lblRateProfileDescription.Name = "lblRateProfileDescription"
        Me.lblRateProfileDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRateProfileDescription.Size = New System.Drawing.Size(38, 13)
        Me.lblRateProfileDescription.TabIndex = 9
        Me.lblRateProfileDescription.Text = "Name:"
        Me.lblRateProfileDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSearchResults
        '
        Me.lblSearchResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblSearchResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSearchResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSearchResults.Location = New System.Drawing.Point(8, 140)
        Me.lblSearchResults.Name = "lblSearchResults"
        Me.lblSearchResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSearchResults.Size = New System.Drawing.Size(97, 17)
        Me.lblSearchResults.TabIndex = 17
        Me.lblSearchResults.Text = "Search Results:"
        '
        'frmRateProfileSearch
        '
        Me.ClientSize = New System.Drawing.Size(725, 340)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(741, 378)
        Me.Name = "frmRateProfileSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Search Rate Profiles"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.fraRateProfileType.ResumeLayout(False)
        Me.fraSearchIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
