' Declares the contract for equipment records and their types, categories, statuses, attributes
' and events. It holds no behaviour of its own. Every member takes a RequestSettings dictionary
' first, and every member takes a company and subscriber ID pair. Reads return a DataSet and
' deletes return a Boolean. Saves of equipment, types and events return an Integer, while
' SaveEquipmentAttribute returns a Boolean.
Imports System.Data

#Region " IEquipment "
Public Interface IEquipment

    ''' <summary>
    ''' This is the only member in this interface that puts intEquipmentID before intCompanyID and
    ''' intSubscriberID. All three are Integer, so swapping them at a call site still compiles, and
    ''' positional callers must keep this exact order.
    ''' </summary>
    Function SaveEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intEquipmentID As Integer, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSystemOfMeasurement As String, ByVal intDefaultDriverID As Integer, ByVal intLinkedEquipmentID As Integer, ByVal intEquipmentCategoryID1 As Integer, ByVal intEquipmentCategoryID2 As Integer, ByVal strEquipmentNumber As String, ByVal strEquipmentDescription As String, ByVal strEquipmentMake As String, ByVal strEquipmentModel As String, ByVal intEquipmentYear As Integer, ByVal strVIN As String, ByVal strLicensePlateNumber As String, ByVal strRegistrationState As String, ByVal strAvailableCapacityDescription As String, ByVal strComments As String, ByVal strUserName As String) As Integer
    Function DeleteEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer, ByVal strUserName As String) As Boolean
    Function FindEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strEquipmentNumber As String, ByVal strEquipmentDescription As String, ByVal intEquipmentCategoryID1 As Integer, ByVal intEquipmentCategoryID2 As Integer, ByVal intEquipmentStatusID As Integer, ByVal intDefaultDriverID As Integer, ByVal strLocationState As String) As DataSet
    ''' <summary>
    ''' GetEquipment is overloaded on the static type of its last argument. An Integer selects this
    ''' ID lookup and a String selects the equipment number lookup below, so a String variable
    ''' holding digits still binds to the String overload.
    ''' </summary>
    Function GetEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer) As DataSet
    Function GetEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strEquipmentNumber As String) As DataSet

    Function GetEquipmentType(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentTypeID As Integer) As DataSet
    Function GetEquipmentTypes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function DeleteEquipmentType(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentTypeID As Integer, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The signature fixes no unit for the five Decimal capacity figures (length, width, height,
    ''' volume and weight). Instead, strSystemOfMeasurement travels with them.
    ''' </summary>
    Function SaveEquipmentType(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentTypeID As Integer, ByVal strSystemOfMeasurement As String, ByVal strEquipmentTypeDescription As String, ByVal decAvailableLength As Decimal, ByVal decAvailableWidth As Decimal, ByVal decAvailableHeight As Decimal, ByVal decAvailableVolume As Decimal, ByVal decAvailableWeight As Decimal, ByVal strUserName As String) As Integer

    ''' <summary>
    ''' The parent category ID here matches the two category ID levels that SaveEquipment and
    ''' GetEquipmentAttributes carry.
    ''' </summary>
    Function GetEquipmentCategories(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intParentEquipmentCategoryID As Integer) As DataSet
    Function GetEquipmentStatuses(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function GetEquipmentAttributes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer, ByVal intEquipmentCategoryID1 As Integer, ByVal intEquipmentCategoryID2 As Integer) As DataSet

    ''' <summary>
    ''' Attributes are deleted for a whole equipment ID but saved one at a time, keyed by category
    ''' attribute ID with a String value.
    ''' </summary>
    Function DeleteEquipmentAttributes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer, ByVal strUserName As String) As Boolean
    Function SaveEquipmentAttribute(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer, ByVal intEquipmentCategoryAttributeID As Integer, ByVal strValue As String, ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' These four event members declare RequestSettings as unqualified IDictionary. The file
    ''' imports only System.Data, so the name resolves through project-level imports.
    ''' </summary>
    Function GetEquipmentEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentEventID As Integer) As DataSet
    ''' <summary>
    ''' The event date is passed as an Integer and the time as a separate String. Load, load stop
    ''' and location contact IDs sit beside free-text location fields, and a new status ID and
    ''' capacity text travel with the event.
    ''' </summary>
    Function SaveEquipmentEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentEventID As Integer, ByVal intEquipmentID As Integer, ByVal intEventTypeID As Integer, ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal intLoadID As Integer, ByVal intLoadStopID As Integer, ByVal intLocationContactID As Integer, ByVal strLocationDescription As String, ByVal strLocationCity As String, ByVal strLocationState As String, ByVal strLocationZip As String, ByVal strLocationCountry As String, ByVal decOdometer As Decimal, ByVal strComments As String, ByVal intNewEquipmentStatusID As Integer, ByVal strNewAvailableCapacityDescription As String, ByVal strUserName As String) As Integer
    Function DeleteEquipmentEvent(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentEventID As Integer, ByVal strUserName As String) As Boolean
    Function GetEquipmentEvents(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEquipmentID As Integer, ByVal intEventTypeID As Integer) As DataSet
    ''' <summary>
    ''' Selects by a tracking type string rather than by an equipment ID.
    ''' </summary>
    Function GetFollowupEquipment(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTrackingType As String) As DataSet

End Interface
#End Region
