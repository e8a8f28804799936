' Stand-in for the product's business-object server (the real one and its database can't be had).
' It publishes every contract of BridaLin at cls<Name less its I>.rem on an HTTP remoting channel
' ("BOServer") bound to 127.0.0.1, all through one generic RealProxy, and answers from clsStore.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Http
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

Public Module BOServer

    Private mobjChannel As HttpServerChannel
    Private mbPublished As Boolean
    ''' <summary>What the published proxies answer from; Nothing while stopped.</summary>
    Friend Answers As clsAnswers
    ''' <summary>The report documents RunReport makes, served at the base URL's Reports/.</summary>
    Friend Reports As clsReportDocuments

    ''' <summary>Usage: BOServer.exe port [dataFile]. Serves until the process is ended.</summary>
    Public Function Main(ByVal strArgs() As String) As Integer
        If strArgs.Length < 1 Then
            Console.Error.WriteLine("Usage: BOServer.exe <port> [dataFile]")
            Return 1
        End If
        Console.WriteLine("BOServer listening on " & Start(CInt(strArgs(0)), If(strArgs.Length > 1, strArgs(1), "")))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Return 0
    End Function

    ''' <summary>
    ''' Loads the store and publishes every contract; returns the base URL (what BOServerURL holds).
    ''' dataFile defaults to BOServer.data.xml beside the assembly, the Data folder is the one beside it.
    ''' </summary>
    Public Function Start(ByVal intPort As Integer, Optional ByVal strDataFile As String = "") As String
        [Stop]()
        Dim strDir As String = Path.GetDirectoryName(GetType(clsStore).Assembly.Location)
        If strDataFile = "" Then strDataFile = Path.Combine(strDir, "BOServer.data.xml")
        Dim strURL As String = "http://127.0.0.1:" & intPort & "/"
        Answers = New clsAnswers(New clsStore(Path.Combine(strDir, "Data"), Path.GetFullPath(strDataFile)), strURL)

        Dim objProperties As IDictionary = New Hashtable
        objProperties("name") = "BOServer"
        objProperties("port") = intPort
        objProperties("bindTo") = "127.0.0.1"
        Dim objFormatter As New BinaryServerFormatterSinkProvider
        objFormatter.TypeFilterLevel = Runtime.Serialization.Formatters.TypeFilterLevel.Full
        ' It listens and dispatches without being registered, and so survives basMain.Main, which
        ' unregisters every registered channel when the client is hosted in this process.
        mobjChannel = New HttpServerChannel(objProperties, objFormatter)
        Reports = New clsReportDocuments(strURL)

        ' Published once per process (Mono can't withdraw a proxy); a later Start only swaps Answers.
        If Not mbPublished Then
            For Each objType As Type In GetType(BridaLin.IConnection).Assembly.GetExportedTypes()
                If objType.IsInterface AndAlso Not objType.IsNested AndAlso objType.Namespace = "BridaLin" Then
                    RemotingServices.Marshal(CType(New clsContractProxy().GetTransparentProxy(), MarshalByRefObject), "cls" & objType.Name.Substring(1) & ".rem", objType)
                End If
            Next
            mbPublished = True
        End If
        Return strURL
    End Function

    ''' <summary>Closes the channel; calls then fail until the next Start (the data file is already written).</summary>
    Public Sub [Stop]()
        Answers = Nothing
        If Reports IsNot Nothing Then
            Reports.Close()
            Reports = Nothing
        End If
        If mobjChannel IsNot Nothing Then
            mobjChannel.StopListening(Nothing)
            mobjChannel = Nothing
        End If
    End Sub

End Module

''' <summary>
''' The one proxy class behind every published contract: each call goes by its method to clsAnswers.
''' </summary>
Friend Class clsContractProxy
    Inherits RealProxy
    Implements IRemotingTypeInfo

    Private mstrTypeName As String = GetType(MarshalByRefObject).AssemblyQualifiedName

    Public Sub New()
        MyBase.New(GetType(MarshalByRefObject))
    End Sub

    Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
        Get
            Return mstrTypeName
        End Get
        Set(ByVal value As String)
            mstrTypeName = value
        End Set
    End Property

    Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
        Return True
    End Function

    Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
        Dim objCall As IMethodCallMessage = CType(msg, IMethodCallMessage)
        Try
            Dim objResult As Object = Nothing
            Dim objMethod As MethodInfo = TryCast(objCall.MethodBase, MethodInfo)
            If objMethod IsNot Nothing AndAlso objMethod.DeclaringType.IsInterface Then
                If BOServer.Answers Is Nothing Then Throw New InvalidOperationException("The BOServer stand-in is stopped.")
                objResult = BOServer.Answers.Answer(objMethod, objCall.Args)
            End If
            Return New ReturnMessage(objResult, objCall.Args, objCall.Args.Length, objCall.LogicalCallContext, objCall)
        Catch ex As Exception
            Console.Error.WriteLine(objCall.MethodName & ": " & ex.ToString)
            Return New ReturnMessage(ex, objCall)
        End Try
    End Function

End Class
