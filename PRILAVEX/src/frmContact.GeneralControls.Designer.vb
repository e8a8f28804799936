Partial Class frmContact
    Inherits frmTFBase

    Friend WithEvents panContactAddresses As System.Windows.Forms.Panel
    Public WithEvents cboLoadType As System.Windows.Forms.ComboBox
    Friend WithEvents picContactLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lblContactLogo As System.Windows.Forms.Label
    Friend WithEvents lnkContactChargeGLCodes As System.Windows.Forms.LinkLabel
    Public WithEvents txtPRONumberPrefix As PRILAVEX.ctlTFTextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents txtNextPRONumber As PRILAVEX.ctlTFTextBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cboPaymentTerms As System.Windows.Forms.ComboBox
    Friend WithEvents txtFinanceCharge As PRILAVEX.ctlTFTextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboMethodOfPayment As System.Windows.Forms.ComboBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lnkRoutingGuides As System.Windows.Forms.LinkLabel
    Public WithEvents txtContactURL As PRILAVEX.ctlTFTextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents chkIsInactive As System.Windows.Forms.CheckBox
    Friend WithEvents lnkContactAgents As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCreditCards As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkContactEvents As System.Windows.Forms.LinkLabel
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents txtPickupInstructions As PRILAVEX.ctlTFTextBox
    Public WithEvents txtDropoffInstructions As PRILAVEX.ctlTFTextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lnkImages As System.Windows.Forms.LinkLabel
    Friend WithEvents pagNotifications As System.Windows.Forms.TabPage
    Friend WithEvents fraNotifications As System.Windows.Forms.GroupBox
    Friend WithEvents panNotifications As System.Windows.Forms.Panel
    Friend WithEvents lnkEditNotification As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDeleteNotification As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddNotification As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwNotifications As PRILAVEX.ctlTFListview
    Public WithEvents Label11 As System.Windows.Forms.Label
End Class
