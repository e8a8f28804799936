' Keeps a list of business-object server URLs and a client object activator, and points the
' activator at one of those servers. GetObject hands out proxies from the activator, so they
' follow whichever server is current. Connectivity is checked through a remote IConnection:
' CurrentServerStatus turns exceptions that IsConnectionException accepts into 0.
' ConnectUntilCancel repeats that check and, after each failure, lets ToggleServer offer the next
' server until one answers or the user declines. Server switches go through CurrentServerIndex so
' the activator's URL follows the index.
Imports BridaLin
Imports System.Windows.Forms
Imports System.Runtime.Remoting
Imports System.Collections.Generic

Public Class clsRemoting


#Region "Properties"
    Private mobjTypeProxyInfo As System.Collections.IDictionary
    ''' <summary>
    ''' Server URLs in failover order. The list must hold at least one entry before
    ''' CurrentServerIndex is set, ApplicationURL is read or GetNextServerIndex runs, because an
    ''' empty list makes the Mod divide by zero.
    ''' </summary>
    Public BOServers As New System.Collections.ArrayList
    ''' <summary>
    ''' Stored for callers only; nothing in this class compares RetryCount with it.
    ''' </summary>
    Private mintMaxRetries As Integer = 2
    ''' <summary>
    ''' Goes up by one with each server switch and is never reset in this class.
    ''' </summary>
    Private mintRetryCount As Integer = 0
    Private mblnTypesAreRegistered As Boolean = False
    ''' <summary>
    ''' Starts at 0 without going through the property setter, so the activator's URL is not taken
    ''' from BOServers until CurrentServerIndex is first assigned.
    ''' </summary>
    Private mintCurrentServerIndex As Integer = 0

    Private mobjObjectActivator As New BridaLin.ClientObjects.clsObjectActivator
#End Region
    Public ReadOnly Property ObjectActivator() As BridaLin.ClientObjects.clsObjectActivator
        Get
            Return mobjObjectActivator
        End Get
    End Property
    ''' <summary>String indicating the respective server Business Object URL based on the CurrentServerIndex. (read-only).</summary>
    Public ReadOnly Property ApplicationURL() As String
        Get
            ' Reads the list entry for the current index, not the activator's own URL.
            Return BOServers(mintCurrentServerIndex)
        End Get
    End Property
    ''' <summary>Readonly in it's interface.  Used only by objects using this class to determine if the Retry Counnt has expired or not.</summary>
    Public ReadOnly Property RetryCount() As Integer
        Get
            Return mintRetryCount
        End Get
    End Property
    Public Property MaxRetries() As Integer
        Get
            Return mintMaxRetries
        End Get
        Set(ByVal Value As Integer)
            mintMaxRetries = Value
        End Set
    End Property
    ''' <summary>Gets or sets the next/current server BO/SQL Connections.  This is the supported way of switching Servers.</summary>
    Public Property CurrentServerIndex() As Integer
        Get
            Return mintCurrentServerIndex
        End Get
        Set(ByVal Value As Integer)
            ' Updating the activator's URL keeps the activator, and so every later GetObject
            ' proxy, on the chosen server.
            mintCurrentServerIndex = Value
            'set the server here
            mobjObjectActivator.ApplicationURL = BOServers(mintCurrentServerIndex)
        End Set
    End Property
    Public Function GetObject(ByVal t As System.Type) As Object
        Return mobjObjectActivator.GetObject(t)
    End Function
    Public Function GetNextServerIndex() As Integer
        ' Wraps around the list: with two servers, index 1 gives (1 + 1) Mod 2 = 0.
        Return (CurrentServerIndex + 1) Mod BOServers.Count
    End Function
    Public Sub ConnectToNextServerInList()
        Dim intNextServer As Integer = GetNextServerIndex()
        Me.CurrentServerIndex = intNextServer
        mintRetryCount += 1
    End Sub

    ''' <summary>
    ''' Without a message box the answer is taken as Yes and the switch always happens; the returned
    ''' DialogResult tells the caller whether a switch was made.
    ''' </summary>
    Public Function ToggleServer(ByVal blnShowMsgBox As Boolean) As DialogResult

        Dim strServer1 As String
        Dim strServer2 As String
        Dim rslt As DialogResult
        If blnShowMsgBox Then
            'set msg to the server we want to toggle to 
            If Me.CurrentServerIndex = 0 Then
                ' Index 0 is labelled Primary and any other index Backup, so the message names the
                ' current server first and the other server second.
                strServer1 = "Primary"
                strServer2 = "Backup"
            Else
                strServer1 = "Backup"
                strServer2 = "Primary"
            End If
            rslt = MessageBox.Show("Server Error! Unable to connect to the " & strServer1 & " Server.  Would you like to connect to the " & strServer2 & " Server?", pstrMsgBoxTitle, MessageBoxButtons.YesNo)
        Else
            rslt = DialogResult.Yes
        End If
        If rslt = DialogResult.Yes Then
            Me.ConnectToNextServerInList()
        End If
        Return rslt
    End Function
    ''' <summary>Attempts to connect to both servers repetitively if the user clicks RETRY</summary>
    ''' <remarks></remarks>
    Public Function ConnectUntilCancel(ByVal RequestSettings As System.Collections.IDictionary, ByVal lngSessionID As Long, ByVal strUserName As String) As Boolean
        Dim blnReturnValue As Boolean = False
        Dim connectResult As DialogResult = DialogResult.Yes
        ' Loops until a status check returns a positive value or the user answers No. For example,
        ' a failure on server 0 followed by Yes moves to server 1 and checks again, and answering
        ' No there ends the loop with False.
        While blnReturnValue = False And connectResult = DialogResult.Yes
            If Me.CurrentServerStatus(RequestSettings, lngSessionID, strUserName) > 0 Then
                blnReturnValue = True
            Else
                blnReturnValue = False
                connectResult = ToggleServer(True)
            End If
        End While
        Return blnReturnValue
    End Function
    ''' <summary>Pings the server to verify connectivity.</summary>
    Public Function CheckServer(ByVal RequestSettings As System.Collections.IDictionary, ByVal lngSessionID As Long, ByVal strUserName As String) As Integer
        Try
            Dim objConnection As BridaLin.IConnection
            objConnection = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IConnection,BridaLin"))
            Return objConnection.CheckServer(RequestSettings, lngSessionID, strUserName)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function
    ''' <summary>Returns the state of the current server's connectivity.  Returns 0 on connection exceptions.</summary>
    Public Function CurrentServerStatus(ByVal RequestSettings As System.Collections.IDictionary, ByVal lngSessionID As Long, ByVal strUserName As String) As Integer
        Try
            Return CheckServer(RequestSettings, lngSessionID, strUserName)
        Catch ex As Exception
            ' Only exceptions that IsConnectionException accepts become 0; any other error reaches
            ' the caller, which also ends ConnectUntilCancel.
            If IsConnectionException(ex) Then
                Return 0
            Else
                Throw ex
            End If
        End Try
    End Function

End Class
