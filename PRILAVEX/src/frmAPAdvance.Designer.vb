Partial Class frmAPAdvance
    Inherits PRILAVEX.frmTFBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents fraAvailableFunds As System.Windows.Forms.GroupBox
    Friend WithEvents txtPaymentNumber As PRILAVEX.ctlTFTextBox
    Friend WithEvents tfdecPaymentAmount As PRILAVEX.ctlTFDecimal
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPaymentNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents datPaymentDate As PRILAVEX.ctlTFDate
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMemoReason As PRILAVEX.ctlTFTextBox
    Friend WithEvents cboBankAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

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
        Me.txtPaymentNumber = New PRILAVEX.ctlTFTextBox
        Me.tfdecPaymentAmount = New PRILAVEX.ctlTFDecimal
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPaymentNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datPaymentDate = New PRILAVEX.ctlTFDate
        Me.lnkSave = New System.Windows.Forms.LinkLabel
        Me.lnkCancel = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboPaymentType = New System.Windows.Forms.ComboBox
        Me.fraAvailableFunds.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraAvailableFunds
        '
        Me.fraAvailableFunds.Controls.Add(Me.Label5)
        Me.fraAvailableFunds.Controls.Add(Me.cboPaymentType)
        Me.fraAvailableFunds.Controls.Add(Me.cboBankAccount)
        Me.fraAvailableFunds.Controls.Add(Me.Label4)
        Me.fraAvailableFunds.Controls.Add(Me.txtMemoReason)
        Me.fraAvailableFunds.Controls.Add(Me.Label2)
        Me.fraAvailableFunds.Controls.Add(Me.txtPaymentNumber)
        Me.fraAvailableFunds.Controls.Add(Me.tfdecPaymentAmount)
        Me.fraAvailableFunds.Controls.Add(Me.Label3)
        Me.fraAvailableFunds.Controls.Add(Me.lblPaymentNumber)
        Me.fraAvailableFunds.Controls.Add(Me.Label1)
        Me.fraAvailableFunds.Controls.Add(Me.datPaymentDate)
        Me.fraAvailableFunds.Location = New System.Drawing.Point(8, 0)
        Me.fraAvailableFunds.Name = "fraAvailableFunds"
        Me.fraAvailableFunds.Size = New System.Drawing.Size(306, 156)
        Me.fraAvailableFunds.TabIndex = 0
        Me.fraAvailableFunds.TabStop = False
        '
        'cboBankAccount
        '
        Me.cboBankAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankAccount.DropDownWidth = 200
        Me.cboBankAccount.Location = New System.Drawing.Point(104, 127)
        Me.cboBankAccount.Name = "cboBankAccount"
        Me.cboBankAccount.Size = New System.Drawing.Size(192, 21)
        Me.cboBankAccount.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Funding Bank Acct"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMemoReason
        '
        Me.txtMemoReason.AlwaysReadOnly = False
        Me.txtMemoReason.Location = New System.Drawing.Point(104, 103)
        Me.txtMemoReason.Name = "txtMemoReason"
        Me.txtMemoReason.Size = New System.Drawing.Size(192, 20)
        Me.txtMemoReason.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Reason for Adv"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPaymentNumber
        '
        Me.txtPaymentNumber.AlwaysReadOnly = False
        Me.txtPaymentNumber.Location = New System.Drawing.Point(104, 59)
        Me.txtPaymentNumber.Name = "txtPaymentNumber"
        Me.txtPaymentNumber.Size = New System.Drawing.Size(88, 20)
        Me.txtPaymentNumber.TabIndex = 5
        '
        'tfdecPaymentAmount
        '
        Me.tfdecPaymentAmount.AlwaysReadOnly = False
        Me.tfdecPaymentAmount.ClearOnZero = True
        Me.tfdecPaymentAmount.DecimalCharacter = "."
        Me.tfdecPaymentAmount.Location = New System.Drawing.Point(104, 81)
        Me.tfdecPaymentAmount.Name = "tfdecPaymentAmount"
        Me.tfdecPaymentAmount.NumberOfDecimals = 2
        Me.tfdecPaymentAmount.Size = New System.Drawing.Size(88, 20)
        Me.tfdecPaymentAmount.TabIndex = 7
        Me.tfdecPaymentAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecPaymentAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Payment Amt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPaymentNumber
        '
        Me.lblPaymentNumber.AutoSize = True
        Me.lblPaymentNumber.Location = New System.Drawing.Point(8, 59)
        Me.lblPaymentNumber.Name = "lblPaymentNumber"
        Me.lblPaymentNumber.Size = New System.Drawing.Size(48, 13)
        Me.lblPaymentNumber.TabIndex = 4
        Me.lblPaymentNumber.Text = "Check #"
        Me.lblPaymentNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Payment Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'datPaymentDate
        '
        Me.datPaymentDate.DateFormat = "MM/dd/yyyy"
        Me.datPaymentDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datPaymentDate.IntValue = 20031118
        Me.datPaymentDate.Location = New System.Drawing.Point(104, 35)
        Me.datPaymentDate.Name = "datPaymentDate"
        Me.datPaymentDate.ReadOnly = False
        Me.datPaymentDate.Size = New System.Drawing.Size(90, 21)
        Me.datPaymentDate.TabIndex = 3
        Me.datPaymentDate.Value = New Date(2003, 11, 18, 0, 0, 0, 0)
        '
        'lnkSave
        '
        Me.lnkSave.Location = New System.Drawing.Point(216, 159)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(40, 16)
        Me.lnkSave.TabIndex = 1
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Save"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(264, 159)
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
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Payment Type"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPaymentType
        '
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.Location = New System.Drawing.Point(104, 12)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(136, 21)
        Me.cboPaymentType.TabIndex = 1
        '
        'frmAPAdvance
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(320, 181)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.fraAvailableFunds)
        Me.Controls.Add(Me.lnkSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAPAdvance"
        Me.Text = "Record Advance"
        Me.fraAvailableFunds.ResumeLayout(False)
        Me.fraAvailableFunds.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
