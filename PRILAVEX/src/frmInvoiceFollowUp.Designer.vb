<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceFollowUp
    Inherits frmTFBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents tflvwInvoices As PRILAVEX.ctlTFListview
    Friend WithEvents panLinks As System.Windows.Forms.Panel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeselectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSelectAll As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrintSelected As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.panLinks = New System.Windows.Forms.Panel
        Me.lnkPrintSelected = New System.Windows.Forms.LinkLabel
        Me.lnkDeselectAll = New System.Windows.Forms.LinkLabel
        Me.lnkSelectAll = New System.Windows.Forms.LinkLabel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.panLinks.SuspendLayout()
        Me.SuspendLayout()
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.GridLines = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 8)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(500, 176)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'panLinks
        '
        Me.panLinks.Controls.Add(Me.lnkPrintSelected)
        Me.panLinks.Controls.Add(Me.lnkDeselectAll)
        Me.panLinks.Controls.Add(Me.lnkSelectAll)
        Me.panLinks.Controls.Add(Me.lnkClose)
        Me.panLinks.Location = New System.Drawing.Point(8, 192)
        Me.panLinks.Name = "panLinks"
        Me.panLinks.Size = New System.Drawing.Size(500, 31)
        Me.panLinks.TabIndex = 1
        '
        'lnkPrintSelected
        '
        Me.lnkPrintSelected.AutoSize = True
        Me.lnkPrintSelected.Location = New System.Drawing.Point(384, 6)
        Me.lnkPrintSelected.Name = "lnkPrintSelected"
        Me.lnkPrintSelected.Size = New System.Drawing.Size(75, 16)
        Me.lnkPrintSelected.TabIndex = 4
        Me.lnkPrintSelected.TabStop = True
        Me.lnkPrintSelected.Text = "Print Selected"
        '
        'lnkDeselectAll
        '
        Me.lnkDeselectAll.AutoSize = True
        Me.lnkDeselectAll.Location = New System.Drawing.Point(70, 6)
        Me.lnkDeselectAll.Name = "lnkDeselectAll"
        Me.lnkDeselectAll.Size = New System.Drawing.Size(64, 16)
        Me.lnkDeselectAll.TabIndex = 1
        Me.lnkDeselectAll.TabStop = True
        Me.lnkDeselectAll.Text = "Deselect All"
        '
        'lnkSelectAll
        '
        Me.lnkSelectAll.AutoSize = True
        Me.lnkSelectAll.Location = New System.Drawing.Point(8, 6)
        Me.lnkSelectAll.Name = "lnkSelectAll"
        Me.lnkSelectAll.Size = New System.Drawing.Size(51, 16)
        Me.lnkSelectAll.TabIndex = 0
        Me.lnkSelectAll.TabStop = True
        Me.lnkSelectAll.Text = "Select All"
        '
        'lnkClose
        '
        Me.lnkClose.AutoSize = True
        Me.lnkClose.Location = New System.Drawing.Point(460, 6)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(33, 16)
        Me.lnkClose.TabIndex = 5
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        '
        'frmInvoiceFollowUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 230)
        Me.Controls.Add(Me.panLinks)
        Me.Controls.Add(Me.tflvwInvoices)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(528, 264)
        Me.Name = "frmInvoiceFollowUp"
        Me.Text = "Print Invoices"
        Me.panLinks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
