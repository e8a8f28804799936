Imports System.Data

''' <summary>
''' Every member takes the request settings dictionary and the company and subscriber IDs as its
''' first three arguments.
''' </summary>
Public Interface IAirports

#Region "General Functions"
    Function SaveAirport(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAirportID As Integer, ByVal strAirportCode As String, ByVal strAirportName As String, ByVal strAirportCity As String, ByVal strAirportState As String, ByVal strAirportZip As String, ByVal strAirportCountry As String, ByVal strUserName As String) As Integer
    Function DeleteAirport(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAirportID As Integer, ByVal strUserName As String) As Boolean


#End Region

#Region "Retrieve Functions"

    ''' <summary>
    ''' The two GetAirport overloads differ only in the last parameter's type. An Integer selects
    ''' lookup by ID and a String selects lookup by code, so a numeric-looking code passed as a
    ''' String still goes to the code overload.
    ''' </summary>
    Function GetAirport(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intAirportID As Integer) As DataSet
    Function GetAirport(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strAirportCode As String) As DataSet
    Function GetAirports(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet

    ''' <summary>
    ''' Takes the same descriptive fields as SaveAirport except zip, plus no ID, and returns the
    ''' matches as a DataSet.
    ''' </summary>
    Function FindAirports(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strAirportCode As String, ByVal strAirportName As String, ByVal strAirportCity As String, ByVal strAirportState As String, ByVal strAirportCountry As String) As DataSet


#End Region

End Interface
