<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadStopOrderItems
    Inherits PRILAVEX.frmTFBase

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
        Me.txtContainerNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tflvwLoadStopOrderItems = New PRILAVEX.ctlTFListview()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancelUpdate = New System.Windows.Forms.LinkLabel()
        Me.lnkUpdate = New System.Windows.Forms.LinkLabel()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.panOkCancel = New System.Windows.Forms.Panel()
        Me.txtVIN = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panMain.SuspendLayout()
        Me.panOkCancel.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtContainerNumber
        '
        Me.txtContainerNumber.AlwaysReadOnly = False
        Me.txtContainerNumber.Location = New System.Drawing.Point(102, 3)
        Me.txtContainerNumber.Name = "txtContainerNumber"
        Me.txtContainerNumber.Size = New System.Drawing.Size(138, 20)
        Me.txtContainerNumber.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Container Number:"
        '
        'tflvwLoadStopOrderItems
        '
        Me.tflvwLoadStopOrderItems.CanSort = True
        Me.tflvwLoadStopOrderItems.CheckedColumnName = Nothing
        Me.tflvwLoadStopOrderItems.FullRowSelect = True
        Me.tflvwLoadStopOrderItems.HideSelection = False
        Me.tflvwLoadStopOrderItems.Location = New System.Drawing.Point(8, 8)
        Me.tflvwLoadStopOrderItems.MultiSelect = False
        Me.tflvwLoadStopOrderItems.Name = "tflvwLoadStopOrderItems"
        Me.tflvwLoadStopOrderItems.Size = New System.Drawing.Size(388, 111)
        Me.tflvwLoadStopOrderItems.TabIndex = 0
        Me.tflvwLoadStopOrderItems.TFDefaultColumnWidths = ""
        Me.tflvwLoadStopOrderItems.UseCompatibleStateImageBehavior = False
        Me.tflvwLoadStopOrderItems.View = System.Windows.Forms.View.Details
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(3, 25)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(45, 16)
        Me.lnkCancel.TabIndex = 1
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(3, 5)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(45, 16)
        Me.lnkOk.TabIndex = 0
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancelUpdate
        '
        Me.lnkCancelUpdate.AutoSize = True
        Me.lnkCancelUpdate.Location = New System.Drawing.Point(339, 6)
        Me.lnkCancelUpdate.Name = "lnkCancelUpdate"
        Me.lnkCancelUpdate.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancelUpdate.TabIndex = 5
        Me.lnkCancelUpdate.TabStop = True
        Me.lnkCancelUpdate.Text = "Cancel"
        '
        'lnkUpdate
        '
        Me.lnkUpdate.AutoSize = True
        Me.lnkUpdate.Location = New System.Drawing.Point(246, 6)
        Me.lnkUpdate.Name = "lnkUpdate"
        Me.lnkUpdate.Size = New System.Drawing.Size(87, 13)
        Me.lnkUpdate.TabIndex = 4
        Me.lnkUpdate.TabStop = True
        Me.lnkUpdate.Text = "Update Selected"
        '
        'panMain
        '
        Me.panMain.Controls.Add(Me.txtVIN)
        Me.panMain.Controls.Add(Me.Label1)
        Me.panMain.Controls.Add(Me.txtContainerNumber)
        Me.panMain.Controls.Add(Me.lnkUpdate)
        Me.panMain.Controls.Add(Me.lnkCancelUpdate)
        Me.panMain.Controls.Add(Me.Label10)
        Me.panMain.Location = New System.Drawing.Point(8, 120)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(388, 51)
        Me.panMain.TabIndex = 1
        '
        'panOkCancel
        '
        Me.panOkCancel.Controls.Add(Me.lnkOk)
        Me.panOkCancel.Controls.Add(Me.lnkCancel)
        Me.panOkCancel.Location = New System.Drawing.Point(398, 8)
        Me.panOkCancel.Name = "panOkCancel"
        Me.panOkCancel.Size = New System.Drawing.Size(50, 54)
        Me.panOkCancel.TabIndex = 2
        '
        'txtVIN
        '
        Me.txtVIN.AlwaysReadOnly = False
        Me.txtVIN.Location = New System.Drawing.Point(102, 27)
        Me.txtVIN.Name = "txtVIN"
        Me.txtVIN.Size = New System.Drawing.Size(277, 20)
        Me.txtVIN.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "VIN Number:"
        '
        'frmLoadStopOrderItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 173)
        Me.Controls.Add(Me.panOkCancel)
        Me.Controls.Add(Me.panMain)
        Me.Controls.Add(Me.tflvwLoadStopOrderItems)
        Me.MinimumSize = New System.Drawing.Size(460, 207)
        Me.Name = "frmLoadStopOrderItems"
        Me.Text = "Edit Containers"
        Me.panMain.ResumeLayout(False)
        Me.panMain.PerformLayout()
        Me.panOkCancel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtContainerNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tflvwLoadStopOrderItems As PRILAVEX.ctlTFListview
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancelUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents panMain As System.Windows.Forms.Panel
    Friend WithEvents panOkCancel As System.Windows.Forms.Panel
    Friend WithEvents txtVIN As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
