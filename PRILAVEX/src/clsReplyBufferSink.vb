''' <summary>
''' Puts a clsReplyBufferSink between the binary formatter and the HTTP transport of the remoting
''' channel that Main registers.
''' </summary>
Public Class clsReplyBufferSinkProvider
    Implements System.Runtime.Remoting.Channels.IClientChannelSinkProvider

    Private mobjNext As System.Runtime.Remoting.Channels.IClientChannelSinkProvider

    Public Property [Next]() As System.Runtime.Remoting.Channels.IClientChannelSinkProvider Implements System.Runtime.Remoting.Channels.IClientChannelSinkProvider.Next
        Get
            Return mobjNext
        End Get
        Set(ByVal Value As System.Runtime.Remoting.Channels.IClientChannelSinkProvider)
            mobjNext = Value
        End Set
    End Property

    Public Function CreateSink(ByVal channel As System.Runtime.Remoting.Channels.IChannelSender, ByVal url As String, ByVal remoteChannelData As Object) As System.Runtime.Remoting.Channels.IClientChannelSink Implements System.Runtime.Remoting.Channels.IClientChannelSinkProvider.CreateSink
        Return New clsReplyBufferSink(mobjNext.CreateSink(channel, url, remoteChannelData))
    End Function

End Class

''' <summary>
''' Reads each server reply to its end and closes it, handing the formatter a copy. Mono's HTTP
''' channel keeps a connection busy until its reply stream is read to the end or closed, and the
''' formatter does neither, so without this the third call to a server waits forever for one of
''' its two connections.
''' </summary>
Public Class clsReplyBufferSink
    Implements System.Runtime.Remoting.Channels.IClientChannelSink

    Private mobjNextSink As System.Runtime.Remoting.Channels.IClientChannelSink

    Public Sub New(ByVal objNextSink As System.Runtime.Remoting.Channels.IClientChannelSink)
        mobjNextSink = objNextSink
    End Sub

    Public ReadOnly Property NextChannelSink() As System.Runtime.Remoting.Channels.IClientChannelSink Implements System.Runtime.Remoting.Channels.IClientChannelSink.NextChannelSink
        Get
            Return mobjNextSink
        End Get
    End Property

    Public ReadOnly Property Properties() As System.Collections.IDictionary Implements System.Runtime.Remoting.Channels.IClientChannelSink.Properties
        Get
            Return Nothing
        End Get
    End Property

    Public Sub ProcessMessage(ByVal msg As System.Runtime.Remoting.Messaging.IMessage, ByVal requestHeaders As System.Runtime.Remoting.Channels.ITransportHeaders, ByVal requestStream As System.IO.Stream, ByRef responseHeaders As System.Runtime.Remoting.Channels.ITransportHeaders, ByRef responseStream As System.IO.Stream) Implements System.Runtime.Remoting.Channels.IClientChannelSink.ProcessMessage
        Dim objReply As New System.IO.MemoryStream

        mobjNextSink.ProcessMessage(msg, requestHeaders, requestStream, responseHeaders, responseStream)
        responseStream.CopyTo(objReply)
        responseStream.Close()
        objReply.Position = 0
        responseStream = objReply
    End Sub

    Public Sub AsyncProcessRequest(ByVal sinkStack As System.Runtime.Remoting.Channels.IClientChannelSinkStack, ByVal msg As System.Runtime.Remoting.Messaging.IMessage, ByVal headers As System.Runtime.Remoting.Channels.ITransportHeaders, ByVal stream As System.IO.Stream) Implements System.Runtime.Remoting.Channels.IClientChannelSink.AsyncProcessRequest
        mobjNextSink.AsyncProcessRequest(sinkStack, msg, headers, stream)
    End Sub

    Public Sub AsyncProcessResponse(ByVal sinkStack As System.Runtime.Remoting.Channels.IClientResponseChannelSinkStack, ByVal state As Object, ByVal headers As System.Runtime.Remoting.Channels.ITransportHeaders, ByVal stream As System.IO.Stream) Implements System.Runtime.Remoting.Channels.IClientChannelSink.AsyncProcessResponse
        sinkStack.AsyncProcessResponse(headers, stream)
    End Sub

    Public Function GetRequestStream(ByVal msg As System.Runtime.Remoting.Messaging.IMessage, ByVal headers As System.Runtime.Remoting.Channels.ITransportHeaders) As System.IO.Stream Implements System.Runtime.Remoting.Channels.IClientChannelSink.GetRequestStream
        Return Nothing
    End Function

End Class
