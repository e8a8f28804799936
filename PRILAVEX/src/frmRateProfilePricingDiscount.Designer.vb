<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRateProfilePricingDiscount
    Inherits frmTFBase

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
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtToValue As PRILAVEX.ctlTFTextBox
    Friend WithEvents txtFromValue As PRILAVEX.ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tfdecDiscount As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecRebate As PRILAVEX.ctlTFDecimal
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents lblDiscountType As System.Windows.Forms.Label
    Friend WithEvents tfdecMinimumCharge As PRILAVEX.ctlTFDecimal
    Friend WithEvents tfdecMaximumCharge As PRILAVEX.ctlTFDecimal
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkSave = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtToValue = New PRILAVEX.ctlTFTextBox()
        Me.txtFromValue = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tfdecDiscount = New PRILAVEX.ctlTFDecimal()
        Me.tfdecRebate = New PRILAVEX.ctlTFDecimal()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblDiscountType = New System.Windows.Forms.Label()
        Me.tfdecMinimumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfdecMaximumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(264, 154)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 17
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkSave
        '
        Me.lnkSave.AutoSize = True
        Me.lnkSave.Location = New System.Drawing.Point(224, 154)
        Me.lnkSave.Name = "lnkSave"
        Me.lnkSave.Size = New System.Drawing.Size(21, 13)
        Me.lnkSave.TabIndex = 16
        Me.lnkSave.TabStop = True
        Me.lnkSave.Text = "Ok"
        Me.lnkSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "From Value ( > )"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "To Value ( <= )"
        '
        'txtToValue
        '
        Me.txtToValue.AlwaysReadOnly = False
        Me.txtToValue.Location = New System.Drawing.Point(96, 55)
        Me.txtToValue.Name = "txtToValue"
        Me.txtToValue.Size = New System.Drawing.Size(208, 20)
        Me.txtToValue.TabIndex = 5
        '
        'txtFromValue
        '
        Me.txtFromValue.AlwaysReadOnly = False
        Me.txtFromValue.Location = New System.Drawing.Point(96, 31)
        Me.txtFromValue.Name = "txtFromValue"
        Me.txtFromValue.Size = New System.Drawing.Size(208, 20)
        Me.txtFromValue.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(144, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(144, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "%"
        '
        'tfdecDiscount
        '
        Me.tfdecDiscount.AlwaysReadOnly = False
        Me.tfdecDiscount.ClearOnZero = False
        Me.tfdecDiscount.DecimalCharacter = "."
        Me.tfdecDiscount.Location = New System.Drawing.Point(96, 80)
        Me.tfdecDiscount.Name = "tfdecDiscount"
        Me.tfdecDiscount.NumberOfDecimals = 2
        Me.tfdecDiscount.Size = New System.Drawing.Size(48, 19)
        Me.tfdecDiscount.TabIndex = 7
        Me.tfdecDiscount.Text = "0.00"
        Me.tfdecDiscount.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'tfdecRebate
        '
        Me.tfdecRebate.AlwaysReadOnly = False
        Me.tfdecRebate.ClearOnZero = False
        Me.tfdecRebate.DecimalCharacter = "."
        Me.tfdecRebate.Location = New System.Drawing.Point(96, 104)
        Me.tfdecRebate.Name = "tfdecRebate"
        Me.tfdecRebate.NumberOfDecimals = 2
        Me.tfdecRebate.Size = New System.Drawing.Size(48, 19)
        Me.tfdecRebate.TabIndex = 10
        Me.tfdecRebate.Text = "0.00"
        Me.tfdecRebate.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Discount"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Rebate"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Type"
        '
        'lblDiscountType
        '
        Me.lblDiscountType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscountType.Location = New System.Drawing.Point(96, 8)
        Me.lblDiscountType.Name = "lblDiscountType"
        Me.lblDiscountType.Size = New System.Drawing.Size(208, 16)
        Me.lblDiscountType.TabIndex = 1
        Me.lblDiscountType.Text = "Billed Weight Range"
        '
        'tfdecMinimumCharge
        '
        Me.tfdecMinimumCharge.AlwaysReadOnly = False
        Me.tfdecMinimumCharge.ClearOnZero = False
        Me.tfdecMinimumCharge.DecimalCharacter = "."
        Me.tfdecMinimumCharge.Location = New System.Drawing.Point(96, 128)
        Me.tfdecMinimumCharge.Name = "tfdecMinimumCharge"
        Me.tfdecMinimumCharge.NumberOfDecimals = 2
        Me.tfdecMinimumCharge.Size = New System.Drawing.Size(48, 19)
        Me.tfdecMinimumCharge.TabIndex = 13
        Me.tfdecMinimumCharge.Text = "0.00"
        Me.tfdecMinimumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Minimum Charge"
        '
        'tfdecMaximumCharge
        '
        Me.tfdecMaximumCharge.AlwaysReadOnly = False
        Me.tfdecMaximumCharge.ClearOnZero = False
        Me.tfdecMaximumCharge.DecimalCharacter = "."
        Me.tfdecMaximumCharge.Location = New System.Drawing.Point(96, 151)
        Me.tfdecMaximumCharge.Name = "tfdecMaximumCharge"
        Me.tfdecMaximumCharge.NumberOfDecimals = 2
        Me.tfdecMaximumCharge.Size = New System.Drawing.Size(48, 20)
        Me.tfdecMaximumCharge.TabIndex = 15
        Me.tfdecMaximumCharge.Text = "0.00"
        Me.tfdecMaximumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Maximum Charge"
        '
        'frmRateProfilePricingDiscount
        '
        Me.ClientSize = New System.Drawing.Size(320, 181)
        Me.Controls.Add(Me.tfdecMaximumCharge)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.tfdecMinimumCharge)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblDiscountType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tfdecDiscount)
        Me.Controls.Add(Me.tfdecRebate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkSave)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtToValue)
        Me.Controls.Add(Me.txtFromValue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(326, 160)
        Me.Name = "frmRateProfilePricingDiscount"
        Me.Text = "Discount Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
