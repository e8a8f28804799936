Partial Class frmAPTransactionPrintBatch
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPrintedDate As ctlTFTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrintedUserName As ctlTFTextBox
    Friend WithEvents txtAPTransactionPrintBatchID As ctlTFTextBox
    Friend WithEvents tflvwAPTransactions As ctlTFListview
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtAPTransactionPrintBatchID = New ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrintedDate = New ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPrintedUserName = New ctlTFTextBox()
        Me.tflvwAPTransactions = New ctlTFListview()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtAPTransactionPrintBatchID)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtPrintedDate)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtPrintedUserName)
        Me.fraMain.Location = New System.Drawing.Point(8, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(464, 61)
        Me.fraMain.TabIndex = 2
        Me.fraMain.TabStop = False
        '
        'txtAPTransactionPrintBatchID
        '
        Me.txtAPTransactionPrintBatchID.AlwaysReadOnly = True
        Me.txtAPTransactionPrintBatchID.AutoSize = False
        Me.txtAPTransactionPrintBatchID.Location = New System.Drawing.Point(80, 11)
        Me.txtAPTransactionPrintBatchID.Name = "txtAPTransactionPrintBatchID"
        Me.txtAPTransactionPrintBatchID.ReadOnly = True
        Me.txtAPTransactionPrintBatchID.Size = New System.Drawing.Size(96, 19)
        Me.txtAPTransactionPrintBatchID.TabIndex = 1
        Me.txtAPTransactionPrintBatchID.TabStop = False
        Me.txtAPTransactionPrintBatchID.Text = ""
        Me.txtAPTransactionPrintBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Print Batch:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrintedDate
        '
        Me.txtPrintedDate.AlwaysReadOnly = True
        Me.txtPrintedDate.AutoSize = False
        Me.txtPrintedDate.Location = New System.Drawing.Point(80, 32)
        Me.txtPrintedDate.Name = "txtPrintedDate"
        Me.txtPrintedDate.ReadOnly = True
        Me.txtPrintedDate.Size = New System.Drawing.Size(96, 19)
        Me.txtPrintedDate.TabIndex = 11
        Me.txtPrintedDate.TabStop = False
        Me.txtPrintedDate.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Printed Date:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "User Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPrintedUserName
        '
        Me.txtPrintedUserName.AlwaysReadOnly = True
        Me.txtPrintedUserName.AutoSize = False
        Me.txtPrintedUserName.Location = New System.Drawing.Point(256, 32)
        Me.txtPrintedUserName.Name = "txtPrintedUserName"
        Me.txtPrintedUserName.ReadOnly = True
        Me.txtPrintedUserName.Size = New System.Drawing.Size(120, 19)
        Me.txtPrintedUserName.TabIndex = 9
        Me.txtPrintedUserName.TabStop = False
        Me.txtPrintedUserName.Text = ""
        Me.txtPrintedUserName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tflvwAPTransactions
        '
        Me.tflvwAPTransactions.CanSort = True
        Me.tflvwAPTransactions.CheckedColumnName = Nothing
        Me.tflvwAPTransactions.FullRowSelect = True
        Me.tflvwAPTransactions.HideSelection = False
        Me.tflvwAPTransactions.Location = New System.Drawing.Point(8, 70)
        Me.tflvwAPTransactions.MultiSelect = False
        Me.tflvwAPTransactions.Name = "tflvwAPTransactions"
        Me.tflvwAPTransactions.Size = New System.Drawing.Size(464, 152)
        Me.tflvwAPTransactions.TabIndex = 1
        Me.tflvwAPTransactions.TFDefaultColumnWidths = ""
        Me.tflvwAPTransactions.View = System.Windows.Forms.View.Details
        '
        'frmAPTransactionPrintBatch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 238)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tflvwAPTransactions)
        Me.MinimumSize = New System.Drawing.Size(488, 272)
        Me.Name = "frmAPTransactionPrintBatch"
        Me.Text = "A/P Check Print Set"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
