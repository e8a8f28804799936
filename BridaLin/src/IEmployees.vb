' Declares the employee operations, covering the employee record and paycheck items. Every member
' takes RequestSettings, a company ID and a subscriber ID first. SaveEmployee takes the employee
' as a DataSet, with flags for removing its driver and sales rep records.
Imports System.Collections.Generic

Public Interface IEmployees
    ''' <summary>
    ''' bDeleteDriver and bDeleteSalesRep are adjacent Booleans, so swapping them compiles silently.
    ''' </summary>
    Function SaveEmployee(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal objDS As DataSet, ByVal bDeleteDriver As Boolean, ByVal bDeleteSalesRep As Boolean, ByVal strUserName As String) As Integer
    Function DeleteEmployee(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEmployeeID As Integer, ByVal strUserName As String) As Boolean
    Function FindEmployees(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strFirstName As String, ByVal strLastName As String, ByVal strTaxIDNumber As String, ByVal strEmployeeState As String) As DataSet
    Function GetEmployee(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intEmployeeID As Integer) As DataSet
    ''' <summary>
    ''' Takes four Integer filters (item, employee, paycheck and load) plus bUnPaidOnly.
    ''' </summary>
    Function GetPaycheckItems(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intPaycheckItemID As Integer, ByVal intEmployeeID As Integer, ByVal intPaycheckID As Integer, ByVal intLoadID As Integer, ByVal bUnPaidOnly As Boolean, ByVal strUserName As String) As DataSet
    ''' <summary>
    ''' Units, unit quantity, unit amount and total arrive separately, just as in
    ''' SaveCustomerOrderCharge, followed by a GL code ID.
    ''' </summary>
    Function SavePaycheckItem(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intPaycheckItemID As Integer, ByVal intEmployeeID As Integer, ByVal intPaycheckItemTypeID As Integer, ByVal intLoadID As Integer, ByVal strItemUnits As String, ByVal decItemUnitQuantity As Decimal, ByVal decItemUnitAmount As Decimal, ByVal decItemAmount As Decimal, ByVal strItemComments As String, ByVal intGLCodeID As Integer, ByVal strUserName As String) As Integer
    Function DeletePaycheckItem(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intPaycheckItemID As Integer, ByVal strUserName As String) As Boolean
End Interface
