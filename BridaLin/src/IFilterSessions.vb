' Declares the filter members: applying filter strings to a filter session, reading the query
' filters for a context and group, and running a column lookup query.
Imports System.Data

Public Interface IFilterSessions

    ''' <summary>
    ''' Returns a Long, the same type as lngFilterSessionID, and takes the time zone offset as an
    ''' Integer.
    ''' </summary>
    Function ApplyFilters(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, _
            ByVal lngFilterSessionID As Long, ByVal strQueryFilterContext As String, ByVal strFilters() As String, _
            ByVal strUserName As String, ByVal intTimeZoneOffset As Integer) As Long

    Function GetQueryFilters(ByVal RequestSettings As System.Collections.IDictionary, ByVal strQueryFilterContext As String, ByVal strQueryFilterGroupName As String) As System.Data.DataSet

    Function ExecuteColumnLookupQuery(ByVal RequestSettings As System.Collections.IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strColumnLookupQuery As String) As DataSet

End Interface
