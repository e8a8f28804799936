' Declares session and login operations for desktop and web clients: logins, password reset,
' application settings, logout, session and server checks, auto-login and widget keys, and a
' SQL-text query. Desktop sessions are Int64 IDs, while GetWebSession takes a String ID, so the
' two kinds of session are not interchangeable.
Imports System.Data
Imports System.Collections
Public Interface IConnection

    ''' <summary>
    ''' Full overload that also passes application name, client version and computer name.
    ''' </summary>
    Function Login(ByVal RequestSettings As IDictionary, ByVal strUserName As String, ByVal strPassword As String, ByVal strApplicationName As String, ByVal strClientApplicationVersion As String, ByVal strClientComputerName As String) As DataSet
    ''' <summary>
    ''' Short overload with user name and password only.
    ''' </summary>
    Function Login(ByVal RequestSettings As IDictionary, ByVal strUserName As String, ByVal strPassword As String) As DataSet
    Function ResetWebLoginPassword(ByVal RequestSettings As IDictionary, ByVal strUserName As String, ByVal strLoginURL As String) As Boolean
    ''' <summary>
    ''' The desktop form pairs a subscriber login ID with client details.
    ''' </summary>
    Function GetSubscriberApplicationSettings(ByVal RequestSettings As IDictionary, ByVal strUserName As String, ByVal intSubscriberLoginID As Int32, ByVal strApplicationName As String, ByVal strClientApplicationVersion As String, ByVal strClientComputerName As String) As DataSet
    ''' <summary>
    ''' The only overload here without RequestSettings. It is keyed by company, subscriber and user
    ''' name.
    ''' </summary>
    Function GetSubscriberApplicationSettings(ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strUserName As String) As DataSet

    ''' <summary>
    ''' The three Logout overloads add strUserName and then an Int32 session-ended code. Calls
    ''' resolve by argument count.
    ''' </summary>
    Function Logout(ByVal RequestSettings As IDictionary, ByVal lngSessionID As Int64) As Boolean
    Function Logout(ByVal RequestSettings As IDictionary, ByVal lngSessionID As Int64, ByVal strUserName As String) As Boolean
    Function Logout(ByVal RequestSettings As IDictionary, ByVal lngSessionID As Int64, ByVal strUserName As String, ByVal intSessionEndedCode As Int32) As Boolean

    ''' <summary>
    ''' Returns a String array rather than a Boolean.
    ''' </summary>
    Function CheckSession(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal lngSessionID As Int64, ByVal intSubscriberLoginID As Int32) As String()

    Function CheckServer(ByVal RequestSettings As IDictionary, ByVal lngSessionID As Int64, ByVal strUserName As String) As Int32

    Function WebLogin(ByVal RequestSettings As IDictionary, ByVal strUserName As String, ByVal strPassword As String) As DataSet
    ''' <summary>
    ''' The web settings call takes a String session ID plus web server and client host names and IP
    ''' addresses.
    ''' </summary>
    Function GetSubscriberApplicationSettingsWeb(ByVal RequestSettings As IDictionary, ByVal strSessionID As String, ByVal intWebLoginID As Int32, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strWebApplicationName As String, ByVal strWebApplicationVersion As String, ByVal strWebServerHostName As String, ByVal strWebServerIPAddress As String, ByVal strClientHostName As String, ByVal strClientIPAddress As String) As DataSet
    Function GetLegacyLogin(ByVal RequestSettings As IDictionary, ByVal strLegacyLogin As String) As DataSet

    ''' <summary>
    ''' Takes raw SQL text in strSQL and returns a DataSet.
    ''' </summary>
    Function ReturnDataSet(ByVal RequestSettings As IDictionary, ByVal strSQL As String) As DataSet

    Function GetWebAutoLoginKey(ByVal RequestSettings As IDictionary, ByVal strWebAutoLoginKey As String) As DataSet
    ''' <summary>
    ''' The only member here with DateTime parameters: effective and expiration dates bound a key
    ''' that targets strTargetURL for an object type and ID. Returns a String.
    ''' </summary>
    Function CreateWebAutoLoginKey(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Int32, ByVal intSubscriberID As Int32, ByVal strObjectType As String, ByVal intObjectID As Int32, ByVal datEffectiveDate As DateTime, ByVal datExpirationDate As DateTime, ByVal strTargetURL As String, ByVal intWebLoginID As Int32, ByVal strEmailAddress As String, ByVal strUserName As String) As String
    Function GetWebSession(ByVal strSessionID As String) As DataSet

    Function GetWebLoginWidgetKey(ByVal RequestSettings As IDictionary, ByVal strWebLoginWidgetKey As String) As DataSet


End Interface
