<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoices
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents tflvwInvoices As ctlTFListview
    Public WithEvents lblTotalData As System.Windows.Forms.Label
    Friend WithEvents panButtons As System.Windows.Forms.Panel
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkNewFreightBill As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdjust As LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraMain = New System.Windows.Forms.GroupBox
        Me.lnkAdjust = New System.Windows.Forms.LinkLabel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.lblTotalData = New System.Windows.Forms.Label
        Me.panButtons = New System.Windows.Forms.Panel
        Me.lnkPrint = New System.Windows.Forms.LinkLabel
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.lnkEdit = New System.Windows.Forms.LinkLabel
        Me.lnkAdd = New System.Windows.Forms.LinkLabel
        Me.lblTotal = New System.Windows.Forms.Label
        Me.tflvwInvoices = New PRILAVEX.ctlTFListview
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.lnkOk = New System.Windows.Forms.LinkLabel
        Me.lnkNewFreightBill = New System.Windows.Forms.LinkLabel
        Me.fraMain.SuspendLayout()
        Me.panButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.lnkAdjust)
        Me.fraMain.Controls.Add(Me.lnkClose)
        Me.fraMain.Controls.Add(Me.lblTotalData)
        Me.fraMain.Controls.Add(Me.panButtons)
        Me.fraMain.Controls.Add(Me.lblTotal)
        Me.fraMain.Controls.Add(Me.tflvwInvoices)
        Me.fraMain.Location = New System.Drawing.Point(8, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(376, 152)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'lnkAdjust
        '
        Me.lnkAdjust.AutoSize = True
        Me.lnkAdjust.Location = New System.Drawing.Point(8, 128)
        Me.lnkAdjust.Name = "lnkAdjust"
        Me.lnkAdjust.Size = New System.Drawing.Size(131, 13)
        Me.lnkAdjust.TabIndex = 1
        Me.lnkAdjust.TabStop = True
        Me.lnkAdjust.Text = "Create Adjustment Invoice"
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(320, 128)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(48, 16)
        Me.lnkClose.TabIndex = 4
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Cancel"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalData
        '
        Me.lblTotalData.AutoSize = True
        Me.lblTotalData.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalData.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotalData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotalData.Location = New System.Drawing.Point(288, 128)
        Me.lblTotalData.Name = "lblTotalData"
        Me.lblTotalData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotalData.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalData.TabIndex = 3
        Me.lblTotalData.Text = "$0.00"
        Me.lblTotalData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panButtons
        '
        Me.panButtons.Controls.Add(Me.lnkPrint)
        Me.panButtons.Controls.Add(Me.lnkDelete)
        Me.panButtons.Controls.Add(Me.lnkEdit)
        Me.panButtons.Controls.Add(Me.lnkAdd)
        Me.panButtons.Location = New System.Drawing.Point(320, 16)
        Me.panButtons.Name = "panButtons"
        Me.panButtons.Size = New System.Drawing.Size(48, 81)
        Me.panButtons.TabIndex = 44
        '
        'lnkPrint
        '
        Me.lnkPrint.Location = New System.Drawing.Point(0, 66)
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.Size = New System.Drawing.Size(50, 17)
        Me.lnkPrint.TabIndex = 3
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.Text = "Print"
        Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(0, 44)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(50, 16)
        Me.lnkDelete.TabIndex = 2
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(0, 22)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(50, 16)
        Me.lnkEdit.TabIndex = 1
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(0, 0)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(50, 16)
        Me.lnkAdd.TabIndex = 0
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotal.Location = New System.Drawing.Point(208, 128)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTotal.Size = New System.Drawing.Size(78, 13)
        Me.lblTotal.TabIndex = 2
        Me.lblTotal.Text = "Total Charges:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tflvwInvoices
        '
        Me.tflvwInvoices.CanSort = True
        Me.tflvwInvoices.CheckedColumnName = Nothing
        Me.tflvwInvoices.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwInvoices.FullRowSelect = True
        Me.tflvwInvoices.HideSelection = False
        Me.tflvwInvoices.Location = New System.Drawing.Point(8, 16)
        Me.tflvwInvoices.MultiSelect = False
        Me.tflvwInvoices.Name = "tflvwInvoices"
        Me.tflvwInvoices.Size = New System.Drawing.Size(312, 104)
        Me.tflvwInvoices.TabIndex = 0
        Me.tflvwInvoices.TFDefaultColumnWidths = ""
        Me.tflvwInvoices.UseCompatibleStateImageBehavior = False
        Me.tflvwInvoices.View = System.Windows.Forms.View.Details
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(336, 162)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(48, 16)
        Me.lnkCancel.TabIndex = 3
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(288, 162)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(48, 16)
        Me.lnkOk.TabIndex = 2
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkNewFreightBill
        '
        Me.lnkNewFreightBill.AutoSize = True
        Me.lnkNewFreightBill.Location = New System.Drawing.Point(13, 162)
        Me.lnkNewFreightBill.Name = "lnkNewFreightBill"
        Me.lnkNewFreightBill.Size = New System.Drawing.Size(139, 13)
        Me.lnkNewFreightBill.TabIndex = 1
        Me.lnkNewFreightBill.TabStop = True
        Me.lnkNewFreightBill.Text = "New Unassigned Freight Bill"
        Me.lnkNewFreightBill.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmLoadInvoices
        '
        Me.AcceptButton = Me.lnkOk
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(392, 187)
        Me.Controls.Add(Me.lnkNewFreightBill)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraMain)
        Me.MinimumSize = New System.Drawing.Size(400, 192)
        Me.Name = "frmLoadInvoices"
        Me.Text = "Please Choose a Freight Bill"
        Me.fraMain.ResumeLayout(False)
        Me.fraMain.PerformLayout()
        Me.panButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
