<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBidStops
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkDistance = New System.Windows.Forms.LinkLabel()
        Me.tflvwDropoffs = New ctlTFListview()
        Me.tfdecMileage = New ctlTFDecimal()
        Me.fraDropoffs = New System.Windows.Forms.GroupBox()
        Me.tflvwPickups = New ctlTFListview()
        Me.fraPickups = New System.Windows.Forms.GroupBox()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.fraDropoffs.SuspendLayout()
        Me.fraPickups.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkDistance
        '
        Me.lnkDistance.AutoSize = True
        Me.lnkDistance.Location = New System.Drawing.Point(14, 276)
        Me.lnkDistance.Name = "lnkDistance"
        Me.lnkDistance.Size = New System.Drawing.Size(47, 13)
        Me.lnkDistance.TabIndex = 8
        Me.lnkDistance.TabStop = True
        Me.lnkDistance.Text = "Mileage:"
        '
        'tflvwDropoffs
        '
        Me.tflvwDropoffs.CanSort = True
        Me.tflvwDropoffs.CheckBoxes = True
        Me.tflvwDropoffs.CheckedColumnName = Nothing
        Me.tflvwDropoffs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwDropoffs.FullRowSelect = True
        Me.tflvwDropoffs.HideSelection = False
        Me.tflvwDropoffs.Location = New System.Drawing.Point(8, 16)
        Me.tflvwDropoffs.MultiSelect = False
        Me.tflvwDropoffs.Name = "tflvwDropoffs"
        Me.tflvwDropoffs.Size = New System.Drawing.Size(480, 104)
        Me.tflvwDropoffs.TabIndex = 0
        Me.tflvwDropoffs.TFDefaultColumnWidths = ""
        Me.tflvwDropoffs.UseCompatibleStateImageBehavior = False
        Me.tflvwDropoffs.View = System.Windows.Forms.View.Details
        '
        'tfdecMileage
        '
        Me.tfdecMileage.AlwaysReadOnly = False
        Me.tfdecMileage.ClearOnZero = False
        Me.tfdecMileage.DecimalCharacter = "."
        Me.tfdecMileage.Location = New System.Drawing.Point(67, 273)
        Me.tfdecMileage.Name = "tfdecMileage"
        Me.tfdecMileage.NumberOfDecimals = 1
        Me.tfdecMileage.Size = New System.Drawing.Size(74, 20)
        Me.tfdecMileage.TabIndex = 9
        Me.tfdecMileage.Text = "0.0"
        Me.tfdecMileage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMileage.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'fraDropoffs
        '
        Me.fraDropoffs.Controls.Add(Me.tflvwDropoffs)
        Me.fraDropoffs.Location = New System.Drawing.Point(4, 140)
        Me.fraDropoffs.Name = "fraDropoffs"
        Me.fraDropoffs.Size = New System.Drawing.Size(504, 128)
        Me.fraDropoffs.TabIndex = 7
        Me.fraDropoffs.TabStop = False
        Me.fraDropoffs.Text = "Select a destination for this bid"
        '
        'tflvwPickups
        '
        Me.tflvwPickups.CanSort = True
        Me.tflvwPickups.CheckBoxes = True
        Me.tflvwPickups.CheckedColumnName = Nothing
        Me.tflvwPickups.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwPickups.FullRowSelect = True
        Me.tflvwPickups.HideSelection = False
        Me.tflvwPickups.Location = New System.Drawing.Point(8, 16)
        Me.tflvwPickups.MultiSelect = False
        Me.tflvwPickups.Name = "tflvwPickups"
        Me.tflvwPickups.Size = New System.Drawing.Size(480, 104)
        Me.tflvwPickups.TabIndex = 0
        Me.tflvwPickups.TFDefaultColumnWidths = ""
        Me.tflvwPickups.UseCompatibleStateImageBehavior = False
        Me.tflvwPickups.View = System.Windows.Forms.View.Details
        '
        'fraPickups
        '
        Me.fraPickups.Controls.Add(Me.tflvwPickups)
        Me.fraPickups.Location = New System.Drawing.Point(4, 4)
        Me.fraPickups.Name = "fraPickups"
        Me.fraPickups.Size = New System.Drawing.Size(504, 128)
        Me.fraPickups.TabIndex = 6
        Me.fraPickups.TabStop = False
        Me.fraPickups.Text = "Select origin for this bid"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(468, 276)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 11
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(436, 276)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(22, 13)
        Me.lnkOk.TabIndex = 10
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "OK"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmBidStops
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 296)
        Me.Controls.Add(Me.lnkDistance)
        Me.Controls.Add(Me.tfdecMileage)
        Me.Controls.Add(Me.fraDropoffs)
        Me.Controls.Add(Me.fraPickups)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.MinimumSize = New System.Drawing.Size(521, 330)
        Me.Name = "frmBidStops"
        Me.Text = "Select origin/destination"
        Me.fraDropoffs.ResumeLayout(False)
        Me.fraPickups.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkDistance As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwDropoffs As ctlTFListview
    Friend WithEvents tfdecMileage As ctlTFDecimal
    Friend WithEvents fraDropoffs As System.Windows.Forms.GroupBox
    Friend WithEvents tflvwPickups As ctlTFListview
    Friend WithEvents fraPickups As System.Windows.Forms.GroupBox
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
End Class
