#Region " Imports "

Imports BridaLin
Imports VB = Microsoft.VisualBasic

#End Region

Partial Friend Class frmContact
	Inherits frmTFBase

#Region " Declarations "

	'----- TAB - SHIPPING -----
	''' <summary>
	''' Public gives no wider reach than Friend here, because the enclosing class is Friend, so only
	''' code in this assembly can reach these controls.
	''' </summary>
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents txtDefaultCommodity As ctlTFTextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents chkBillingAddressIsPhysical As System.Windows.Forms.CheckBox
	Public WithEvents txtParentContactCode As ctlTFTextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblContactPerson As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents txtShippingSpecialInstructions As ctlTFTextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents cboLoadInvoiceReport As System.Windows.Forms.ComboBox
	Public WithEvents Label7 As System.Windows.Forms.Label

#End Region


End Class
