<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoiceSalesReps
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

    Friend WithEvents fraSalesReps As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeleteSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwSalesReps As PRILAVEX.ctlTFListview
    Friend WithEvents panSalesReps As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraSalesReps = New System.Windows.Forms.GroupBox
        Me.panSalesReps = New System.Windows.Forms.Panel
        Me.lnkDeleteSalesRep = New System.Windows.Forms.LinkLabel
        Me.lnkEditSalesRep = New System.Windows.Forms.LinkLabel
        Me.lnkAddSalesRep = New System.Windows.Forms.LinkLabel
        Me.tflvwSalesReps = New PRILAVEX.ctlTFListview
        Me.fraSalesReps.SuspendLayout()
        Me.panSalesReps.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSalesReps
        '
        Me.fraSalesReps.Controls.Add(Me.panSalesReps)
        Me.fraSalesReps.Controls.Add(Me.tflvwSalesReps)
        Me.fraSalesReps.Location = New System.Drawing.Point(7, 4)
        Me.fraSalesReps.Name = "fraSalesReps"
        Me.fraSalesReps.Size = New System.Drawing.Size(416, 144)
        Me.fraSalesReps.TabIndex = 2
        Me.fraSalesReps.TabStop = False
        Me.fraSalesReps.Text = "Sales Reps/Commissions"
        '
        'panSalesReps
        '
        Me.panSalesReps.Controls.Add(Me.lnkDeleteSalesRep)
        Me.panSalesReps.Controls.Add(Me.lnkEditSalesRep)
        Me.panSalesReps.Controls.Add(Me.lnkAddSalesRep)
        Me.panSalesReps.Location = New System.Drawing.Point(357, 16)
        Me.panSalesReps.Name = "panSalesReps"
        Me.panSalesReps.Size = New System.Drawing.Size(56, 80)
        Me.panSalesReps.TabIndex = 0
        '
        'lnkDeleteSalesRep
        '
        Me.lnkDeleteSalesRep.Location = New System.Drawing.Point(6, 56)
        Me.lnkDeleteSalesRep.Name = "lnkDeleteSalesRep"
        Me.lnkDeleteSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkDeleteSalesRep.TabIndex = 2
        Me.lnkDeleteSalesRep.TabStop = True
        Me.lnkDeleteSalesRep.Text = "Delete"
        Me.lnkDeleteSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEditSalesRep
        '
        Me.lnkEditSalesRep.Location = New System.Drawing.Point(6, 32)
        Me.lnkEditSalesRep.Name = "lnkEditSalesRep"
        Me.lnkEditSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkEditSalesRep.TabIndex = 1
        Me.lnkEditSalesRep.TabStop = True
        Me.lnkEditSalesRep.Text = "Edit"
        Me.lnkEditSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAddSalesRep
        '
        Me.lnkAddSalesRep.Location = New System.Drawing.Point(6, 8)
        Me.lnkAddSalesRep.Name = "lnkAddSalesRep"
        Me.lnkAddSalesRep.Size = New System.Drawing.Size(44, 16)
        Me.lnkAddSalesRep.TabIndex = 0
        Me.lnkAddSalesRep.TabStop = True
        Me.lnkAddSalesRep.Text = "Add"
        Me.lnkAddSalesRep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwSalesReps
        '
        Me.tflvwSalesReps.CanSort = True
        Me.tflvwSalesReps.CheckedColumnName = Nothing
        Me.tflvwSalesReps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwSalesReps.FullRowSelect = True
        Me.tflvwSalesReps.HideSelection = False
        Me.tflvwSalesReps.Location = New System.Drawing.Point(8, 16)
        Me.tflvwSalesReps.MultiSelect = False
        Me.tflvwSalesReps.Name = "tflvwSalesReps"
        Me.tflvwSalesReps.Size = New System.Drawing.Size(344, 120)
        Me.tflvwSalesReps.TabIndex = 0
        Me.tflvwSalesReps.View = System.Windows.Forms.View.Details
        '
        'frmLoadInvoiceSalesReps
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(428, 155)
        Me.Controls.Add(Me.fraSalesReps)
        Me.MinimumSize = New System.Drawing.Size(350, 189)
        Me.Name = "frmLoadInvoiceSalesReps"
        Me.Text = "Sales Reps"
        Me.fraSalesReps.ResumeLayout(False)
        Me.panSalesReps.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
