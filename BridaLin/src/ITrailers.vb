' Declares trailer maintenance (save, delete, search and fetch), all scoped by RequestSettings,
' company and subscriber. SaveTrailer returns an Integer and DeleteTrailer returns a Boolean.
' GetTrailer is overloaded on an Integer trailer ID or a String trailer number, so Visual Basic
' picks the overload from the argument's type, and a numeric string still selects the
' trailer-number lookup.
Imports System.Data.SqlClient
Public Interface ITrailers
    Function SaveTrailer(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intTrailerID As Integer, ByVal strTrailerNumber As String, ByVal strTrailerDescription As String, ByVal strComments As String, ByVal strUserName As String) As Integer
    Function DeleteTrailer(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intTrailerID As Integer, ByVal strUserName As String) As Boolean
    Function FindTrailers(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTrailerNumber As String, ByVal strTrailerDescription As String) As DataSet
    Function GetTrailer(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal intTrailerID As Integer) As DataSet
    Function GetTrailer(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTrailerNumber As String) As DataSet
End Interface
