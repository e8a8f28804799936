<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintInvoice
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

    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents optPrintInvoices As System.Windows.Forms.RadioButton
    Friend WithEvents optConsolidatedInvoiceExtract As System.Windows.Forms.RadioButton
    Friend WithEvents optPrintIndividualFreightBills As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.optConsolidatedInvoiceExtract = New System.Windows.Forms.RadioButton()
        Me.optPrintInvoices = New System.Windows.Forms.RadioButton()
        Me.optPrintIndividualFreightBills = New System.Windows.Forms.RadioButton()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.lnkPrint = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.optConsolidatedInvoiceExtract)
        Me.fraMain.Controls.Add(Me.optPrintInvoices)
        Me.fraMain.Controls.Add(Me.optPrintIndividualFreightBills)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(216, 77)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'optConsolidatedInvoiceExtract
        '
        Me.optConsolidatedInvoiceExtract.Location = New System.Drawing.Point(15, 54)
        Me.optConsolidatedInvoiceExtract.Name = "optConsolidatedInvoiceExtract"
        Me.optConsolidatedInvoiceExtract.Size = New System.Drawing.Size(180, 17)
        Me.optConsolidatedInvoiceExtract.TabIndex = 6
        Me.optConsolidatedInvoiceExtract.Text = "Create CSV Extract"
        '
        'optPrintInvoices
        '
        Me.optPrintInvoices.Checked = True
        Me.optPrintInvoices.Location = New System.Drawing.Point(15, 11)
        Me.optPrintInvoices.Name = "optPrintInvoices"
        Me.optPrintInvoices.Size = New System.Drawing.Size(92, 16)
        Me.optPrintInvoices.TabIndex = 4
        Me.optPrintInvoices.TabStop = True
        Me.optPrintInvoices.Text = "Print Invoices"
        '
        'optPrintIndividualFreightBills
        '
        Me.optPrintIndividualFreightBills.Location = New System.Drawing.Point(15, 32)
        Me.optPrintIndividualFreightBills.Name = "optPrintIndividualFreightBills"
        Me.optPrintIndividualFreightBills.Size = New System.Drawing.Size(180, 17)
        Me.optPrintIndividualFreightBills.TabIndex = 5
        Me.optPrintIndividualFreightBills.Text = "Print Individual Freight Bills"
        '
        'chkPreview
        '
        Me.chkPreview.Location = New System.Drawing.Point(8, 83)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(88, 16)
        Me.chkPreview.TabIndex = 2
        Me.chkPreview.Text = "Preview"
        '
        'lnkPrint
        '
        Me.lnkPrint.Location = New System.Drawing.Point(123, 83)
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.Size = New System.Drawing.Size(56, 16)
        Me.lnkPrint.TabIndex = 3
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.Text = "Print"
        Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(174, 83)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPrintInvoice
        '
        Me.AcceptButton = Me.lnkPrint
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(234, 106)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkPrint)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.fraMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Invoice Print Options"
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
