<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoicePrintBatch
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

    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInvoicePrintBatchID As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPrintedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtPrintedUserName As PRILAVEX.ctlTFTextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.txtInvoicePrintBatchID = New PRILAVEX.ctlTFTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPrintedDate = New PRILAVEX.ctlTFTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPrintedUserName = New PRILAVEX.ctlTFTextBox
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 72)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(464, 152)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtInvoicePrintBatchID)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtPrintedDate)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtPrintedUserName)
        Me.fraMain.Location = New System.Drawing.Point(7, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(464, 61)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'txtInvoicePrintBatchID
        '
        Me.txtInvoicePrintBatchID.AlwaysReadOnly = True
        Me.txtInvoicePrintBatchID.Location = New System.Drawing.Point(80, 11)
        Me.txtInvoicePrintBatchID.Name = "txtInvoicePrintBatchID"
        Me.txtInvoicePrintBatchID.ReadOnly = True
        Me.txtInvoicePrintBatchID.Size = New System.Drawing.Size(96, 19)
        Me.txtInvoicePrintBatchID.TabIndex = 1
        Me.txtInvoicePrintBatchID.TabStop = False
        Me.txtInvoicePrintBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Print Batch:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrintedDate
        '
        Me.txtPrintedDate.AlwaysReadOnly = True
        Me.txtPrintedDate.Location = New System.Drawing.Point(80, 32)
        Me.txtPrintedDate.Name = "txtPrintedDate"
        Me.txtPrintedDate.ReadOnly = True
        Me.txtPrintedDate.Size = New System.Drawing.Size(96, 19)
        Me.txtPrintedDate.TabIndex = 11
        Me.txtPrintedDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Printed Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "User Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrintedUserName
        '
        Me.txtPrintedUserName.AlwaysReadOnly = True
        Me.txtPrintedUserName.Location = New System.Drawing.Point(256, 32)
        Me.txtPrintedUserName.Name = "txtPrintedUserName"
        Me.txtPrintedUserName.ReadOnly = True
        Me.txtPrintedUserName.Size = New System.Drawing.Size(120, 19)
        Me.txtPrintedUserName.TabIndex = 9
        Me.txtPrintedUserName.TabStop = False
        Me.txtPrintedUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmInvoicePrintBatch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 238)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tflvwInvoices)
        Me.MinimumSize = New System.Drawing.Size(488, 272)
        Me.Name = "frmInvoicePrintBatch"
        Me.Text = "Invoice Print Set"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
