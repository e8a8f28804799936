' Declares the sales rep contract: maintaining and finding sales reps, and settling their
' commissions. Commissions are first listed for a rep, bill-to contact and cutoff, then paid with
' a payment date and number.
Imports System.Collections

Public Interface ISalesReps
	''' <summary>
	''' The two SaveSalesRep overloads differ in count: this one takes name and tax ID fields, and
	''' the shorter one takes an employee ID instead.
	''' </summary>
	Function SaveSalesRep(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32, strFirstName As String, strMiddleName As String, strLastName As String, strTaxIDNumber As String, strComments As String, strUserName As String) As Int32
	Function SaveSalesRep(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intEmployeeID As Int32, intSalesRepID As Int32, strComments As String, strUserName As String) As Int32
	Function DeleteSalesRep(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32, strUserName As String) As Boolean
	Function FindSalesReps(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32, strFirstName As String, strMiddleName As String, strLastName As String, strTaxIDNumber As String) As DataSet
	Function GetSalesRep(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32) As DataSet
	Function GetSalesReps(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intIncludeSalesRepID As Int32) As DataSet

	''' <summary>
	''' The cutoff is an Int32, not a Date.
	''' </summary>
	Function GetSalesRepCommissionsToPay(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32, intBillToContactID As Int32, intCutoffDate As Int32, strUserName As String) As DataSet
	''' <summary>
	''' Takes the same rep, bill-to and cutoff arguments as GetSalesRepCommissionsToPay, plus the
	''' payment date and number, and returns a DataSet.
	''' </summary>
	Function CreateSalesRepPayments(RequestSettings As IDictionary, intCompanyID As Int32, intSubscriberID As Int32, intSalesRepID As Int32, intBillToContactID As Int32, intCutoffDate As Int32, intPaymentDate As Int32, strPaymentNumber As String, strUserName As String) As DataSet

End Interface
