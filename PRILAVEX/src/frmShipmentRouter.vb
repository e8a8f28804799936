' Defines a Windows Forms screen, derived from frmTFBase, that holds designer-declared labels, a
' link label and a panel, along with private state for routing, recommendations, contacts and
' rates. The constructor runs the base constructor, then InitializeComponent to build the
' controls, then stores the write lock ID before calling InitializeForm. Dispose releases the
' designer component container before handing off to the base class. Public Can* flags sit beside
' the private state so that code outside the class can set them.
Partial Public Class frmShipmentRouter
	Inherits frmTFBase

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal lngWriteLockID As Long)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' The ID is stored before InitializeForm is called, so that value is already in the field
		' whenever that call runs.
		mlngWriteLockID = lngWriteLockID
		InitializeForm()

	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' The component container is released only when disposing is True, which is the path taken
		' by an explicit Dispose call rather than by finalization.
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		' The base Dispose runs on both paths, with the same disposing flag passed through.
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' These two controls are Friend, while the labels below are Public.
	''' </summary>
	Friend WithEvents lnkCancel As System.Windows.Forms.LinkLabel
	Friend WithEvents panModes As System.Windows.Forms.Panel
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents lblOrderContactName As System.Windows.Forms.Label
	Public WithEvents lblOrderNumber As System.Windows.Forms.Label
	Public WithEvents lblTotalActualWeight As System.Windows.Forms.Label
	Public WithEvents lblPickupRequestedLocation As System.Windows.Forms.Label
	Public WithEvents lblTotalLength As System.Windows.Forms.Label
	Public WithEvents lblTotalCube As System.Windows.Forms.Label
	Public WithEvents lblDropoffRequestedLocation As System.Windows.Forms.Label
	Public WithEvents lblDropoffRequestedDate As System.Windows.Forms.Label

#End Region

    Private mtypRouteScreenMode As RouteScreenMode
    Private mobjDRCostLoadInvoice As DataRow
    ''' <summary>
    ''' This flag starts as False and is assigned explicitly.
    ''' </summary>
    Private mbReturnFormWasVisible As Boolean = False
    Private mobjDROriginStop As DataRow
    Private mobjDRDestinationStop As DataRow

    ''' <summary>
    ''' These permission flags are Public fields with no initializer, so each one reads False until
    ''' it is set.
    ''' </summary>
    Public CanOpenCustomerOrder As Boolean
    Public CanCreateCustomerOrder As Boolean
    Public CanOpenLoad As Boolean
    Public CanCreateLoad As Boolean
    Public CanOpenLoadOrder As Boolean
    Public CanViewCarrierInvoice As Boolean
    Public CanAssignCarrier As Boolean

    ''' <summary>
    ''' Layout sizes for mode buttons, kept as Integer constants.
    ''' </summary>
    Private Const MODEBUTTON_WIDTH As Integer = 80
    Private Const MODEBUTTON_HEIGHT As Integer = 62
    ''' <summary>
    ''' The colours are stored as colour name strings, not as Color values.
    ''' </summary>
    Private Const MODEBUTTON_SELECTEDCOLOR As String = "Gray"
    Private Const MODEBUTTON_UNSELECTEDCOLOR As String = "Silver"

    ''' <summary>
    ''' Holds the lock ID passed to the constructor.
    ''' </summary>
    Private mlngWriteLockID As Long
    Private mobjDSContactServices As DataSet
    Private mintServiceModeID As Integer
    Private mbRoutingValid As Boolean
    Private mbHasBeenRouted As Boolean
    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mobjQuote As BridaLin.ClientObjects.clsQuote
    Private mintLoadOrderID As Integer
    Private mintLoadOrderScreenID As Integer
    Private mintPickupLoadStopScreenID As Integer
    Private mintDropoffLoadStopScreenID As Integer
    Private mobjDTCustomerRateProfiles As DataTable
    Private mintRecommendedServiceModeID As Integer
    Private mstrRecommendedServiceModeDescription As String
    Private mstrRecommendedServiceModeReason As String
    Private mintRecommendedEquipmentTypeID As Integer
    Private mstrRecommendedEquipmentTypeDescription As String
    Private mstrRecommendedEquipmentTypeReason As String
    Private mstrOverrideReason As String
    Private mstrOverrideComments As String
    Private mb3PContactCodeModified As Boolean
    Private mstrContactType As String
    Private mintContactPersonID As Integer
    Private mbContactGroupsPopulated As Boolean
    Private mbBidsPopulated As Boolean
    Private mbDistributionListsPopulated As Boolean
    Private mdecManuallyEnteredFreightRate As Decimal
    Private mbCustomerContactCodeModified As Boolean
    Private marrAccessorials As ArrayList
End Class
