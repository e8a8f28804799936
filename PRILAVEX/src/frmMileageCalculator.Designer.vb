Partial Class frmMileageCalculator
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.radTypePractical = New System.Windows.Forms.RadioButton()
        Me.radTypeShortest = New System.Windows.Forms.RadioButton()
        Me.radTypeInterstate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.radReduceTollsNo = New System.Windows.Forms.RadioButton()
        Me.radReduceTollsYes = New System.Windows.Forms.RadioButton()
        Me.lnkCalculate = New System.Windows.Forms.LinkLabel()
        Me.panMileageType = New System.Windows.Forms.Panel()
        Me.panReduceTolls = New System.Windows.Forms.Panel()
        Me.lblResults = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.pagDirections = New System.Windows.Forms.TabPage()
        Me.tflvwLegs = New PRILAVEX.ctlTFListview()
        Me.pagMap = New System.Windows.Forms.TabPage()
        Me.picMap = New System.Windows.Forms.PictureBox()
        Me.panMultiStop = New System.Windows.Forms.Panel()
        Me.txtStop4 = New PRILAVEX.ctlTFTextBox()
        Me.lnkStop4 = New System.Windows.Forms.LinkLabel()
        Me.txtStop3 = New PRILAVEX.ctlTFTextBox()
        Me.lnkStop3 = New System.Windows.Forms.LinkLabel()
        Me.txtStop2 = New PRILAVEX.ctlTFTextBox()
        Me.lnkStop2 = New System.Windows.Forms.LinkLabel()
        Me.txtStop1 = New PRILAVEX.ctlTFTextBox()
        Me.lnkStop1 = New System.Windows.Forms.LinkLabel()
        Me.panLoadStops = New System.Windows.Forms.Panel()
        Me.tflvwLoadStops = New PRILAVEX.ctlTFListview()
        Me.panHeaderOptions = New System.Windows.Forms.Panel()
        Me.panMileageType.SuspendLayout()
        Me.panReduceTolls.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pagDirections.SuspendLayout()
        Me.pagMap.SuspendLayout()
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMultiStop.SuspendLayout()
        Me.panLoadStops.SuspendLayout()
        Me.panHeaderOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(512, 515)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 6
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(480, 515)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 5
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radTypePractical
        '
        Me.radTypePractical.Checked = True
        Me.radTypePractical.Location = New System.Drawing.Point(0, 0)
        Me.radTypePractical.Name = "radTypePractical"
        Me.radTypePractical.Size = New System.Drawing.Size(72, 16)
        Me.radTypePractical.TabIndex = 0
        Me.radTypePractical.TabStop = True
        Me.radTypePractical.Text = "Practical"
        '
        'radTypeShortest
        '
        Me.radTypeShortest.Location = New System.Drawing.Point(72, 0)
        Me.radTypeShortest.Name = "radTypeShortest"
        Me.radTypeShortest.Size = New System.Drawing.Size(72, 16)
        Me.radTypeShortest.TabIndex = 1
        Me.radTypeShortest.Text = "Shortest"
        '
        'radTypeInterstate
        '
        Me.radTypeInterstate.Location = New System.Drawing.Point(144, 0)
        Me.radTypeInterstate.Name = "radTypeInterstate"
        Me.radTypeInterstate.Size = New System.Drawing.Size(72, 16)
        Me.radTypeInterstate.TabIndex = 2
        Me.radTypeInterstate.Text = "Interstate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mileage Type:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Reduce Tolls?"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radReduceTollsNo
        '
        Me.radReduceTollsNo.Checked = True
        Me.radReduceTollsNo.Location = New System.Drawing.Point(72, 0)
        Me.radReduceTollsNo.Name = "radReduceTollsNo"
        Me.radReduceTollsNo.Size = New System.Drawing.Size(72, 16)
        Me.radReduceTollsNo.TabIndex = 1
        Me.radReduceTollsNo.TabStop = True
        Me.radReduceTollsNo.Text = "No"
        '
        'radReduceTollsYes
        '
        Me.radReduceTollsYes.Location = New System.Drawing.Point(0, 0)
        Me.radReduceTollsYes.Name = "radReduceTollsYes"
        Me.radReduceTollsYes.Size = New System.Drawing.Size(72, 16)
        Me.radReduceTollsYes.TabIndex = 0
        Me.radReduceTollsYes.Text = "Yes"
        '
        'lnkCalculate
        '
        Me.lnkCalculate.AutoSize = True
        Me.lnkCalculate.Location = New System.Drawing.Point(504, 7)
        Me.lnkCalculate.Name = "lnkCalculate"
        Me.lnkCalculate.Size = New System.Drawing.Size(51, 13)
        Me.lnkCalculate.TabIndex = 6
        Me.lnkCalculate.TabStop = True
        Me.lnkCalculate.Text = "Calculate"
        Me.lnkCalculate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panMileageType
        '
        Me.panMileageType.Controls.Add(Me.radTypePractical)
        Me.panMileageType.Controls.Add(Me.radTypeInterstate)
        Me.panMileageType.Controls.Add(Me.radTypeShortest)
        Me.panMileageType.Location = New System.Drawing.Point(96, 1)
        Me.panMileageType.Name = "panMileageType"
        Me.panMileageType.Size = New System.Drawing.Size(248, 16)
        Me.panMileageType.TabIndex = 27
        '
        'panReduceTolls
        '
        Me.panReduceTolls.Controls.Add(Me.radReduceTollsNo)
        Me.panReduceTolls.Controls.Add(Me.radReduceTollsYes)
        Me.panReduceTolls.Location = New System.Drawing.Point(96, 17)
        Me.panReduceTolls.Name = "panReduceTolls"
        Me.panReduceTolls.Size = New System.Drawing.Size(176, 16)
        Me.panReduceTolls.TabIndex = 28
        '
        'lblResults
        '
        Me.lblResults.AutoSize = True
        Me.lblResults.BackColor = System.Drawing.SystemColors.Control
        Me.lblResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResults.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResults.Location = New System.Drawing.Point(408, 104)
        Me.lblResults.Name = "lblResults"
        Me.lblResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResults.Size = New System.Drawing.Size(152, 13)
        Me.lblResults.TabIndex = 4
        Me.lblResults.Text = "Total Mileage: 1,899 Miles"
        Me.lblResults.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pagDirections)
        Me.tabMain.Controls.Add(Me.pagMap)
        Me.tabMain.Location = New System.Drawing.Point(8, 104)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(568, 408)
        Me.tabMain.TabIndex = 3
        '
        'pagDirections
        '
        Me.pagDirections.Controls.Add(Me.tflvwLegs)
        Me.pagDirections.Location = New System.Drawing.Point(4, 22)
        Me.pagDirections.Name = "pagDirections"
        Me.pagDirections.Size = New System.Drawing.Size(560, 382)
        Me.pagDirections.TabIndex = 0
        Me.pagDirections.Text = "Directions"
        '
        'tflvwLegs
        '
        Me.tflvwLegs.CanSort = True
        Me.tflvwLegs.CheckedColumnName = Nothing
        Me.tflvwLegs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLegs.FullRowSelect = True
        Me.tflvwLegs.HideSelection = False
        Me.tflvwLegs.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLegs.MultiSelect = False
        Me.tflvwLegs.Name = "tflvwLegs"
        Me.tflvwLegs.Size = New System.Drawing.Size(400, 320)
        Me.tflvwLegs.TabIndex = 0
        Me.tflvwLegs.TFDefaultColumnWidths = ""
        Me.tflvwLegs.UseCompatibleStateImageBehavior = False
        Me.tflvwLegs.View = System.Windows.Forms.View.Details
        '
        'pagMap
        '
        Me.pagMap.Controls.Add(Me.picMap)
        Me.pagMap.Location = New System.Drawing.Point(4, 22)
        Me.pagMap.Name = "pagMap"
        Me.pagMap.Size = New System.Drawing.Size(560, 382)
        Me.pagMap.TabIndex = 1
        Me.pagMap.Text = "Map"
        Me.pagMap.Visible = False
        '
        'picMap
        '
        Me.picMap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picMap.Location = New System.Drawing.Point(8, 8)
        Me.picMap.Name = "picMap"
        Me.picMap.Size = New System.Drawing.Size(400, 312)
        Me.picMap.TabIndex = 88
        Me.picMap.TabStop = False
        '
        'panMultiStop
        '
        Me.panMultiStop.Controls.Add(Me.txtStop4)
        Me.panMultiStop.Controls.Add(Me.lnkStop4)
        Me.panMultiStop.Controls.Add(Me.txtStop3)
        Me.panMultiStop.Controls.Add(Me.lnkStop3)
        Me.panMultiStop.Controls.Add(Me.txtStop2)
        Me.panMultiStop.Controls.Add(Me.lnkStop2)
        Me.panMultiStop.Controls.Add(Me.txtStop1)
        Me.panMultiStop.Controls.Add(Me.lnkStop1)
        Me.panMultiStop.Location = New System.Drawing.Point(344, 176)
        Me.panMultiStop.Name = "panMultiStop"
        Me.panMultiStop.Size = New System.Drawing.Size(456, 56)
        Me.panMultiStop.TabIndex = 0
        '
        'txtStop4
        '
        Me.txtStop4.AlwaysReadOnly = False
        Me.txtStop4.Location = New System.Drawing.Point(208, 32)
        Me.txtStop4.Name = "txtStop4"
        Me.txtStop4.Size = New System.Drawing.Size(95, 19)
        Me.txtStop4.TabIndex = 7
        '
        'lnkStop4
        '
        Me.lnkStop4.AutoSize = True
        Me.lnkStop4.Location = New System.Drawing.Point(160, 32)
        Me.lnkStop4.Name = "lnkStop4"
        Me.lnkStop4.Size = New System.Drawing.Size(48, 13)
        Me.lnkStop4.TabIndex = 6
        Me.lnkStop4.TabStop = True
        Me.lnkStop4.Text = "Stop #4:"
        '
        'txtStop3
        '
        Me.txtStop3.AlwaysReadOnly = False
        Me.txtStop3.Location = New System.Drawing.Point(56, 32)
        Me.txtStop3.Name = "txtStop3"
        Me.txtStop3.Size = New System.Drawing.Size(95, 19)
        Me.txtStop3.TabIndex = 5
        '
        'lnkStop3
        '
        Me.lnkStop3.AutoSize = True
        Me.lnkStop3.Location = New System.Drawing.Point(7, 32)
        Me.lnkStop3.Name = "lnkStop3"
        Me.lnkStop3.Size = New System.Drawing.Size(48, 13)
        Me.lnkStop3.TabIndex = 4
        Me.lnkStop3.TabStop = True
        Me.lnkStop3.Text = "Stop #3:"
        '
        'txtStop2
        '
        Me.txtStop2.AlwaysReadOnly = False
        Me.txtStop2.Location = New System.Drawing.Point(208, 8)
        Me.txtStop2.Name = "txtStop2"
        Me.txtStop2.Size = New System.Drawing.Size(95, 19)
        Me.txtStop2.TabIndex = 3
        '
        'lnkStop2
        '
        Me.lnkStop2.AutoSize = True
        Me.lnkStop2.Location = New System.Drawing.Point(160, 8)
        Me.lnkStop2.Name = "lnkStop2"
        Me.lnkStop2.Size = New System.Drawing.Size(48, 13)
        Me.lnkStop2.TabIndex = 2
        Me.lnkStop2.TabStop = True
        Me.lnkStop2.Text = "Stop #2:"
        '
        'txtStop1
        '
        Me.txtStop1.AlwaysReadOnly = False
        Me.txtStop1.Location = New System.Drawing.Point(56, 8)
        Me.txtStop1.Name = "txtStop1"
        Me.txtStop1.Size = New System.Drawing.Size(95, 19)
        Me.txtStop1.TabIndex = 1
        '
        'lnkStop1
        '
        Me.lnkStop1.AutoSize = True
        Me.lnkStop1.Location = New System.Drawing.Point(7, 8)
        Me.lnkStop1.Name = "lnkStop1"
        Me.lnkStop1.Size = New System.Drawing.Size(48, 13)
        Me.lnkStop1.TabIndex = 0
        Me.lnkStop1.TabStop = True
        Me.lnkStop1.Text = "Stop #1:"
        '
        'panLoadStops
        '
        Me.panLoadStops.Controls.Add(Me.tflvwLoadStops)
        Me.panLoadStops.Location = New System.Drawing.Point(424, 264)
        Me.panLoadStops.Name = "panLoadStops"
        Me.panLoadStops.Size = New System.Drawing.Size(384, 112)
        Me.panLoadStops.TabIndex = 29
        '
        'tflvwLoadStops
        '
        Me.tflvwLoadStops.CanSort = True
        Me.tflvwLoadStops.CheckedColumnName = Nothing
        Me.tflvwLoadStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadStops.FullRowSelect = True
        Me.tflvwLoadStops.HideSelection = False
        Me.tflvwLoadStops.Location = New System.Drawing.Point(16, 4)
        Me.tflvwLoadStops.MultiSelect = False
        Me.tflvwLoadStops.Name = "tflvwLoadStops"
        Me.tflvwLoadStops.Size = New System.Drawing.Size(360, 101)
        Me.tflvwLoadStops.TabIndex = 1
        Me.tflvwLoadStops.TFDefaultColumnWidths = ""
        Me.tflvwLoadStops.UseCompatibleStateImageBehavior = False
        Me.tflvwLoadStops.View = System.Windows.Forms.View.Details
        '
        'panHeaderOptions
        '
        Me.panHeaderOptions.Controls.Add(Me.Label2)
        Me.panHeaderOptions.Controls.Add(Me.Label1)
        Me.panHeaderOptions.Controls.Add(Me.panReduceTolls)
        Me.panHeaderOptions.Controls.Add(Me.panMileageType)
        Me.panHeaderOptions.Location = New System.Drawing.Point(392, 48)
        Me.panHeaderOptions.Name = "panHeaderOptions"
        Me.panHeaderOptions.Size = New System.Drawing.Size(352, 35)
        Me.panHeaderOptions.TabIndex = 30
        '
        'frmMileageCalculator
        '
        Me.AcceptButton = Me.lnkCalculate
        Me.ClientSize = New System.Drawing.Size(816, 534)
        Me.Controls.Add(Me.panHeaderOptions)
        Me.Controls.Add(Me.panLoadStops)
        Me.Controls.Add(Me.lblResults)
        Me.Controls.Add(Me.lnkCalculate)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.panMultiStop)
        Me.Controls.Add(Me.tabMain)
        Me.MinimumSize = New System.Drawing.Size(592, 568)
        Me.Name = "frmMileageCalculator"
        Me.Text = "Calculate Mileage"
        Me.panMileageType.ResumeLayout(False)
        Me.panReduceTolls.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.pagDirections.ResumeLayout(False)
        Me.pagMap.ResumeLayout(False)
        CType(Me.picMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMultiStop.ResumeLayout(False)
        Me.panMultiStop.PerformLayout()
        Me.panLoadStops.ResumeLayout(False)
        Me.panHeaderOptions.ResumeLayout(False)
        Me.panHeaderOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radTypePractical As System.Windows.Forms.RadioButton
    Friend WithEvents radTypeShortest As System.Windows.Forms.RadioButton
    Friend WithEvents radTypeInterstate As System.Windows.Forms.RadioButton
    Friend WithEvents lnkCalculate As System.Windows.Forms.LinkLabel
    Public WithEvents lblResults As System.Windows.Forms.Label
    Friend WithEvents panMileageType As System.Windows.Forms.Panel
    Friend WithEvents radReduceTollsNo As System.Windows.Forms.RadioButton
    Friend WithEvents radReduceTollsYes As System.Windows.Forms.RadioButton
    Friend WithEvents panReduceTolls As System.Windows.Forms.Panel
    Friend WithEvents pagDirections As System.Windows.Forms.TabPage
    Friend WithEvents pagMap As System.Windows.Forms.TabPage
    Friend WithEvents tflvwLegs As PRILAVEX.ctlTFListview
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents picMap As System.Windows.Forms.PictureBox
    Friend WithEvents panMultiStop As System.Windows.Forms.Panel
    Public WithEvents txtStop1 As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkStop1 As System.Windows.Forms.LinkLabel
    Public WithEvents txtStop2 As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkStop2 As System.Windows.Forms.LinkLabel
    Public WithEvents txtStop4 As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkStop4 As System.Windows.Forms.LinkLabel
    Public WithEvents txtStop3 As PRILAVEX.ctlTFTextBox
    Friend WithEvents lnkStop3 As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwLoadStops As PRILAVEX.ctlTFListview
    Friend WithEvents panLoadStops As System.Windows.Forms.Panel
    Friend WithEvents panHeaderOptions As System.Windows.Forms.Panel

End Class
