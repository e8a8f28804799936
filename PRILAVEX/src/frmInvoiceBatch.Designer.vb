<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceBatch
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabResults = New System.Windows.Forms.TabControl()
        Me.pagInvoices = New System.Windows.Forms.TabPage()
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview()
        Me.pagErrors = New System.Windows.Forms.TabPage()
        Me.tflvwErrors = New PRILAVEX.ctlTFListview()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.txtInvoiceType = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInvoiceBatchID = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCreatedDate = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFirstInvoiceNumber = New PRILAVEX.ctlTFTextBox()
        Me.lblInvoiceNumber = New System.Windows.Forms.Label()
        Me.txtBatchStatus = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLastInvoiceNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabResults.SuspendLayout()
        Me.pagInvoices.SuspendLayout()
        Me.pagErrors.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.pagInvoices)
        Me.tabResults.Controls.Add(Me.pagErrors)
        Me.tabResults.Location = New System.Drawing.Point(7, 90)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.SelectedIndex = 0
        Me.tabResults.Size = New System.Drawing.Size(464, 192)
        Me.tabResults.TabIndex = 1
        '
        'pagInvoices
        '
        Me.pagInvoices.Controls.Add(Me.tflvwInvoices)
        Me.pagInvoices.Location = New System.Drawing.Point(4, 22)
        Me.pagInvoices.Name = "pagInvoices"
        Me.pagInvoices.Size = New System.Drawing.Size(456, 166)
        Me.pagInvoices.TabIndex = 0
        Me.pagInvoices.Text = "Invoices"
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 8)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(440, 152)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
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
        Me.tflvwErrors.UseCompatibleStateImageBehavior = False
        Me.tflvwErrors.View = System.Windows.Forms.View.Details
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.txtInvoiceType)
        Me.fraMain.Controls.Add(Me.Label4)
        Me.fraMain.Controls.Add(Me.txtInvoiceBatchID)
        Me.fraMain.Controls.Add(Me.Label6)
        Me.fraMain.Controls.Add(Me.txtCreatedDate)
        Me.fraMain.Controls.Add(Me.Label5)
        Me.fraMain.Controls.Add(Me.txtFirstInvoiceNumber)
        Me.fraMain.Controls.Add(Me.lblInvoiceNumber)
        Me.fraMain.Controls.Add(Me.txtBatchStatus)
        Me.fraMain.Controls.Add(Me.Label1)
        Me.fraMain.Controls.Add(Me.txtLastInvoiceNumber)
        Me.fraMain.Controls.Add(Me.Label2)
        Me.fraMain.Location = New System.Drawing.Point(7, 3)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(464, 84)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'txtInvoiceType
        '
        Me.txtInvoiceType.AlwaysReadOnly = True
        Me.txtInvoiceType.Location = New System.Drawing.Point(244, 11)
        Me.txtInvoiceType.Name = "txtInvoiceType"
        Me.txtInvoiceType.ReadOnly = True
        Me.txtInvoiceType.Size = New System.Drawing.Size(52, 19)
        Me.txtInvoiceType.TabIndex = 7
        Me.txtInvoiceType.TabStop = False
        Me.txtInvoiceType.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(188, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Type:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtInvoiceBatchID
        '
        Me.txtInvoiceBatchID.AlwaysReadOnly = True
        Me.txtInvoiceBatchID.Location = New System.Drawing.Point(80, 11)
        Me.txtInvoiceBatchID.Name = "txtInvoiceBatchID"
        Me.txtInvoiceBatchID.ReadOnly = True
        Me.txtInvoiceBatchID.Size = New System.Drawing.Size(96, 19)
        Me.txtInvoiceBatchID.TabIndex = 1
        Me.txtInvoiceBatchID.TabStop = False
        Me.txtInvoiceBatchID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Inv Batch ID:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCreatedDate
        '
        Me.txtCreatedDate.AlwaysReadOnly = True
        Me.txtCreatedDate.Location = New System.Drawing.Point(244, 59)
        Me.txtCreatedDate.Name = "txtCreatedDate"
        Me.txtCreatedDate.ReadOnly = True
        Me.txtCreatedDate.Size = New System.Drawing.Size(120, 19)
        Me.txtCreatedDate.TabIndex = 11
        Me.txtCreatedDate.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Created:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFirstInvoiceNumber
        '
        Me.txtFirstInvoiceNumber.AlwaysReadOnly = True
        Me.txtFirstInvoiceNumber.Location = New System.Drawing.Point(80, 35)
        Me.txtFirstInvoiceNumber.Name = "txtFirstInvoiceNumber"
        Me.txtFirstInvoiceNumber.ReadOnly = True
        Me.txtFirstInvoiceNumber.Size = New System.Drawing.Size(96, 19)
        Me.txtFirstInvoiceNumber.TabIndex = 3
        Me.txtFirstInvoiceNumber.TabStop = False
        Me.txtFirstInvoiceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInvoiceNumber
        '
        Me.lblInvoiceNumber.AutoSize = True
        Me.lblInvoiceNumber.Location = New System.Drawing.Point(8, 35)
        Me.lblInvoiceNumber.Name = "lblInvoiceNumber"
        Me.lblInvoiceNumber.Size = New System.Drawing.Size(55, 13)
        Me.lblInvoiceNumber.TabIndex = 2
        Me.lblInvoiceNumber.Text = "Invoice #:"
        Me.lblInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBatchStatus
        '
        Me.txtBatchStatus.AlwaysReadOnly = True
        Me.txtBatchStatus.Location = New System.Drawing.Point(244, 35)
        Me.txtBatchStatus.Name = "txtBatchStatus"
        Me.txtBatchStatus.ReadOnly = True
        Me.txtBatchStatus.Size = New System.Drawing.Size(120, 19)
        Me.txtBatchStatus.TabIndex = 9
        Me.txtBatchStatus.TabStop = False
        Me.txtBatchStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(188, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLastInvoiceNumber
        '
        Me.txtLastInvoiceNumber.AlwaysReadOnly = True
        Me.txtLastInvoiceNumber.Location = New System.Drawing.Point(80, 59)
        Me.txtLastInvoiceNumber.Name = "txtLastInvoiceNumber"
        Me.txtLastInvoiceNumber.ReadOnly = True
        Me.txtLastInvoiceNumber.Size = New System.Drawing.Size(96, 19)
        Me.txtLastInvoiceNumber.TabIndex = 5
        Me.txtLastInvoiceNumber.TabStop = False
        Me.txtLastInvoiceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "through:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmInvoiceBatch
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(480, 290)
        Me.Controls.Add(Me.fraMain)
        Me.Controls.Add(Me.tabResults)
        Me.Name = "frmInvoiceBatch"
        Me.Text = "Invoice Batch"
        Me.tabResults.ResumeLayout(False)
        Me.pagInvoices.ResumeLayout(False)
        Me.pagErrors.ResumeLayout(False)
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabResults As System.Windows.Forms.TabControl
    Friend WithEvents pagInvoices As System.Windows.Forms.TabPage
    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents pagErrors As System.Windows.Forms.TabPage
    Friend WithEvents tflvwErrors As PRILAVEX.ctlTFListview
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents txtInvoiceType As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceBatchID As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCreatedDate As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFirstInvoiceNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents lblInvoiceNumber As System.Windows.Forms.Label
    Friend WithEvents txtBatchStatus As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLastInvoiceNumber As ctlTFTextBox
    Friend WithEvents Label2 As Label
End Class
