<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquipmentTypes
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

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwEquipmentTypes As PRILAVEX.ctlTFListview
    Friend WithEvents lnkAddNew As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents panDetails As System.Windows.Forms.Panel
    Friend WithEvents txtEquipmentTypeDescription As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecAvailableWeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAvailableVolume As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAvailableHeight As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAvailableWidth As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecAvailableLength As PRILAVEX.ctlTFDecimal
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cboSystemOfMeasurement As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblWeight As System.Windows.Forms.Label
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblWidth As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents lnkCalculate As System.Windows.Forms.LinkLabel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.panDetails = New System.Windows.Forms.Panel
        Me.cboSystemOfMeasurement = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEquipmentTypeDescription = New PRILAVEX.ctlTFTextBox
        Me.lblWeight = New System.Windows.Forms.Label
        Me.tfdecAvailableWeight = New PRILAVEX.ctlTFDecimal
        Me.lblVolume = New System.Windows.Forms.Label
        Me.tfdecAvailableVolume = New PRILAVEX.ctlTFDecimal
        Me.lblHeight = New System.Windows.Forms.Label
        Me.tfdecAvailableHeight = New PRILAVEX.ctlTFDecimal
        Me.lblWidth = New System.Windows.Forms.Label
        Me.tfdecAvailableWidth = New PRILAVEX.ctlTFDecimal
        Me.lblLength = New System.Windows.Forms.Label
        Me.tfdecAvailableLength = New PRILAVEX.ctlTFDecimal
        Me.tflvwEquipmentTypes = New PRILAVEX.ctlTFListview
        Me.lnkAddNew = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCalculate = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.panDetails.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.panDetails)
        Me.fraMain.Controls.Add(Me.tflvwEquipmentTypes)
        Me.fraMain.Location = New System.Drawing.Point(9, 4)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(499, 284)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'panDetails
        '
        Me.panDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDetails.Controls.Add(Me.lnkCalculate)
        Me.panDetails.Controls.Add(Me.cboSystemOfMeasurement)
        Me.panDetails.Controls.Add(Me.Label7)
        Me.panDetails.Controls.Add(Me.Label6)
        Me.panDetails.Controls.Add(Me.txtEquipmentTypeDescription)
        Me.panDetails.Controls.Add(Me.lblWeight)
        Me.panDetails.Controls.Add(Me.tfdecAvailableWeight)
        Me.panDetails.Controls.Add(Me.lblVolume)
        Me.panDetails.Controls.Add(Me.tfdecAvailableVolume)
        Me.panDetails.Controls.Add(Me.lblHeight)
        Me.panDetails.Controls.Add(Me.tfdecAvailableHeight)
        Me.panDetails.Controls.Add(Me.lblWidth)
        Me.panDetails.Controls.Add(Me.tfdecAvailableWidth)
        Me.panDetails.Controls.Add(Me.lblLength)
        Me.panDetails.Controls.Add(Me.tfdecAvailableLength)
        Me.panDetails.Location = New System.Drawing.Point(8, 168)
        Me.panDetails.Name = "panDetails"
        Me.panDetails.Size = New System.Drawing.Size(480, 110)
        Me.panDetails.TabIndex = 1
        '
        'cboSystemOfMeasurement
        '
        Me.cboSystemOfMeasurement.BackColor = System.Drawing.SystemColors.Window
        Me.cboSystemOfMeasurement.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSystemOfMeasurement.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemOfMeasurement.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSystemOfMeasurement.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSystemOfMeasurement.Location = New System.Drawing.Point(327, 80)
        Me.cboSystemOfMeasurement.Name = "cboSystemOfMeasurement"
        Me.cboSystemOfMeasurement.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSystemOfMeasurement.Size = New System.Drawing.Size(145, 21)
        Me.cboSystemOfMeasurement.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(203, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(112, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Measurement System"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Description:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEquipmentTypeDescription
        '
        Me.txtEquipmentTypeDescription.AlwaysReadOnly = False
        Me.txtEquipmentTypeDescription.AutoSize = False
        Me.txtEquipmentTypeDescription.Location = New System.Drawing.Point(123, 8)
        Me.txtEquipmentTypeDescription.Name = "txtEquipmentTypeDescription"
        Me.txtEquipmentTypeDescription.Size = New System.Drawing.Size(344, 19)
        Me.txtEquipmentTypeDescription.TabIndex = 1
        Me.txtEquipmentTypeDescription.Text = ""
        '
        'lblWeight
        '
        Me.lblWeight.AutoSize = True
        Me.lblWeight.Location = New System.Drawing.Point(203, 56)
        Me.lblWeight.Name = "lblWeight"
        Me.lblWeight.Size = New System.Drawing.Size(114, 16)
        Me.lblWeight.TabIndex = 11
        Me.lblWeight.Text = "Available Weight (lbs)"
        Me.lblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAvailableWeight
        '
        Me.tfdecAvailableWeight.AlwaysReadOnly = False
        Me.tfdecAvailableWeight.ClearOnZero = False
        Me.tfdecAvailableWeight.DecimalCharacter = "."
        Me.tfdecAvailableWeight.Location = New System.Drawing.Point(327, 56)
        Me.tfdecAvailableWeight.Name = "tfdecAvailableWeight"
        Me.tfdecAvailableWeight.NumberOfDecimals = 1
        Me.tfdecAvailableWeight.Size = New System.Drawing.Size(72, 20)
        Me.tfdecAvailableWeight.TabIndex = 12
        Me.tfdecAvailableWeight.Text = "0.0"
        Me.tfdecAvailableWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAvailableWeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblVolume
        '
        Me.lblVolume.AutoSize = True
        Me.lblVolume.Location = New System.Drawing.Point(203, 32)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(112, 16)
        Me.lblVolume.TabIndex = 8
        Me.lblVolume.Text = "Available Volume (ft³)"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAvailableVolume
        '
        Me.tfdecAvailableVolume.AlwaysReadOnly = False
        Me.tfdecAvailableVolume.ClearOnZero = False
        Me.tfdecAvailableVolume.DecimalCharacter = "."
        Me.tfdecAvailableVolume.Location = New System.Drawing.Point(327, 32)
        Me.tfdecAvailableVolume.Name = "tfdecAvailableVolume"
        Me.tfdecAvailableVolume.NumberOfDecimals = 1
        Me.tfdecAvailableVolume.Size = New System.Drawing.Size(72, 20)
        Me.tfdecAvailableVolume.TabIndex = 9
        Me.tfdecAvailableVolume.Text = "0.0"
        Me.tfdecAvailableVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAvailableVolume.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(8, 80)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(103, 16)
        Me.lblHeight.TabIndex = 6
        Me.lblHeight.Text = "Available Height (ft)"
        Me.lblHeight.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAvailableHeight
        '
        Me.tfdecAvailableHeight.AlwaysReadOnly = False
        Me.tfdecAvailableHeight.ClearOnZero = False
        Me.tfdecAvailableHeight.DecimalCharacter = "."
        Me.tfdecAvailableHeight.Location = New System.Drawing.Point(123, 80)
        Me.tfdecAvailableHeight.Name = "tfdecAvailableHeight"
        Me.tfdecAvailableHeight.NumberOfDecimals = 1
        Me.tfdecAvailableHeight.Size = New System.Drawing.Size(72, 20)
        Me.tfdecAvailableHeight.TabIndex = 7
        Me.tfdecAvailableHeight.Text = "0.0"
        Me.tfdecAvailableHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAvailableHeight.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblWidth
        '
        Me.lblWidth.AutoSize = True
        Me.lblWidth.Location = New System.Drawing.Point(8, 56)
        Me.lblWidth.Name = "lblWidth"
        Me.lblWidth.Size = New System.Drawing.Size(99, 16)
        Me.lblWidth.TabIndex = 4
        Me.lblWidth.Text = "Available Width (ft)"
        Me.lblWidth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAvailableWidth
        '
        Me.tfdecAvailableWidth.AlwaysReadOnly = False
        Me.tfdecAvailableWidth.ClearOnZero = False
        Me.tfdecAvailableWidth.DecimalCharacter = "."
        Me.tfdecAvailableWidth.Location = New System.Drawing.Point(123, 56)
        Me.tfdecAvailableWidth.Name = "tfdecAvailableWidth"
        Me.tfdecAvailableWidth.NumberOfDecimals = 1
        Me.tfdecAvailableWidth.Size = New System.Drawing.Size(72, 20)
        Me.tfdecAvailableWidth.TabIndex = 5
        Me.tfdecAvailableWidth.Text = "0.0"
        Me.tfdecAvailableWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAvailableWidth.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(8, 32)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(105, 16)
        Me.lblLength.TabIndex = 2
        Me.lblLength.Text = "Available Length (ft)"
        Me.lblLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecAvailableLength
        '
        Me.tfdecAvailableLength.AlwaysReadOnly = False
        Me.tfdecAvailableLength.ClearOnZero = False
        Me.tfdecAvailableLength.DecimalCharacter = "."
        Me.tfdecAvailableLength.Location = New System.Drawing.Point(123, 32)
        Me.tfdecAvailableLength.Name = "tfdecAvailableLength"
        Me.tfdecAvailableLength.NumberOfDecimals = 1
        Me.tfdecAvailableLength.Size = New System.Drawing.Size(72, 20)
        Me.tfdecAvailableLength.TabIndex = 3
        Me.tfdecAvailableLength.Text = "0.0"
        Me.tfdecAvailableLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecAvailableLength.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tflvwEquipmentTypes
        '
        Me.tflvwEquipmentTypes.CanSort = True
        Me.tflvwEquipmentTypes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEquipmentTypes.FullRowSelect = True
        Me.tflvwEquipmentTypes.HideSelection = False
        Me.tflvwEquipmentTypes.Location = New System.Drawing.Point(9, 15)
        Me.tflvwEquipmentTypes.MultiSelect = False
        Me.tflvwEquipmentTypes.Name = "tflvwEquipmentTypes"
        Me.tflvwEquipmentTypes.Size = New System.Drawing.Size(480, 145)
        Me.tflvwEquipmentTypes.TabIndex = 0
        Me.tflvwEquipmentTypes.View = System.Windows.Forms.View.Details
        '
        'lnkAddNew
        '
        Me.lnkAddNew.AutoSize = True
        Me.lnkAddNew.Location = New System.Drawing.Point(16, 291)
        Me.lnkAddNew.Name = "lnkAddNew"
        Me.lnkAddNew.Size = New System.Drawing.Size(50, 16)
        Me.lnkAddNew.TabIndex = 1
        Me.lnkAddNew.TabStop = True
        Me.lnkAddNew.Text = "Add New"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(456, 291)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(39, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(416, 291)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(19, 16)
        Me.lnkSave.TabIndex = 2
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        '
        'lnkCalculate
        '
        Me.lnkCalculate.AutoSize = True
        Me.lnkCalculate.Location = New System.Drawing.Point(407, 32)
        Me.lnkCalculate.Name = "lnkCalculate"
        Me.lnkCalculate.Size = New System.Drawing.Size(52, 16)
        Me.lnkCalculate.TabIndex = 10
        Me.lnkCalculate.TabStop = True
        Me.lnkCalculate.Text = "Calculate"
        '
        'frmEquipmentTypes
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(517, 310)
        Me.Controls.Add(Me.lnkAddNew)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(525, 344)
        Me.Name = "frmEquipmentTypes"
        Me.Text = "Equipment Types"
        Me.fraMain.ResumeLayout(False)
        Me.panDetails.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
