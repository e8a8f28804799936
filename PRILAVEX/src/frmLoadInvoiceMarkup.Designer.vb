Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadInvoiceMarkup
    Inherits frmTFBase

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
        Me.fraMarkupByPercentage = New System.Windows.Forms.GroupBox()
        Me.radMarkupByPercentageOther = New System.Windows.Forms.RadioButton()
        Me.tfdecMarkupByPercentageOther = New ctlTFDecimal()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.fraMarkupByFixedAmount = New System.Windows.Forms.GroupBox()
        Me.radMarkupByFixedAmountOther = New System.Windows.Forms.RadioButton()
        Me.tfdecMarkupByFixedAmountOther = New ctlTFDecimal()
        Me.RadioButton17 = New System.Windows.Forms.RadioButton()
        Me.RadioButton18 = New System.Windows.Forms.RadioButton()
        Me.RadioButton19 = New System.Windows.Forms.RadioButton()
        Me.RadioButton20 = New System.Windows.Forms.RadioButton()
        Me.RadioButton21 = New System.Windows.Forms.RadioButton()
        Me.RadioButton22 = New System.Windows.Forms.RadioButton()
        Me.RadioButton23 = New System.Windows.Forms.RadioButton()
        Me.RadioButton24 = New System.Windows.Forms.RadioButton()
        Me.RadioButton25 = New System.Windows.Forms.RadioButton()
        Me.RadioButton26 = New System.Windows.Forms.RadioButton()
        Me.RadioButton27 = New System.Windows.Forms.RadioButton()
        Me.RadioButton28 = New System.Windows.Forms.RadioButton()
        Me.fraOptions = New System.Windows.Forms.GroupBox()
        Me.radMarkupOnlyFreightCharge = New System.Windows.Forms.RadioButton()
        Me.radMarkupAllCharges = New System.Windows.Forms.RadioButton()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.chkMarkupByPercentage = New System.Windows.Forms.CheckBox()
        Me.chkMarkupByFixedAmount = New System.Windows.Forms.CheckBox()
        Me.fraMarkupByPercentage.SuspendLayout()
        Me.fraMarkupByFixedAmount.SuspendLayout()
        Me.fraOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraMarkupByPercentage
        '
        Me.fraMarkupByPercentage.Controls.Add(Me.radMarkupByPercentageOther)
        Me.fraMarkupByPercentage.Controls.Add(Me.tfdecMarkupByPercentageOther)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton11)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton12)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton13)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton14)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton7)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton8)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton9)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton10)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton6)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton5)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton3)
        Me.fraMarkupByPercentage.Controls.Add(Me.RadioButton4)
        Me.fraMarkupByPercentage.Location = New System.Drawing.Point(12, 12)
        Me.fraMarkupByPercentage.Name = "fraMarkupByPercentage"
        Me.fraMarkupByPercentage.Size = New System.Drawing.Size(218, 102)
        Me.fraMarkupByPercentage.TabIndex = 0
        Me.fraMarkupByPercentage.TabStop = False
        Me.fraMarkupByPercentage.Text = "      Markup by a percentage"
        '
        'radMarkupByPercentageOther
        '
        Me.radMarkupByPercentageOther.AutoSize = True
        Me.radMarkupByPercentageOther.Location = New System.Drawing.Point(15, 74)
        Me.radMarkupByPercentageOther.Name = "radMarkupByPercentageOther"
        Me.radMarkupByPercentageOther.Size = New System.Drawing.Size(54, 17)
        Me.radMarkupByPercentageOther.TabIndex = 35
        Me.radMarkupByPercentageOther.TabStop = True
        Me.radMarkupByPercentageOther.Text = "Other:"
        Me.radMarkupByPercentageOther.UseVisualStyleBackColor = True
        '
        'tfdecMarkupByPercentageOther
        '
        Me.tfdecMarkupByPercentageOther.AlwaysReadOnly = False
        Me.tfdecMarkupByPercentageOther.ClearOnZero = False
        Me.tfdecMarkupByPercentageOther.DecimalCharacter = "."
        Me.tfdecMarkupByPercentageOther.Location = New System.Drawing.Point(75, 73)
        Me.tfdecMarkupByPercentageOther.Name = "tfdecMarkupByPercentageOther"
        Me.tfdecMarkupByPercentageOther.NumberOfDecimals = 1
        Me.tfdecMarkupByPercentageOther.Size = New System.Drawing.Size(54, 20)
        Me.tfdecMarkupByPercentageOther.TabIndex = 34
        Me.tfdecMarkupByPercentageOther.Text = "0.0"
        Me.tfdecMarkupByPercentageOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMarkupByPercentageOther.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(111, 56)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton11.TabIndex = 15
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "85%"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(156, 56)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton12.TabIndex = 12
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "100%"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(60, 55)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton13.TabIndex = 11
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "75%"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(15, 56)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton14.TabIndex = 10
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "50%"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(156, 38)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton7.TabIndex = 9
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "40%"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(111, 38)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "35%"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(60, 37)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton9.TabIndex = 7
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "30%"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(15, 38)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton10.TabIndex = 6
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "25%"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(156, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "20%"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(111, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "15%"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(60, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(45, 17)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "10%"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(15, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(39, 17)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "5%"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'fraMarkupByFixedAmount
        '
        Me.fraMarkupByFixedAmount.Controls.Add(Me.radMarkupByFixedAmountOther)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.tfdecMarkupByFixedAmountOther)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton17)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton18)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton19)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton20)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton21)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton22)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton23)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton24)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton25)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton26)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton27)
        Me.fraMarkupByFixedAmount.Controls.Add(Me.RadioButton28)
        Me.fraMarkupByFixedAmount.Location = New System.Drawing.Point(236, 12)
        Me.fraMarkupByFixedAmount.Name = "fraMarkupByFixedAmount"
        Me.fraMarkupByFixedAmount.Size = New System.Drawing.Size(218, 102)
        Me.fraMarkupByFixedAmount.TabIndex = 1
        Me.fraMarkupByFixedAmount.TabStop = False
        Me.fraMarkupByFixedAmount.Text = "      Markup by a fixed amount"
        '
        'radMarkupByFixedAmountOther
        '
        Me.radMarkupByFixedAmountOther.AutoSize = True
        Me.radMarkupByFixedAmountOther.Location = New System.Drawing.Point(17, 74)
        Me.radMarkupByFixedAmountOther.Name = "radMarkupByFixedAmountOther"
        Me.radMarkupByFixedAmountOther.Size = New System.Drawing.Size(54, 17)
        Me.radMarkupByFixedAmountOther.TabIndex = 49
        Me.radMarkupByFixedAmountOther.TabStop = True
        Me.radMarkupByFixedAmountOther.Text = "Other:"
        Me.radMarkupByFixedAmountOther.UseVisualStyleBackColor = True
        '
        'tfdecMarkupByFixedAmountOther
        '
        Me.tfdecMarkupByFixedAmountOther.AlwaysReadOnly = False
        Me.tfdecMarkupByFixedAmountOther.ClearOnZero = False
        Me.tfdecMarkupByFixedAmountOther.DecimalCharacter = "."
        Me.tfdecMarkupByFixedAmountOther.Location = New System.Drawing.Point(77, 73)
        Me.tfdecMarkupByFixedAmountOther.Name = "tfdecMarkupByFixedAmountOther"
        Me.tfdecMarkupByFixedAmountOther.NumberOfDecimals = 1
        Me.tfdecMarkupByFixedAmountOther.Size = New System.Drawing.Size(54, 20)
        Me.tfdecMarkupByFixedAmountOther.TabIndex = 48
        Me.tfdecMarkupByFixedAmountOther.Text = "0.0"
        Me.tfdecMarkupByFixedAmountOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tfdecMarkupByFixedAmountOther.Value = New Decimal(New Integer() {0, 0, 0, 65536})
        '
        'RadioButton17
        '
        Me.RadioButton17.AutoSize = True
        Me.RadioButton17.Location = New System.Drawing.Point(113, 56)
        Me.RadioButton17.Name = "RadioButton17"
        Me.RadioButton17.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton17.TabIndex = 47
        Me.RadioButton17.TabStop = True
        Me.RadioButton17.Text = "500"
        Me.RadioButton17.UseVisualStyleBackColor = True
        '
        'RadioButton18
        '
        Me.RadioButton18.AutoSize = True
        Me.RadioButton18.Location = New System.Drawing.Point(158, 56)
        Me.RadioButton18.Name = "RadioButton18"
        Me.RadioButton18.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton18.TabIndex = 46
        Me.RadioButton18.TabStop = True
        Me.RadioButton18.Text = "750"
        Me.RadioButton18.UseVisualStyleBackColor = True
        '
        'RadioButton19
        '
        Me.RadioButton19.AutoSize = True
        Me.RadioButton19.Location = New System.Drawing.Point(62, 55)
        Me.RadioButton19.Name = "RadioButton19"
        Me.RadioButton19.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton19.TabIndex = 45
        Me.RadioButton19.TabStop = True
        Me.RadioButton19.Text = "250"
        Me.RadioButton19.UseVisualStyleBackColor = True
        '
        'RadioButton20
        '
        Me.RadioButton20.AutoSize = True
        Me.RadioButton20.Location = New System.Drawing.Point(17, 56)
        Me.RadioButton20.Name = "RadioButton20"
        Me.RadioButton20.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton20.TabIndex = 44
        Me.RadioButton20.TabStop = True
        Me.RadioButton20.Text = "200"
        Me.RadioButton20.UseVisualStyleBackColor = True
        '
        'RadioButton21
        '
        Me.RadioButton21.AutoSize = True
        Me.RadioButton21.Location = New System.Drawing.Point(158, 38)
        Me.RadioButton21.Name = "RadioButton21"
        Me.RadioButton21.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton21.TabIndex = 43
        Me.RadioButton21.TabStop = True
        Me.RadioButton21.Text = "150"
        Me.RadioButton21.UseVisualStyleBackColor = True
        '
        'RadioButton22
        '
        Me.RadioButton22.AutoSize = True
        Me.RadioButton22.Location = New System.Drawing.Point(113, 38)
        Me.RadioButton22.Name = "RadioButton22"
        Me.RadioButton22.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton22.TabIndex = 42
        Me.RadioButton22.TabStop = True
        Me.RadioButton22.Text = "125"
        Me.RadioButton22.UseVisualStyleBackColor = True
        '
        'RadioButton23
        '
        Me.RadioButton23.AutoSize = True
        Me.RadioButton23.Location = New System.Drawing.Point(62, 37)
        Me.RadioButton23.Name = "RadioButton23"
        Me.RadioButton23.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton23.TabIndex = 41
        Me.RadioButton23.TabStop = True
        Me.RadioButton23.Text = "100"
        Me.RadioButton23.UseVisualStyleBackColor = True
        '
        'RadioButton24
        '
        Me.RadioButton24.AutoSize = True
        Me.RadioButton24.Location = New System.Drawing.Point(17, 38)
        Me.RadioButton24.Name = "RadioButton24"
        Me.RadioButton24.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton24.TabIndex = 40
        Me.RadioButton24.TabStop = True
        Me.RadioButton24.Text = "75"
        Me.RadioButton24.UseVisualStyleBackColor = True
        '
        'RadioButton25
        '
        Me.RadioButton25.AutoSize = True
        Me.RadioButton25.Location = New System.Drawing.Point(158, 20)
        Me.RadioButton25.Name = "RadioButton25"
        Me.RadioButton25.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton25.TabIndex = 39
        Me.RadioButton25.TabStop = True
        Me.RadioButton25.Text = "50"
        Me.RadioButton25.UseVisualStyleBackColor = True
        '
        'RadioButton26
        '
        Me.RadioButton26.AutoSize = True
        Me.RadioButton26.Location = New System.Drawing.Point(113, 20)
        Me.RadioButton26.Name = "RadioButton26"
        Me.RadioButton26.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton26.TabIndex = 38
        Me.RadioButton26.TabStop = True
        Me.RadioButton26.Text = "25"
        Me.RadioButton26.UseVisualStyleBackColor = True
        '
        'RadioButton27
        '
        Me.RadioButton27.AutoSize = True
        Me.RadioButton27.Location = New System.Drawing.Point(62, 19)
        Me.RadioButton27.Name = "RadioButton27"
        Me.RadioButton27.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton27.TabIndex = 37
        Me.RadioButton27.TabStop = True
        Me.RadioButton27.Text = "10"
        Me.RadioButton27.UseVisualStyleBackColor = True
        '
        'RadioButton28
        '
        Me.RadioButton28.AutoSize = True
        Me.RadioButton28.Location = New System.Drawing.Point(17, 20)
        Me.RadioButton28.Name = "RadioButton28"
        Me.RadioButton28.Size = New System.Drawing.Size(31, 17)
        Me.RadioButton28.TabIndex = 36
        Me.RadioButton28.TabStop = True
        Me.RadioButton28.Text = "5"
        Me.RadioButton28.UseVisualStyleBackColor = True
        '
        'fraOptions
        '
        Me.fraOptions.Controls.Add(Me.radMarkupOnlyFreightCharge)
        Me.fraOptions.Controls.Add(Me.radMarkupAllCharges)
        Me.fraOptions.Location = New System.Drawing.Point(12, 120)
        Me.fraOptions.Name = "fraOptions"
        Me.fraOptions.Size = New System.Drawing.Size(442, 68)
        Me.fraOptions.TabIndex = 2
        Me.fraOptions.TabStop = False
        Me.fraOptions.Text = "Options"
        '
        'radMarkupOnlyFreightCharge
        '
        Me.radMarkupOnlyFreightCharge.AutoSize = True
        Me.radMarkupOnlyFreightCharge.Location = New System.Drawing.Point(15, 38)
        Me.radMarkupOnlyFreightCharge.Name = "radMarkupOnlyFreightCharge"
        Me.radMarkupOnlyFreightCharge.Size = New System.Drawing.Size(170, 17)
        Me.radMarkupOnlyFreightCharge.TabIndex = 1
        Me.radMarkupOnlyFreightCharge.TabStop = True
        Me.radMarkupOnlyFreightCharge.Text = "Only markup the freight charge"
        Me.radMarkupOnlyFreightCharge.UseVisualStyleBackColor = True
        '
        'radMarkupAllCharges
        '
        Me.radMarkupAllCharges.AutoSize = True
        Me.radMarkupAllCharges.Location = New System.Drawing.Point(15, 19)
        Me.radMarkupAllCharges.Name = "radMarkupAllCharges"
        Me.radMarkupAllCharges.Size = New System.Drawing.Size(186, 17)
        Me.radMarkupAllCharges.TabIndex = 0
        Me.radMarkupAllCharges.TabStop = True
        Me.radMarkupAllCharges.Text = "Markup all charges on this invoice"
        Me.radMarkupAllCharges.UseVisualStyleBackColor = True
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(377, 191)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 3
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(414, 191)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'chkMarkupByPercentage
        '
        Me.chkMarkupByPercentage.AutoSize = True
        Me.chkMarkupByPercentage.Location = New System.Drawing.Point(21, 11)
        Me.chkMarkupByPercentage.Name = "chkMarkupByPercentage"
        Me.chkMarkupByPercentage.Size = New System.Drawing.Size(15, 14)
        Me.chkMarkupByPercentage.TabIndex = 5
        Me.chkMarkupByPercentage.UseVisualStyleBackColor = True
        '
        'chkMarkupByFixedAmount
        '
        Me.chkMarkupByFixedAmount.AutoSize = True
        Me.chkMarkupByFixedAmount.Location = New System.Drawing.Point(244, 10)
        Me.chkMarkupByFixedAmount.Name = "chkMarkupByFixedAmount"
        Me.chkMarkupByFixedAmount.Size = New System.Drawing.Size(15, 14)
        Me.chkMarkupByFixedAmount.TabIndex = 6
        Me.chkMarkupByFixedAmount.UseVisualStyleBackColor = True
        '
        'frmLoadInvoiceMarkup
        '
        Me.AcceptButton = Me.lnkOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(460, 206)
        Me.Controls.Add(Me.chkMarkupByFixedAmount)
        Me.Controls.Add(Me.chkMarkupByPercentage)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.fraOptions)
        Me.Controls.Add(Me.fraMarkupByFixedAmount)
        Me.Controls.Add(Me.fraMarkupByPercentage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLoadInvoiceMarkup"
        Me.Text = "Markup Invoice"
        Me.fraMarkupByPercentage.ResumeLayout(False)
        Me.fraMarkupByPercentage.PerformLayout()
        Me.fraMarkupByFixedAmount.ResumeLayout(False)
        Me.fraMarkupByFixedAmount.PerformLayout()
        Me.fraOptions.ResumeLayout(False)
        Me.fraOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraMarkupByPercentage As System.Windows.Forms.GroupBox
    Friend WithEvents fraMarkupByFixedAmount As System.Windows.Forms.GroupBox
    Friend WithEvents fraOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents radMarkupOnlyFreightCharge As System.Windows.Forms.RadioButton
    Friend WithEvents radMarkupAllCharges As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents radMarkupByPercentageOther As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecMarkupByPercentageOther As ctlTFDecimal
    Friend WithEvents radMarkupByFixedAmountOther As System.Windows.Forms.RadioButton
    Friend WithEvents tfdecMarkupByFixedAmountOther As ctlTFDecimal
    Friend WithEvents RadioButton17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton24 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton25 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton26 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton27 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton28 As System.Windows.Forms.RadioButton
    Friend WithEvents chkMarkupByPercentage As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarkupByFixedAmount As System.Windows.Forms.CheckBox
End Class
