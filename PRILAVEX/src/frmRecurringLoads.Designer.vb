<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecurringLoads
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tflvwRecurringLoads As PRILAVEX.ctlTFListview
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtNumberOfLoadsToCreate As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents tfdecLoadID As PRILAVEX.ctlTFDecimal
    Friend WithEvents lnkLoadID As System.Windows.Forms.LinkLabel
    Friend WithEvents chkCopyCarrier As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyDates As System.Windows.Forms.CheckBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwRecurringLoads = New PRILAVEX.ctlTFListview
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.chkCopyDates = New System.Windows.Forms.CheckBox
        Me.chkCopyCarrier = New System.Windows.Forms.CheckBox
        Me.txtNumberOfLoadsToCreate = New PRILAVEX.ctlTFDecimal
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtComments = New PRILAVEX.ctlTFTextBox
        Me.lblComments = New System.Windows.Forms.Label
        Me.tfdecLoadID = New PRILAVEX.ctlTFDecimal
        Me.lnkLoadID = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwRecurringLoads
        '
        Me.tflvwRecurringLoads.CanSort = True
        Me.tflvwRecurringLoads.CheckedColumnName = Nothing
        Me.tflvwRecurringLoads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwRecurringLoads.FullRowSelect = True
        Me.tflvwRecurringLoads.HideSelection = False
        Me.tflvwRecurringLoads.Location = New System.Drawing.Point(8, 8)
        Me.tflvwRecurringLoads.MultiSelect = False
        Me.tflvwRecurringLoads.Name = "tflvwRecurringLoads"
        Me.tflvwRecurringLoads.Size = New System.Drawing.Size(416, 120)
        Me.tflvwRecurringLoads.TabIndex = 0
        Me.tflvwRecurringLoads.TFDefaultColumnWidths = ""
        Me.tflvwRecurringLoads.UseCompatibleStateImageBehavior = False
        Me.tflvwRecurringLoads.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkCopyDates)
        Me.fraMain.Controls.Add(Me.chkCopyCarrier)
        Me.fraMain.Controls.Add(Me.txtNumberOfLoadsToCreate)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtComments)
        Me.fraMain.Controls.Add(Me.lblComments)
        Me.fraMain.Controls.Add(Me.tfdecLoadID)
        Me.fraMain.Controls.Add(Me.lnkLoadID)
        Me.fraMain.Location = New System.Drawing.Point(8, 144)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(416, 120)
        Me.fraMain.TabIndex = 1
        Me.fraMain.TabStop = False
        '
        'chkCopyDates
        '
        Me.chkCopyDates.Location = New System.Drawing.Point(224, 40)
        Me.chkCopyDates.Name = "chkCopyDates"
        Me.chkCopyDates.Size = New System.Drawing.Size(184, 18)
        Me.chkCopyDates.TabIndex = 5
        Me.chkCopyDates.Text = "Copy pickup and delivery dates"
        '
        'chkCopyCarrier
        '
        Me.chkCopyCarrier.Location = New System.Drawing.Point(72, 40)
        Me.chkCopyCarrier.Name = "chkCopyCarrier"
        Me.chkCopyCarrier.Size = New System.Drawing.Size(144, 18)
        Me.chkCopyCarrier.TabIndex = 4
        Me.chkCopyCarrier.Text = "Copy carrier information"
        '
        'txtNumberOfLoadsToCreate
        '
        Me.txtNumberOfLoadsToCreate.AlwaysReadOnly = False
        Me.txtNumberOfLoadsToCreate.ClearOnZero = False
        Me.txtNumberOfLoadsToCreate.DecimalCharacter = "."
        Me.txtNumberOfLoadsToCreate.Location = New System.Drawing.Point(360, 16)
        Me.txtNumberOfLoadsToCreate.Name = "txtNumberOfLoadsToCreate"
        Me.txtNumberOfLoadsToCreate.NumberOfDecimals = 0
        Me.txtNumberOfLoadsToCreate.Size = New System.Drawing.Size(48, 19)
        Me.txtNumberOfLoadsToCreate.TabIndex = 3
        Me.txtNumberOfLoadsToCreate.Text = "1"
        Me.txtNumberOfLoadsToCreate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(168, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Maximum number of loads to create:"
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.AlwaysReadOnly = False
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(72, 64)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(336, 48)
        Me.txtComments.TabIndex = 7
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.Location = New System.Drawing.Point(8, 64)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(59, 13)
        Me.lblComments.TabIndex = 6
        Me.lblComments.Text = "Comments:"
        '
        'tfdecLoadID
        '
        Me.tfdecLoadID.AcceptsReturn = True
        Me.tfdecLoadID.AlwaysReadOnly = False
        Me.tfdecLoadID.BackColor = System.Drawing.SystemColors.Window
        Me.tfdecLoadID.ClearOnZero = True
        Me.tfdecLoadID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tfdecLoadID.DecimalCharacter = "."
        Me.tfdecLoadID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tfdecLoadID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tfdecLoadID.Location = New System.Drawing.Point(72, 16)
        Me.tfdecLoadID.MaxLength = 0
        Me.tfdecLoadID.Name = "tfdecLoadID"
        Me.tfdecLoadID.NumberOfDecimals = 0
        Me.tfdecLoadID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tfdecLoadID.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tfdecLoadID.Size = New System.Drawing.Size(88, 19)
        Me.tfdecLoadID.TabIndex = 1
        Me.tfdecLoadID.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lnkLoadID
        '
        Me.lnkLoadID.AutoSize = True
        Me.lnkLoadID.Location = New System.Drawing.Point(8, 16)
        Me.lnkLoadID.Name = "lnkLoadID"
        Me.lnkLoadID.Size = New System.Drawing.Size(48, 13)
        Me.lnkLoadID.TabIndex = 0
        Me.lnkLoadID.TabStop = True
        Me.lnkLoadID.Text = "Load ID:"
        '
        'frmRecurringLoads
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(432, 270)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tflvwRecurringLoads)
        Me.MinimumSize = New System.Drawing.Size(440, 304)
        Me.Name = "frmRecurringLoads"
        Me.Text = "Recurring Loads"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
