Partial Class frmLoadAssign
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panDrivers = New System.Windows.Forms.Panel
        Me.lnkRemoveDriver = New System.Windows.Forms.LinkLabel
        Me.lnkAddDriver = New System.Windows.Forms.LinkLabel
        Me.tflvwDrivers = New PRILAVEX.ctlTFListview
        Me.fraAssignments = New System.Windows.Forms.GroupBox
        Me.lnkDriverLog = New System.Windows.Forms.LinkLabel
        Me.lblEquipment = New System.Windows.Forms.Label
        Me.lblDrivers = New System.Windows.Forms.Label
        Me.panEquipment = New System.Windows.Forms.Panel
        Me.lnkRemoveEquipment = New System.Windows.Forms.LinkLabel
        Me.lnkAddEquipment = New System.Windows.Forms.LinkLabel
        Me.tflvwEquipment = New PRILAVEX.ctlTFListview
        Me.panQuickAddDriver = New System.Windows.Forms.Panel
        Me.txtDriverNumber = New PRILAVEX.ctlTFTextBox
        Me.lblQuickAddDescription = New System.Windows.Forms.Label
        Me.lblQuickAdd = New System.Windows.Forms.Label
        Me.panQuickAddEquipment = New System.Windows.Forms.Panel
        Me.txtEquipmentNumber = New PRILAVEX.ctlTFTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.fraStops = New System.Windows.Forms.GroupBox
        Me.tflvwLoadStops = New PRILAVEX.ctlTFListview
        Me.panDrivers.SuspendLayout()
        Me.fraAssignments.SuspendLayout()
        Me.panEquipment.SuspendLayout()
        Me.panQuickAddDriver.SuspendLayout()
        Me.panQuickAddEquipment.SuspendLayout()
        Me.fraStops.SuspendLayout()
        Me.SuspendLayout()
        '
        'panDrivers
        '
        Me.panDrivers.Controls.Add(Me.lnkRemoveDriver)
        Me.panDrivers.Controls.Add(Me.lnkAddDriver)
        Me.panDrivers.Location = New System.Drawing.Point(386, 129)
        Me.panDrivers.Name = "panDrivers"
        Me.panDrivers.Size = New System.Drawing.Size(54, 54)
        Me.panDrivers.TabIndex = 4
        '
        'lnkRemoveDriver
        '
        Me.lnkRemoveDriver.Location = New System.Drawing.Point(3, 24)
        Me.lnkRemoveDriver.Name = "lnkRemoveDriver"
        Me.lnkRemoveDriver.Size = New System.Drawing.Size(46, 16)
        Me.lnkRemoveDriver.TabIndex = 1
        Me.lnkRemoveDriver.TabStop = True
        Me.lnkRemoveDriver.Text = "Remove"
        Me.lnkRemoveDriver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddDriver
        '
        Me.lnkAddDriver.Location = New System.Drawing.Point(2, 4)
        Me.lnkAddDriver.Name = "lnkAddDriver"
        Me.lnkAddDriver.Size = New System.Drawing.Size(46, 16)
        Me.lnkAddDriver.TabIndex = 0
        Me.lnkAddDriver.TabStop = True
        Me.lnkAddDriver.Text = "Add"
        Me.lnkAddDriver.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwDrivers
        '
        Me.tflvwDrivers.CanSort = True
        Me.tflvwDrivers.CheckedColumnName = Nothing
        Me.tflvwDrivers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDrivers.FullRowSelect = True
        Me.tflvwDrivers.HideSelection = False
        Me.tflvwDrivers.Location = New System.Drawing.Point(8, 129)
        Me.tflvwDrivers.MultiSelect = False
        Me.tflvwDrivers.Name = "tflvwDrivers"
        Me.tflvwDrivers.Size = New System.Drawing.Size(374, 65)
        Me.tflvwDrivers.TabIndex = 3
        Me.tflvwDrivers.TFDefaultColumnWidths = ""
        Me.tflvwDrivers.UseCompatibleStateImageBehavior = False
        Me.tflvwDrivers.View = System.Windows.Forms.View.Details
        '
        'fraAssignments
        '
        Me.fraAssignments.Controls.Add(Me.lnkDriverLog)
        Me.fraAssignments.Controls.Add(Me.lblEquipment)
        Me.fraAssignments.Controls.Add(Me.lblDrivers)
        Me.fraAssignments.Controls.Add(Me.panEquipment)
        Me.fraAssignments.Controls.Add(Me.tflvwEquipment)
        Me.fraAssignments.Controls.Add(Me.tflvwDrivers)
        Me.fraAssignments.Controls.Add(Me.panDrivers)
        Me.fraAssignments.Controls.Add(Me.panQuickAddDriver)
        Me.fraAssignments.Controls.Add(Me.panQuickAddEquipment)
        Me.fraAssignments.Location = New System.Drawing.Point(8, 90)
        Me.fraAssignments.Name = "fraAssignments"
        Me.fraAssignments.Size = New System.Drawing.Size(450, 200)
        Me.fraAssignments.TabIndex = 24
        Me.fraAssignments.TabStop = False
        Me.fraAssignments.Text = "Assignments For Selected Stop(s)"
        '
        'lnkDriverLog
        '
        Me.lnkDriverLog.AutoSize = True
        Me.lnkDriverLog.Location = New System.Drawing.Point(55, 111)
        Me.lnkDriverLog.Name = "lnkDriverLog"
        Me.lnkDriverLog.Size = New System.Drawing.Size(48, 13)
        Me.lnkDriverLog.TabIndex = 1
        Me.lnkDriverLog.TabStop = True
        Me.lnkDriverLog.Text = "Log/Pay"
        Me.lnkDriverLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEquipment
        '
        Me.lblEquipment.AutoSize = True
        Me.lblEquipment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquipment.Location = New System.Drawing.Point(8, 20)
        Me.lblEquipment.Name = "lblEquipment"
        Me.lblEquipment.Size = New System.Drawing.Size(66, 13)
        Me.lblEquipment.TabIndex = 5
        Me.lblEquipment.Text = "Equipment"
        '
        'lblDrivers
        '
        Me.lblDrivers.AutoSize = True
        Me.lblDrivers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrivers.Location = New System.Drawing.Point(8, 111)
        Me.lblDrivers.Name = "lblDrivers"
        Me.lblDrivers.Size = New System.Drawing.Size(47, 13)
        Me.lblDrivers.TabIndex = 0
        Me.lblDrivers.Text = "Drivers"
        '
        'panEquipment
        '
        Me.panEquipment.Controls.Add(Me.lnkRemoveEquipment)
        Me.panEquipment.Controls.Add(Me.lnkAddEquipment)
        Me.panEquipment.Location = New System.Drawing.Point(386, 39)
        Me.panEquipment.Name = "panEquipment"
        Me.panEquipment.Size = New System.Drawing.Size(54, 51)
        Me.panEquipment.TabIndex = 7
        '
        'lnkRemoveEquipment
        '
        Me.lnkRemoveEquipment.Location = New System.Drawing.Point(3, 24)
        Me.lnkRemoveEquipment.Name = "lnkRemoveEquipment"
        Me.lnkRemoveEquipment.Size = New System.Drawing.Size(46, 16)
        Me.lnkRemoveEquipment.TabIndex = 1
        Me.lnkRemoveEquipment.TabStop = True
        Me.lnkRemoveEquipment.Text = "Remove"
        Me.lnkRemoveEquipment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddEquipment
        '
        Me.lnkAddEquipment.Location = New System.Drawing.Point(2, 4)
        Me.lnkAddEquipment.Name = "lnkAddEquipment"
        Me.lnkAddEquipment.Size = New System.Drawing.Size(46, 16)
        Me.lnkAddEquipment.TabIndex = 0
        Me.lnkAddEquipment.TabStop = True
        Me.lnkAddEquipment.Text = "Add"
        Me.lnkAddEquipment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwEquipment
        '
        Me.tflvwEquipment.CanSort = True
        Me.tflvwEquipment.CheckedColumnName = Nothing
        Me.tflvwEquipment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwEquipment.FullRowSelect = True
        Me.tflvwEquipment.HideSelection = False
        Me.tflvwEquipment.Location = New System.Drawing.Point(8, 39)
        Me.tflvwEquipment.MultiSelect = False
        Me.tflvwEquipment.Name = "tflvwEquipment"
        Me.tflvwEquipment.Size = New System.Drawing.Size(374, 65)
        Me.tflvwEquipment.TabIndex = 6
        Me.tflvwEquipment.TFDefaultColumnWidths = ""
        Me.tflvwEquipment.UseCompatibleStateImageBehavior = False
        Me.tflvwEquipment.View = System.Windows.Forms.View.Details
        '
        'panQuickAddDriver
        '
        Me.panQuickAddDriver.Controls.Add(Me.txtDriverNumber)
        Me.panQuickAddDriver.Controls.Add(Me.lblQuickAddDescription)
        Me.panQuickAddDriver.Controls.Add(Me.lblQuickAdd)
        Me.panQuickAddDriver.Location = New System.Drawing.Point(134, 106)
        Me.panQuickAddDriver.Name = "panQuickAddDriver"
        Me.panQuickAddDriver.Size = New System.Drawing.Size(248, 24)
        Me.panQuickAddDriver.TabIndex = 2
        '
        'txtDriverNumber
        '
        Me.txtDriverNumber.AlwaysReadOnly = False
        Me.txtDriverNumber.Location = New System.Drawing.Point(184, 4)
        Me.txtDriverNumber.Name = "txtDriverNumber"
        Me.txtDriverNumber.Size = New System.Drawing.Size(64, 20)
        Me.txtDriverNumber.TabIndex = 2
        '
        'lblQuickAddDescription
        '
        Me.lblQuickAddDescription.AutoSize = True
        Me.lblQuickAddDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickAddDescription.Location = New System.Drawing.Point(53, 4)
        Me.lblQuickAddDescription.Name = "lblQuickAddDescription"
        Me.lblQuickAddDescription.Size = New System.Drawing.Size(131, 12)
        Me.lblQuickAddDescription.TabIndex = 1
        Me.lblQuickAddDescription.Text = "(Enter number and press enter)"
        '
        'lblQuickAdd
        '
        Me.lblQuickAdd.AutoSize = True
        Me.lblQuickAdd.Location = New System.Drawing.Point(0, 4)
        Me.lblQuickAdd.Name = "lblQuickAdd"
        Me.lblQuickAdd.Size = New System.Drawing.Size(60, 13)
        Me.lblQuickAdd.TabIndex = 0
        Me.lblQuickAdd.Text = "Quick Add:"
        '
        'panQuickAddEquipment
        '
        Me.panQuickAddEquipment.Controls.Add(Me.txtEquipmentNumber)
        Me.panQuickAddEquipment.Controls.Add(Me.Label1)
        Me.panQuickAddEquipment.Controls.Add(Me.Label2)
        Me.panQuickAddEquipment.Location = New System.Drawing.Point(134, 18)
        Me.panQuickAddEquipment.Name = "panQuickAddEquipment"
        Me.panQuickAddEquipment.Size = New System.Drawing.Size(248, 24)
        Me.panQuickAddEquipment.TabIndex = 8
        '
        'txtEquipmentNumber
        '
        Me.txtEquipmentNumber.AlwaysReadOnly = False
        Me.txtEquipmentNumber.Location = New System.Drawing.Point(184, 2)
        Me.txtEquipmentNumber.Name = "txtEquipmentNumber"
        Me.txtEquipmentNumber.Size = New System.Drawing.Size(64, 20)
        Me.txtEquipmentNumber.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "(Enter number and press enter)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(0, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Quick Add:"
        '
        'fraStops
        '
        Me.fraStops.Controls.Add(Me.tflvwLoadStops)
        Me.fraStops.Location = New System.Drawing.Point(8, 2)
        Me.fraStops.Name = "fraStops"
        Me.fraStops.Size = New System.Drawing.Size(450, 87)
        Me.fraStops.TabIndex = 1
        Me.fraStops.TabStop = False
        Me.fraStops.Text = "Select One or More Stops to View/Edit Assignments"
        '
        'tflvwLoadStops
        '
        Me.tflvwLoadStops.CanSort = True
        Me.tflvwLoadStops.CheckBoxes = True
        Me.tflvwLoadStops.CheckedColumnName = Nothing
        Me.tflvwLoadStops.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwLoadStops.FullRowSelect = True
        Me.tflvwLoadStops.HideSelection = False
        Me.tflvwLoadStops.Location = New System.Drawing.Point(8, 16)
        Me.tflvwLoadStops.MultiSelect = False
        Me.tflvwLoadStops.Name = "tflvwLoadStops"
        Me.tflvwLoadStops.Size = New System.Drawing.Size(432, 65)
        Me.tflvwLoadStops.TabIndex = 0
        Me.tflvwLoadStops.TFDefaultColumnWidths = ""
        Me.tflvwLoadStops.UseCompatibleStateImageBehavior = False
        Me.tflvwLoadStops.View = System.Windows.Forms.View.Details
        '
        'frmLoadAssign
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 294)
        Me.Controls.Add(Me.fraStops)
        Me.Controls.Add(Me.fraAssignments)
        Me.MinimumSize = New System.Drawing.Size(472, 328)
        Me.Name = "frmLoadAssign"
        Me.Text = "Assign Drivers/Equipment"
        Me.panDrivers.ResumeLayout(False)
        Me.fraAssignments.ResumeLayout(False)
        Me.fraAssignments.PerformLayout()
        Me.panEquipment.ResumeLayout(False)
        Me.panQuickAddDriver.ResumeLayout(False)
        Me.panQuickAddDriver.PerformLayout()
        Me.panQuickAddEquipment.ResumeLayout(False)
        Me.panQuickAddEquipment.PerformLayout()
        Me.fraStops.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblDrivers As System.Windows.Forms.Label
    Friend WithEvents lnkDriverLog As System.Windows.Forms.LinkLabel
    Friend WithEvents fraStops As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwLoadStops As PRILAVEX.ctlTFListview
    Friend WithEvents lnkRemoveDriver As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddDriver As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRemoveEquipment As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddEquipment As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwDrivers As PRILAVEX.ctlTFListview
    Friend WithEvents tflvwEquipment As PRILAVEX.ctlTFListview
    Friend WithEvents panDrivers As System.Windows.Forms.Panel
    Friend WithEvents fraAssignments As System.Windows.Forms.GroupBox
    Friend WithEvents lblEquipment As System.Windows.Forms.Label
    Friend WithEvents panEquipment As System.Windows.Forms.Panel
    Friend WithEvents panQuickAddDriver As System.Windows.Forms.Panel
    Public WithEvents txtDriverNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblQuickAddDescription As System.Windows.Forms.Label
    Friend WithEvents lblQuickAdd As System.Windows.Forms.Label
    Friend WithEvents panQuickAddEquipment As System.Windows.Forms.Panel
    Public WithEvents txtEquipmentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
