' Declares the contract for GL codes and bank accounts. Reads return DataSets, deletes return
' Booleans, and saves return Int32, which is the same type as Integer. Every member takes
' RequestSettings, a company ID and a subscriber ID first.
Imports System
Imports System.Data

#Region " IGLCodes "

Public Interface IGLCodes

    Function GetGLCodes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    ''' <summary>
    ''' This overload adds a load invoice type string. SaveGLCode takes the same string together
    ''' with a debit account and a credit account.
    ''' </summary>
    Function GetGLCodes(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strLoadInvoiceType As String) As DataSet
    Function GetGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intGLCodeID As Integer) As DataSet
    ''' <summary>
    ''' As with GetGLCode by ID above, the overload is chosen by the static type of the last
    ''' argument. A String holding digits binds here, not to the Integer lookup.
    ''' </summary>
    Function GetGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strGLCode As String) As DataSet
    Function DeleteGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intGLCodeID As Integer, ByVal strUserName As String) As Boolean
    Function SaveGLCode(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intGLCodeID As Integer, ByVal strGLCode As String, ByVal strGLCodeDescription As String, ByVal strLoadInvoiceType As String, ByVal strDebitAccount As String, ByVal strCreditAccount As String, ByVal strUserName As String) As Int32

    Function SaveBankAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBankAccountID As Integer, ByVal strBankName As String, ByVal strRoutingNumber As String, ByVal strAccountName As String, ByVal strAccountNumber As String, ByVal intNextCheckNumber As Integer, ByVal bPrintCheckNumberFirst As Boolean, ByVal intAPCheckReportID As Integer, ByVal strUserName As String) As Int32
    ''' <summary>
    ''' Takes the same identifying fields as SaveBankAccount plus a bIsSearch flag and a user name,
    ''' whereas GetBankAccount takes only the account ID.
    ''' </summary>
    Function GetBankAccounts(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBankAccountID As Integer, ByVal strBankName As String, ByVal strRoutingNumber As String, ByVal strAccountName As String, ByVal strAccountNumber As String, ByVal bIsSearch As Boolean, ByVal strUserName As String) As DataSet
    Function GetBankAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBankAccountID As Integer) As DataSet
    Function DeleteBankAccount(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intBankAccountID As Integer, ByVal strUserName As String) As Boolean

End Interface

#End Region
