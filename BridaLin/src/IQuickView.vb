' Declares two DataSet queries scoped by company and subscriber, each filtered by a status
' description String rather than a numeric status ID.
Option Explicit On

Public Interface IQuickView

	Function GetLoadsByStatus( _
	  ByVal RequestSettings As IDictionary, _
	  ByVal intCompanyID As Integer,
	  ByVal intSubscriberID As Integer,
	  ByVal strLoadStatusDescription As String) As DataSet

    Function GetOrdersByStatus( _
    ByVal RequestSettings As IDictionary, _
    ByVal intCompanyID As Integer,
     ByVal intSubscriberID As Integer,
     ByVal strCustomerOrderStatusDescription As String) As DataSet

End Interface
