<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactCreditCards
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
        Me.lnkEdit = New System.Windows.Forms.LinkLabel
        Me.lnkAdd = New System.Windows.Forms.LinkLabel
        Me.tflvwCreditCards = New PRILAVEX.ctlTFListview
        Me.lnkDelete = New System.Windows.Forms.LinkLabel
        Me.fraCreditCards = New System.Windows.Forms.GroupBox
        Me.panCreditCards = New System.Windows.Forms.Panel
        Me.lnkClose = New System.Windows.Forms.LinkLabel
        Me.fraCreditCards.SuspendLayout()
        Me.panCreditCards.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkEdit
        '
        Me.lnkEdit.Location = New System.Drawing.Point(2, 29)
        Me.lnkEdit.Name = "lnkEdit"
        Me.lnkEdit.Size = New System.Drawing.Size(56, 16)
        Me.lnkEdit.TabIndex = 1
        Me.lnkEdit.TabStop = True
        Me.lnkEdit.Text = "Edit"
        Me.lnkEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkAdd
        '
        Me.lnkAdd.Location = New System.Drawing.Point(2, 5)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(56, 16)
        Me.lnkAdd.TabIndex = 0
        Me.lnkAdd.TabStop = True
        Me.lnkAdd.Text = "Add"
        Me.lnkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tflvwCreditCards
        '
        Me.tflvwCreditCards.CanSort = True
        Me.tflvwCreditCards.CheckedColumnName = Nothing
        Me.tflvwCreditCards.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tflvwCreditCards.FullRowSelect = True
        Me.tflvwCreditCards.HideSelection = False
        Me.tflvwCreditCards.Location = New System.Drawing.Point(8, 16)
        Me.tflvwCreditCards.MultiSelect = False
        Me.tflvwCreditCards.Name = "tflvwCreditCards"
        Me.tflvwCreditCards.Size = New System.Drawing.Size(227, 192)
        Me.tflvwCreditCards.TabIndex = 1
        Me.tflvwCreditCards.TFDefaultColumnWidths = ""
        Me.tflvwCreditCards.UseCompatibleStateImageBehavior = False
        Me.tflvwCreditCards.View = System.Windows.Forms.View.Details
        '
        'lnkDelete
        '
        Me.lnkDelete.Location = New System.Drawing.Point(2, 53)
        Me.lnkDelete.Name = "lnkDelete"
        Me.lnkDelete.Size = New System.Drawing.Size(56, 16)
        Me.lnkDelete.TabIndex = 2
        Me.lnkDelete.TabStop = True
        Me.lnkDelete.Text = "Delete"
        Me.lnkDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraCreditCards
        '
        Me.fraCreditCards.Controls.Add(Me.panCreditCards)
        Me.fraCreditCards.Controls.Add(Me.tflvwCreditCards)
        Me.fraCreditCards.Location = New System.Drawing.Point(5, 1)
        Me.fraCreditCards.Name = "fraCreditCards"
        Me.fraCreditCards.Size = New System.Drawing.Size(307, 216)
        Me.fraCreditCards.TabIndex = 1
        Me.fraCreditCards.TabStop = False
        '
        'panCreditCards
        '
        Me.panCreditCards.Controls.Add(Me.lnkClose)
        Me.panCreditCards.Controls.Add(Me.lnkDelete)
        Me.panCreditCards.Controls.Add(Me.lnkEdit)
        Me.panCreditCards.Controls.Add(Me.lnkAdd)
        Me.panCreditCards.Location = New System.Drawing.Point(241, 16)
        Me.panCreditCards.Name = "panCreditCards"
        Me.panCreditCards.Size = New System.Drawing.Size(60, 192)
        Me.panCreditCards.TabIndex = 0
        '
        'lnkClose
        '
        Me.lnkClose.Location = New System.Drawing.Point(2, 171)
        Me.lnkClose.Name = "lnkClose"
        Me.lnkClose.Size = New System.Drawing.Size(56, 16)
        Me.lnkClose.TabIndex = 3
        Me.lnkClose.TabStop = True
        Me.lnkClose.Text = "Close"
        Me.lnkClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmContactCreditCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 223)
        Me.Controls.Add(Me.fraCreditCards)
        Me.MinimumSize = New System.Drawing.Size(324, 257)
        Me.Name = "frmContactCreditCards"
        Me.Text = "Credit Cards"
        Me.fraCreditCards.ResumeLayout(False)
        Me.panCreditCards.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lnkEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwCreditCards As PRILAVEX.ctlTFListview
    Friend WithEvents lnkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents fraCreditCards As System.Windows.Forms.GroupBox
    Friend WithEvents panCreditCards As System.Windows.Forms.Panel
    Friend WithEvents lnkClose As System.Windows.Forms.LinkLabel
End Class
