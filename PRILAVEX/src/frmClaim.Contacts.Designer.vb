Partial Class frmClaim
    Inherits PRILAVEX.frmTFBase

    Public WithEvents txtClaimContactCode As ctlTFTextBox
    Friend WithEvents txtClaimContactPersonFax As ctlTFPhoneNumber
    Friend WithEvents txtClaimContactPersonPhone As ctlTFPhoneNumber
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents txtSpecialInstructions As ctlTFTextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents CtlTFTextBox1 As ctlTFTextBox
    Public WithEvents CtlTFTextBox2 As ctlTFTextBox
    Friend WithEvents lnkWorkflow As System.Windows.Forms.LinkLabel
End Class
