<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContactAgentAccount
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
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAccountDescription = New PRILAVEX.ctlTFTextBox()
        Me.txtAccountStreet = New PRILAVEX.ctlTFTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccountCity = New PRILAVEX.ctlTFTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAccountNumber = New PRILAVEX.ctlTFTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAccountName = New PRILAVEX.ctlTFTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkOk = New System.Windows.Forms.LinkLabel()
        Me.lblAgentContactName = New System.Windows.Forms.Label()
        Me.txtAccountState = New PRILAVEX.ctlTFTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAccountZip = New PRILAVEX.ctlTFTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tfcouAccountCountry = New PRILAVEX.ctlTFCountry()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAccountPhone = New PRILAVEX.ctlTFTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lnkPRONumbers = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(9, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(106, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Account Description:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountDescription
        '
        Me.txtAccountDescription.AlwaysReadOnly = False
        Me.txtAccountDescription.Location = New System.Drawing.Point(121, 34)
        Me.txtAccountDescription.Name = "txtAccountDescription"
        Me.txtAccountDescription.Size = New System.Drawing.Size(276, 20)
        Me.txtAccountDescription.TabIndex = 2
        '
        'txtAccountStreet
        '
        Me.txtAccountStreet.AlwaysReadOnly = False
        Me.txtAccountStreet.Location = New System.Drawing.Point(121, 106)
        Me.txtAccountStreet.Name = "txtAccountStreet"
        Me.txtAccountStreet.Size = New System.Drawing.Size(276, 20)
        Me.txtAccountStreet.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Account Address:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountCity
        '
        Me.txtAccountCity.AlwaysReadOnly = False
        Me.txtAccountCity.Location = New System.Drawing.Point(121, 130)
        Me.txtAccountCity.Name = "txtAccountCity"
        Me.txtAccountCity.Size = New System.Drawing.Size(123, 20)
        Me.txtAccountCity.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Account City:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.AlwaysReadOnly = False
        Me.txtAccountNumber.Location = New System.Drawing.Point(121, 58)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(123, 20)
        Me.txtAccountNumber.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Account Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountName
        '
        Me.txtAccountName.AlwaysReadOnly = False
        Me.txtAccountName.Location = New System.Drawing.Point(121, 82)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(276, 20)
        Me.txtAccountName.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Account Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(348, 232)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 20
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkOk
        '
        Me.lnkOk.Location = New System.Drawing.Point(299, 232)
        Me.lnkOk.Name = "lnkOk"
        Me.lnkOk.Size = New System.Drawing.Size(56, 16)
        Me.lnkOk.TabIndex = 19
        Me.lnkOk.TabStop = True
        Me.lnkOk.Text = "Ok"
        Me.lnkOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAgentContactName
        '
        Me.lblAgentContactName.AutoSize = True
        Me.lblAgentContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblAgentContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAgentContactName.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAgentContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAgentContactName.Location = New System.Drawing.Point(8, 7)
        Me.lblAgentContactName.Name = "lblAgentContactName"
        Me.lblAgentContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAgentContactName.Size = New System.Drawing.Size(103, 19)
        Me.lblAgentContactName.TabIndex = 0
        Me.lblAgentContactName.Text = "Carrier Name"
        Me.lblAgentContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountState
        '
        Me.txtAccountState.AlwaysReadOnly = False
        Me.txtAccountState.Location = New System.Drawing.Point(121, 154)
        Me.txtAccountState.Name = "txtAccountState"
        Me.txtAccountState.Size = New System.Drawing.Size(123, 20)
        Me.txtAccountState.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(9, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Account State:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountZip
        '
        Me.txtAccountZip.AlwaysReadOnly = False
        Me.txtAccountZip.Location = New System.Drawing.Point(121, 179)
        Me.txtAccountZip.Name = "txtAccountZip"
        Me.txtAccountZip.Size = New System.Drawing.Size(123, 20)
        Me.txtAccountZip.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Account Zip:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tfcouAccountCountry
        '
        Me.tfcouAccountCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tfcouAccountCountry.DropDownWidth = 150
        Me.tfcouAccountCountry.Location = New System.Drawing.Point(121, 228)
        Me.tfcouAccountCountry.Name = "tfcouAccountCountry"
        Me.tfcouAccountCountry.Size = New System.Drawing.Size(123, 21)
        Me.tfcouAccountCountry.TabIndex = 18
        Me.tfcouAccountCountry.Value = ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 229)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Account Country:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAccountPhone
        '
        Me.txtAccountPhone.AlwaysReadOnly = False
        Me.txtAccountPhone.Location = New System.Drawing.Point(121, 204)
        Me.txtAccountPhone.Name = "txtAccountPhone"
        Me.txtAccountPhone.Size = New System.Drawing.Size(123, 20)
        Me.txtAccountPhone.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Account Phone:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lnkPRONumbers
        '
        Me.lnkPRONumbers.AutoSize = True
        Me.lnkPRONumbers.Location = New System.Drawing.Point(255, 61)
        Me.lnkPRONumbers.Name = "lnkPRONumbers"
        Me.lnkPRONumbers.Size = New System.Drawing.Size(121, 13)
        Me.lnkPRONumbers.TabIndex = 21
        Me.lnkPRONumbers.TabStop = True
        Me.lnkPRONumbers.Text = "Assigned PRO Numbers"
        Me.lnkPRONumbers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmContactAgentAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 258)
        Me.Controls.Add(Me.lnkPRONumbers)
        Me.Controls.Add(Me.txtAccountPhone)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.tfcouAccountCountry)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtAccountZip)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAccountState)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblAgentContactName)
        Me.Controls.Add(Me.lnkOk)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAccountCity)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAccountNumber)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAccountStreet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAccountDescription)
        Me.Controls.Add(Me.Label18)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContactAgentAccount"
        Me.Text = "Carrier Account"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAccountDescription As ctlTFTextBox
    Friend WithEvents txtAccountStreet As ctlTFTextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAccountCity As ctlTFTextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAccountNumber As ctlTFTextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As ctlTFTextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkOk As System.Windows.Forms.LinkLabel
    Public WithEvents lblAgentContactName As System.Windows.Forms.Label
    Friend WithEvents txtAccountState As ctlTFTextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAccountZip As ctlTFTextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tfcouAccountCountry As ctlTFCountry
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAccountPhone As ctlTFTextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lnkPRONumbers As System.Windows.Forms.LinkLabel
End Class
