Imports System.Threading
Imports System.Windows.Forms
Imports System.Runtime.Remoting.Channels
Imports PRILAVEX

''' <summary>
''' The program as Main joins it, for the tests: the stand-in server in this process on the port the
''' shipped TFLSettings.xml names (with a fresh data file), the client's remoting channel, the settings,
''' the login through frmAbout and the main window, all on one UI thread. Message boxes the program
''' shows are recorded in Messages and closed, so that a test can read them instead of hanging.
''' </summary>
Public NotInheritable Class ClientSession

    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>Called for each other modal window that is open (a test sets it to answer that window); cleared once it returns True.</summary>
    Public Shared OnDialog As Func(Of Form, Boolean)
    Private Shared mobjUI As Control
    Private Shared mobjUIThread As Thread
    Private Shared mbStarted As Boolean

    ''' <summary>Starts the server, the settings and the channel once, the UI thread when none runs, and logs in when nobody is.</summary>
    Public Shared Sub Start()
        If Not mbStarted Then
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() ExitProcess(Environment.ExitCode)
            ' An error no handler of the program takes (on Mono, a passing GDI+ fault in painting) is
            ' recorded as Windows' error dialog would show it; Mono's own default ends the program.
            AddHandler Application.ThreadException, Sub(sender, e) Messages.Add(e.Exception.Message)
            basMain.pobjUser = New clsUser
            basMain.pstrApplicationName = "FenvaLix"
            basMain.pstrMsgBoxTitle = "FenvaLix"
            basMain.pobjDSTFLSettings = New DataSet
            basMain.pobjDSTFLSettings.ReadXml(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ClientSession).Assembly.Location), "TFLSettings.xml"))
            ' TEST_PORT (when set) moves the tests' server and settings to another port, so that two runs can share a machine.
            Dim strPort As String = Environment.GetEnvironmentVariable("TEST_PORT")
            If strPort <> "" Then
                For Each objRow As DataRow In basMain.pobjDSTFLSettings.Tables("Setting").Rows
                    objRow("Value") = CStr(objRow("Value")).Replace(":" & New Uri(CStr(objRow("Value"))).Port & "/", ":" & strPort & "/")
                Next
            End If
            For Each objChannel As IChannel In ChannelServices.RegisteredChannels
                ChannelServices.UnregisterChannel(objChannel)
            Next
            Dim objProperties As IDictionary = New Hashtable
            objProperties("name") = "Remoting Channel"
            Dim objSinkProvider As New BinaryClientFormatterSinkProvider
            objSinkProvider.Next = New clsReplyBufferSinkProvider
            ChannelServices.RegisterChannel(New Http.HttpChannel(objProperties, objSinkProvider, Nothing), False)
            Dim objServer As New Uri(Setting("BOLoginServerLocation"))
            ' A file left by an earlier run whose process had the same ID would be read instead of the seeds.
            IO.File.Delete(IO.Path.Combine(IO.Path.GetTempPath(), "PRILAVEX.Tests." & Process.GetCurrentProcess.Id & ".xml"))
            BOServer.BOServer.Start(objServer.Port, IO.Path.Combine(IO.Path.GetTempPath(), "PRILAVEX.Tests." & Process.GetCurrentProcess.Id & ".xml"))
            mbStarted = True
        End If
        ' A program that has ended (File.Exit, an ended session) leaves its UI thread's loop ending: wait for it to go.
        If basMain.pfrmMDIMain Is Nothing AndAlso mobjUIThread IsNot Nothing Then mobjUIThread.Join(2000)
        If mobjUIThread Is Nothing OrElse Not mobjUIThread.IsAlive Then
            Dim objReady As New ManualResetEvent(False)
            mobjUIThread = New Thread(Sub()
                                          mobjUI = New Control()
                                          mobjUI.CreateControl()
                                          Dim objWatch As New Windows.Forms.Timer With {.Interval = 100}
                                          AddHandler objWatch.Tick, AddressOf CloseMessageBoxes
                                          objWatch.Start()
                                          objReady.Set()
                                          Application.Run()
                                      End Sub)
            mobjUIThread.SetApartmentState(ApartmentState.STA)
            mobjUIThread.IsBackground = True
            mobjUIThread.Start()
            objReady.WaitOne()
        End If
        If basMain.pfrmMDIMain Is Nothing Then
            basMain.pbShuttingDown = False
            Assert.True(Login("admin", "admin"), String.Join(vbLf, Messages))
            OnUI(Sub()
                     basMain.pfrmMDIMain = New frmMDIMain
                     basMain.pfrmMDIMain.StartForm()
                     basMain.pfrmMDIMain.SetMDIPosition()
                     basMain.pfrmMDIMain.Show()
                 End Sub)
        End If
    End Sub

    Public Shared Function Setting(ByVal strKey As String) As String
        Return CStr(basMain.pobjDSTFLSettings.Tables("Setting").Rows.Find(strKey)("Value"))
    End Function

    ''' <summary>Logs in through the login dialog as Main shows it; True when it closes with OK.</summary>
    Public Shared Function Login(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        Return OnUI(Function()
                        Using frmLogin As New frmAbout
                            frmLogin.ShowLogin = True
                            frmLogin.Show()
                            frmLogin.txtUserName.Text = strUserName
                            frmLogin.txtPassword.Text = strPassword
                            frmLogin.cmdOK.PerformClick()
                            If frmLogin.DialogResult = DialogResult.OK Then Return True
                            If frmLogin.lblStatus.Text <> "" Then Messages.Add(frmLogin.lblStatus.Text)
                            Return False
                        End Using
                    End Function)
    End Function

    ''' <summary>Runs an application function the way the main window's menu does and returns the window it opened.</summary>
    Public Shared Function RunFunction(ByVal strTag As String) As Form
        Start()
        Messages.Clear()
        Answers.Clear()
        Return OnUI(Function()
                        Dim objBefore As Form() = Application.OpenForms.Cast(Of Form).ToArray
                        basMain.pfrmMDIMain.RunApplicationFunction(strTag)
                        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not objBefore.Contains(f))
                    End Function)
    End Function

    ''' <summary>Does what a test does to open a window (a click, a double-click on a found row) and returns the one window of type T it opened.</summary>
    Public Shared Function Opened(Of T As Form)(ByVal objAction As Action) As T
        Dim objBefore As Form() = OnUI(Function() Application.OpenForms.Cast(Of Form).ToArray)
        objAction()
        Return OnUI(Function() Application.OpenForms.OfType(Of T).Single(Function(f) Not objBefore.Contains(f)))
    End Function

    Public Shared Sub OnUI(ByVal objAction As Action)
        OnUI(Function()
                 objAction()
                 Return True
             End Function)
    End Sub

    Public Shared Function OnUI(Of T)(ByVal objFunction As Func(Of T)) As T
        Dim objResult As T
        Dim objError As Exception = Nothing
        mobjUI.Invoke(New MethodInvoker(Sub()
                                            Try
                                                objResult = objFunction()
                                            Catch ex As Exception
                                                objError = ex
                                            End Try
                                        End Sub))
        If objError IsNot Nothing Then Throw New Exception(objError.Message, objError)
        Return objResult
    End Function

    ''' <summary>
    ''' Ends the test process once the runner is done, with the runner's exit code, before Mono finalizes
    ''' the windows the tests left (their finalizers fail in GDI+ and hold the exit for a minute).
    ''' </summary>
    <Runtime.InteropServices.DllImport("libc", EntryPoint:="_exit")>
    Private Shared Sub ExitProcess(ByVal intCode As Integer)
    End Sub

    Private Shared Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each objForm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If objForm.GetType.Name = "MessageBoxForm" Then
                Dim objText = objForm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(If(objText Is Nothing, objForm.Text, CStr(objText.GetValue(objForm))))
                If Answers.Count > 0 Then objForm.DialogResult = Answers.Dequeue() Else objForm.Close()
            ElseIf objForm.Modal AndAlso OnDialog IsNot Nothing Then
                If OnDialog(objForm) Then OnDialog = Nothing
            End If
        Next
    End Sub

    ''' <summary>The answers (Yes, No...) the next message boxes get, in turn; a box with none left is closed (Cancel).</summary>
    Public Shared ReadOnly Answers As New Queue(Of DialogResult)

End Class
