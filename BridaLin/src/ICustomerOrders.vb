' Declares the customer-order operations: saving orders and their charges, finding and filtering
' orders, follow-up and dispatch-board lists, assignment, cancellation, and changing an order's
' subscriber or customer. Most members take RequestSettings with a company ID and a subscriber ID.
' GetNewCustomerOrderID and GetFilteredCustomerOrders take only RequestSettings, the latter plus a
' Long filter-session ID. Saves take the whole order as a DataSet together with Integer arrays of
' item and charge IDs.
Imports System.Collections.Generic

Public Interface ICustomerOrders
    ''' <summary>
    ''' It gets no company or subscriber ID, so the ID it returns cannot depend on them through its
    ''' arguments.
    ''' </summary>
    Function GetNewCustomerOrderID(ByVal RequestSettings As System.Collections.IDictionary) As Integer
    Function SaveCustomerOrder(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal bAddNew As Boolean, ByVal objDS As DataSet, ByVal strUserName As String, ByVal intDeleteItems() As Integer, ByVal intDeleteCharges() As Integer) As Integer
    ''' <summary>
    ''' Its parameter list is identical to SaveCustomerOrder's. Visual Basic cannot overload on
    ''' return type alone, so returning a DataSet instead of an Integer needs a separate name.
    ''' </summary>
    Function SaveCustomerOrderAndReturnDS(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal bAddNew As Boolean, ByVal objDS As DataSet, ByVal strUserName As String, ByVal intDeleteItems() As Integer, ByVal intDeleteCharges() As Integer) As DataSet
    ''' <summary>
    ''' The unit quantity, unit charge and amount are three separate Decimals, and the signature
    ''' does not tie them together. For example, 10 × 2.50 arrives as 10, 2.50 and 25.00.
    ''' </summary>
    Function SaveCustomerOrderCharge(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderChargeID As Integer, ByVal intCustomerOrderID As Integer, ByVal intChargeID As Integer, ByVal strChargeUnits As String, ByVal decChargeUnitQuantity As Decimal, ByVal decUnitCharge As Decimal, ByVal decChargeAmount As Decimal, ByVal strChargeComments As String, ByVal strUserName As String) As Integer
    Function DeleteCustomerOrder(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strUserName As String) As Boolean
    Function DeleteCustomerOrderCharge(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderChargeID As Integer, ByVal strUserName As String) As Boolean
    Function GetCustomerOrder(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strUserName As String) As DataSet
    Function FindCustomerOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intContactID As Integer, ByVal strOriginPoint As String, ByVal intOriginPointTypeID As Integer, ByVal strOriginPointCountry As String, ByVal strDestinationPoint As String, ByVal intDestinationPointTypeID As Integer, ByVal strDestinationPointCountry As String) As DataSet
    ''' <summary>
    ''' The Long session ID is the only filter, with no company or subscriber ID.
    ''' </summary>
    Function GetFilteredCustomerOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal lngFilterSessionID As Long) As DataSet
    Function GetDispatchBoardOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal bOnALoad As Boolean, ByVal intOrderContactID As Integer, ByVal strShipperState As String, ByVal strConsigneeState As String) As DataSet
    Function GetFollowupOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    ''' <summary>
    ''' Adds intCustomerOrderID, so the argument count picks between the two GetFollowupOrders
    ''' forms.
    ''' </summary>
    Function GetFollowupOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer) As DataSet
    Function GetFollowupCustomerOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strFilters() As String) As DataSet
    ''' <summary>
    ''' Extends the String-array filter form with a follow-up date as an Integer and a time as a
    ''' String.
    ''' </summary>
    Function GetFollowupCustomerOrders(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strFilters() As String, ByVal intFollowUpDateInt As Integer, ByVal strFollowUpDateTime As String) As DataSet
    Function ChangeCustomerOrderSubscriber(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal intNewSubscriberID As Integer, ByVal strUserName As String) As Boolean
    Function AssignCustomerOrderToUser(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal intSubscriberLoginID As Integer, ByVal strUserName As String) As String
    ''' <summary>
    ''' Inserts bOverrideCurrentAssignment before strUserName, giving 7 parameters against 6. Both
    ''' forms return a String, not a Boolean.
    ''' </summary>
    Function AssignCustomerOrderToUser(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal intSubscriberLoginID As Integer, ByVal bOverrideCurrentAssignment As Boolean, ByVal strUserName As String) As String
    ''' <summary>
    ''' The single bReOpen flag selects between the two directions within one member.
    ''' </summary>
    Function CancelCustomerOrder(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal bReOpen As Boolean, ByVal strCancelReason As String, ByVal strUserName As String) As Boolean
    Function UpdateCustomerOrderFollowUpInfo(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal intCustomerOrderStatusID As Integer, ByVal intFollowUpDateInt As Integer, ByVal strFollowUpDateTime As String, ByVal strFollowUpNotes As String, ByVal strRateComments As String, ByVal strUserName As String) As String
    ''' <summary>
    ''' Identifies the charge by a String code, whereas SaveCustomerOrderCharge uses an Integer
    ''' intChargeID.
    ''' </summary>
    Function UpdateCustomerOrderChargeCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strChargeCode As String, ByVal decChargeAmount As Decimal, ByVal strUserName As String) As Integer
    Function RemoveAcceptedBid(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal bRemoveCharges As Boolean, ByVal strUserName As String) As Boolean
    ''' <summary>
    ''' The new customer is given by contact code String, whereas ChangeCustomerOrderSubscriber
    ''' takes an Integer subscriber ID.
    ''' </summary>
    Function ChangeCustomerOrderCustomer(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intCustomerOrderID As Integer, ByVal strNewContactCode As String, ByVal strUserName As String) As Boolean
End Interface
