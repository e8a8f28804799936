Partial Class ctlTFContactService
    Inherits PRILAVEX.ctlTFGridMember

    'UserControl1 overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtContactName = New System.Windows.Forms.TextBox
        Me.txtServiceDescription = New System.Windows.Forms.TextBox
        Me.txtOnTimePercentage = New System.Windows.Forms.TextBox
        Me.txtClaimPercentage = New System.Windows.Forms.TextBox
        Me.txtCustomerRate = New System.Windows.Forms.TextBox
        Me.txtContactCode = New System.Windows.Forms.TextBox
        Me.panControls = New System.Windows.Forms.Panel
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.txtRatingError = New System.Windows.Forms.TextBox
        Me.cmdAssign = New System.Windows.Forms.Button
        Me.cmdRequestBid = New System.Windows.Forms.Button
        Me.txtServiceGuideTransitDays = New System.Windows.Forms.TextBox
        Me.txtCarrierRate = New System.Windows.Forms.TextBox
        Me.panHeader = New System.Windows.Forms.Panel
        Me.lblNotes = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblServiceGuideTransitDays = New System.Windows.Forms.Label
        Me.lblCarrierRate = New System.Windows.Forms.Label
        Me.lblCustomerRate = New System.Windows.Forms.Label
        Me.lblClaimPercentage = New System.Windows.Forms.Label
        Me.lblOnTimePercentage = New System.Windows.Forms.Label
        Me.lblServiceDescription = New System.Windows.Forms.Label
        Me.lblContactName = New System.Windows.Forms.Label
        Me.lblContactCode = New System.Windows.Forms.Label
        Me.panControls.SuspendLayout()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtContactName
        '
        Me.txtContactName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactName.CausesValidation = False
        Me.txtContactName.Location = New System.Drawing.Point(193, 3)
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.ReadOnly = True
        Me.txtContactName.Size = New System.Drawing.Size(82, 20)
        Me.txtContactName.TabIndex = 3
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtServiceDescription.CausesValidation = False
        Me.txtServiceDescription.Location = New System.Drawing.Point(280, 3)
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.ReadOnly = True
        Me.txtServiceDescription.Size = New System.Drawing.Size(82, 20)
        Me.txtServiceDescription.TabIndex = 4
        '
        'txtOnTimePercentage
        '
        Me.txtOnTimePercentage.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtOnTimePercentage.CausesValidation = False
        Me.txtOnTimePercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOnTimePercentage.ForeColor = System.Drawing.SystemColors.Window
        Me.txtOnTimePercentage.Location = New System.Drawing.Point(579, 3)
        Me.txtOnTimePercentage.Name = "txtOnTimePercentage"
        Me.txtOnTimePercentage.ReadOnly = True
        Me.txtOnTimePercentage.Size = New System.Drawing.Size(64, 20)
        Me.txtOnTimePercentage.TabIndex = 8
        Me.txtOnTimePercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtClaimPercentage
        '
        Me.txtClaimPercentage.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtClaimPercentage.CausesValidation = False
        Me.txtClaimPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaimPercentage.Location = New System.Drawing.Point(651, 3)
        Me.txtClaimPercentage.Name = "txtClaimPercentage"
        Me.txtClaimPercentage.ReadOnly = True
        Me.txtClaimPercentage.Size = New System.Drawing.Size(64, 20)
        Me.txtClaimPercentage.TabIndex = 9
        Me.txtClaimPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCustomerRate
        '
        Me.txtCustomerRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerRate.CausesValidation = False
        Me.txtCustomerRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerRate.Location = New System.Drawing.Point(437, 3)
        Me.txtCustomerRate.Name = "txtCustomerRate"
        Me.txtCustomerRate.ReadOnly = True
        Me.txtCustomerRate.Size = New System.Drawing.Size(65, 20)
        Me.txtCustomerRate.TabIndex = 6
        Me.txtCustomerRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtContactCode
        '
        Me.txtContactCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactCode.CausesValidation = False
        Me.txtContactCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContactCode.Location = New System.Drawing.Point(136, 3)
        Me.txtContactCode.Name = "txtContactCode"
        Me.txtContactCode.ReadOnly = True
        Me.txtContactCode.Size = New System.Drawing.Size(52, 20)
        Me.txtContactCode.TabIndex = 2
        '
        'panControls
        '
        Me.panControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panControls.Controls.Add(Me.txtNotes)
        Me.panControls.Controls.Add(Me.txtRatingError)
        Me.panControls.Controls.Add(Me.cmdAssign)
        Me.panControls.Controls.Add(Me.cmdRequestBid)
        Me.panControls.Controls.Add(Me.txtServiceGuideTransitDays)
        Me.panControls.Controls.Add(Me.txtCarrierRate)
        Me.panControls.Controls.Add(Me.txtServiceDescription)
        Me.panControls.Controls.Add(Me.txtContactName)
        Me.panControls.Controls.Add(Me.txtContactCode)
        Me.panControls.Controls.Add(Me.txtCustomerRate)
        Me.panControls.Controls.Add(Me.txtClaimPercentage)
        Me.panControls.Controls.Add(Me.txtOnTimePercentage)
        Me.panControls.Location = New System.Drawing.Point(0, 24)
        Me.panControls.Name = "panControls"
        Me.panControls.Size = New System.Drawing.Size(870, 28)
        Me.panControls.TabIndex = 1
        '
        'txtNotes
        '
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.CausesValidation = False
        Me.txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(720, 3)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Size = New System.Drawing.Size(143, 20)
        Me.txtNotes.TabIndex = 11
        '
        'txtRatingError
        '
        Me.txtRatingError.BackColor = System.Drawing.SystemColors.Window
        Me.txtRatingError.CausesValidation = False
        Me.txtRatingError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatingError.ForeColor = System.Drawing.Color.Red
        Me.txtRatingError.Location = New System.Drawing.Point(368, 3)
        Me.txtRatingError.Name = "txtRatingError"
        Me.txtRatingError.ReadOnly = True
        Me.txtRatingError.Size = New System.Drawing.Size(346, 20)
        Me.txtRatingError.TabIndex = 10
        '
        'cmdAssign
        '
        Me.cmdAssign.Location = New System.Drawing.Point(3, 2)
        Me.cmdAssign.Name = "cmdAssign"
        Me.cmdAssign.Padding = New System.Windows.Forms.Padding(1)
        Me.cmdAssign.Size = New System.Drawing.Size(50, 23)
        Me.cmdAssign.TabIndex = 0
        Me.cmdAssign.Text = "Assign"
        Me.cmdAssign.UseVisualStyleBackColor = False
        '
        'cmdRequestBid
        '
        Me.cmdRequestBid.Location = New System.Drawing.Point(56, 2)
        Me.cmdRequestBid.Name = "cmdRequestBid"
        Me.cmdRequestBid.Size = New System.Drawing.Size(75, 23)
        Me.cmdRequestBid.TabIndex = 1
        Me.cmdRequestBid.Text = "Request Bid"
        Me.cmdRequestBid.UseVisualStyleBackColor = False
        '
        'txtServiceGuideTransitDays
        '
        Me.txtServiceGuideTransitDays.BackColor = System.Drawing.SystemColors.Window
        Me.txtServiceGuideTransitDays.CausesValidation = False
        Me.txtServiceGuideTransitDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServiceGuideTransitDays.Location = New System.Drawing.Point(367, 3)
        Me.txtServiceGuideTransitDays.Name = "txtServiceGuideTransitDays"
        Me.txtServiceGuideTransitDays.ReadOnly = True
        Me.txtServiceGuideTransitDays.Size = New System.Drawing.Size(65, 20)
        Me.txtServiceGuideTransitDays.TabIndex = 5
        Me.txtServiceGuideTransitDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCarrierRate
        '
        Me.txtCarrierRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtCarrierRate.CausesValidation = False
        Me.txtCarrierRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarrierRate.Location = New System.Drawing.Point(507, 3)
        Me.txtCarrierRate.Name = "txtCarrierRate"
        Me.txtCarrierRate.ReadOnly = True
        Me.txtCarrierRate.Size = New System.Drawing.Size(65, 20)
        Me.txtCarrierRate.TabIndex = 7
        Me.txtCarrierRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'panHeader
        '
        Me.panHeader.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.panHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panHeader.Controls.Add(Me.lblNotes)
        Me.panHeader.Controls.Add(Me.Label1)
        Me.panHeader.Controls.Add(Me.lblServiceGuideTransitDays)
        Me.panHeader.Controls.Add(Me.lblCarrierRate)
        Me.panHeader.Controls.Add(Me.lblCustomerRate)
        Me.panHeader.Controls.Add(Me.lblClaimPercentage)
        Me.panHeader.Controls.Add(Me.lblOnTimePercentage)
        Me.panHeader.Controls.Add(Me.lblServiceDescription)
        Me.panHeader.Controls.Add(Me.lblContactName)
        Me.panHeader.Controls.Add(Me.lblContactCode)
        Me.panHeader.Location = New System.Drawing.Point(0, 0)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(870, 23)
        Me.panHeader.TabIndex = 0
        '
        'lblNotes
        '
        Me.lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblNotes.Location = New System.Drawing.Point(720, 3)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(64, 16)
        Me.lblNotes.TabIndex = 9
        Me.lblNotes.Text = "Notes"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Results"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServiceGuideTransitDays
        '
        Me.lblServiceGuideTransitDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceGuideTransitDays.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblServiceGuideTransitDays.Location = New System.Drawing.Point(367, 2)
        Me.lblServiceGuideTransitDays.Name = "lblServiceGuideTransitDays"
        Me.lblServiceGuideTransitDays.Size = New System.Drawing.Size(65, 16)
        Me.lblServiceGuideTransitDays.TabIndex = 3
        Me.lblServiceGuideTransitDays.Text = "Est. Days"
        Me.lblServiceGuideTransitDays.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCarrierRate
        '
        Me.lblCarrierRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCarrierRate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblCarrierRate.Location = New System.Drawing.Point(507, 3)
        Me.lblCarrierRate.Name = "lblCarrierRate"
        Me.lblCarrierRate.Size = New System.Drawing.Size(65, 16)
        Me.lblCarrierRate.TabIndex = 5
        Me.lblCarrierRate.Text = "Carr. Rate"
        Me.lblCarrierRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCustomerRate
        '
        Me.lblCustomerRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomerRate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblCustomerRate.Location = New System.Drawing.Point(437, 3)
        Me.lblCustomerRate.Name = "lblCustomerRate"
        Me.lblCustomerRate.Size = New System.Drawing.Size(65, 16)
        Me.lblCustomerRate.TabIndex = 4
        Me.lblCustomerRate.Text = "Cust. Rate"
        Me.lblCustomerRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClaimPercentage
        '
        Me.lblClaimPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClaimPercentage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblClaimPercentage.Location = New System.Drawing.Point(651, 3)
        Me.lblClaimPercentage.Name = "lblClaimPercentage"
        Me.lblClaimPercentage.Size = New System.Drawing.Size(64, 16)
        Me.lblClaimPercentage.TabIndex = 7
        Me.lblClaimPercentage.Text = "Claim %"
        Me.lblClaimPercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOnTimePercentage
        '
        Me.lblOnTimePercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnTimePercentage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblOnTimePercentage.Location = New System.Drawing.Point(579, 3)
        Me.lblOnTimePercentage.Name = "lblOnTimePercentage"
        Me.lblOnTimePercentage.Size = New System.Drawing.Size(64, 16)
        Me.lblOnTimePercentage.TabIndex = 6
        Me.lblOnTimePercentage.Text = "On Time %"
        Me.lblOnTimePercentage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblServiceDescription
        '
        Me.lblServiceDescription.AutoSize = True
        Me.lblServiceDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceDescription.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblServiceDescription.Location = New System.Drawing.Point(280, 3)
        Me.lblServiceDescription.Name = "lblServiceDescription"
        Me.lblServiceDescription.Size = New System.Drawing.Size(50, 13)
        Me.lblServiceDescription.TabIndex = 2
        Me.lblServiceDescription.Text = "Service"
        Me.lblServiceDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblContactName.Location = New System.Drawing.Point(193, 3)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.Size = New System.Drawing.Size(44, 13)
        Me.lblContactName.TabIndex = 1
        Me.lblContactName.Text = "Carrier"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactCode
        '
        Me.lblContactCode.AutoSize = True
        Me.lblContactCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContactCode.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblContactCode.Location = New System.Drawing.Point(136, 3)
        Me.lblContactCode.Name = "lblContactCode"
        Me.lblContactCode.Size = New System.Drawing.Size(36, 13)
        Me.lblContactCode.TabIndex = 0
        Me.lblContactCode.Text = "Code"
        Me.lblContactCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctlTFContactService
        '
        Me.Controls.Add(Me.panHeader)
        Me.Controls.Add(Me.panControls)
        Me.Name = "ctlTFContactService"
        Me.Size = New System.Drawing.Size(872, 53)
        Me.panControls.ResumeLayout(False)
        Me.panControls.PerformLayout()
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtContactName As System.Windows.Forms.TextBox
    Friend WithEvents txtServiceDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtOnTimePercentage As System.Windows.Forms.TextBox
    Friend WithEvents txtClaimPercentage As System.Windows.Forms.TextBox
    Friend WithEvents txtContactCode As System.Windows.Forms.TextBox
    Friend WithEvents panControls As System.Windows.Forms.Panel
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents lblContactCode As System.Windows.Forms.Label
    Friend WithEvents lblContactName As System.Windows.Forms.Label
    Friend WithEvents lblOnTimePercentage As System.Windows.Forms.Label
    Friend WithEvents lblClaimPercentage As System.Windows.Forms.Label
    Friend WithEvents lblServiceDescription As System.Windows.Forms.Label
    Friend WithEvents txtCustomerRate As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomerRate As System.Windows.Forms.Label
    Friend WithEvents lblCarrierRate As System.Windows.Forms.Label
    Friend WithEvents txtCarrierRate As System.Windows.Forms.TextBox
    Friend WithEvents lblServiceGuideTransitDays As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAssign As System.Windows.Forms.Button
    Friend WithEvents cmdRequestBid As System.Windows.Forms.Button
    Friend WithEvents txtRatingError As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtServiceGuideTransitDays As System.Windows.Forms.TextBox
End Class
