<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRateProfileCustomerPricingEdit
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboCustomerPricingMethod = New System.Windows.Forms.ComboBox()
        Me.tfdecCustomerPricingMethodFactor = New PRILAVEX.ctlTFDecimal()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkGetRateProfile = New System.Windows.Forms.LinkLabel()
        Me.txtRateProfileDescription = New PRILAVEX.ctlTFTextBox()
        Me.tfdecMinimumMarkup = New PRILAVEX.ctlTFDecimal()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tfdecMinimumCharge = New PRILAVEX.ctlTFDecimal()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tfdecMaximumMarkup = New PRILAVEX.ctlTFDecimal()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tfdecMinimumShipmentFreightChargeLimit = New PRILAVEX.ctlTFDecimal()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboMinimumShipmentCustomerPricingMethod = New System.Windows.Forms.ComboBox()
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor = New PRILAVEX.ctlTFDecimal()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboCustomerPricingMethod
        '
        Me.cboCustomerPricingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCustomerPricingMethod.Location = New System.Drawing.Point(115, 31)
        Me.cboCustomerPricingMethod.Name = "cboCustomerPricingMethod"
        Me.cboCustomerPricingMethod.Size = New System.Drawing.Size(272, 21)
        Me.cboCustomerPricingMethod.TabIndex = 3
        '
        'tfdecCustomerPricingMethodFactor
        '
        Me.tfdecCustomerPricingMethodFactor.AlwaysReadOnly = False
        Me.tfdecCustomerPricingMethodFactor.ClearOnZero = False
        Me.tfdecCustomerPricingMethodFactor.DecimalCharacter = "."
        Me.tfdecCustomerPricingMethodFactor.Location = New System.Drawing.Point(115, 55)
        Me.tfdecCustomerPricingMethodFactor.Name = "tfdecCustomerPricingMethodFactor"
        Me.tfdecCustomerPricingMethodFactor.NumberOfDecimals = 3
        Me.tfdecCustomerPricingMethodFactor.Size = New System.Drawing.Size(64, 20)
        Me.tfdecCustomerPricingMethodFactor.TabIndex = 5
        Me.tfdecCustomerPricingMethodFactor.Text = "0.000"
        Me.tfdecCustomerPricingMethodFactor.Value = New Decimal(New Integer() {0, 0, 0, 196608})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Pricing Factor:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Pricing Method:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkOk
        '
        Me.lnkOk.AutoSize = True
        Me.lnkOk.Location = New System.Drawing.Point(309, 161)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(21, 13)
        Me.lnkOk.TabIndex = 18
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        '
        'lnkCancel
        '
        Me.lnkCancel.AutoSize = True
        Me.lnkCancel.Location = New System.Drawing.Point(342, 161)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(40, 13)
        Me.lnkCancel.TabIndex = 19
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        '
        'lnkGetRateProfile
        '
        Me.lnkGetRateProfile.AutoSize = True
        Me.lnkGetRateProfile.Location = New System.Drawing.Point(10, 8)
        Me.lnkGetRateProfile.Name = "lnkGetRateProfile"
        Me.lnkGetRateProfile.Size = New System.Drawing.Size(65, 13)
        Me.lnkGetRateProfile.TabIndex = 0
        Me.lnkGetRateProfile.TabStop = True
        Me.lnkGetRateProfile.Text = "Rate Profile:"
        '
        'txtRateProfileDescription
        '
        Me.txtRateProfileDescription.AlwaysReadOnly = True
        Me.txtRateProfileDescription.Location = New System.Drawing.Point(115, 8)
        Me.txtRateProfileDescription.Name = "txtRateProfileDescription"
        Me.txtRateProfileDescription.ReadOnly = True
        Me.txtRateProfileDescription.Size = New System.Drawing.Size(272, 20)
        Me.txtRateProfileDescription.TabIndex = 1
        Me.txtRateProfileDescription.TabStop = False
        '
        'tfdecMinimumMarkup
        '
        Me.tfdecMinimumMarkup.AlwaysReadOnly = False
        Me.tfdecMinimumMarkup.ClearOnZero = False
        Me.tfdecMinimumMarkup.DecimalCharacter = "."
        Me.tfdecMinimumMarkup.Location = New System.Drawing.Point(321, 55)
        Me.tfdecMinimumMarkup.Name = "tfdecMinimumMarkup"
        Me.tfdecMinimumMarkup.NumberOfDecimals = 2
        Me.tfdecMinimumMarkup.Size = New System.Drawing.Size(64, 20)
        Me.tfdecMinimumMarkup.TabIndex = 9
        Me.tfdecMinimumMarkup.Text = "0.00"
        Me.tfdecMinimumMarkup.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(200, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Minimum Markup:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMinimumCharge
        '
        Me.tfdecMinimumCharge.AlwaysReadOnly = False
        Me.tfdecMinimumCharge.ClearOnZero = False
        Me.tfdecMinimumCharge.DecimalCharacter = "."
        Me.tfdecMinimumCharge.Location = New System.Drawing.Point(115, 78)
        Me.tfdecMinimumCharge.Name = "tfdecMinimumCharge"
        Me.tfdecMinimumCharge.NumberOfDecimals = 2
        Me.tfdecMinimumCharge.Size = New System.Drawing.Size(64, 20)
        Me.tfdecMinimumCharge.TabIndex = 7
        Me.tfdecMinimumCharge.Text = "0.00"
        Me.tfdecMinimumCharge.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Minimum Charge:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMaximumMarkup
        '
        Me.tfdecMaximumMarkup.AlwaysReadOnly = False
        Me.tfdecMaximumMarkup.ClearOnZero = False
        Me.tfdecMaximumMarkup.DecimalCharacter = "."
        Me.tfdecMaximumMarkup.Location = New System.Drawing.Point(321, 78)
        Me.tfdecMaximumMarkup.Name = "tfdecMaximumMarkup"
        Me.tfdecMaximumMarkup.NumberOfDecimals = 2
        Me.tfdecMaximumMarkup.Size = New System.Drawing.Size(64, 20)
        Me.tfdecMaximumMarkup.TabIndex = 11
        Me.tfdecMaximumMarkup.Text = "0.00"
        Me.tfdecMaximumMarkup.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(200, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Maximum Markup:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfdecMinimumShipmentFreightChargeLimit
        '
        Me.tfdecMinimumShipmentFreightChargeLimit.AlwaysReadOnly = False
        Me.tfdecMinimumShipmentFreightChargeLimit.ClearOnZero = False
        Me.tfdecMinimumShipmentFreightChargeLimit.DecimalCharacter = "."
        Me.tfdecMinimumShipmentFreightChargeLimit.Location = New System.Drawing.Point(321, 128)
        Me.tfdecMinimumShipmentFreightChargeLimit.Name = "tfdecMinimumShipmentFreightChargeLimit"
        Me.tfdecMinimumShipmentFreightChargeLimit.NumberOfDecimals = 2
        Me.tfdecMinimumShipmentFreightChargeLimit.Size = New System.Drawing.Size(64, 20)
        Me.tfdecMinimumShipmentFreightChargeLimit.TabIndex = 17
        Me.tfdecMinimumShipmentFreightChargeLimit.Text = "0.00"
        Me.tfdecMinimumShipmentFreightChargeLimit.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(200, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(115, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Mini Carrier Rate Limit:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboMinimumShipmentCustomerPricingMethod
        '
        Me.cboMinimumShipmentCustomerPricingMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMinimumShipmentCustomerPricingMethod.Location = New System.Drawing.Point(115, 104)
        Me.cboMinimumShipmentCustomerPricingMethod.Name = "cboMinimumShipmentCustomerPricingMethod"
        Me.cboMinimumShipmentCustomerPricingMethod.Size = New System.Drawing.Size(272, 21)
        Me.cboMinimumShipmentCustomerPricingMethod.TabIndex = 13
        '
        'tfdecMinimumShipmentCustomerPricingMethodFactor
        '
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.AlwaysReadOnly = False
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.ClearOnZero = False
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.DecimalCharacter = "."
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Location = New System.Drawing.Point(115, 128)
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Name = "tfdecMinimumShipmentCustomerPricingMethodFactor"
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.NumberOfDecimals = 3
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Size = New System.Drawing.Size(64, 20)
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.TabIndex = 15
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Text = "0.000"
        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value = New Decimal(New Integer() {0, 0, 0, 196608})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Mini Pricing Factor:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Mini Pricing Method:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmRateProfileCustomerPricingEdit
        '
        Me.AcceptButton = Me.lnkOk
        Me.CancelButton = Me.lnkCancel
        Me.ClientSize = New System.Drawing.Size(393, 183)
        Me.Controls.Add(Me.tfdecMinimumShipmentFreightChargeLimit)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboMinimumShipmentCustomerPricingMethod)
        Me.Controls.Add(Me.tfdecMinimumShipmentCustomerPricingMethodFactor)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.tfdecMaximumMarkup)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tfdecMinimumCharge)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tfdecMinimumMarkup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtRateProfileDescription)
        Me.Controls.Add(Me.lnkGetRateProfile)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.cboCustomerPricingMethod)
        Me.Controls.Add(Me.tfdecCustomerPricingMethodFactor)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "frmRateProfileCustomerPricingEdit"
        Me.Text = "Customer Pricing"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCustomerPricingMethod As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecCustomerPricingMethodFactor As PRILAVEX.ctlTFDecimal
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGetRateProfile As System.Windows.Forms.LinkLabel
    Friend WithEvents tfdecMinimumMarkup As PRILAVEX.ctlTFDecimal
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tfdecMinimumCharge As PRILAVEX.ctlTFDecimal
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tfdecMaximumMarkup As PRILAVEX.ctlTFDecimal
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tfdecMinimumShipmentFreightChargeLimit As PRILAVEX.ctlTFDecimal
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboMinimumShipmentCustomerPricingMethod As System.Windows.Forms.ComboBox
    Friend WithEvents tfdecMinimumShipmentCustomerPricingMethodFactor As PRILAVEX.ctlTFDecimal
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRateProfileDescription As PRILAVEX.ctlTFTextBox
End Class
