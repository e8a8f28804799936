Partial Class frmAPTransactionBatch
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCreatedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBatchStatus As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents pagErrors As System.Windows.Forms.TabPage
    Friend WithEvents tflvwErrors As PRILAVEX.ctlTFListview
    Friend WithEvents txtAPTransactionBatchID As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtFirstPaymentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtLastPaymentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents pagAPTransactions As System.Windows.Forms.TabPage
    Friend WithEvents tflvwAPTransactions As PRILAVEX.ctlTFListview
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtAPTransactionBatchID = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCreatedDate = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFirstPaymentNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBatchStatus = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLastPaymentNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabResults = New System.Windows.Forms.TabControl()
        Me.pagAPTransactions = New System.Windows.Forms.TabPage()
        Me.tflvwAPTransactions = New PRILAVEX.ctlTFListview()
        Me.pagErrors = New System.Windows.Forms.TabPage()
        Me.tflvwErrors = New PRILAVEX.ctlTFListview()
        Me.fraMain.SuspendLayout()
        Me.tabResults.SuspendLayout()
        Me.pagAPTransactions.SuspendLayout()
        Me.pagErrors.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtAPTransactionBatchID)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtFirstPaymentNumber)
        Me.fraMain.Controls.Add(Me.Label3)
        Me.fraMain.Controls.Add(Me.txtBatchStatus)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtLastPaymentNumber)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(464, 84)
        Me.fraMain.TabIndex = 2
        Me.fraMain.TabStop = False
        '
        'txtAPTransactionBatchID
        '
        Me.txtAPTransactionBatchID.AlwaysReadOnly = True
        Me.txtAPTransactionBatchID.AutoSize = False
        Me.txtAPTransactionBatchID.Location = New System.Drawing.Point(80, 11)
        Me.txtAPTransactionBatchID.Name = "txtAPTransactionBatchID"
        Me.txtAPTransactionBatchID.ReadOnly = True
        Me.txtAPTransactionBatchID.Size = New System.Drawing.Size(96, 19)
        Me.txtAPTransactionBatchID.TabIndex = 1
        Me.txtAPTransactionBatchID.TabStop = False
        Me.txtAPTransactionBatchID.Text = ""
        Me.txtAPTransactionBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Check Set:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.AutoSize = False
        Me.txtCreatedDate.Location = New System.Drawing.Point(244, 59)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(120, 19)
        Me.txtCreatedDate.TabIndex = 11
        Me.txtCreatedDate.TabStop = False
        Me.txtCreatedDate.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Created:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFirstPaymentNumber
        '
        Me.txtFirstPaymentNumber.AlwaysReadOnly = True
        Me.txtFirstPaymentNumber.AutoSize = False
        Me.txtFirstPaymentNumber.Location = New System.Drawing.Point(80, 35)
        Me.txtFirstPaymentNumber.Name = "txtFirstPaymentNumber"
        Me.txtFirstPaymentNumber.ReadOnly = True
        Me.txtFirstPaymentNumber.Size = New System.Drawing.Size(96, 19)
        Me.txtFirstPaymentNumber.TabIndex = 3
        Me.txtFirstPaymentNumber.TabStop = False
        Me.txtFirstPaymentNumber.Text = ""
        Me.txtFirstPaymentNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Check #:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBatchStatus
        '
        Me.txtBatchStatus.AlwaysReadOnly = True
        Me.txtBatchStatus.AutoSize = False
        Me.txtBatchStatus.Location = New System.Drawing.Point(244, 35)
        Me.txtBatchStatus.Name = "txtBatchStatus"
        Me.txtBatchStatus.ReadOnly = True
        Me.txtBatchStatus.Size = New System.Drawing.Size(120, 19)
        Me.txtBatchStatus.TabIndex = 9
        Me.txtBatchStatus.TabStop = False
        Me.txtBatchStatus.Text = ""
        Me.txtBatchStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(188, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLastPaymentNumber
        '
        Me.txtLastPaymentNumber.AlwaysReadOnly = True
        Me.txtLastPaymentNumber.AutoSize = False
        Me.txtLastPaymentNumber.Location = New System.Drawing.Point(80, 59)
        Me.txtLastPaymentNumber.Name = "txtLastPaymentNumber"
        Me.txtLastPaymentNumber.ReadOnly = True
        Me.txtLastPaymentNumber.Size = New System.Drawing.Size(96, 19)
        Me.txtLastPaymentNumber.TabIndex = 5
        Me.txtLastPaymentNumber.TabStop = False
        Me.txtLastPaymentNumber.Text = ""
        Me.txtLastPaymentNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "through:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.pagAPTransactions)
        Me.tabResults.Controls.Add(Me.pagErrors)
        Me.tabResults.Location = New System.Drawing.Point(8, 88)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.SelectedIndex = 0
        Me.tabResults.Size = New System.Drawing.Size(464, 192)
        Me.tabResults.TabIndex = 3
        '
        'pagAPTransactions
        '
        Me.pagAPTransactions.Controls.Add(Me.tflvwAPTransactions)
        Me.pagAPTransactions.Location = New System.Drawing.Point(4, 22)
        Me.pagAPTransactions.Name = "pagAPTransactions"
        Me.pagAPTransactions.Size = New System.Drawing.Size(456, 166)
        Me.pagAPTransactions.TabIndex = 0
        Me.pagAPTransactions.Text = "Checks"
        '
        'tflvwAPTransactions
        '
        Me.tflvwAPTransactions.CanSort = True
        Me.tflvwAPTransactions.CheckedColumnName = Nothing
        Me.tflvwAPTransactions.FullRowSelect = True
        Me.tflvwAPTransactions.HideSelection = False
        Me.tflvwAPTransactions.Location = New System.Drawing.Point(8, 8)
        Me.tflvwAPTransactions.MultiSelect = False
        Me.tflvwAPTransactions.Name = "tflvwAPTransactions"
        Me.tflvwAPTransactions.Size = New System.Drawing.Size(440, 152)
        Me.tflvwAPTransactions.TabIndex = 0
        Me.tflvwAPTransactions.TFDefaultColumnWidths = ""
        Me.tflvwAPTransactions.View = System.Windows.Forms.View.Details
        '
        'pagErrors
        '
        Me.pagErrors.Controls.Add(Me.tflvwErrors)
        Me.pagErrors.Location = New System.Drawing.Point(4, 22)
        Me.pagErrors.Name = "pagErrors"
        Me.pagErrors.Size = New System.Drawing.Size(456, 166)
        Me.pagErrors.TabIndex = 1
        Me.pagErrors.Text = "Errors"
        Me.pagErrors.Visible = False
        '
        'tflvwErrors
        '
        Me.tflvwErrors.CanSort = True
        Me.tflvwErrors.CheckedColumnName = Nothing
        Me.tflvwErrors.FullRowSelect = True
        Me.tflvwErrors.HideSelection = False
        Me.tflvwErrors.Location = New System.Drawing.Point(8, 8)
        Me.tflvwErrors.MultiSelect = False
        Me.tflvwErrors.Name = "tflvwErrors"
        Me.tflvwErrors.Size = New System.Drawing.Size(440, 152)
        Me.tflvwErrors.TabIndex = 0
        Me.tflvwErrors.TFDefaultColumnWidths = ""
        Me.tflvwErrors.View = System.Windows.Forms.View.Details
        '
        'frmAPTransactionBatch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 286)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tabResults)
        Me.Name = "frmAPTransactionBatch"
        Me.Text = "A/P Check Set"
        Me.fraMain.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        Me.pagAPTransactions.ResumeLayout(False)
        Me.pagErrors.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
