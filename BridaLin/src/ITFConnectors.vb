' Declares lookups for TF connectors and for a subscriber's message recipients and groups, with
' RequestSettings first on every member. FindTFConnectors searches by connector code, contact name
' and location, phone and MC number. GetTFConnector takes only the connector string, with no
' company or subscriber. GetSubscriberGroups is overloaded with and without a group-name argument,
' and Visual Basic separates the two by count.
Imports System.Data.SqlClient
Public Interface ITFConnectors
    Function FindTFConnectors(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTFConnector As String, ByVal strContactName As String, ByVal strContactCity As String, ByVal strContactState As String, ByVal strContactZip As String, ByVal strContactCountry As String, ByVal strContactPhone As String, ByVal strMCNumber As String) As DataSet
    Function GetTFConnector(ByVal RequestSettings As IDictionary, ByVal strTFConnector As String) As DataSet
    Function GetTFConnectorContact(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strTFConnector As String) As DataSet
    Function GetSubscriberMessageRecipients(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function GetSubscriberGroups(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer) As DataSet
    Function GetSubscriberGroups(ByVal RequestSettings As IDictionary, ByVal intCompanyID As Integer, ByVal intSubscriberID As Integer, ByVal strSubscriberGroupName As String) As DataSet
End Interface
