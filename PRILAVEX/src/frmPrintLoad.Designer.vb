<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintLoad
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.lnkGetEmailScript = New System.Windows.Forms.LinkLabel
		Me.optCustomerShippingAgreement = New System.Windows.Forms.RadioButton
		Me.optCustomerRateConfirmation = New System.Windows.Forms.RadioButton
		Me.cboCustomerInvoices = New System.Windows.Forms.ComboBox
		Me.cboCarrierInvoices = New System.Windows.Forms.ComboBox
		Me.chkLoadSheet = New System.Windows.Forms.CheckBox
		Me.chkCustomerRateConfirmation = New System.Windows.Forms.CheckBox
		Me.chkCarrierRateConfirmation = New System.Windows.Forms.CheckBox
		Me.fraComments = New System.Windows.Forms.GroupBox
		Me.txtComments = New PRILAVEX.ctlTFTextBox
		Me.chkPreview = New System.Windows.Forms.CheckBox
		Me.lnkPrint = New System.Windows.Forms.LinkLabel
		Me.lnkCancel = New System.Windows.Forms.LinkLabel
		Me.fraMain.SuspendLayout()
		Me.fraComments.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraMain
		'
		Me.fraMain.Controls.Add(Me.lnkGetEmailScript)
		Me.fraMain.Controls.Add(Me.optCustomerShippingAgreement)
		Me.fraMain.Controls.Add(Me.optCustomerRateConfirmation)
		Me.fraMain.Controls.Add(Me.cboCustomerInvoices)
		Me.fraMain.Controls.Add(Me.cboCarrierInvoices)
		Me.fraMain.Controls.Add(Me.chkLoadSheet)
		Me.fraMain.Controls.Add(Me.chkCustomerRateConfirmation)
		Me.fraMain.Controls.Add(Me.chkCarrierRateConfirmation)
		Me.fraMain.Location = New System.Drawing.Point(8, 0)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Size = New System.Drawing.Size(264, 160)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'lnkGetEmailScript
		'
		Me.lnkGetEmailScript.AutoSize = True
		Me.lnkGetEmailScript.Location = New System.Drawing.Point(171, 37)
		Me.lnkGetEmailScript.Name = "lnkGetEmailScript"
		Me.lnkGetEmailScript.Size = New System.Drawing.Size(81, 13)
		Me.lnkGetEmailScript.TabIndex = 2
		Me.lnkGetEmailScript.TabStop = True
		Me.lnkGetEmailScript.Text = "Get Email Script"
		Me.lnkGetEmailScript.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'optCustomerShippingAgreement
		'
		Me.optCustomerShippingAgreement.AutoSize = True
		Me.optCustomerShippingAgreement.Location = New System.Drawing.Point(25, 67)
		Me.optCustomerShippingAgreement.Name = "optCustomerShippingAgreement"
		Me.optCustomerShippingAgreement.Size = New System.Drawing.Size(194, 17)
		Me.optCustomerShippingAgreement.TabIndex = 4
		Me.optCustomerShippingAgreement.Text = "New Customer Shipping Agreement"
		Me.optCustomerShippingAgreement.UseVisualStyleBackColor = True
		'
		'optCustomerRateConfirmation
		'
		Me.optCustomerRateConfirmation.AutoSize = True
		Me.optCustomerRateConfirmation.Checked = True
		Me.optCustomerRateConfirmation.Location = New System.Drawing.Point(25, 51)
		Me.optCustomerRateConfirmation.Name = "optCustomerRateConfirmation"
		Me.optCustomerRateConfirmation.Size = New System.Drawing.Size(159, 17)
		Me.optCustomerRateConfirmation.TabIndex = 3
		Me.optCustomerRateConfirmation.TabStop = True
		Me.optCustomerRateConfirmation.Text = "Standard Rate Confirmation"
		Me.optCustomerRateConfirmation.UseVisualStyleBackColor = True
		'
		'cboCustomerInvoices
		'
		Me.cboCustomerInvoices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCustomerInvoices.Location = New System.Drawing.Point(24, 88)
		Me.cboCustomerInvoices.Name = "cboCustomerInvoices"
		Me.cboCustomerInvoices.Size = New System.Drawing.Size(231, 21)
		Me.cboCustomerInvoices.TabIndex = 5
		'
		'cboCarrierInvoices
		'
		Me.cboCarrierInvoices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCarrierInvoices.Location = New System.Drawing.Point(25, 130)
		Me.cboCarrierInvoices.Name = "cboCarrierInvoices"
		Me.cboCarrierInvoices.Size = New System.Drawing.Size(231, 21)
		Me.cboCarrierInvoices.TabIndex = 7
		'
		'chkLoadSheet
		'
		Me.chkLoadSheet.Location = New System.Drawing.Point(8, 12)
		Me.chkLoadSheet.Name = "chkLoadSheet"
		Me.chkLoadSheet.Size = New System.Drawing.Size(168, 16)
		Me.chkLoadSheet.TabIndex = 0
		Me.chkLoadSheet.Text = "Load Sheet"
		'
		'chkCustomerRateConfirmation
		'
		Me.chkCustomerRateConfirmation.Location = New System.Drawing.Point(8, 36)
		Me.chkCustomerRateConfirmation.Name = "chkCustomerRateConfirmation"
		Me.chkCustomerRateConfirmation.Size = New System.Drawing.Size(168, 16)
		Me.chkCustomerRateConfirmation.TabIndex = 1
		Me.chkCustomerRateConfirmation.Text = "Customer Rate Confirmation"
		'
		'chkCarrierRateConfirmation
		'
		Me.chkCarrierRateConfirmation.Location = New System.Drawing.Point(8, 111)
		Me.chkCarrierRateConfirmation.Name = "chkCarrierRateConfirmation"
		Me.chkCarrierRateConfirmation.Size = New System.Drawing.Size(168, 16)
		Me.chkCarrierRateConfirmation.TabIndex = 6
		Me.chkCarrierRateConfirmation.Text = "Carrier Rate Confirmation"
		'
		'fraComments
		'
		Me.fraComments.Controls.Add(Me.txtComments)
		Me.fraComments.Location = New System.Drawing.Point(8, 166)
		Me.fraComments.Name = "fraComments"
		Me.fraComments.Size = New System.Drawing.Size(264, 112)
		Me.fraComments.TabIndex = 1
		Me.fraComments.TabStop = False
		Me.fraComments.Text = "Additional Comments"
		'
		'txtComments
		'
		Me.txtComments.AlwaysReadOnly = False
		Me.txtComments.Location = New System.Drawing.Point(8, 17)
		Me.txtComments.MaxLength = 250
		Me.txtComments.Multiline = True
		Me.txtComments.Name = "txtComments"
		Me.txtComments.Size = New System.Drawing.Size(248, 87)
		Me.txtComments.TabIndex = 0
		'
		'chkPreview
		'
		Me.chkPreview.Location = New System.Drawing.Point(8, 282)
		Me.chkPreview.Name = "chkPreview"
		Me.chkPreview.Size = New System.Drawing.Size(88, 16)
		Me.chkPreview.TabIndex = 2
		Me.chkPreview.Text = "Preview"
		'
		'lnkPrint
		'
		Me.lnkPrint.Location = New System.Drawing.Point(160, 282)
		Me.lnkPrint.Name = "lnkPrint"
		Me.lnkPrint.Size = New System.Drawing.Size(56, 16)
		Me.lnkPrint.TabIndex = 3
		Me.lnkPrint.TabStop = True
		Me.lnkPrint.Text = "Print"
		Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lnkCancel
		'
		Me.lnkCancel.Location = New System.Drawing.Point(216, 282)
		Me.lnkCancel.Name = "lnkCancel"
		Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
		Me.lnkCancel.TabIndex = 4
		Me.lnkCancel.TabStop = True
		Me.lnkCancel.Text = "Cancel"
		Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmPrintLoad
		'
		Me.AcceptButton = Me.lnkPrint
		Me.CancelButton = Me.lnkCancel
		Me.ClientSize = New System.Drawing.Size(282, 304)
		Me.Controls.Add(Me.lnkCancel)
		Me.Controls.Add(Me.lnkPrint)
		Me.Controls.Add(Me.chkPreview)
		Me.Controls.Add(Me.fraComments)
		Me.Controls.Add(Me.fraMain)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MinimizeBox = False
		Me.Name = "frmPrintLoad"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Load Print Options"
		Me.fraMain.ResumeLayout(False)
		Me.fraMain.PerformLayout()
		Me.fraComments.ResumeLayout(False)
		Me.fraComments.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents fraMain As System.Windows.Forms.GroupBox
	Friend WithEvents chkCarrierRateConfirmation As System.Windows.Forms.CheckBox
	Friend WithEvents chkCustomerRateConfirmation As System.Windows.Forms.CheckBox
	Friend WithEvents chkLoadSheet As System.Windows.Forms.CheckBox
	Friend WithEvents fraComments As System.Windows.Forms.GroupBox
	Friend WithEvents txtComments As ctlTFTextBox
	Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
	Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents cboCarrierInvoices As System.Windows.Forms.ComboBox
	Friend WithEvents optCustomerShippingAgreement As System.Windows.Forms.RadioButton
	Friend WithEvents optCustomerRateConfirmation As System.Windows.Forms.RadioButton
	Friend WithEvents lnkGetEmailScript As System.Windows.Forms.LinkLabel
	Friend WithEvents cboCustomerInvoices As System.Windows.Forms.ComboBox
#End Region 
End Class
