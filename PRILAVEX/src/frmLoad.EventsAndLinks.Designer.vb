Partial Class frmLoad
    Inherits frmTFBase

    Friend WithEvents optShowAllEvents As System.Windows.Forms.RadioButton
    Friend WithEvents optShowNotes As System.Windows.Forms.RadioButton
    Friend WithEvents optShowTracking As System.Windows.Forms.RadioButton
    Friend WithEvents fraEvents As GroupBox
    Friend WithEvents tflvwEvents As ctlTFListview
    Public WithEvents Label2 As Label
    Public WithEvents tfphoAgentContactPersonFax As ctlTFPhoneNumber
    Friend WithEvents lnkPrintCarrierRateConfirmation As LinkLabel
    Friend WithEvents lnkPrintCustomerRateConfirmation As LinkLabel
    Friend WithEvents lnkDriversEquipment As LinkLabel
    Friend WithEvents lnkPrintCarrierBOL As LinkLabel
    Friend WithEvents lnkGetCostImages As LinkLabel
    Friend WithEvents lnkGetChargeImages As LinkLabel
End Class
