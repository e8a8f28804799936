' Declares the contract for loads and the records hung off them: stops, invoices, orders, audits,
' recurring templates, equipment and driver logs, stop assignments, events, groups, workflow
' status and user assignment. Every member takes a RequestSettings dictionary as its first
' argument, and all but GetFilteredLoads and GetNewLoadID then take the company ID and the
' subscriber ID, in that order. Get members return a DataSet, except GetNewLoadID, which returns
' an Integer. Members that change data return an Integer, an Integer array, a Boolean or, for
' AssignLoadToUser, a String. Many members are overloaded, so the count and types of the arguments
' decide which signature a call binds to.
Option Explicit On

Imports System.Xml.XPath

Public Interface ILoads

	''' <summary>
	''' Takes the load as a DataSet, a bAddNew flag, an audit screen ID and seven Integer arrays,
	''' each named for a different child collection, and returns an Integer array where SaveLoad
	''' returns a single Integer. Arrays are reference types, so ByVal passes the caller's array
	''' object itself, not a copy of its elements. The seven arrays share one type, so swapping two
	''' of them still compiles.
	''' </summary>
	Function SaveAuditLoad( _
		ByVal RequestSettings As IDictionary, _
		ByVal intCompanyID As Integer, _
		ByVal intSubscriberID As Integer, _
		ByVal bAddNew As Boolean, _
		ByVal objDS As DataSet, _
		ByVal intAuditScreenID As Integer, _
		ByVal intDeleteLoadInvoiceCharges() As Integer, _
		ByVal intDeleteLoadInvoiceSalesReps() As Integer, _
		ByVal intDeleteLoadInvoiceAdjustments() As Integer, _
		ByVal intDeleteLoadInvoiceCodes() As Integer, _
		ByVal intDeleteLoadOrderItems() As Integer, _
		ByVal intDeleteAudits() As Integer, _
		ByVal intDeleteAuditCharges() As Integer, _
		ByVal intTimeZoneOffset As Integer, _
		ByVal strUserName As String) As Integer()

	''' <summary>
	''' This overload's seven delete arrays are a different set from SaveAuditLoad's. They overlap
	''' only on invoice charges, invoice sales reps and order items, so the two members cannot share
	''' one argument list. Stops come before invoices here, and the arrays are matched only by
	''' position.
	''' </summary>
	Function SaveLoad( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer, _
	ByVal bAddNew As Boolean, _
	ByVal objDS As DataSet, _
	ByVal intDeleteLoadStops() As Integer, _
	ByVal intDeleteLoadInvoices() As Integer, _
	ByVal intDeleteLoadInvoiceCharges() As Integer, _
	ByVal intDeleteLoadInvoiceSalesReps() As Integer, _
	ByVal intDeleteLoadOrders() As Integer, _
	ByVal intDeleteLoadOrderItems() As Integer, _
	ByVal intDeleteLoadStopOrders() As Integer, _
	ByVal intTimeZoneOffset As Integer, _
	ByVal strUserName As String) As Integer

	''' <summary>
	''' Same five leading and two trailing parameters as the overload above, with no delete arrays.
	''' The compiler picks it by argument count alone, so a call that leaves out the arrays binds
	''' here.
	''' </summary>
	Function SaveLoad( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer, _
	ByVal bAddNew As Boolean, _
	ByVal objDS As DataSet, _
	ByVal intTimeZoneOffset As Integer, _
	ByVal strUserName As String) As Integer

	Function ToggleLoadCanceled( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer, _
	ByVal intLoadID As Integer, _
	ByVal strUserName As String) As Boolean

	''' <summary>
	''' Adds one Boolean before strUserName; with six arguments the call binds here, with five to
	''' the overload above.
	''' </summary>
	Function ToggleLoadCanceled( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer, _
	ByVal intLoadID As Integer, _
	ByVal bToggleLoadInvoicesCanceled As Boolean, _
	ByVal strUserName As String) As Boolean

    Function DeleteLoad( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal strUserName As String) As Boolean


	''' <summary>
	''' The only member whose key is a Long, and one of only two members without company and
	''' subscriber IDs, so a filter session ID is the sole selector besides RequestSettings.
	''' </summary>
	Function GetFilteredLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal lngFilterSessionID As Long) As DataSet

    ''' <summary>
    ''' Takes nothing but RequestSettings and is the only Get member in the interface that returns
    ''' an Integer rather than a DataSet.
    ''' </summary>
    Function GetNewLoadID( _
    ByVal RequestSettings As IDictionary) As Integer

    ''' <summary>
    ''' The short GetLoad overload takes a single Boolean and no user name. The long overload at the
    ''' next declaration inserts bReturnAllTables before bReturnAuditTables. Moving between the two
    ''' shifts the position of the audit flag.
    ''' </summary>
    Function GetLoad( _
       ByVal RequestSettings As IDictionary, _
       ByVal intCompanyID As Integer, _
       ByVal intSubscriberID As Integer,
       ByVal intLoadID As Integer, _
       ByVal bReturnAuditTables As Boolean) As DataSet

	Function GetLoad( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal bReturnAllTables As Boolean, _
	   ByVal bReturnAuditTables As Boolean, _
	   ByVal strUserName As String) As DataSet


	''' <summary>
	''' Carriers, customers and bills of lading take the same four arguments and differ only in the
	''' rows they return.
	''' </summary>
	Function GetLoadCarriers( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer,
	   ByVal intSubscriberID As Integer,
	   ByVal intLoadID As Integer) As DataSet

	Function GetLoadCustomers( _
	  ByVal RequestSettings As IDictionary,
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer,
	  ByVal intLoadID As Integer) As DataSet

	Function GetLoadBillOfLadings( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer) As DataSet

	Function GetRecurringLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer) As DataSet

	''' <summary>
	''' Adds a recurring-load ID to the three-argument overload; the argument count alone chooses
	''' between the two.
	''' </summary>
	Function GetRecurringLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intRecurringLoadID As Integer) As DataSet
	   
	''' <summary>
	''' Returns an Integer, while every other Delete member in this interface returns a Boolean.
	''' Callers must not test its result as a Boolean.
	''' </summary>
	Function DeleteRecurringLoad( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intRecurringLoadID As Integer, _
	   ByVal strUserName As String) As Integer

	''' <summary>
	''' The copy flags come as bCopyCarrier then bCopyDates. CopyLoad takes the same two flags in
	''' the reverse order, and since both are Boolean, a swapped call still compiles.
	''' </summary>
	Function SaveRecurringLoad( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intRecurringLoadID As Integer, _
	  ByVal intTemplateLoadID As Integer, _
	  ByVal strComments As String, _
	  ByVal intNumberOfLoadsToCreate As Integer, _
	  ByVal bCopyCarrier As Boolean, _
	  ByVal bCopyDates As Boolean, _
	  ByVal strUserName As String) As Integer

	''' <summary>
	''' Recurring, template and created load IDs are three adjacent Integers, so only their position
	''' tells them apart.
	''' </summary>
	Function SaveRecurringLoadHistory( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intRecurringLoadID As Integer, _
	  ByVal intTemplateLoadID As Integer, _
	  ByVal intCreatedLoadID As Integer, _
	  ByVal strUserName As String) As Integer

	''' <summary>
	''' Returns an Integer array and takes a copy count, the two copy flags in dates-then-carrier
	''' order, a recurring-load ID and two Strings before the user name.
	''' </summary>
	Function CopyLoad( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intNumberOfCopies As Integer, _
	   ByVal bCopyDates As Boolean, _
	   ByVal bCopyCarrier As Boolean, _
	   ByVal intRecurringLoadID As Integer, _
	   ByVal strPRONumberType As String, _
	   ByVal strOrderNumber As String, _
	   ByVal strUserName As String) As Integer()

	''' <summary>
	''' The load ID comes before the log ID here, while SaveLoadEquipmentLog takes the log ID first.
	''' Copying arguments from one call to the other needs a reorder.
	''' </summary>
	Function GetLoadEquipmentLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intLoadEquipmentLogID As Integer) As DataSet

	''' <summary>
	''' The log date is an Integer and the miles are a Decimal, so this signature carries no
	''' separate time-of-day value.
	''' </summary>
	Function SaveLoadEquipmentLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadEquipmentLogID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intEquipmentID As Integer, _
	  ByVal intLogDate As Integer, _
	  ByVal decMilesLogged As Decimal, _
	  ByVal strComments As String, _
	  ByVal strUserName As String) As Integer

	Function DeleteLoadEquipmentLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadEquipmentLogID As Integer, _
	  ByVal strUserName As String) As Boolean

	''' <summary>
	''' Same argument shape as GetLoadEquipmentLog, with the load ID before the driver log ID.
	''' </summary>
	Function GetLoadDriverLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intLoadDriverLogID As Integer) As DataSet

	''' <summary>
	''' Start and end each come as an Integer date plus a String time, followed by the odometer
	''' start and end as Decimals. The date and time pairs alternate, so the argument order must be
	''' kept.
	''' </summary>
	Function SaveLoadDriverLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadDriverLogID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intDriverID As Integer, _
	  ByVal intLogDateTimeStart As Integer, _
	  ByVal strLogDateTimeStartTime As String, _
	  ByVal intLogDateTimeEnd As Integer, _
	  ByVal strLogDateTimeEndTime As String, _
	  ByVal decOdometerStart As Decimal, _
	  ByVal decOdometerEnd As Decimal, _
	  ByVal strComments As String, _
	  ByVal strUserName As String) As Integer

	Function DeleteLoadDriverLog( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadDriverLogID As Integer, _
	  ByVal strUserName As String) As Boolean

	''' <summary>
	''' One Boolean and three Integer filters follow the company and subscriber IDs. The three
	''' Integers are adjacent and distinguished only by position.
	''' </summary>
	Function GetDispatchBoardLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal bOnlyUnassigned As Boolean, _
	   ByVal intLoadTypeID As Integer, _
	   ByVal intOrderContactID As Integer, _
	   ByVal intAgentContactID As Integer) As DataSet

	Function GetFollowupLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal strTrackingType As String) As DataSet

	''' <summary>
	''' The GetFollowupLoads overloads grow left to right: this one adds a load ID, and the next
	''' adds a String array of filters after it.
	''' </summary>
	Function GetFollowupLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal strTrackingType As String, _
	   ByVal intLoadID As Integer) As DataSet

	Function GetFollowupLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal strTrackingType As String, _
	   ByVal intLoadID As Integer, _
	  ByVal strFilters() As String) As DataSet

	Function GetLoadDriversAndEquipment( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal strUserName As String) As DataSet

	''' <summary>
	''' Takes an array of stop IDs, but only one event date, time and comment for the whole array.
	''' The date is an Integer and the time a String.
	''' </summary>
	Function AddDriverToLoadStops( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intDriverID As Integer, _
	  ByVal intLoadStopIDs() As Integer, _
	  ByVal intEventDate As Integer, _
	  ByVal strEventTime As String, _
	  ByVal strComments As String, _
	  ByVal strUserName As String) As Boolean

	''' <summary>
	''' Takes the stop-driver row ID, the driver ID and the stop ID as three adjacent Integers.
	''' Unlike AddDriverToLoadStops, it takes a single stop, not an array.
	''' </summary>
	Function DeleteLoadStopDriver( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadStopDriverID As Integer, _
	 ByVal intDriverID As Integer, _
	 ByVal intLoadStopID As Integer, _
	 ByVal intEventDate As Integer, _
	 ByVal strEventTime As String, _
	 ByVal strComments As String, _
	 ByVal strUserName As String) As Boolean

	''' <summary>
	''' The argument shape of AddDriverToLoadStops, plus two Booleans placed between the comment and
	''' the user name.
	''' </summary>
	Function AddEquipmentToLoadStops( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intEquipmentID As Integer, _
	  ByVal intLoadStopIDs() As Integer, _
	  ByVal intEventDate As Integer, _
	  ByVal strEventTime As String, _
	  ByVal strComments As String, _
	  ByVal bAddDefaultDriver As Boolean, _
	  ByVal bAddLinkedEquipment As Boolean, _
	  ByVal strUserName As String) As Boolean

	''' <summary>
	''' Mirrors DeleteLoadStopDriver, with the equipment row and equipment IDs in place of the
	''' driver ones.
	''' </summary>
	Function DeleteLoadStopEquipment( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadStopEquipmentID As Integer, _
	 ByVal intEquipmentID As Integer, _
	 ByVal intLoadStopID As Integer, _
	 ByVal intEventDate As Integer, _
	 ByVal strEventTime As String, _
	 ByVal strComments As String, _
	 ByVal strUserName As String) As Boolean

	Function GetLoadEvent( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadEventID As Integer) As DataSet

	''' <summary>
	''' Narrows by load ID and event type ID, while GetLoadEvent takes a single event ID.
	''' </summary>
	Function GetLoadEvents( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intEventTypeID As Integer) As DataSet

	''' <summary>
	''' Takes both a load ID and a load order ID, plus a user name, which GetLoadEvents does not.
	''' </summary>
	Function GetLoadTrackingEvents( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intLoadOrderID As Integer, _
	   ByVal strUserName As String) As DataSet

	''' <summary>
	''' Returns a Boolean, where most Save members here return an Integer. The location comes both
	''' as a contact ID and as five free-text Strings for description, city, state, zip and country,
	''' in that order.
	''' </summary>
	Function SaveLoadEvent( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadEventID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intLoadStopID As Integer, _
	  ByVal intLoadOrderID As Integer, _
	  ByVal intEventTypeID As Integer, _
	  ByVal intEventDate As Integer, _
	  ByVal strEventTime As String, _
	  ByVal intLocationContactID As Integer, _
	  ByVal strLocationDescription As String, _
	  ByVal strLocationCity As String, _
	  ByVal strLocationState As String, _
	  ByVal strLocationZip As String, _
	  ByVal strLocationCountry As String, _
	  ByVal strComments As String, _
	  ByVal strUserName As String) As Boolean

	Function DeleteLoadEvent( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadEventID As Integer, _
	 ByVal strUserName As String) As Boolean

	''' <summary>
	''' DispatchLoadStop and UndispatchLoadStop have identical parameter lists, so only the member
	''' name chooses the action.
	''' </summary>
	Function DispatchLoadStop( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadStopID As Integer, _
	  ByVal intEventDate As Integer, _
	  ByVal strEventTime As String, _
	  ByVal strComments As String, _
	  ByVal strUserName As String) As Boolean

	Function UndispatchLoadStop( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadStopID As Integer, _
	 ByVal intEventDate As Integer, _
	 ByVal strEventTime As String, _
	 ByVal strComments As String, _
	 ByVal strUserName As String) As Boolean

	''' <summary>
	''' The shorter GetLoadGroups overload. The longer one adds bill-to and agent contact IDs and a
	''' String between intLoadID and intTimeZoneOffset. A call moved from this overload to the
	''' longer one must insert those three values in the middle, not at the end.
	''' </summary>
	Function GetLoadGroups( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadGroupID As Integer, _
	   ByVal strLoadGroupDescription As String, _
	   ByVal strLoadGroupStatus As String, _
	   ByVal intCreatedDateFrom As Integer, _
	   ByVal intCreatedDateTo As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intTimeZoneOffset As Integer, _
	   ByVal strUserName As String) As DataSet

	''' <summary>
	''' The bReturnAllTables flag here matches the flag of the same name on the long GetLoad
	''' overload.
	''' </summary>
	Function GetLoadGroup( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadGroupID As Integer, _
	   ByVal bReturnAllTables As Boolean, _
	   ByVal strUserName As String) As DataSet

	Function GetLoadGroupLoads( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadGroupID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal strUserName As String) As DataSet

	Function GetLoadGroups( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadGroupID As Integer, _
	   ByVal strLoadGroupDescription As String, _
	   ByVal strLoadGroupStatus As String, _
	   ByVal intCreatedDateFrom As Integer, _
	   ByVal intCreatedDateTo As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intBillToContactID As Integer, _
	   ByVal intAgentContactID As Integer, _
	   ByVal strPRONumber As String, _
	   ByVal intTimeZoneOffset As Integer, _
	   ByVal strUserName As String) As DataSet


	''' <summary>
	''' The GetOpenLoads overloads take 9, 10, 11 and 12 parameters. This one has a Boolean in
	''' eighth position, while the others have an Integer there, so both the count and the type
	''' steer overload resolution.
	''' </summary>
	Function GetOpenLoads( _
  ByVal RequestSettings As IDictionary, _
  ByVal intCompanyID As Integer, _
  ByVal intSubscriberID As Integer, _
  ByVal intLoadID As Integer, _
  ByVal intBillToContactID As Integer, _
  ByVal intAgentContactID As Integer, _
  ByVal strPRONumber As String, _
  ByVal bApprovedOnly As Boolean, _
  ByVal strUserName As String) As DataSet

	Function GetOpenLoads( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer, _
	ByVal intLoadID As Integer, _
	ByVal intBillToContactID As Integer, _
	ByVal intAgentContactID As Integer, _
	ByVal strPRONumber As String, _
	ByVal intPaymentStatusID As Integer, _
	ByVal intAssignedToSubscriberLoginID As Integer, _
	ByVal strUserName As String) As DataSet

	''' <summary>
	''' Adds a service mode ID just before strUserName.
	''' </summary>
	Function GetOpenLoads( _
ByVal RequestSettings As IDictionary, _
ByVal intCompanyID As Integer, _
ByVal intSubscriberID As Integer, _
ByVal intLoadID As Integer, _
ByVal intBillToContactID As Integer, _
ByVal intAgentContactID As Integer, _
ByVal strPRONumber As String, _
ByVal intPaymentStatusID As Integer, _
ByVal intAssignedToSubscriberLoginID As Integer, _
ByVal intServiceModeID As Integer, _
ByVal strUserName As String) As DataSet

	''' <summary>
	''' Adds bDeliveredOnly after the service mode ID. It is the only GetOpenLoads overload that
	''' carries both the service mode and a Boolean filter.
	''' </summary>
	Function GetOpenLoads( _
   ByVal RequestSettings As IDictionary, _
   ByVal intCompanyID As Integer, _
   ByVal intSubscriberID As Integer, _
   ByVal intLoadID As Integer, _
   ByVal intBillToContactID As Integer, _
   ByVal intAgentContactID As Integer, _
   ByVal strPRONumber As String, _
   ByVal intPaymentStatusID As Integer, _
   ByVal intAssignedToSubscriberLoginID As Integer, _
   ByVal intServiceModeID As Integer, _
   ByVal bDeliveredOnly As Boolean, _
   ByVal strUserName As String) As DataSet


	''' <summary>
	''' Takes a description and an Integer array of load IDs, and returns an Integer.
	''' </summary>
	Function CreateLoadGroup( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal strLoadGroupDescription As String, _
	  ByVal intLoadIDs() As Integer, _
	  ByVal strUserName As String) As Integer

	''' <summary>
	''' Single-load form of AddLoadsToLoadGroup: the same parameters, with one load ID in place of
	''' the array.
	''' </summary>
	Function AddLoadToLoadGroup( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadGroupID As Integer, _
	 ByVal intLoadID As Integer, _
	 ByVal strLoadGroupLoadStatus As String, _
	 ByVal bUpdateLoadGroupStatistics As Boolean, _
	 ByVal strLoadGroupLoadMessage As String, _
	 ByVal strUserName As String) As Boolean

	Function RemoveLoadFromLoadGroup( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadGroupID As Integer, _
	 ByVal intLoadID As Integer, _
	 ByVal strUserName As String) As Boolean

	''' <summary>
	''' Takes a load ID, a load order ID and a DataSet, and returns a Boolean.
	''' </summary>
	Function CaptureTFTrackLoadEvent( _
	   ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal intLoadOrderID As Integer, _
	  ByVal objDSTFTrack As DataSet, _
	  ByVal strUserName As String) As Boolean


	''' <summary>
	''' The statistics Boolean comes after the two status and message Strings, unlike
	''' AddLoadToLoadGroup, where it sits between them.
	''' </summary>
	Function SaveLoadGroup( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadGroupID As Integer, _
	  ByVal strLoadGroupDescription As String, _
	  ByVal strLoadGroupStatus As String, _
	  ByVal strLoadGroupMessage As String, _
	  ByVal bUpdateStatistics As Boolean, _
	  ByVal strUserName As String) As Integer

	''' <summary>
	''' The bDeleteLoads flag widens the call to the group's loads. Passing True where False was
	''' meant still compiles.
	''' </summary>
	Function DeleteLoadGroup( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadGroupID As Integer, _
	  ByVal bDeleteLoads As Boolean, _
	  ByVal strUserName As String) As Boolean

	Function AddLoadsToLoadGroup( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadGroupID As Integer, _
	  ByVal intLoadIDs() As Integer, _
	  ByVal strLoadGroupLoadStatus As String, _
	  ByVal bUpdateLoadGroupStatistics As Boolean, _
	  ByVal strLoadGroupLoadMessage As String, _
	  ByVal strUserName As String) As Boolean

	''' <summary>
	''' Returns an Integer, not a Boolean like AddLoadsToLoadGroup. Its two closeout Booleans are
	''' adjacent and matched only by position.
	''' </summary>
	Function UpdateLoadGroupLoads( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadGroupID As Integer, _
	  ByVal intLoadIDs() As Integer, _
	  ByVal strLoadGroupLoadStatus As String, _
	  ByVal strLoadGroupLoadMessage As String, _
	  ByVal bSetARCloseoutFlag As Boolean, _
	  ByVal bSetAPCloseoutFlag As Boolean, _
	  ByVal strUserName As String) As Integer

	''' <summary>
	''' Takes no status value, only the identifying IDs and a user name.
	''' </summary>
	Function UpdateLoadStatus( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal strUserName As String) As Boolean

	Function UpdateLoadWorkflowStatus( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer, _
	   ByVal intSubscriberID As Integer, _
	   ByVal intLoadID As Integer, _
	   ByVal intWorkflowStatusID As Integer, _
	   ByVal strUserName As String) As Boolean

	''' <summary>
	''' Adds a notes String before strUserName. Both the overloads end in a String, so the count of
	''' six or seven arguments is what separates them.
	''' </summary>
	Function UpdateLoadWorkflowStatus(
		ByVal RequestSettings As IDictionary, _
		ByVal intCompanyID As Integer, _
		ByVal intSubscriberID As Integer, _
		ByVal intLoadID As Integer, _
		ByVal intWorkflowStatusID As Integer,
		ByVal strWorkflowStatusNotes As String,
		ByVal strUserName As String) As Boolean

	''' <summary>
	''' The only member here that returns a String.
	''' </summary>
	Function AssignLoadToUser( _
	  ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer, _
	 ByVal intLoadID As Integer, _
	 ByVal intSubscriberLoginID As Integer, _
	 ByVal strUserName As String) As String

	''' <summary>
	''' Takes a customer order ID before the load ID; both are Integers, so their order must be
	''' kept.
	''' </summary>
	Function CopyCustomerOrderEventsToLoad( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal intCustomerOrderID As Integer, _
	  ByVal intLoadID As Integer, _
	  ByVal strUserName As String) As Boolean


End Interface
