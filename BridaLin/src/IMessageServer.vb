' Declares a messaging contract: a payload-type enum, message reference lookups keyed by
' subscriber, object type and object ID, schema getters that return Strings, sending, querying and
' status changes. Some members take RequestSettings and the caller's IDs, while others work from
' bare message or recipient IDs. The company and subscriber IDs do not come in one fixed order.
' GetMessages, GetMessage, the Mark members and GetStatusCountByPayload take the subscriber first,
' while the RequestSettings overloads of SendMessage, GetReceivedMessages and GetUnreadMessages
' take the company first. Both are Integers, so a swapped call compiles.
Option Explicit On

Public Interface IMessageServer
	''' <summary>
	''' Nested in the interface, so outside code refers to it as IMessageServer.PayloadType. Its
	''' explicit values convert with CInt, for example CInt(PayloadType.CONTACT) gives 2, which is
	''' the form the Integer payload-type parameters of GetMessages and SendMessage take. Only
	''' GetPayloadSchemaByType takes the enum itself.
	''' </summary>
	Enum PayloadType
		BIDREQUEST = 1
		CONTACT = 2
        SYSTEMNOTIFICATION = 3
    End Enum

	Function GetNewMessageReferenceID() As Integer
	''' <summary>
	''' Returns an Integer from a subscriber ID, an object type and an object ID. The overload below
	''' takes a reference ID instead and returns a DataSet, and the argument count separates the
	''' two.
	''' </summary>
	Function GetMessageReference( _
		ByVal lSubscriberID As Integer,
		ByVal sObjectType As String, _
		ByVal lObjectID As Integer) _
		As Integer
	Function GetMessageReference( _
		ByVal lSubscriberID As Integer,
		ByVal lMessageReferenceID As Integer) _
		As DataSet
	''' <summary>
	''' Its parameters combine the inputs of both GetMessageReference overloads: the reference ID
	''' first, then the subscriber, object type and object ID.
	''' </summary>
	Function StoreMessageReference( _
		ByVal lMessageReferenceID As Integer,
		ByVal lSubscriberID As Integer,
		ByVal sObjectType As String,
		ByVal lObjectID As Integer) _
	 	As Boolean
	''' <summary>
	''' The schema getters take no arguments and return Strings. Only the payload variant below
	''' varies by PayloadType.
	''' </summary>
	Function GetMessageSetSchema() As String
	Function GetMessagePayloadSetSchema() As String
	Function GetPayloadSchemaByType( _
	  ByVal ePayloadType As PayloadType) _
	  As String
	''' <summary>
	''' The only SendMessage overload without RequestSettings or caller IDs; it takes two DataSets.
	''' </summary>
	Function SendMessage( _
		ByVal objDSMessage As DataSet,
		ByVal objDSMessageContent As DataSet) _
	As Boolean
	''' <summary>
	''' Subscriber comes before company here. The message status is a String, while the payload type
	''' and reference ID are Integers.
	''' </summary>
	Function GetMessages( _
		ByVal RequestSettings As IDictionary,
	  ByVal lSubscriberID As Integer,
	  ByVal lCompanyID As Integer,
	  ByVal sUserName As String,
	  ByVal sMessageStatus As String,
	  ByVal lPayloadType As Integer,
		ByVal lMessageReferenceID As Integer) _
	  As DataSet
    Function GetMessage( _
    ByVal RequestSettings As IDictionary,
	  ByVal lSubscriberID As Integer,
	  ByVal lCompanyID As Integer,
	  ByVal lMessageID As Integer) _
	  As DataSet
    ''' <summary>
    ''' MarkMessageAsNew, Accepted, Declined, Read and Unread share one parameter list and return
    ''' type, so only the member name selects the status.
    ''' </summary>
    Function MarkMessageAsNew( _
    ByVal RequestSettings As IDictionary,
   ByVal lSubscriberID As Integer,
   ByVal lCompanyID As Integer,
   ByVal sUserNAme As String,
   ByVal lMessageID As Integer) _
   As Boolean
  Function MarkMessageAsAccepted( _
   ByVal RequestSettings As IDictionary,
  ByVal lSubscriberID As Integer,
  ByVal lCompanyID As Integer,
  ByVal sUserNAme As String,
  ByVal lMessageID As Integer) _
  As Boolean
  Function MarkMessageAsDeclined( _
  ByVal RequestSettings As IDictionary,
 ByVal lSubscriberID As Integer,
 ByVal lCompanyID As Integer,
 ByVal sUserNAme As String,
 ByVal lMessageID As Integer) _
 As Boolean

  Function MarkMessageAsRead( _
  ByVal RequestSettings As IDictionary,
 ByVal lSubscriberID As Integer,
 ByVal lCompanyID As Integer,
 ByVal sUserNAme As String,
 ByVal lMessageID As Integer) _
 As Boolean

  Function MarkMessageAsUnread( _
  ByVal RequestSettings As IDictionary,
 ByVal lSubscriberID As Integer,
 ByVal lCompanyID As Integer,
 ByVal sUserNAme As String,
 ByVal lMessageID As Integer) _
 As Boolean
	Function GetStatusCountByPayload( _
  ByVal RequestSettings As IDictionary,
 ByVal lSubscriberID As Integer,
 ByVal lCompanyID As Integer,
 ByVal sUserNAme As String) _
 As DataSet

	''' <summary>
	''' The members from here to RemoveMsg take no RequestSettings and no caller IDs, only a status
	''' String or a message or recipient ID.
	''' </summary>
	Function GetMessagesByStatus(ByVal strMessageStatus As String) As DataSet
	Function GetMsgPayload(ByVal lMsgId As Integer) As DataSet
	Function GetUniqueMessageID() As Integer
	Function GetUniqueMessageRecipientID() As Integer
	''' <summary>
	''' The only Sub in the interface, so a caller gets no result value back from it.
	''' </summary>
	Sub ChangeDeliveryStatus(ByVal lMessageRecipientID As Integer, ByVal sDeliveryStatus As String)
	Function RemoveMsg(ByVal lMsgId As Integer) As Boolean
    ''' <summary>
    ''' Single-recipient overload: the recipient is given as a company ID, a subscriber ID and a
    ''' user name. The payload type is an Integer, and the payload is a DataSet.
    ''' </summary>
    Function SendMessage(ByVal RequestSettings As IDictionary, _
                         ByVal intCompanyID As Integer, _
                         ByVal intSubscriberID As Integer, _
                         ByVal intRecipientCompanyID As Integer, _
                         ByVal intRecipientSubscriberID As Integer, _
                         ByVal strRecipientUserName As String, _
                         ByVal intPayloadTypeID As Integer, _
                         ByVal objDSPayload As DataSet, _
                         ByVal strNotes As String, _
                         ByVal strUserName As String) As Boolean

	''' <summary>
	''' Replaces the three recipient arguments of the overload above with one recipients DataSet.
	''' Otherwise the argument list keeps the same order.
	''' </summary>
	Function SendMessage(ByVal RequestSettings As IDictionary,
                         ByVal intCompanyID As Integer,
                         ByVal intSubscriberID As Integer,
                         ByVal objDSRecipients As DataSet,
                         ByVal intPayloadTypeID As Integer,
                         ByVal objDSPayload As DataSet,
                         ByVal strNotes As String,
                         ByVal strUserName As String) As Boolean

    ''' <summary>
    ''' Company comes before subscriber here, the reverse of GetMessages. The status String precedes
    ''' the user name.
    ''' </summary>
    Function GetReceivedMessages(ByVal RequestSettings As IDictionary,
                                ByVal lCompanyID As Integer,
                                ByVal lSubscriberID As Integer,
                                ByVal sMessageStatus As String,
                                ByVal sUserNAme As String) As DataSet


	Function GetUnreadMessages(ByVal RequestSettings As IDictionary,
                                ByVal lCompanyID As Integer,
                                ByVal lSubscriberID As Integer,
                                ByVal sUserNAme As String) As DataSet

End Interface
