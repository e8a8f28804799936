' Declares claim operations: getting a new claim ID, saving, deleting and reading claims, listing
' categories, and listing claims by filter session or current contact. Most members are scoped by
' company and subscriber after RequestSettings.
Imports System.Data
Imports System.Collections
Public Interface IClaims
    ''' <summary>
    ''' Takes only RequestSettings, with no company or subscriber.
    ''' </summary>
    Function GetNewClaimID(ByVal RequestSettings As IDictionary) As Int32
    ''' <summary>
    ''' bAddNew is passed alongside the claim DataSet, and intDeleteItems lists item IDs as an Int32
    ''' array.
    ''' </summary>
    Function SaveClaim(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal bAddNew As Boolean, ByVal objDS As DataSet, ByVal strUserName As String, ByVal intDeleteItems() As Int32) As Int32
    Function DeleteClaim(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intClaimID As Int32, ByVal strUserName As String) As Boolean
    Function GetClaim(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal intClaimID As Int32) As DataSet
    Function GetClaimCategories(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32) As DataSet
    ''' <summary>
    ''' Addressed only by an Int64 filter session ID.
    ''' </summary>
    Function GetFilteredClaims(ByVal RequestSettings As IDictionary, ByVal lngFilterSessionID As Int64) As DataSet
    ''' <summary>
    ''' Selected by a claim contact code string and a web login ID.
    ''' </summary>
    Function GetCurrentClaims(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strClaimContactCode As String, ByVal intWebLoginID As Int32, ByVal strUserName As String) As DataSet

End Interface
