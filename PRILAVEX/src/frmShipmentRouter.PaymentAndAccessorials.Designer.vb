Partial Public Class frmShipmentRouter
    Inherits frmTFBase

    Friend WithEvents chkHAZ As System.Windows.Forms.CheckBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tfdecCODAmount As ctlTFDecimal
    Friend WithEvents panPayment As System.Windows.Forms.Panel
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt3PContactName As ctlTFTextBox
    Public WithEvents txt3PContactCode As ctlTFTextBox
    Friend WithEvents opt3P As System.Windows.Forms.RadioButton
    Friend WithEvents optDNS As System.Windows.Forms.RadioButton
    Friend WithEvents optCOL As System.Windows.Forms.RadioButton
    Friend WithEvents optPPD As System.Windows.Forms.RadioButton
    Friend WithEvents chkCSD As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSP As System.Windows.Forms.CheckBox
    Friend WithEvents txtCustomerContactName As ctlTFTextBox
    Public WithEvents txtCustomerContactCode As ctlTFTextBox
    Friend WithEvents chkLAD As System.Windows.Forms.CheckBox
    Friend WithEvents chkLAP As System.Windows.Forms.CheckBox
    Friend WithEvents chkTSD As System.Windows.Forms.CheckBox
    Friend WithEvents chkTSP As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsExpedited As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPP As System.Windows.Forms.CheckBox
    Friend WithEvents chkPSH As System.Windows.Forms.CheckBox
    Friend WithEvents chkMNC As System.Windows.Forms.CheckBox
    Friend WithEvents chkGetCustomerRates As System.Windows.Forms.CheckBox
End Class
