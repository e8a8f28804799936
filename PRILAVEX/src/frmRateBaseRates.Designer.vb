Partial Class frmRateBaseRates
    Inherits frmTFBase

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

    Friend WithEvents cboRateType As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate As PRILAVEX.ctlTFDecimal
    Public WithEvents lblPRODate As System.Windows.Forms.Label
    Friend WithEvents tflvwRates As PRILAVEX.ctlTFListview
    Public WithEvents cboDestinationPointType As System.Windows.Forms.ComboBox
    Public WithEvents txtDestinationPoint As PRILAVEX.ctlTFTextBox
    Public WithEvents cboOriginPointType As System.Windows.Forms.ComboBox
    Public WithEvents txtOriginPoint As PRILAVEX.ctlTFTextBox
    Public WithEvents lblOriginPoint As System.Windows.Forms.Label
    Friend WithEvents panRate As System.Windows.Forms.Panel
    Friend WithEvents fraPoints As System.Windows.Forms.GroupBox
    Public WithEvents lblDestinationCountry As System.Windows.Forms.Label
    Public WithEvents lblDestinationType As System.Windows.Forms.Label
    Public WithEvents lblDestinationPoint As System.Windows.Forms.Label
    Public WithEvents lblOriginCountry As System.Windows.Forms.Label
    Public WithEvents lblOriginType As System.Windows.Forms.Label
    Friend WithEvents tfcouOriginCountry As PRILAVEX.ctlTFCountry
    Public WithEvents lblRateUnitRangeUnits As System.Windows.Forms.Label
    Friend WithEvents tfdecRateUnitRangeTo As PRILAVEX.ctlTFDecimal
    Public WithEvents lblRateUnitRangeToLabel As System.Windows.Forms.Label
    Friend WithEvents tfdecRateUnitRangeFrom As PRILAVEX.ctlTFDecimal
    Public WithEvents lblRateUnitRangeDescription As System.Windows.Forms.Label
    Friend WithEvents fraBreakRates As System.Windows.Forms.GroupBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate5 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate6 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate12 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate11 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate10 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate4 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate9 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate3 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate8 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate2 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate7 As PRILAVEX.ctlTFDecimal
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfdecRate1 As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecSortIndex As PRILAVEX.ctlTFDecimal
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panRate = New System.Windows.Forms.Panel()
        Me.tfdecSortIndex = New PRILAVEX.ctlTFDecimal()
        Me.lblRateUnitRangeUnits = New System.Windows.Forms.Label()
        Me.tfdecRateUnitRangeTo = New PRILAVEX.ctlTFDecimal()
        Me.lblRateUnitRangeToLabel = New System.Windows.Forms.Label()
        Me.tfdecRateUnitRangeFrom = New PRILAVEX.ctlTFDecimal()
        Me.lblRateUnitRangeDescription = New System.Windows.Forms.Label()
        Me.cboRateType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdecRate = New PRILAVEX.ctlTFDecimal()
        Me.lblPRODate = New System.Windows.Forms.Label()
        Me.tflvwRates = New PRILAVEX.ctlTFListview()
        Me.fraPoints = New System.Windows.Forms.GroupBox()
        Me.tfcouDestinationCountry = New PRILAVEX.ctlTFCountry()
        Me.tfcouOriginCountry = New PRILAVEX.ctlTFCountry()
        Me.lblDestinationCountry = New System.Windows.Forms.Label()
        Me.cboDestinationPointType = New System.Windows.Forms.ComboBox()
        Me.lblDestinationType = New System.Windows.Forms.Label()
        Me.txtDestinationPoint = New PRILAVEX.ctlTFTextBox()
        Me.lblDestinationPoint = New System.Windows.Forms.Label()
        Me.lblOriginCountry = New System.Windows.Forms.Label()
        Me.cboOriginPointType = New System.Windows.Forms.ComboBox()
        Me.lblOriginType = New System.Windows.Forms.Label()
        Me.txtOriginPoint = New PRILAVEX.ctlTFTextBox()
        Me.lblOriginPoint = New System.Windows.Forms.Label()
        Me.fraBreakRates = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tfdecRate5 = New PRILAVEX.ctlTFDecimal()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tfdecRate6 = New PRILAVEX.ctlTFDecimal()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tfdecRate12 = New PRILAVEX.ctlTFDecimal()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tfdecRate11 = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecRate10 = New PRILAVEX.ctlTFDecimal()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfdecRate4 = New PRILAVEX.ctlTFDecimal()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tfdecRate9 = New PRILAVEX.ctlTFDecimal()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tfdecRate3 = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfdecRate8 = New PRILAVEX.ctlTFDecimal()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tfdecRate2 = New PRILAVEX.ctlTFDecimal()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tfdecRate7 = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tfdecRate1 = New PRILAVEX.ctlTFDecimal()
        Me.panRate.SuspendLayout()
        Me.fraPoints.SuspendLayout()
        Me.fraBreakRates.SuspendLayout()
        Me.SuspendLayout()
        '
        'panRate
        '
        Me.panRate.Controls.Add(Me.tfdecSortIndex)
        Me.panRate.Controls.Add(Me.lblRateUnitRangeUnits)
        Me.panRate.Controls.Add(Me.tfdecRateUnitRangeTo)
        Me.panRate.Controls.Add(Me.lblRateUnitRangeToLabel)
        Me.panRate.Controls.Add(Me.tfdecRateUnitRangeFrom)
        Me.panRate.Controls.Add(Me.lblRateUnitRangeDescription)
        Me.panRate.Controls.Add(Me.cboRateType)
        Me.panRate.Controls.Add(Me.Label4)
        Me.panRate.Controls.Add(Me.tfdecRate)
        Me.panRate.Controls.Add(Me.lblPRODate)
        Me.panRate.Location = New System.Drawing.Point(8, 200)
        Me.panRate.Name = "panRate"
        Me.panRate.Size = New System.Drawing.Size(586, 29)
        Me.panRate.TabIndex = 1
        '
        'tfdecSortIndex
        '
        Me.tfdecSortIndex.AlwaysReadOnly = False
        Me.tfdecSortIndex.ClearOnZero = False
        Me.tfdecSortIndex.DecimalCharacter = "."
        Me.tfdecSortIndex.Location = New System.Drawing.Point(7, 3)
        Me.tfdecSortIndex.Name = "tfdecSortIndex"
        Me.tfdecSortIndex.NumberOfDecimals = 0
        Me.tfdecSortIndex.Size = New System.Drawing.Size(33, 20)
        Me.tfdecSortIndex.TabIndex = 0
        Me.tfdecSortIndex.Text = "0"
        Me.tfdecSortIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecSortIndex.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblRateUnitRangeUnits
        '
        Me.lblRateUnitRangeUnits.AutoSize = True
        Me.lblRateUnitRangeUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateUnitRangeUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRateUnitRangeUnits.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateUnitRangeUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateUnitRangeUnits.Location = New System.Drawing.Point(497, 6)
        Me.lblRateUnitRangeUnits.Name = "lblRateUnitRangeUnits"
        Me.lblRateUnitRangeUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRateUnitRangeUnits.Size = New System.Drawing.Size(30, 13)
        Me.lblRateUnitRangeUnits.TabIndex = 9
        Me.lblRateUnitRangeUnits.Text = "units"
        Me.lblRateUnitRangeUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRateUnitRangeTo
        '
        Me.tfdecRateUnitRangeTo.AlwaysReadOnly = False
        Me.tfdecRateUnitRangeTo.ClearOnZero = False
        Me.tfdecRateUnitRangeTo.DecimalCharacter = "."
        Me.tfdecRateUnitRangeTo.Location = New System.Drawing.Point(448, 3)
        Me.tfdecRateUnitRangeTo.Name = "tfdecRateUnitRangeTo"
        Me.tfdecRateUnitRangeTo.NumberOfDecimals = 2
        Me.tfdecRateUnitRangeTo.Size = New System.Drawing.Size(44, 20)
        Me.tfdecRateUnitRangeTo.TabIndex = 8
        Me.tfdecRateUnitRangeTo.Text = "0.0"
        Me.tfdecRateUnitRangeTo.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'lblRateUnitRangeToLabel
        '
        Me.lblRateUnitRangeToLabel.AutoSize = True
        Me.lblRateUnitRangeToLabel.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateUnitRangeToLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRateUnitRangeToLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateUnitRangeToLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateUnitRangeToLabel.Location = New System.Drawing.Point(427, 6)
        Me.lblRateUnitRangeToLabel.Name = "lblRateUnitRangeToLabel"
        Me.lblRateUnitRangeToLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRateUnitRangeToLabel.Size = New System.Drawing.Size(17, 13)
        Me.lblRateUnitRangeToLabel.TabIndex = 7
        Me.lblRateUnitRangeToLabel.Text = "to"
        Me.lblRateUnitRangeToLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRateUnitRangeFrom
        '
        Me.tfdecRateUnitRangeFrom.AlwaysReadOnly = False
        Me.tfdecRateUnitRangeFrom.ClearOnZero = False
        Me.tfdecRateUnitRangeFrom.DecimalCharacter = "."
        Me.tfdecRateUnitRangeFrom.Location = New System.Drawing.Point(379, 3)
        Me.tfdecRateUnitRangeFrom.Name = "tfdecRateUnitRangeFrom"
        Me.tfdecRateUnitRangeFrom.NumberOfDecimals = 2
        Me.tfdecRateUnitRangeFrom.Size = New System.Drawing.Size(44, 20)
        Me.tfdecRateUnitRangeFrom.TabIndex = 6
        Me.tfdecRateUnitRangeFrom.Text = "0.0"
        Me.tfdecRateUnitRangeFrom.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'lblRateUnitRangeDescription
        '
        Me.lblRateUnitRangeDescription.AutoSize = True
        Me.lblRateUnitRangeDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateUnitRangeDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRateUnitRangeDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateUnitRangeDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateUnitRangeDescription.Location = New System.Drawing.Point(284, 6)
        Me.lblRateUnitRangeDescription.Name = "lblRateUnitRangeDescription"
        Me.lblRateUnitRangeDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRateUnitRangeDescription.Size = New System.Drawing.Size(93, 13)
        Me.lblRateUnitRangeDescription.TabIndex = 5
        Me.lblRateUnitRangeDescription.Text = "Range restriction:"
        Me.lblRateUnitRangeDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRateType
        '
        Me.cboRateType.BackColor = System.Drawing.SystemColors.Window
        Me.cboRateType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboRateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRateType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRateType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboRateType.ItemHeight = 13
        Me.cboRateType.Location = New System.Drawing.Point(169, 4)
        Me.cboRateType.Name = "cboRateType"
        Me.cboRateType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboRateType.Size = New System.Drawing.Size(110, 21)
        Me.cboRateType.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(131, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Type:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate
        '
        Me.tfdecRate.AlwaysReadOnly = False
        Me.tfdecRate.ClearOnZero = False
        Me.tfdecRate.DecimalCharacter = "."
        Me.tfdecRate.Location = New System.Drawing.Point(85, 3)
        Me.tfdecRate.Name = "tfdecRate"
        Me.tfdecRate.NumberOfDecimals = 2
        Me.tfdecRate.Size = New System.Drawing.Size(44, 20)
        Me.tfdecRate.TabIndex = 2
        Me.tfdecRate.Text = "0.00"
        Me.tfdecRate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'lblPRODate
        '
        Me.lblPRODate.AutoSize = True
        Me.lblPRODate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPRODate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPRODate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRODate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPRODate.Location = New System.Drawing.Point(47, 5)
        Me.lblPRODate.Name = "lblPRODate"
        Me.lblPRODate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRODate.Size = New System.Drawing.Size(34, 13)
        Me.lblPRODate.TabIndex = 1
        Me.lblPRODate.Text = "Rate:"
        Me.lblPRODate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwRates
        '
        Me.tflvwRates.CanSort = True
        Me.tflvwRates.CheckedColumnName = Nothing
        Me.tflvwRates.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwRates.FullRowSelect = True
        Me.tflvwRates.HideSelection = False
        Me.tflvwRates.Location = New System.Drawing.Point(8, 8)
        Me.tflvwRates.MultiSelect = False
        Me.tflvwRates.Name = "tflvwRates"
        Me.tflvwRates.Size = New System.Drawing.Size(464, 184)
        Me.tflvwRates.TabIndex = 0
        Me.tflvwRates.TFDefaultColumnWidths = ""
        Me.tflvwRates.UseCompatibleStateImageBehavior = False
        Me.tflvwRates.View = System.Windows.Forms.View.Details
        '
        'fraPoints
        '
        Me.fraPoints.Controls.Add(Me.tfcouDestinationCountry)
        Me.fraPoints.Controls.Add(Me.tfcouOriginCountry)
        Me.fraPoints.Controls.Add(Me.lblDestinationCountry)
        Me.fraPoints.Controls.Add(Me.cboDestinationPointType)
        Me.fraPoints.Controls.Add(Me.lblDestinationType)
        Me.fraPoints.Controls.Add(Me.txtDestinationPoint)
        Me.fraPoints.Controls.Add(Me.lblDestinationPoint)
        Me.fraPoints.Controls.Add(Me.lblOriginCountry)
        Me.fraPoints.Controls.Add(Me.cboOriginPointType)
        Me.fraPoints.Controls.Add(Me.lblOriginType)
        Me.fraPoints.Controls.Add(Me.txtOriginPoint)
        Me.fraPoints.Controls.Add(Me.lblOriginPoint)
        Me.fraPoints.Location = New System.Drawing.Point(8, 229)
        Me.fraPoints.Name = "fraPoints"
        Me.fraPoints.Size = New System.Drawing.Size(586, 67)
        Me.fraPoints.TabIndex = 2
        Me.fraPoints.TabStop = False
        '
        'tfcouDestinationCountry
        '
        Me.tfcouDestinationCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouDestinationCountry.DropDownWidth = 150
        Me.tfcouDestinationCountry.Location = New System.Drawing.Point(439, 39)
        Me.tfcouDestinationCountry.Name = "tfcouDestinationCountry"
        Me.tfcouDestinationCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouDestinationCountry.TabIndex = 11
        Me.tfcouDestinationCountry.Value = ""
        '
        'tfcouOriginCountry
        '
        Me.tfcouOriginCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouOriginCountry.DropDownWidth = 150
        Me.tfcouOriginCountry.Location = New System.Drawing.Point(439, 15)
        Me.tfcouOriginCountry.Name = "tfcouOriginCountry"
        Me.tfcouOriginCountry.Size = New System.Drawing.Size(128, 21)
        Me.tfcouOriginCountry.TabIndex = 5
        Me.tfcouOriginCountry.Value = ""
        '
        'lblDestinationCountry
        '
        Me.lblDestinationCountry.AutoSize = True
        Me.lblDestinationCountry.BackColor = System.Drawing.SystemColors.Control
        Me.lblDestinationCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestinationCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinationCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestinationCountry.Location = New System.Drawing.Point(390, 39)
        Me.lblDestinationCountry.Name = "lblDestinationCountry"
        Me.lblDestinationCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestinationCountry.Size = New System.Drawing.Size(50, 13)
        Me.lblDestinationCountry.TabIndex = 10
        Me.lblDestinationCountry.Text = "Country:"
        Me.lblDestinationCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDestinationPointType
        '
        Me.cboDestinationPointType.BackColor = System.Drawing.SystemColors.Window
        Me.cboDestinationPointType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDestinationPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDestinationPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDestinationPointType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDestinationPointType.Location = New System.Drawing.Point(257, 40)
        Me.cboDestinationPointType.Name = "cboDestinationPointType"
        Me.cboDestinationPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDestinationPointType.Size = New System.Drawing.Size(128, 21)
        Me.cboDestinationPointType.TabIndex = 9
        '
        'lblDestinationType
        '
        Me.lblDestinationType.AutoSize = True
        Me.lblDestinationType.BackColor = System.Drawing.SystemColors.Control
        Me.lblDestinationType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestinationType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinationType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestinationType.Location = New System.Drawing.Point(220, 40)
        Me.lblDestinationType.Name = "lblDestinationType"
        Me.lblDestinationType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestinationType.Size = New System.Drawing.Size(35, 13)
        Me.lblDestinationType.TabIndex = 8
        Me.lblDestinationType.Text = "Type:"
        Me.lblDestinationType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDestinationPoint
        '
        Me.txtDestinationPoint.AcceptsReturn = True
        Me.txtDestinationPoint.AlwaysReadOnly = False
        Me.txtDestinationPoint.BackColor = System.Drawing.Color.White
        Me.txtDestinationPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDestinationPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinationPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDestinationPoint.Location = New System.Drawing.Point(88, 39)
        Me.txtDestinationPoint.MaxLength = 0
        Me.txtDestinationPoint.Name = "txtDestinationPoint"
        Me.txtDestinationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDestinationPoint.Size = New System.Drawing.Size(128, 21)
        Me.txtDestinationPoint.TabIndex = 7
        '
        'lblDestinationPoint
        '
        Me.lblDestinationPoint.BackColor = System.Drawing.SystemColors.Control
        Me.lblDestinationPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDestinationPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestinationPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDestinationPoint.Location = New System.Drawing.Point(9, 39)
        Me.lblDestinationPoint.Name = "lblDestinationPoint"
        Me.lblDestinationPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDestinationPoint.Size = New System.Drawing.Size(67, 17)
        Me.lblDestinationPoint.TabIndex = 6
        Me.lblDestinationPoint.Text = "Dest. Point:"
        Me.lblDestinationPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOriginCountry
        '
        Me.lblOriginCountry.AutoSize = True
        Me.lblOriginCountry.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginCountry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginCountry.Location = New System.Drawing.Point(390, 15)
        Me.lblOriginCountry.Name = "lblOriginCountry"
        Me.lblOriginCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginCountry.Size = New System.Drawing.Size(50, 13)
        Me.lblOriginCountry.TabIndex = 4
        Me.lblOriginCountry.Text = "Country:"
        Me.lblOriginCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOriginPointType
        '
        Me.cboOriginPointType.BackColor = System.Drawing.SystemColors.Window
        Me.cboOriginPointType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboOriginPointType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOriginPointType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOriginPointType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboOriginPointType.Location = New System.Drawing.Point(257, 15)
        Me.cboOriginPointType.Name = "cboOriginPointType"
        Me.cboOriginPointType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboOriginPointType.Size = New System.Drawing.Size(128, 21)
        Me.cboOriginPointType.TabIndex = 3
        '
        'lblOriginType
        '
        Me.lblOriginType.AutoSize = True
        Me.lblOriginType.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginType.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginType.Location = New System.Drawing.Point(220, 15)
        Me.lblOriginType.Name = "lblOriginType"
        Me.lblOriginType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginType.Size = New System.Drawing.Size(35, 13)
        Me.lblOriginType.TabIndex = 2
        Me.lblOriginType.Text = "Type:"
        Me.lblOriginType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOriginPoint
        '
        Me.txtOriginPoint.AcceptsReturn = True
        Me.txtOriginPoint.AlwaysReadOnly = False
        Me.txtOriginPoint.BackColor = System.Drawing.Color.White
        Me.txtOriginPoint.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOriginPoint.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOriginPoint.Location = New System.Drawing.Point(88, 16)
        Me.txtOriginPoint.MaxLength = 0
        Me.txtOriginPoint.Name = "txtOriginPoint"
        Me.txtOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOriginPoint.Size = New System.Drawing.Size(128, 21)
        Me.txtOriginPoint.TabIndex = 1
        '
        'lblOriginPoint
        '
        Me.lblOriginPoint.BackColor = System.Drawing.SystemColors.Control
        Me.lblOriginPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOriginPoint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOriginPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOriginPoint.Location = New System.Drawing.Point(9, 16)
        Me.lblOriginPoint.Name = "lblOriginPoint"
        Me.lblOriginPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOriginPoint.Size = New System.Drawing.Size(67, 17)
        Me.lblOriginPoint.TabIndex = 0
        Me.lblOriginPoint.Text = "Origin Point:"
        Me.lblOriginPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fraBreakRates
        '
        Me.fraBreakRates.Controls.Add(Me.Label10)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate5)
        Me.fraBreakRates.Controls.Add(Me.Label11)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate6)
        Me.fraBreakRates.Controls.Add(Me.Label12)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate12)
        Me.fraBreakRates.Controls.Add(Me.Label13)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate11)
        Me.fraBreakRates.Controls.Add(Me.Label6)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate10)
        Me.fraBreakRates.Controls.Add(Me.Label7)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate4)
        Me.fraBreakRates.Controls.Add(Me.Label8)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate9)
        Me.fraBreakRates.Controls.Add(Me.Label9)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate3)
        Me.fraBreakRates.Controls.Add(Me.Label3)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate8)
        Me.fraBreakRates.Controls.Add(Me.Label5)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate2)
        Me.fraBreakRates.Controls.Add(Me.Label2)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate7)
        Me.fraBreakRates.Controls.Add(Me.Label1)
        Me.fraBreakRates.Controls.Add(Me.tfdecRate1)
        Me.fraBreakRates.Location = New System.Drawing.Point(8, 297)
        Me.fraBreakRates.Name = "fraBreakRates"
        Me.fraBreakRates.Size = New System.Drawing.Size(586, 64)
        Me.fraBreakRates.TabIndex = 3
        Me.fraBreakRates.TabStop = False
        Me.fraBreakRates.Text = "Break Rates"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(386, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Break 5:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate5
        '
        Me.tfdecRate5.AlwaysReadOnly = False
        Me.tfdecRate5.ClearOnZero = False
        Me.tfdecRate5.DecimalCharacter = "."
        Me.tfdecRate5.Location = New System.Drawing.Point(439, 17)
        Me.tfdecRate5.Name = "tfdecRate5"
        Me.tfdecRate5.NumberOfDecimals = 2
        Me.tfdecRate5.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate5.TabIndex = 9
        Me.tfdecRate5.Text = "0.00"
        Me.tfdecRate5.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(481, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Break 6:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate6
        '
        Me.tfdecRate6.AlwaysReadOnly = False
        Me.tfdecRate6.ClearOnZero = False
        Me.tfdecRate6.DecimalCharacter = "."
        Me.tfdecRate6.Location = New System.Drawing.Point(533, 17)
        Me.tfdecRate6.Name = "tfdecRate6"
        Me.tfdecRate6.NumberOfDecimals = 2
        Me.tfdecRate6.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate6.TabIndex = 11
        Me.tfdecRate6.Text = "0.00"
        Me.tfdecRate6.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(481, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(53, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Break 12:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate12
        '
        Me.tfdecRate12.AlwaysReadOnly = False
        Me.tfdecRate12.ClearOnZero = False
        Me.tfdecRate12.DecimalCharacter = "."
        Me.tfdecRate12.Location = New System.Drawing.Point(534, 39)
        Me.tfdecRate12.Name = "tfdecRate12"
        Me.tfdecRate12.NumberOfDecimals = 2
        Me.tfdecRate12.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate12.TabIndex = 23
        Me.tfdecRate12.Text = "0.00"
        Me.tfdecRate12.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(387, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Break 11:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate11
        '
        Me.tfdecRate11.AlwaysReadOnly = False
        Me.tfdecRate11.ClearOnZero = False
        Me.tfdecRate11.DecimalCharacter = "."
        Me.tfdecRate11.Location = New System.Drawing.Point(439, 39)
        Me.tfdecRate11.Name = "tfdecRate11"
        Me.tfdecRate11.NumberOfDecimals = 2
        Me.tfdecRate11.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate11.TabIndex = 21
        Me.tfdecRate11.Text = "0.00"
        Me.tfdecRate11.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(292, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Break 10:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate10
        '
        Me.tfdecRate10.AlwaysReadOnly = False
        Me.tfdecRate10.ClearOnZero = False
        Me.tfdecRate10.DecimalCharacter = "."
        Me.tfdecRate10.Location = New System.Drawing.Point(345, 40)
        Me.tfdecRate10.Name = "tfdecRate10"
        Me.tfdecRate10.NumberOfDecimals = 2
        Me.tfdecRate10.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate10.TabIndex = 19
        Me.tfdecRate10.Text = "0.00"
        Me.tfdecRate10.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(292, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Break 4:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate4
        '
        Me.tfdecRate4.AlwaysReadOnly = False
        Me.tfdecRate4.ClearOnZero = False
        Me.tfdecRate4.DecimalCharacter = "."
        Me.tfdecRate4.Location = New System.Drawing.Point(345, 18)
        Me.tfdecRate4.Name = "tfdecRate4"
        Me.tfdecRate4.NumberOfDecimals = 2
        Me.tfdecRate4.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate4.TabIndex = 7
        Me.tfdecRate4.Text = "0.00"
        Me.tfdecRate4.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(198, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Break 9:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate9
        '
        Me.tfdecRate9.AlwaysReadOnly = False
        Me.tfdecRate9.ClearOnZero = False
        Me.tfdecRate9.DecimalCharacter = "."
        Me.tfdecRate9.Location = New System.Drawing.Point(251, 40)
        Me.tfdecRate9.Name = "tfdecRate9"
        Me.tfdecRate9.NumberOfDecimals = 2
        Me.tfdecRate9.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate9.TabIndex = 17
        Me.tfdecRate9.Text = "0.00"
        Me.tfdecRate9.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(198, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Break 3:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate3
        '
        Me.tfdecRate3.AlwaysReadOnly = False
        Me.tfdecRate3.ClearOnZero = False
        Me.tfdecRate3.DecimalCharacter = "."
        Me.tfdecRate3.Location = New System.Drawing.Point(251, 17)
        Me.tfdecRate3.Name = "tfdecRate3"
        Me.tfdecRate3.NumberOfDecimals = 2
        Me.tfdecRate3.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate3.TabIndex = 5
        Me.tfdecRate3.Text = "0.00"
        Me.tfdecRate3.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(103, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Break 8:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate8
        '
        Me.tfdecRate8.AlwaysReadOnly = False
        Me.tfdecRate8.ClearOnZero = False
        Me.tfdecRate8.DecimalCharacter = "."
        Me.tfdecRate8.Location = New System.Drawing.Point(157, 40)
        Me.tfdecRate8.Name = "tfdecRate8"
        Me.tfdecRate8.NumberOfDecimals = 2
        Me.tfdecRate8.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate8.TabIndex = 15
        Me.tfdecRate8.Text = "0.00"
        Me.tfdecRate8.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(103, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Break 2:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate2
        '
        Me.tfdecRate2.AlwaysReadOnly = False
        Me.tfdecRate2.ClearOnZero = False
        Me.tfdecRate2.DecimalCharacter = "."
        Me.tfdecRate2.Location = New System.Drawing.Point(157, 18)
        Me.tfdecRate2.Name = "tfdecRate2"
        Me.tfdecRate2.NumberOfDecimals = 2
        Me.tfdecRate2.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate2.TabIndex = 3
        Me.tfdecRate2.Text = "0.00"
        Me.tfdecRate2.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Break 7:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate7
        '
        Me.tfdecRate7.AlwaysReadOnly = False
        Me.tfdecRate7.ClearOnZero = False
        Me.tfdecRate7.DecimalCharacter = "."
        Me.tfdecRate7.Location = New System.Drawing.Point(63, 39)
        Me.tfdecRate7.Name = "tfdecRate7"
        Me.tfdecRate7.NumberOfDecimals = 2
        Me.tfdecRate7.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate7.TabIndex = 13
        Me.tfdecRate7.Text = "0.00"
        Me.tfdecRate7.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Break 1:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecRate1
        '
        Me.tfdecRate1.AlwaysReadOnly = False
        Me.tfdecRate1.ClearOnZero = False
        Me.tfdecRate1.DecimalCharacter = "."
        Me.tfdecRate1.Location = New System.Drawing.Point(63, 17)
        Me.tfdecRate1.Name = "tfdecRate1"
        Me.tfdecRate1.NumberOfDecimals = 2
        Me.tfdecRate1.Size = New System.Drawing.Size(40, 20)
        Me.tfdecRate1.TabIndex = 1
        Me.tfdecRate1.Text = "0.00"
        Me.tfdecRate1.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'frmRateBaseRates
        '
        Me.ClientSize = New System.Drawing.Size(732, 367)
        Me.Controls.Add(Me.fraBreakRates)
        Me.Controls.Add(Me.fraPoints)
        Me.Controls.Add(Me.tflvwRates)
        Me.Controls.Add(Me.panRate)
        Me.MinimumSize = New System.Drawing.Size(496, 374)
        Me.Name = "frmRateBaseRates"
        Me.Text = "Rate Base Rates"
        Me.panRate.ResumeLayout(False)
        Me.panRate.PerformLayout()
        Me.fraPoints.ResumeLayout(False)
        Me.fraPoints.PerformLayout()
        Me.fraBreakRates.ResumeLayout(False)
        Me.fraBreakRates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tfcouDestinationCountry As PRILAVEX.ctlTFCountry
End Class
