' Declares part of a form class that inherits frmTFBase: the controls of its tabbed layout (link
' labels, list views, and text, decimal, date and time inputs) and the state each form instance
' keeps while it is open. That state is a DataSet with a current contact row, an address row and
' two tables, plus a byte array, change flags, two strings and two public Boolean settings. No
' field is Shared, so each open form has its own copy.
Imports BridaLin

Partial Friend Class frmContact
	Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' In the usual WinForms designer pattern, this container collects the form's non-visual
    ''' components so they can be disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls; assigning a new control
    ''' to one of these fields detaches the handlers from the old control and attaches them to the
    ''' new one.
    ''' </summary>
    Friend WithEvents lnkSave As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkContactGroups As System.Windows.Forms.LinkLabel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagGeneral As System.Windows.Forms.TabPage
    Friend WithEvents pagAgent As System.Windows.Forms.TabPage
    Friend WithEvents pagBillAs As System.Windows.Forms.TabPage
    Friend WithEvents pagContactPersons As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Custom control types are declared here like the standard controls, so they also take part in
    ''' Handles-based event wiring.
    ''' </summary>
    Friend WithEvents txtComments As ctlTFTextBox
    Friend WithEvents txtTFConnector As ctlTFTextBox
    Friend WithEvents lnkTFConnector As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwEquipmentTypes As ctlTFListview
    Friend WithEvents tfdecLiabilityInsuranceAmount As ctlTFDecimal
    Friend WithEvents tfdecCargoInsuranceAmount As ctlTFDecimal
    Friend WithEvents datLiabilityInsuranceExpirationDate As ctlTFDate
    Friend WithEvents datCargoInsuranceExpirationDate As ctlTFDate
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInvoiceHeaderText As ctlTFTextBox
    Friend WithEvents txtInvoiceRemitTo As ctlTFTextBox
    Friend WithEvents fraContactTypes As System.Windows.Forms.GroupBox
    Friend WithEvents tfdecContingencyCargoInsuranceAmount As ctlTFDecimal
    Friend WithEvents datContingencyCargoInsuranceExpirationDate As ctlTFDate
    Friend WithEvents panContactServices As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteContactService As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditContactService As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddContactService As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwServices As ctlTFListview
    Friend WithEvents cboDefaultFreightClass As System.Windows.Forms.ComboBox
    Friend WithEvents lnkEditBillingAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents txtBillingAddress As ctlTFTextBox
    Friend WithEvents lnkParentContact As System.Windows.Forms.LinkLabel
    Friend WithEvents pagShipping As System.Windows.Forms.TabPage
    Friend WithEvents fraContactPeople As System.Windows.Forms.GroupBox
    Friend WithEvents panContactPersons As System.Windows.Forms.Panel
    Friend WithEvents lnkDeleteContactPerson As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditContactPerson As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddContactPerson As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwNames As ctlTFListview
    Friend WithEvents fraSalesReps As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeleteSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddSalesRep As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwContactSalesReps As ctlTFListview
    Friend WithEvents lnkEditPhysicalAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents txtPhysicalAddress As ctlTFTextBox
    Friend WithEvents panContactSalesReps As System.Windows.Forms.Panel
    Friend WithEvents timShippingTimeBegin As ctlTFTime
    Friend WithEvents timShippingTimeEnd As ctlTFTime
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents fraItems As System.Windows.Forms.GroupBox
    Friend WithEvents panItems As System.Windows.Forms.Panel
    Friend WithEvents lnkEditContactItem As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddContactItem As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwItems As ctlTFListview
    Friend WithEvents lnkDeleteContactItem As System.Windows.Forms.LinkLabel
    Friend WithEvents pagAddresses As System.Windows.Forms.TabPage
    Friend WithEvents fraContactAddresses As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeleteContactAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkEditContactAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddContactAddress As System.Windows.Forms.LinkLabel
    Friend WithEvents tflvwContactAddresses As ctlTFListview

#Region "Module-Level Declarations"

    ''' <summary>
    ''' Boolean fields start as False, so every change flag reads as unmodified until code sets it.
    ''' </summary>
    Private mbZipCodeModified As Boolean
	Private mstrSearchContext As String
	Private mbParentContactCodeModified As Boolean

	''' <summary>
	''' The DataSet, rows and tables start as Nothing until assigned, so reading their members
	''' before that throws a NullReferenceException.
	''' </summary>
	Private mobjDSContact As DataSet
	Private mobjDRContact As DataRow
	Private mobjDRContactAddress As DataRow
	Private mobjDTContactPersons As DataTable
	Private mobjDTContactAddresses As DataTable

	''' <summary>
	''' The byte array is Nothing until assigned, which differs from an empty array of length zero.
	''' </summary>
	Private mbytContactLogo() As Byte

	''' <summary>
	''' Starts as False for each new form instance.
	''' </summary>
	Private mbActivated As Boolean
	Private mstrAddressType As String

    ''' <summary>
    ''' These are public fields rather than properties, so assigning them runs no code, and both
    ''' stay False unless a caller sets them.
    ''' </summary>
    Public CanDeleteRoutingGuide As Boolean
    Public CanEditGLCodeMapping As Boolean
#End Region

End Class
