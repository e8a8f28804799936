' Stand-in for the product's business-object server: the report documents that IReports.RunReport
' makes, served over HTTP at <base URL>Reports/<n>.txt, where the client downloads them with an
' HttpWebRequest. The listener shares the remoting channel's port (both are HttpListeners under Mono).
Imports System.Net

Friend Class clsReportDocuments

    Private ReadOnly mobjListener As New HttpListener
    Private ReadOnly mobjDocuments As New Dictionary(Of String, Byte())
    Private ReadOnly mstrURL As String

    Public Sub New(ByVal strBaseURL As String)
        mstrURL = strBaseURL & "Reports/"
        mobjListener.Prefixes.Add(mstrURL)
        mobjListener.Start()
        mobjListener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    ''' <summary>Keeps a document (UTF-8 text) and returns the URL it is served at.</summary>
    Public Function Add(ByVal strText As String) As String
        SyncLock mobjDocuments
            Dim strName As String = (mobjDocuments.Count + 1) & ".txt"
            mobjDocuments(strName) = Text.Encoding.UTF8.GetBytes(strText)
            Return mstrURL & strName
        End SyncLock
    End Function

    Private Sub Serve(ByVal objAsync As IAsyncResult)
        Dim objContext As HttpListenerContext
        Try
            objContext = mobjListener.EndGetContext(objAsync)
            mobjListener.BeginGetContext(AddressOf Serve, Nothing)
        Catch
            Exit Sub    ' closed
        End Try
        Dim bytDocument() As Byte = Nothing
        SyncLock mobjDocuments
            mobjDocuments.TryGetValue(objContext.Request.Url.Segments.Last, bytDocument)
        End SyncLock
        With objContext.Response
            If bytDocument Is Nothing Then
                .StatusCode = 404
                bytDocument = New Byte() {}
            End If
            .ContentType = "text/plain; charset=utf-8"
            .ContentLength64 = bytDocument.Length
            .OutputStream.Write(bytDocument, 0, bytDocument.Length)
            .Close()
        End With
    End Sub

    Public Sub Close()
        mobjListener.Close()
    End Sub

End Class
