Partial Class frmQuote
    Inherits frmTFBase

    Friend WithEvents tftimFollowUpTime As ctlTFTime
    Friend WithEvents Label31 As Label
    Public WithEvents txtDropoffInstructions As ctlTFTextBox
    Friend WithEvents Label23 As Label
    Public WithEvents txtPickupInstructions As ctlTFTextBox
    Public WithEvents cboRequestedServiceMode As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents tfdecFreightValue As ctlTFDecimal
    Public WithEvents Label36 As Label
    Friend WithEvents lnkImages As LinkLabel
    Friend WithEvents chkAPP As CheckBox
    Friend WithEvents optExport As RadioButton
    Friend WithEvents optImport As RadioButton
    Friend WithEvents optDomestic As RadioButton
    Public WithEvents Label37 As Label
    Friend WithEvents tfdecCODAmount As ctlTFDecimal
    Public WithEvents Label38 As Label
    Friend WithEvents chkPSH As CheckBox
    Friend WithEvents chkMNC As CheckBox
    Public WithEvents lblLoadType As Label
End Class
