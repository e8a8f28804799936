' Declares queries for reference lists such as statuses, types, charges, equipment types, payment
' terms and reasons, each returning a DataSet. The exceptions are SaveCharge and SavePaymentTerms,
' which return an Integer, and DeleteCharge and DeletePaymentTerms, which return a Boolean. Some
' members take only RequestSettings, and others also take company and subscriber IDs in that
' order. Several members are overloaded, and the argument count or the type of the last argument
' picks the signature.
Imports System.Data.SqlClient

Public Interface ILookups

	''' <summary>
	''' Takes only RequestSettings, so its signature carries no company or subscriber scope.
	''' </summary>
	Function GetLoadStatuses( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetWorkflowStatuses( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer) As DataSet

	Function GetLoadTypes( _
	 ByVal RequestSettings As IDictionary,
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer) As DataSet

	Function GetCustomerOrderStatuses( _
	 ByVal RequestSettings As IDictionary) As DataSet

	''' <summary>
	''' Adds an Integer status ID to the one-argument overload above; leaving it out selects that
	''' overload.
	''' </summary>
	Function GetCustomerOrderStatuses( _
	 ByVal RequestSettings As IDictionary,
	 ByVal intCustomerOrderStatusID As Integer) As DataSet

	Function GetPointTypes( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetRateProfileFilterTypes( _
	 ByVal RequestSettings As IDictionary) As DataSet

    Function GetRateTypes( _
    ByVal RequestSettings As IDictionary,
    ByVal strSystemOfMeasurement As String) As DataSet

    ''' <summary>
    ''' Adds a trailing Boolean to the two-argument GetRateTypes overload.
    ''' </summary>
    Function GetRateTypes( _
    ByVal RequestSettings As IDictionary,
    ByVal strSystemOfMeasurement As String, 
    ByVal bIncludeCzarLite As Boolean) As DataSet

    Function GetCzarRateBases( _
    ByVal RequestSettings As IDictionary,
    ByVal strCzarRateBaseType As String) As DataSet

    Function GetCharges( _
    ByVal RequestSettings As IDictionary,
    ByVal intCompanyID As Integer,
    ByVal intSubscriberID As Integer) As DataSet

	''' <summary>
	''' The GetCharges overloads take three, five and six arguments. The six-argument form slips
	''' strChargeType in before the Boolean, so a String in that slot binds there and a Boolean
	''' binds here.
	''' </summary>
	Function GetCharges( _
	  ByVal RequestSettings As IDictionary,
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal strUserName As String, _
	  ByVal bReturnAllCharges As Boolean) As DataSet

	Function GetCharges( _
	  ByVal RequestSettings As IDictionary,
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal strUserName As String, _
	  ByVal strChargeType As String, _
	  ByVal bReturnAllCharges As Boolean) As DataSet

	''' <summary>
	''' Takes the same charge-type filter as the six-argument GetCharges overload, without the user
	''' name or the Boolean.
	''' </summary>
	Function GetChargesByChargeType( _
	   ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer, _
	  ByVal strChargeType As String) As DataSet


	Function GetDefaultChargesPerType( _
	   ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer, _
	  ByVal intSubscriberID As Integer) As DataSet


	Function GetChargeTypes( _
	 ByVal RequestSettings As IDictionary) As DataSet


	Function GetCharge( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer,
	 ByVal strChargeCode As String) As DataSet

	''' <summary>
	''' Differs from the overload above only in the type of its last argument. An Integer binds here
	''' and a String binds to the code lookup, so a numeric code held in a String still goes to the
	''' code overload. The four-argument form takes both values.
	''' </summary>
	Function GetCharge( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer,
	 ByVal intChargeID As Integer) As DataSet

	Function GetCharge( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer,
	 ByVal intChargeID As Integer, _
	 ByVal strChargeCode As String) As DataSet

	''' <summary>
	''' Four adjacent Strings (code, description, export code, type) are matched only by position.
	''' Returns an Integer.
	''' </summary>
	Function SaveCharge( _
	  ByVal RequestSettings As IDictionary,
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer,
	  ByVal intChargeID As Integer,
	  ByVal strChargeCode As String,
	  ByVal strChargeDescription As String,
	  ByVal strExportChargeCode As String,
	  ByVal strChargeType As String,
	  ByVal strUserName As String) As Integer

	Function DeleteCharge( _
	  ByVal RequestSettings As IDictionary,
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer,
	  ByVal intChargeID As Integer,
	  ByVal strUserName As String) As Boolean

	Function GetInternetTruckstopEquipmentTypes( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer) As DataSet

	Function GetGetLoadedEquipmentTypes( _
	ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer, _
	ByVal intSubscriberID As Integer) As DataSet

	Function GetDATEquipmentTypes( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer, _
	 ByVal intSubscriberID As Integer) As DataSet

	Function GetPaymentStatuses( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetPaymentStatusReasons( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetLoadInvoiceAdjustmentReasons( _
	  ByVal RequestSettings As IDictionary) As DataSet

	Function GetClaimStatuses( _
	ByVal RequestSettings As IDictionary) As DataSet

	Function GetEquipmentStatuses( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetServiceModes( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetCustomerPricingMethods( _
	 ByVal RequestSettings As IDictionary, _
	ByVal intCompanyID As Integer,
	ByVal intSubscriberID As Integer) As DataSet

	Function GetRouteShipmentStatuses( _
	 ByVal RequestSettings As IDictionary) As DataSet

	Function GetFuelSurchargeAverageTypes( _
	   ByVal RequestSettings As IDictionary, _
	   ByVal intCompanyID As Integer,
	   ByVal intSubscriberID As Integer) As DataSet

	Function GetLoadOrderStatuses( _
		 ByVal RequestSettings As IDictionary, _
			ByVal intCompanyID As Integer, _
		  ByVal intSubscriberID As Integer) As DataSet

	Function GetImageTypes( _
	   ByVal RequestSettings As IDictionary) As DataSet

	Function GetRaces( _
	  ByVal RequestSettings As IDictionary) As DataSet

	Function GetPaycheckItemTypes( _
	  ByVal RequestSettings As IDictionary) As DataSet


	''' <summary>
	''' Filters by an Integer ID and a String description, plus the user name.
	''' </summary>
	Function GetPaymentTerms( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer,
	 ByVal intPaymentTermsID As Integer,
	 ByVal strPaymentTermsDescription As String, _
	 ByVal strUserName As String) As DataSet

	''' <summary>
	''' Takes the day count as an Integer after the description, and returns an Integer.
	''' </summary>
	Function SavePaymentTerms( _
	 ByVal RequestSettings As IDictionary, _
	 ByVal intCompanyID As Integer,
	 ByVal intSubscriberID As Integer,
	 ByVal intPaymentTermsID As Integer,
	 ByVal strPaymentTermsDescription As String,
	 ByVal intNumberOfDays As Integer, _
	 ByVal strUserName As String) As Integer

	Function DeletePaymentTerms( _
	 ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer,
	  ByVal intPaymentTermsID As Integer,
	  ByVal strUserName As String) As Boolean

	Function GetLoadGroupStatuses( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer) As DataSet

	Function GetCreditCardTypes( _
		ByVal RequestSettings As IDictionary) As DataSet

	Function GetCancelReasons( _
	  ByVal RequestSettings As IDictionary) As DataSet

	Function GetNotificationEventTypes( _
	  ByVal RequestSettings As IDictionary) As DataSet

End Interface
