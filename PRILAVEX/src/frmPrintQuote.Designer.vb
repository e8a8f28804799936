Partial Class frmPrintQuote
    Inherits PRILAVEX.frmTFBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkPrint As System.Windows.Forms.LinkLabel
    Friend WithEvents fraComments As System.Windows.Forms.GroupBox
    Friend WithEvents txtComments As PRILAVEX.ctlTFTextBox
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents fraMain As System.Windows.Forms.GroupBox
    Friend WithEvents chkCustomerOrderSummarySheet As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustomerRateConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents chkCarrierRateConfirmation As System.Windows.Forms.CheckBox
    Friend WithEvents chkCarrierBidRequest As System.Windows.Forms.CheckBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lnkCancel = New System.Windows.Forms.LinkLabel()
        Me.lnkPrint = New System.Windows.Forms.LinkLabel()
        Me.fraComments = New System.Windows.Forms.GroupBox()
        Me.txtComments = New PRILAVEX.ctlTFTextBox()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.fraMain = New System.Windows.Forms.GroupBox()
        Me.chkCarrierBidRequest = New System.Windows.Forms.CheckBox()
        Me.chkCarrierRateConfirmation = New System.Windows.Forms.CheckBox()
        Me.chkCustomerRateConfirmation = New System.Windows.Forms.CheckBox()
        Me.chkCustomerOrderSummarySheet = New System.Windows.Forms.CheckBox()
        Me.fraComments.SuspendLayout()
        Me.fraMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'lnkCancel
        '
        Me.lnkCancel.Location = New System.Drawing.Point(215, 225)
        Me.lnkCancel.Name = "lnkCancel"
        Me.lnkCancel.Size = New System.Drawing.Size(56, 16)
        Me.lnkCancel.TabIndex = 4
        Me.lnkCancel.TabStop = True
        Me.lnkCancel.Text = "Cancel"
        Me.lnkCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkPrint
        '
        Me.lnkPrint.Location = New System.Drawing.Point(159, 225)
        Me.lnkPrint.Name = "lnkPrint"
        Me.lnkPrint.Size = New System.Drawing.Size(56, 16)
        Me.lnkPrint.TabIndex = 3
        Me.lnkPrint.TabStop = True
        Me.lnkPrint.Text = "Print"
        Me.lnkPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fraComments
        '
        Me.fraComments.Controls.Add(Me.txtComments)
        Me.fraComments.Location = New System.Drawing.Point(7, 106)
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
        Me.txtComments.Text = ""
        '
        'chkPreview
        '
        Me.chkPreview.Location = New System.Drawing.Point(7, 225)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(88, 16)
        Me.chkPreview.TabIndex = 2
        Me.chkPreview.Text = "Preview"
        '
        'fraMain
        '
        Me.fraMain.Controls.Add(Me.chkCarrierBidRequest)
        Me.fraMain.Controls.Add(Me.chkCarrierRateConfirmation)
        Me.fraMain.Controls.Add(Me.chkCustomerRateConfirmation)
        Me.fraMain.Controls.Add(Me.chkCustomerOrderSummarySheet)
        Me.fraMain.Location = New System.Drawing.Point(7, 0)
        Me.fraMain.Name = "fraMain"
        Me.fraMain.Size = New System.Drawing.Size(264, 104)
        Me.fraMain.TabIndex = 0
        Me.fraMain.TabStop = False
        '
        'chkCarrierBidRequest
        '
        Me.chkCarrierBidRequest.Location = New System.Drawing.Point(8, 80)
        Me.chkCarrierBidRequest.Name = "chkCarrierBidRequest"
        Me.chkCarrierBidRequest.Size = New System.Drawing.Size(176, 16)
        Me.chkCarrierBidRequest.TabIndex = 3
        Me.chkCarrierBidRequest.Text = "Carrier Bid Request"
        '
        'chkCarrierRateConfirmation
        '
        Me.chkCarrierRateConfirmation.Location = New System.Drawing.Point(8, 57)
        Me.chkCarrierRateConfirmation.Name = "chkCarrierRateConfirmation"
        Me.chkCarrierRateConfirmation.Size = New System.Drawing.Size(176, 16)
        Me.chkCarrierRateConfirmation.TabIndex = 2
        Me.chkCarrierRateConfirmation.Text = "Carrier Rate Confirmation"
        '
        'chkCustomerRateConfirmation
        '
        Me.chkCustomerRateConfirmation.Location = New System.Drawing.Point(8, 34)
        Me.chkCustomerRateConfirmation.Name = "chkCustomerRateConfirmation"
        Me.chkCustomerRateConfirmation.Size = New System.Drawing.Size(176, 16)
        Me.chkCustomerRateConfirmation.TabIndex = 1
        Me.chkCustomerRateConfirmation.Text = "Customer Rate Confirmation"
        '
        'chkCustomerOrderSummarySheet
        '
        Me.chkCustomerOrderSummarySheet.Location = New System.Drawing.Point(8, 11)
        Me.chkCustomerOrderSummarySheet.Name = "chkCustomerOrderSummarySheet"
        Me.chkCustomerOrderSummarySheet.Size = New System.Drawing.Size(176, 16)
        Me.chkCustomerOrderSummarySheet.TabIndex = 0
        Me.chkCustomerOrderSummarySheet.Text = "Quote Summary Sheet"
        '
        'frmPrintCustomerOrder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(277, 248)
        Me.Controls.Add(Me.lnkCancel)
        Me.Controls.Add(Me.lnkPrint)
        Me.Controls.Add(Me.fraComments)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.fraMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintCustomerOrder"
        Me.Text = "Quote Print Options"
        Me.fraComments.ResumeLayout(False)
        Me.fraMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


End Class
