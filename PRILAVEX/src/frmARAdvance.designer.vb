<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmARAdvance
    Inherits frmTFBase

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboReceiptType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCreditCardDescription As ctlTFTextBox
    Friend WithEvents lnkGetCreditCard As System.Windows.Forms.LinkLabel
    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraAvailableFunds As System.Windows.Forms.GroupBox
    Friend WithEvents txtReceiptNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecReceiptAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReceiptNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents datReceiptDate As PRILAVEX.ctlTFDate
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMemoReason As PRILAVEX.ctlTFTextBox
    Friend WithEvents cboBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraAvailableFunds = New System.Windows.Forms.GroupBox
        Me.cboBankAccount = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMemoReason = New PRILAVEX.ctlTFTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtReceiptNumber = New PRILAVEX.ctlTFTextBox
        Me.tfdecReceiptAmount = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblReceiptNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datReceiptDate = New PRILAVEX.ctlTFDate
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboReceiptType = New System.Windows.Forms.ComboBox
        Me.lnkGetCreditCard = New System.Windows.Forms.LinkLabel
        Me.txtCreditCardDescription = New PRILAVEX.ctlTFTextBox
        Me.fraAvailableFunds.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAvailableFunds
        '
        Me.fraAvailableFunds.Controls.Add(Me.txtCreditCardDescription)
        Me.fraAvailableFunds.Controls.Add(Me.lnkGetCreditCard)
        Me.fraAvailableFunds.Controls.Add(Me.Label5)
        Me.fraAvailableFunds.Controls.Add(Me.cboReceiptType)
        Me.fraAvailableFunds.Controls.Add(Me.cboBankAccount)
        Me.fraAvailableFunds.Controls.Add(Me.Label4)
        Me.fraAvailableFunds.Controls.Add(Me.txtMemoReason)
        Me.fraAvailableFunds.Controls.Add(Me.Label2)
        Me.fraAvailableFunds.Controls.Add(Me.txtReceiptNumber)
        Me.fraAvailableFunds.Controls.Add(Me.tfdecReceiptAmount)
        Me.fraAvailableFunds.Controls.Add(Me.Label3)
        Me.fraAvailableFunds.Controls.Add(Me.lblReceiptNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label1)
        Me.fraAvailableFunds.Controls.Add(Me.datReceiptDate)
        Me.fraAvailableFunds.Location = New System.Drawing.Point(8, 0)
        Me.fraAvailableFunds.Name = "fraAvailableFunds"
        Me.fraAvailableFunds.Size = New System.Drawing.Size(296, 178)
        Me.fraAvailableFunds.TabIndex = 0
        Me.fraAvailableFunds.TabStop = False
        '
        'cboBankAccount
        '
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.DropDownWidth = 200
        Me.cboBankAccount.Location = New System.Drawing.Point(96, 150)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.Size = New System.Drawing.Size(192, 21)
        Me.cboBankAccount.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Credit Bank Acct"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMemoReason
        '
        Me.txtMemoReason.AlwaysReadOnly = False
        Me.txtMemoReason.Location = New System.Drawing.Point(96, 127)
        Me.txtMemoReason.Name = "txtMemoReason"
        Me.txtMemoReason.Size = New System.Drawing.Size(192, 20)
        Me.txtMemoReason.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Reason for Adv"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.AlwaysReadOnly = False
        Me.txtReceiptNumber.Location = New System.Drawing.Point(96, 60)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Size = New System.Drawing.Size(90, 20)
        Me.txtReceiptNumber.TabIndex = 5
        '
        'tfdecReceiptAmount
        '
        Me.tfdecReceiptAmount.AlwaysReadOnly = False
        Me.tfdecReceiptAmount.ClearOnZero = True
        Me.tfdecReceiptAmount.DecimalCharacter = "."
        Me.tfdecReceiptAmount.Location = New System.Drawing.Point(96, 82)
        Me.tfdecReceiptAmount.Name = "tfdecReceiptAmount"
        Me.tfdecReceiptAmount.NumberOfDecimals = 2
        Me.tfdecReceiptAmount.Size = New System.Drawing.Size(90, 20)
        Me.tfdecReceiptAmount.TabIndex = 7
        Me.tfdecReceiptAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecReceiptAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Receipt Amt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReceiptNumber
        '
        Me.lblReceiptNumber.AutoSize = True
        Me.lblReceiptNumber.Location = New System.Drawing.Point(8, 60)
        Me.lblReceiptNumber.Name = "lblReceiptNumber"
        Me.lblReceiptNumber.Size = New System.Drawing.Size(48, 13)
        Me.lblReceiptNumber.TabIndex = 4
        Me.lblReceiptNumber.Text = "Check #"
        Me.lblReceiptNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Receipt Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datReceiptDate
        '
        Me.datReceiptDate.DateFormat = "MM/dd/yyyy"
        Me.datReceiptDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datReceiptDate.IntValue = CType(20031118, Object)
        Me.datReceiptDate.Location = New System.Drawing.Point(96, 36)
        Me.datReceiptDate.Name = "datReceiptDate"
        Me.datReceiptDate.ReadOnly = False
        Me.datReceiptDate.Size = New System.Drawing.Size(90, 21)
        Me.datReceiptDate.TabIndex = 3
        Me.datReceiptDate.Value = New Date(2003, 11, 18, 0, 0, 0, 0)
        '
        'lnkSave
        '
        Me.lnkSave.Location = New System.Drawing.Point(215, 181)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(40, 16)
        Me.lnkSave.TabIndex = 1
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(263, 181)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 16)
        Me.lnkCancel.TabIndex = 2
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Receipt Type"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboReceiptType
        '
        Me.cboReceiptType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiptType.Location = New System.Drawing.Point(96, 12)
        Me.cboReceiptType.Name = "cboReceiptType"
        Me.cboReceiptType.Size = New System.Drawing.Size(136, 21)
        Me.cboReceiptType.TabIndex = 1
        '
        'lnkGetCreditCard
        '
        Me.lnkGetCreditCard.Location = New System.Drawing.Point(6, 104)
        Me.lnkGetCreditCard.Name = "lnkGetCreditCard"
        Me.lnkGetCreditCard.Size = New System.Drawing.Size(64, 16)
        Me.lnkGetCreditCard.TabIndex = 8
        Me.lnkGetCreditCard.TabStop = True
        Me.lnkGetCreditCard.Text = "Credit Card"
        Me.lnkGetCreditCard.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCreditCardDescription
        '
        Me.txtCreditCardDescription.AlwaysReadOnly = True
        Me.txtCreditCardDescription.Location = New System.Drawing.Point(96, 104)
        Me.txtCreditCardDescription.Name = "txtCreditCardDescription"
        Me.txtCreditCardDescription.ReadOnly = True
        Me.txtCreditCardDescription.Size = New System.Drawing.Size(192, 20)
        Me.txtCreditCardDescription.TabIndex = 9
        '
        'frmARAdvance
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(312, 205)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraAvailableFunds)
        Me.Controls.Add(Me.lnkSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmARAdvance"
        Me.Text = "Receive Advance"
        Me.fraAvailableFunds.ResumeLayout(False)
        Me.fraAvailableFunds.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
