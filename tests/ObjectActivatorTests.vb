Imports System.Runtime.Remoting
Imports BridaLin
Imports BridaLin.ClientObjects

Public Class ObjectActivatorTests

    <Fact>
    Public Sub GetObjectNamesEachServiceAfterItsContract()
        Dim objActivator As New clsObjectActivator()
        ' Nothing listens on port 1. Remoting's GetObject builds a proxy without connecting, so
        ' the test needs no server.
        objActivator.ApplicationURL = "http://127.0.0.1:1/"

        Dim objLoads As Object = objActivator.GetObject(GetType(ILoads))
        Dim objZipCodes As Object = objActivator.GetObject(GetType(IZipCodes))

        Assert.True(RemotingServices.IsTransparentProxy(objLoads))
        Assert.Equal("http://127.0.0.1:1/clsLoads.rem", RemotingServices.GetObjectUri(CType(objLoads, MarshalByRefObject)))
        Assert.Equal("http://127.0.0.1:1/clsZipCodes.rem", RemotingServices.GetObjectUri(CType(objZipCodes, MarshalByRefObject)))
    End Sub

    <Fact>
    Public Sub SetBOReferencesSwitchesToTheReferencesItIsHanded()
        Dim objActivator As New clsObjectActivator()
        Dim objLoads As ILoads = CType(Activator.GetObject(GetType(ILoads), "http://127.0.0.1:1/handed.rem"), ILoads)
        objActivator.ApplicationURL = "http://127.0.0.1:1/"

        ' Only the fourteenth argument, the loads reference, is set; every other reference is
        ' Nothing.
        objActivator.SetBOReferences(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, objLoads, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        Assert.Same(objLoads, objActivator.GetObject(GetType(ILoads)))
        Assert.Null(objActivator.GetObject(GetType(IZipCodes)))
        ' IZipCodes was handed as Nothing and comes back Nothing, while IMessageServer throws
        ' instead of yielding a proxy.
        Assert.Throws(Of Exception)(Function() objActivator.GetObject(GetType(IMessageServer)))
    End Sub

End Class
