' Holds the per-instance state of a form derived from frmTFBase: fixed subitem index constants, a
' BridaLin load object, print options, stop and agent contact values, menu items, public
' permission flags and event location details, all declared here without any logic.
Imports BridaLin
Imports GrapeCity.ActiveReports

Partial Public Class frmLoad
    Inherits frmTFBase

    Private Const SUBITEM_LOADINVOICEID As Integer = 5
    Private Const SUBITEM_PICKUPORDROPOFF As Integer = 2
    '100908
    Private Const SUBITEM_LOADINVOICESTATUS As Integer = 6
    ''' <summary>
    ''' Boolean fields such as this start as False, so each flag reads as unset until code assigns
    ''' it.
    ''' </summary>
    Private mbBidAccepted As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' This field is public, so other code can reach the tooltip directly; it stays Nothing until
    ''' an instance is assigned.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region

    Private mobjLoad As BridaLin.ClientObjects.clsLoad
    Private mbPrintPreview As Boolean
    Private mstrPrintComments As String
    ''' <summary>
    ''' This array is declared with no bounds, so it is Nothing until it is assigned or dimensioned,
    ''' and reading its Length or looping over it before then throws.
    ''' </summary>
    Private mstrPrintReports() As String
    ''' <summary>
    ''' Integer ID fields start at 0 until they are assigned.
    ''' </summary>
    Private mintPrintChargeLoadInvoiceID As Integer
    Private mintPrintCostLoadInvoiceID As Integer
    Private mintPrintBillOfLadingID As Integer
    Private mintStopAgentContactID As Integer
    Private mstrStopAgentContactCode As String
    Private mbStopAgentContactCodeModified As Boolean
    Private mbDefaultAgentContactCodeModified As Boolean
    Private mintOrderShippingID As Integer
    Private mintQuoteID As Integer
    Private mbAllowOrderDragDrop As Boolean
    ''' <summary>
    ''' Each MenuItem field is Nothing until one is created and stored in it.
    ''' </summary>
    Private mmnuCreateDropoffForPickup As MenuItem
    Private mmnuDispatchStop As MenuItem
    Private mmnuCreateCorrespondingChargeLoadInvoice As MenuItem
    Private mmnuSendRebillNotification As MenuItem
    Private mmnuRemoveLoadOrderFromLoad As MenuItem
    Private mmnuRemoveWorkflowStatus As MenuItem
    Private mmnuChangeWorkflowStatusNeedsReview As MenuItem
    Private mmnuChangeWorkflowStatusWaitingForRateConf As MenuItem
    Private mmnuChangeWorkflowStatusConfirmPayment As MenuItem
    Private mmnuChangeWorkflowStatusReadyForDispatch As MenuItem
    Private mmnuChangeWorkflowStatusHold As MenuItem
    '070304
    Private mobjDRStop As System.Data.DataRow
    '101111
    Private mstrContactType As String
    '090112
    Private mintLoadOrderID As Integer
    Private mbStopReadOnly As Boolean
    Private mbGenerateNewLoadID As Boolean
    ' 111012
    Private mintLoadInvoiceScreenID As Integer
    ' 120712
    Private mbShowRouterForm As Boolean
    Private iBillToContactID As Integer
    ''' <summary>
    ''' These permission flags are public fields that other code can read and write, and each
    ''' defaults to False.
    ''' </summary>
    Public CanEditLoad As Boolean
    Public CanAssignCarrier As Boolean
    Public CanImportCustomerOrder As Boolean
    Public AllowRouteOrders As Boolean
    Public CanCreateLoadStops As Boolean
    Public CanEditLoadStops As Boolean
    '2008.02.14
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String
    Private mstrLocationDescription As String
    Private mstrLocationCity As String
    Private mstrLocationState As String
    Private mstrLocationZip As String
    Private mstrLocationCountry As String
    Private mintLocationContactID As Integer
    ''' <summary>
    ''' Like mintLoadStopScreenIDs below, this array starts as Nothing rather than empty.
    ''' </summary>
    Private mintEventLoadOrderIDs As Integer()
    Private mintEventLoadStopID As Integer
    Private mintLoadStopScreenIDs As Integer()
    '1/4/12
    Private mdecMileage As Decimal

End Class
