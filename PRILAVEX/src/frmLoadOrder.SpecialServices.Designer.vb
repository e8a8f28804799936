Partial Class frmLoadOrder
    Inherits frmTFBase

    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lnkEditBillTo As System.Windows.Forms.LinkLabel
    Friend WithEvents pagSpecialServices As System.Windows.Forms.TabPage
    Friend WithEvents chkCSD As System.Windows.Forms.CheckBox
    Friend WithEvents chkCSP As System.Windows.Forms.CheckBox
    Friend WithEvents chkRES As System.Windows.Forms.CheckBox
    Friend WithEvents chkREP As System.Windows.Forms.CheckBox
    Friend WithEvents chkIDL As System.Windows.Forms.CheckBox
    Friend WithEvents chkIPU As System.Windows.Forms.CheckBox
    Friend WithEvents chkLFT As System.Windows.Forms.CheckBox
    Friend WithEvents chkLGP As System.Windows.Forms.CheckBox
    Friend WithEvents chkHAZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPT As System.Windows.Forms.CheckBox
    Friend WithEvents chkAPD As System.Windows.Forms.CheckBox
    Friend WithEvents dgvItems As DataGridView
    Friend WithEvents chkTSD As System.Windows.Forms.CheckBox
    Friend WithEvents chkTSP As System.Windows.Forms.CheckBox
    Friend WithEvents chkLAD As System.Windows.Forms.CheckBox
    Friend WithEvents chkLAP As System.Windows.Forms.CheckBox
    Public WithEvents cboEquipmentType As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents cboLoadOrderReadyStatus As System.Windows.Forms.ComboBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkAPP As System.Windows.Forms.CheckBox
    Friend WithEvents optExport As System.Windows.Forms.RadioButton
    Friend WithEvents optImport As System.Windows.Forms.RadioButton
    Friend WithEvents optDomestic As System.Windows.Forms.RadioButton
    Public WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkPSH As System.Windows.Forms.CheckBox
    Friend WithEvents chkMNC As System.Windows.Forms.CheckBox
    Friend WithEvents tfdecProductChargeAmount As ctlTFDecimal

End Class
