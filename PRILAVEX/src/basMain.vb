Option Compare Text

Imports BridaLin.ClientObjects
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.IO

''' <summary>
''' Holds the client's shared session state and the start-up, login, logout and data helper
''' routines. Because Option Compare Text is on, every "=" string test and Select Case string match
''' here ignores case, so a ChargeUnits value of "% of net" matches "% of Net".
''' </summary>
Module basMain

    ''' <summary>
    ''' The members are numbered from 1: NoUpdateAvailable is 1, ApplicationUpdated is 2 and
    ''' ErrorCheckingForUpdate is 3.
    ''' </summary>
    Public Enum prilavexApplicationUpdateStatus
        NoUpdateAvailable = 1
        ApplicationUpdated
        ErrorCheckingForUpdate
    End Enum

    ''' <summary>
    ''' Current user. Main creates it, the public Login overload replaces it, and Login and
    ''' GetUserPreferences fill it from server rows.
    ''' </summary>
    Public pobjUser As clsUser
    Public pstrApplicationName As String
    Public pstrMsgBoxTitle As String
    Public pfrmMDIMain As frmMDIMain

    Public pbCancel As Boolean

    ''' <summary>
    ''' Created only once, in InitializeApplication, with the primary and backup business-object
    ''' server URLs. GetUserPreferences and Logout obtain their remote objects through it.
    ''' </summary>
    Public pobjRemotingHelper As clsRemoting
    Public pobjDSTFLSettings As DataSet

    ''' <summary>
    ''' Set from the SessionID column in Login. It is sent as "SID" in pRequestSettings and passed
    ''' again to Logout.
    ''' </summary>
    Public plngSessionID As Long
    ''' <summary>
    ''' Set by EndProgram before forms are closed, so code reacting to form closing can tell a
    ''' shutdown from a normal close. It is reset if shutdown throws.
    ''' </summary>
    Public pbShuttingDown As Boolean
    ''' <summary>
    ''' Guards InitializeApplication so a later call reuses the existing remoting helper and its
    ''' server list.
    ''' </summary>
    Public pbRemotingInitialized As Boolean

    ''' <summary>
    ''' Copied from the current culture's currency digits in Login. RecalculateDependentCharges
    ''' passes it on when computing percentage charges.
    ''' </summary>
    Public pintCurrencyPrecision As Integer

    Public pobjCredential As System.Net.NetworkCredential
    ''' <summary>
    ''' Rebuilt as a new Hashtable at the start of every Login and passed as the first argument of
    ''' each remote call here. Login fills it with session ID, connection name, database type,
    ''' decimal character, currency precision and UTC offset.
    ''' </summary>
    Public pRequestSettings As System.Collections.IDictionary

    Public pintUnreadMessages As Integer

    ''' <summary>
    ''' Both flags are set in InitializeApplication before Login. CheckForAndInstallCertificate uses
    ''' them to decide whether to ask for an elevated restart instead of failing outright.
    ''' </summary>
    Public pblnOSIsUACAware As Boolean
    Public pblnIsAdministratorRole As Boolean
    Public pstrOSInformation As String

    Public pobjMostRecentOrigin As clsRecentLoadStop
    Public pobjMostRecentDestination As clsRecentLoadStop
    Public pstrLastPROSearched As String
    Public pstrMostRecentOrderNumber As String
    Public pdecMostRecentBillableMileage As Decimal

    <STAThread()> _
    Public Sub Main()
        Dim frmLogin As frmAbout
        Try
            pbShuttingDown = False
            pbRemotingInitialized = False
            pobjUser = New clsUser

            Dim objSinkProvider As System.Runtime.Remoting.Channels.BinaryClientFormatterSinkProvider

            ' Channels left registered in this application domain are removed first, because
            ' registering a second channel with the same name throws.
            For Each objChannel As System.Runtime.Remoting.Channels.IChannel In System.Runtime.Remoting.Channels.ChannelServices.RegisteredChannels
                System.Runtime.Remoting.Channels.ChannelServices.UnregisterChannel(objChannel)
            Next

            Dim objChannelProperties As System.Collections.IDictionary = New System.Collections.Hashtable
            objChannelProperties.Item("name") = "Remoting Channel"
            ' Client sink chain: messages are binary-formatted and then passed to the sink from
            ' clsReplyBufferSinkProvider before going over HTTP. Passing Nothing as the server
            ' provider makes the channel client-only.
            objSinkProvider = New System.Runtime.Remoting.Channels.BinaryClientFormatterSinkProvider
            objSinkProvider.Next = New clsReplyBufferSinkProvider
            System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel(New System.Runtime.Remoting.Channels.Http.HttpChannel(objChannelProperties, objSinkProvider, Nothing))

            pstrApplicationName = "FenvaLix"
            pstrMsgBoxTitle = "FenvaLix"

            Application.EnableVisualStyles()

            pobjDSTFLSettings = New DataSet
            ' Login later looks up its server locations in the "Setting" table of this file, so
            ' the file must exist in the start-up folder before the login dialog is shown.
            pobjDSTFLSettings.ReadXml(System.IO.Path.Combine(Application.StartupPath, "TFLSettings.xml"))

            frmLogin = New frmAbout
            frmLogin.ControlBox = False
            frmLogin.FormBorderStyle = FormBorderStyle.None
            frmLogin.ShowBorder = True
            frmLogin.ShowLogin = True

            ' Cancelling the login dialog ends Main before any main form exists. The Finally block
            ' still clears the reference.
            If frmLogin.ShowDialog() = DialogResult.Cancel Then Exit Sub

            pfrmMDIMain = New frmMDIMain
            pfrmMDIMain.StartForm()
            pfrmMDIMain.SetMDIPosition()

            ' Blocks until the main form closes. The login dialog is disposed only after the
            ' message loop ends.
            Application.Run(pfrmMDIMain)

            frmLogin.Dispose()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            WriteToEventLog("Application failed to start, Main()")
        Finally
            frmLogin = Nothing
        End Try
    End Sub

#Region "General Procedures"
    ''' <summary>
    ''' Rounds half away from zero by scaling, adding 0.5 to the magnitude and flooring. For
    ''' example, -1.25 with 1 digit gives sign -1, scale 10, floor(12.5 + 0.5) = 13, and result
    ''' -1.3. No return type is declared, so the result comes back as Object.
    ''' </summary>
    Public Function TFRound(ByVal douValue As Double, ByVal intDigits As Integer)
        'intDigits can be obtained with Int(intDecimalDigits)
        Dim douSmall As Double
        Dim douLarge As Double
        Dim intSign As Integer


        intSign = Math.Sign(douValue)
        douSmall = Math.Pow(10, intDigits)
        douLarge = Math.Floor(Math.Abs(douValue) * douSmall + 0.5)
        TFRound = intSign * douLarge / douSmall

    End Function
    ''' <summary>
    ''' Logs in as another user name with a blank password, reusing the current user object, then
    ''' reloads that user's preferences. It throws if either step reports failure.
    ''' </summary>
    Public Sub ImpersonateUser(ByVal strUserName As String)
        pobjUser.UserName = strUserName
        pobjUser.Password = ""

        If Not Login() Then Throw New Exception("Impersonation failed!")
        If Not GetUserPreferences() Then Throw New Exception("Unable to retrieve user preferences.")
    End Sub

    ''' <summary>
    ''' Builds a label such as "Windows XP Service Pack 2 32-bit" from the platform and major/minor
    ''' version. Any combination not listed leaves the label empty, and an empty label also skips
    ''' the service pack and architecture suffix.
    ''' </summary>
    Private Function GetOSInformation() As String
        Dim objVerInfo As OperatingSystem
        Dim objVer As System.Version
        Try
            objVerInfo = Environment.OSVersion
            objVer = objVerInfo.Version
            Dim strOSVersion As String = ""

            ' Win32Windows is the older consumer line, where the minor version tells releases
            ' apart. Win32NT uses the major version first, then the minor version.
            Select Case objVerInfo.Platform
                Case PlatformID.Win32Windows
                    Select Case objVer.Minor
                        Case 0
                            strOSVersion = "95"
                        Case 10
                            Select Case objVer.Revision.ToString()
                                Case "2222A"
                                    strOSVersion = "98SE"
                                Case Else
                                    strOSVersion = "98"
                            End Select
                        Case 90
                            strOSVersion = "Me"
                    End Select
                Case PlatformID.Win32NT
                    Select Case objVer.Major
                        Case 3
                            strOSVersion = "NT 3.51"
                        Case 4
                            strOSVersion = "NT 4.0"
                        Case 5
                            If objVer.Minor = 0 Then
                                strOSVersion = "2000"
                            Else
                                strOSVersion = "XP"
                            End If
                        ' Major version 6 with a minor version other than 0 is reported as "7",
                        ' whatever the minor version is.
                        Case 6
                            If objVer.Minor = 0 Then
                                strOSVersion = "Vista"
                            Else
                                strOSVersion = "7"
                            End If
                    End Select
            End Select

            If Not strOSVersion = "" Then
                strOSVersion = "Windows " & strOSVersion
                If Not objVerInfo.ServicePack = "" Then strOSVersion = strOSVersion & " " & objVerInfo.ServicePack
                strOSVersion = strOSVersion & " " & GetOSArchitecture.ToString & "-bit"
            End If

            GetOSInformation = strOSVersion

        Catch ex As Exception
            ' The original exception is wrapped into a new message, so callers see only its text,
            ' not its type.
            Throw New Exception("There was an error determining the OS Version of this machine: " & ex.Message)
        Finally
            objVerInfo = Nothing
            objVer = Nothing
        End Try

    End Function
    Private Function GetOSArchitecture() As String
        Try
            Dim strProcessorArchitecture As String
            ' An empty value, or one whose first three characters match "x86" ignoring case, is
            ' reported as "32". Any other value is reported as "64".
            strProcessorArchitecture = System.Environment.GetEnvironmentVariable("PROCESSOR_ARCHITECTURE").ToString

            Dim strArchitecture As String


            'get the first three chars from 
            'PROCESSOR_ARCHITECTURE variable
            'x86 means Windows 32Bit
            If String.IsNullOrEmpty(strProcessorArchitecture) Or _
                String.Compare(strProcessorArchitecture, 0, "x86", 0, 3, True) = 0 Then
                strArchitecture = "32"
            Else
                'if it was 64 bit, we will get 64
                strArchitecture = "64"
            End If
            GetOSArchitecture = strArchitecture
        Catch ex As Exception
            Throw New Exception("There as an error determining the Processor Architecture of this machine: " & ex.Message.ToString)
        End Try
    End Function


    ''' <summary>
    ''' Returns True when the root store of the local machine already holds a certificate whose
    ''' subject contains the searched issuer name, or once the bundled .cer file has been added to
    ''' it. Returns False after showing an error, or when it asks for an elevated restart.
    ''' </summary>
    Private Function CheckForAndInstallCertificate() As Boolean
        Dim objStore As X509Store = Nothing
        Dim objCertificates As X509Certificate2Collection
        Dim bKeepSearching As Boolean
        Dim objCertificate2 As X509Certificate2
        Dim strCertificatePath As String

        Try
            Try
                objStore = New X509Store(StoreName.Root, StoreLocation.LocalMachine)
                objStore.Open(OpenFlags.ReadOnly)
                objCertificates = objStore.Certificates
            Catch
                Throw New Exception("Could not obtain read-only access to certificate store.")
            End Try

            ' Despite its name, bKeepSearching ends up True when a matching certificate was found,
            ' and the install branch below runs only when it stays False.
            bKeepSearching = False
            For Each objCertificate In objCertificates
                If Not objCertificate.Subject.IndexOf("DalnoRen LLC") < 0 Then
                    bKeepSearching = True
                End If
            Next

            If Not bKeepSearching Then
                ' On a UAC-aware system without the administrator role, writing to the machine
                ' store would fail, so the process ends with exit code 3 instead. The MsgBox title
                ' is fixed here rather than taken from pstrMsgBoxTitle.
                If pblnOSIsUACAware And Not pblnIsAdministratorRole Then
                    MsgBox("Unable to open machine certificate store. Click OK to restart " _
                           & "the application with Administrative Privileges.", , "FenvaLixStart")
                    Environment.ExitCode = 3
                    Application.Exit()
                    Return False
                End If

                ' The store was opened read-only for the search, so it is closed and reopened with
                ' write access before adding.
                objStore.Close()

                Try
                    objStore.Open(OpenFlags.ReadWrite)
                Catch
                    Throw New Exception("Could not obtain write access to certificate store.")
                End Try

                ' The certificate file is expected next to the executable. Dir returns an empty
                ' string when the path does not exist.
                strCertificatePath = New FileInfo(Application.ExecutablePath).Directory.FullName & "\DalnoRenLLC.cer"
                If Dir(strCertificatePath) = "" Then _
                    Throw New Exception("Security certificate could not be installed. Certificate file was not found in application folder.")

                objCertificate2 = New X509Certificate2(strCertificatePath)

                Try
                    objStore.Add(objCertificate2)
                Catch ex As Exception
                    ' If adding fails on a UAC-aware system without the administrator role, OK
                    ' requests the exit-code-3 restart and Cancel falls through to the error. In
                    ' every other case the error is raised and reported by the outer Catch.
                    If pblnOSIsUACAware And Not pblnIsAdministratorRole Then
                        If MsgBox("Could not install security certificate. Click OK to restart " _
                               & "the application with Administrative Privileges.", MsgBoxStyle.OkCancel, "FenvaLixStart") = _
                               MsgBoxResult.Ok Then
                            Environment.ExitCode = 3
                            Application.Exit()
                            Return False
                        Else
                            Throw New Exception("Could not install security certificate. 'Run as Administrator' option must be used.")
                        End If
                    Else
                        Throw New Exception("Could not install security certificate. 'Run as Administrator' option must be used.")
                    End If
                End Try

                MsgBox("Certificate installed successfully.")
            End If

            CheckForAndInstallCertificate = True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            CheckForAndInstallCertificate = False
        Finally
            ' The store is closed on every path, including the early returns, because Return
            ' inside Try still runs Finally.
            If objStore IsNot Nothing Then objStore.Close()
            objCertificates = Nothing
            objCertificate2 = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Start-up sequence called after the user enters credentials. It detects the OS and admin
    ''' role, logs in, sets up the remoting helper once, connects, loads preferences and enforces a
    ''' required password change. When Login returns False, the function returns its default of
    ''' False.
    ''' </summary>
    Public Function InitializeApplication(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        Dim frmPasswd As frmPasswd
        Try


            pstrOSInformation = GetOSInformation()
            ' Only the "Windows Vista" and "Windows 7" labels from GetOSInformation count as
            ' UAC-aware. Any other label, including an empty one, clears the flag.
            If pstrOSInformation.IndexOf("Windows Vista") >= 0 Or pstrOSInformation.IndexOf("Windows 7") >= 0 Then
                pblnOSIsUACAware = True
            Else
                pblnOSIsUACAware = False
            End If
            pblnIsAdministratorRole = New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent()).IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)

            pobjUser.UserName = strUserName
            pobjUser.Password = strPassword

            If Not Login() Then Exit Function
            If Not pbRemotingInitialized Then
                pobjRemotingHelper = New clsRemoting
                With pobjRemotingHelper
                    ' Index 0 is the primary URL and index 1 is the backup URL, both taken from
                    ' the login row or from the developer override in Login.
                    .BOServers.Add(pobjUser.BOServerURL)
                    .BOServers.Add(pobjUser.BackupBOServerURL)
                    .CurrentServerIndex = 0
                End With
                pbRemotingInitialized = True
            End If

            ' ConnectUntilCancel is given the request settings, session ID and user name that
            ' Login has just set. Its False result is turned into an exception rather than a False
            ' return.
            If Not pobjRemotingHelper.ConnectUntilCancel(pRequestSettings, plngSessionID, pobjUser.UserName) Then _
                Throw New Exception("Unable to connect to the server.  Please try again later.")

            Try
                GetUserPreferences()

                ' The flag comes from the login row. Closing the password dialog with anything but
                ' OK aborts start-up and returns False, while the user object still has the flag
                ' set.
                If pobjUser.ForceChangePassword Then
                    frmPasswd = New frmPasswd
                    frmPasswd.ShowDialog()

                    If frmPasswd.DialogResult <> System.Windows.Forms.DialogResult.OK Then
                        InitializeApplication = False
                        Exit Function
                    Else
                        pobjUser.ForceChangePassword = False
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try

            InitializeApplication = True
        Catch ex As Exception
            Throw ex
        Finally
            If frmPasswd IsNot Nothing Then frmPasswd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Loads the profile row, roles, policies and per-load-type defaults of the logged-in
    ''' subscriber login through the remote users object. Empty database fields become "" or the
    ''' given default through Nz. Throws when no profile row exists, and otherwise returns True.
    ''' </summary>
    Public Function GetUserPreferences() As Boolean
        Dim dtblTemp As DataTable
        Dim drGetUser As DataRow
        Dim objPolicy As clsPolicy
        Dim objUserLoadTypePreference As clsUserLoadTypePreference
        Dim objIUser As BridaLin.IUsers

        Try

            ' The interface type is resolved by assembly-qualified name, and the remoting helper
            ' supplies a proxy for the server it is currently using.
            objIUser = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IUsers,BridaLin"))

            dtblTemp = objIUser.GetUserByID(pRequestSettings, pobjUser.SubscriberLoginID).Tables(0)
            If dtblTemp.Rows.Count = 0 Then Throw New Exception("Unable to retrieve user preferences.")
            drGetUser = dtblTemp.Rows(0)

            With pobjUser
                .FirstName = Nz(drGetUser("FirstName"))
                .MiddleName = Nz(drGetUser("MiddleName"))
                .LastName = Nz(drGetUser("LastName"))
                .PhoneNumber = Nz(drGetUser("PhoneNumber"))
                .FaxNumber = Nz(drGetUser("FaxNumber"))
                .EmailAddress = Nz(drGetUser("EmailAddress"))
                .DefaultCountry = Nz(drGetUser("DefaultCountry"))
                .DefaultSystemOfMeasurement = Nz(drGetUser("DefaultSystemOfMeasurement"))
                .DefaultTFConnector = Nz(drGetUser("DefaultFenvaLixor"))
                .DefaultEquipmentTypeID = Nz(drGetUser("DefaultEquipmentTypeID"), 0)
                .DefaultLoadTypeID = Nz(drGetUser("DefaultLoadTypeID"), 0)
                .InternetTruckstopAccountNumber = Nz(drGetUser("InternetTruckstopAccountNumber"))
                .GetLoadedUserName = Nz(drGetUser("GetLoadedUserName"))
                .GetLoadedEmailAddress = Nz(drGetUser("GetLoadedEmailAddress"))
                .DATAccountNumber = Nz(drGetUser("DATAccountNumber"))
                .DATPassword = Nz(drGetUser("DATPassword"))
                .DATUserName = Nz(drGetUser("DATUserName"))
                .DATSubAccountNumber = Nz(drGetUser("DATSubAccountNumber"))
                .DATPhoneNumber = Nz(drGetUser("DATPhoneNumber"))
                .DefaultBillToContactID = Nz(drGetUser("DefaultBillToContactID"), 0)
                .DefaultBillToContactCode = Nz(drGetUser("DefaultBillToContactCode"))
                .UseWizardForNewLoads = Nz(drGetUser("UseWizardForNewLoads"), False)
                .SendWebOrderCreatedNotification = Nz(drGetUser("SendWebOrderCreatedNotification"), False)
                .SendWebQuoteRequestNotification = Nz(drGetUser("SendWebQuoteRequestNotification"), False)
                .UseDigitalSignature = Nz(drGetUser("UseDigitalSignature"), False)
                .EmployeeID = Nz(drGetUser("EmployeeID"), 0)

                ' Roles and policies are cleared before refilling, so a second call (for example
                ' from ImpersonateUser) does not mix two users' entries. The role name serves as
                ' both key and value.
                .Roles.Clear()

                dtblTemp = objIUser.GetUserRolesByID(pRequestSettings, pobjUser.SubscriberLoginID).Tables(0)

                For Each drGetUser In dtblTemp.Rows
                    .Roles.Add(Nz(drGetUser("RoleName")), Nz(drGetUser("RoleName")))
                Next

                .Policies.Clear()

                dtblTemp = objIUser.GetUserPoliciesByID(pRequestSettings, pobjUser.SubscriberLoginID).Tables(0)

                For Each drGetUser In dtblTemp.Rows
                    objPolicy = New clsPolicy
                    objPolicy.PolicyName = Nz(drGetUser("PolicyName"))
                    objPolicy.HasRights = Nz(drGetUser("HasRights"), False)
                    objPolicy.CanCreate = Nz(drGetUser("CanCreate"), False)
                    objPolicy.CanDelete = Nz(drGetUser("CanDelete"), False)
                    objPolicy.CanEdit = Nz(drGetUser("CanEdit"), False)
                    objPolicy.CanView = Nz(drGetUser("CanView"), False)
                    objPolicy.Allow = Nz(drGetUser("Allow"), False)

                    ' Policies are keyed by PolicyName, so the name must be unique within one
                    ' user's policy rows.
                    pobjUser.UserInfo.Policies.Add(objPolicy.PolicyName, objPolicy)
                Next
            End With

            ' This result is read by table name rather than by index, unlike the other three calls
            ' above.
            dtblTemp = objIUser.GetUserLoadTypePreferences(pRequestSettings, pobjUser.SubscriberLoginID).Tables("UserLoadTypePreferences")

            pobjUser.LoadTypePreferences.Clear()

            For Each drGetUser In dtblTemp.Rows
                objUserLoadTypePreference = New clsUserLoadTypePreference
                objUserLoadTypePreference.BillAsContactID = Nz(drGetUser("BillAsContactID"), 0)
                objUserLoadTypePreference.DefaultChargeInvoiceGLCodeID = Nz(drGetUser("DefaultChargeInvoiceGLCodeID"), 0)
                objUserLoadTypePreference.DefaultCostInvoiceGLCodeID = Nz(drGetUser("DefaultCostInvoiceGLCodeID"), 0)
                ' Each preference is keyed by "K" plus the load type ID, so LoadTypeID 7 is stored
                ' under "K7".
                pobjUser.LoadTypePreferences.Add("K" & drGetUser("LoadTypeID"), objUserLoadTypePreference)
            Next

            GetUserPreferences = True
        Catch ex As Exception
            Throw ex
        Finally
            If Not dtblTemp Is Nothing Then dtblTemp.Dispose()
            drGetUser = Nothing

            objIUser = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Authenticates against the login server named in the settings file, picks a subscriber login,
    ''' fetches that login's application settings and session, then fills pRequestSettings and the
    ''' user object. It returns False after telling the user when no rows, no selection or no
    ''' session ID comes back. Transport errors other than the handled ones are rethrown.
    ''' </summary>
    Private Function Login() As Boolean
        Dim objIConnection As BridaLin.IConnection
        Dim dtblTemp As DataTable
        Dim drLogin As DataRow
        Dim frmSelectSubscriberLogin As frmSelectSubscriberLogin
        Dim strApplicationPath As String
        Dim intSubscriberLoginID As Integer
        Dim strServerLocation As String
        Dim strbackupServerLocation As String
        Dim bTryAgain As Boolean
        Dim bLoginSuccess As Boolean
        Dim intAttemptCount As Integer
        Dim result As DialogResult
        Try

            pRequestSettings = New System.Collections.Hashtable

            ' Rows.Find looks the setting up by the table's primary key value, and the "Value"
            ' column holds the server address.
            strServerLocation = CStr(pobjDSTFLSettings.Tables("Setting").Rows.Find("BOLoginServerLocation")("Value"))
            strbackupServerLocation = CStr(pobjDSTFLSettings.Tables("Setting").Rows.Find("BackupBOLoginServerLocation")("Value"))

            If strServerLocation = "" Then Throw New Exception("Unable to find login server location in configuration file.")

            bTryAgain = True
            intAttemptCount = 0
            objIConnection = System.Activator.GetObject(System.Type.GetType("BridaLin.IConnection,BridaLin"), strServerLocation)

            ' And binds tighter than Or, so the loop runs while a trust retry is pending, or while
            ' login has not succeeded and fewer than two servers have been tried. For example, a
            ' connection failure on the primary switches to the backup and sets the count to 1; a
            ' second connection failure is rethrown because the count is no longer below 1.
            While bTryAgain Or Not bLoginSuccess And intAttemptCount < 2
                Try
                    bTryAgain = False
                    dtblTemp = objIConnection.Login(pRequestSettings, pobjUser.UserName, pobjUser.Password).Tables(0)
                    bLoginSuccess = True
                Catch exLogin As Exception
                    ' A message containing "trust relationship" leads to a certificate dialog and
                    ' a retry on the same server. These retries have no limit; only Cancel in that
                    ' dialog ends them.
                    If InStr(exLogin.Message, "trust relationship", CompareMethod.Text) > 0 Then
                        bTryAgain = True
                    ElseIf IsConnectionException(exLogin) And intAttemptCount < 1 Then
                        'Try to connect to backup server.
                        objIConnection = System.Activator.GetObject(System.Type.GetType("BridaLin.IConnection,BridaLin"), strbackupServerLocation)
                        intAttemptCount += 1
                    Else
                        Throw exLogin
                    End If
                End Try

                If bTryAgain Then
                    With New frmGetCertificateAuthority
                        result = .ShowDialog()
                        .Dispose()
                    End With
                    If result = Windows.Forms.DialogResult.Cancel Then
                        Throw New Exception("Could not establish trusted relationship with FenvaLix server.")
                    End If
                End If
            End While

            If dtblTemp.Rows.Count = 0 Then
                MsgBox("Invalid login information specified.", MsgBoxStyle.Critical, pstrMsgBoxTitle)
                Login = False
                Exit Function
            End If

            ' One user name can map to several subscriber logins. In that case the user picks one,
            ' and Cancel or an ID of 0 ends the login with False.
            If dtblTemp.Rows.Count > 1 Then
                frmSelectSubscriberLogin = New frmSelectSubscriberLogin("SubscriberLogin")
                frmSelectSubscriberLogin.MdiParent = Nothing
                frmSelectSubscriberLogin.SetDataTable(dtblTemp)
                frmSelectSubscriberLogin.ShowDialog(pfrmMDIMain)

                If frmSelectSubscriberLogin.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    Login = False
                    Exit Function
                Else
                    intSubscriberLoginID = frmSelectSubscriberLogin.SubscriberLoginID
                    If intSubscriberLoginID = 0 Then
                        Login = False
                        Exit Function
                    End If
                End If
            Else
                intSubscriberLoginID = dtblTemp.Rows(0)("SubscriberLoginID")
            End If

            ' The server is also told the application name, the running assembly version and the
            ' machine name along with the chosen login.
            dtblTemp = objIConnection.GetSubscriberApplicationSettings(pRequestSettings, pobjUser.UserName, intSubscriberLoginID, pstrApplicationName, _
                                                                       System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString, System.Environment.MachineName).Tables(0)

            If dtblTemp.Rows.Count = 0 Then
                MsgBox("An error occured retrieving your subscriber settings.", MsgBoxStyle.Critical, pstrMsgBoxTitle)
                Login = False
                Exit Function
            End If

            drLogin = dtblTemp.Rows(0)

            If IsDBNull(drLogin("SessionID")) Then
                MsgBox("Unable to obtain a Session ID.", MsgBoxStyle.Critical, pstrMsgBoxTitle)
                Login = False
                Exit Function
            Else
                plngSessionID = drLogin("SessionID")
            End If

            pRequestSettings.Item("SID") = plngSessionID.ToString
            pRequestSettings.Item("CnnName") = Convert.ToString(Nz(drLogin("ApplicationConnectionName")))
            pRequestSettings.Item("DBType") = "SQL Server"
            ' The decimal separator and currency digit count are taken from the client culture,
            ' and TZOffset is the UTC offset in whole hours, so the server can interpret values
            ' sent from this machine.
            pRequestSettings.Item("DecChar") = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            pintCurrencyPrecision = System.Globalization.NumberFormatInfo.CurrentInfo.CurrencyDecimalDigits
            pRequestSettings.Item("CurPrec") = pintCurrencyPrecision.ToString
            pRequestSettings.Item("TZOffset") = clsDataFunctions.GetUTCOffset(DateInterval.Hour).ToString

            strApplicationPath = Application.StartupPath
            ' When run from a "\bin" folder, the path is moved up one level.
            If Strings.Right(strApplicationPath, 4) = "\bin" Then strApplicationPath = strApplicationPath & "\.."

            pobjUser.SubscriberLoginID = Nz(drLogin("SubscriberLoginID"), 0)
            pobjUser.UserName = Nz(drLogin("UserName"))
            pobjUser.Password = Nz(drLogin("Password"))
            pobjUser.CompanyID = Nz(drLogin("CompanyID"), 0)
            pobjUser.CompanyName = Nz(drLogin("CompanyName"))
            pobjUser.UserInfo.CompanyPhone = Nz(drLogin("CompanyPhone"))
            ' SubscriberID and SubscriberPhone are read without Nz: a DBNull SubscriberID is
            ' assigned as is, and a DBNull phone becomes the empty string through ToString.
            pobjUser.SubscriberID = drLogin("SubscriberID")
            pobjUser.SubscriberName = Nz(drLogin("SubscriberName"))
            pobjUser.UserInfo.SubscriberPhone = drLogin("SubscriberPhone").ToString
            pobjUser.ApplicationAutoUpdateURL = Nz(drLogin("ApplicationAutoUpdateURL"))
            pobjUser.ApplicationAutoUpdatePath = Nz(drLogin("ApplicationAutoUpdatePath"))
            pobjUser.BOServerURL = Nz(drLogin("BOServerURL"))
            pobjUser.BackupBOServerURL = Nz(drLogin("BackupBOServerURL"))
            pobjUser.ApplicationEXE = Nz(drLogin("ApplicationEXE"))
            pobjUser.Version = Nz(drLogin("Version"))
            pobjUser.ReleaseNotes = Nz(drLogin("ReleaseNotes"))
            pobjUser.ForceUpdate = Nz(drLogin("ForceUpdate"), False)
            pobjUser.ForceChangePassword = Nz(drLogin("ForceChangePassword"), False)

            pobjUser.AllowMessaging = Nz(drLogin("AllowMessaging"), False)
            pobjUser.AllowAudit = Nz(drLogin("AllowAudit"), False)
            pobjUser.AllowClaims = Nz(drLogin("AllowClaims"), False)
            pobjUser.AllowOrders = Nz(drLogin("AllowOrders"), False)
            pobjUser.AllowImages = Nz(drLogin("AllowImages"), False)
            pobjUser.PRONumberType = Nz(drLogin("PRONumberType"))
            pobjUser.ApplicationReportServiceURL = Nz(drLogin("ApplicationReportServiceURL"))

            ' For developer users, the server URLs from the login row are replaced with the ones
            ' in the local settings file.
            If pobjUser.IsDeveloper Then
                pobjUser.BOServerURL = CStr(pobjDSTFLSettings.Tables("Setting").Rows.Find("BOServerURL")("Value"))
                pobjUser.BackupBOServerURL = CStr(pobjDSTFLSettings.Tables("Setting").Rows.Find("BackupBOServerURL")("Value"))
            End If

            Login = True
        Catch ex As Exception
            Throw ex
        Finally
            objIConnection = Nothing
            drLogin = Nothing
            If Not frmSelectSubscriberLogin Is Nothing Then frmSelectSubscriberLogin.Dispose()
            frmSelectSubscriberLogin = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Starts from a fresh user object, so any profile, roles or policies from a previous login are
    ''' dropped before the private Login runs.
    ''' </summary>
    Public Function Login(ByVal strUserName As String, ByVal strPassword As String) As Boolean
        pobjUser = New clsUser
        pobjUser.UserName = strUserName
        pobjUser.Password = strPassword

        Login = Login()
    End Function
    ''' <summary>
    ''' Ends the server session through the remoting helper. When no user object exists, only the
    ''' request settings and session ID are sent. Exceptions are not caught here and reach the
    ''' caller.
    ''' </summary>
    Public Function Logout(ByVal intSessionEndedCode As Integer) As Boolean
        Dim objIConnection As BridaLin.IConnection

        Try
            objIConnection = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IConnection,BridaLin"))
            If pobjUser Is Nothing Then
                objIConnection.Logout(pRequestSettings, plngSessionID)
            Else
                objIConnection.Logout(pRequestSettings, plngSessionID, pobjUser.UserName, intSessionEndedCode)
            End If
            Logout = True
        Finally
            objIConnection = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Replaces only DBNull with objAlt. Any other value, including Nothing, is returned unchanged
    ''' as Object.
    ''' </summary>
    Public Function Nz(ByVal objValue As Object, ByVal objAlt As Object) As Object
        If IsDBNull(objValue) Then
            Nz = objAlt
        Else
            Nz = objValue
        End If
    End Function

    ''' <summary>
    ''' Converts a field to text, with DBNull becoming "".
    ''' </summary>
    Public Function Nz(ByVal objValue As Object) As String
        If IsDBNull(objValue) Then
            Nz = ""
        Else
            Nz = objValue.ToString
        End If
    End Function
    ''' <summary>
    ''' Disposes the main form, closes and disposes each form in basFormUtilities.Forms, then logs
    ''' out with the given code. Application.Exit runs in Finally, so the process exits even when an
    ''' earlier step throws.
    ''' </summary>
    Public Sub EndProgram(ByVal intSessionEndedCode As Integer)
        Try
            pbShuttingDown = True
            If pfrmMDIMain IsNot Nothing Then
                pfrmMDIMain.Dispose()
                pfrmMDIMain = Nothing
            End If

            For Each objForm As Form In basFormUtilities.Forms
                objForm.Close()
                objForm.Dispose()
            Next

            Logout(intSessionEndedCode)
        Catch ex As Exception
            pbShuttingDown = False
        Finally
            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Totals claims from the bottom up: detail ClaimAmount values are summed into
    ''' ClaimLineItemAmount, then line items into ClaimTotalAmount. For example, details 10 and
    ''' 15.50 give a line item of 25.50, and line items 25.50 and 4.50 give a claim of 30. It needs
    ''' the relations "ClaimToLineItems" and "ClaimLineItemToDetails".
    ''' </summary>
    Public Function SyncClaimTotals(ByRef objDS As DataSet) As Boolean
        Dim drClaim As DataRow
        Dim drLineItem As DataRow
        Dim drDetail As DataRow
        Dim decClaimAmount As Decimal
        Dim decClaimLineItemAmount As Decimal

        Try
            For Each drClaim In objDS.Tables("Claims").Rows
                decClaimAmount = 0

                For Each drLineItem In drClaim.GetChildRows("ClaimToLineItems")
                    decClaimLineItemAmount = 0

                    For Each drDetail In drLineItem.GetChildRows("ClaimLineItemToDetails")
                        decClaimLineItemAmount += Nz(drDetail("ClaimAmount"), 0)
                    Next

                    ' The line item total is written before it is added to the claim total, so the
                    ' claim always sums the freshly computed values. When ClaimSet_ColumnChanged
                    ' is attached, this write also marks the row Modified.
                    drLineItem("ClaimLineItemAmount") = decClaimLineItemAmount
                    decClaimAmount += Nz(drLineItem("ClaimLineItemAmount"), 0)
                Next

                drClaim("ClaimTotalAmount") = decClaimAmount
            Next
            SyncClaimTotals = True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            SyncClaimTotals = False
        Finally
            drClaim = Nothing
            drLineItem = Nothing
            drDetail = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Flags a row as Modified on any column change. Changes to the Modified column itself are
    ''' skipped, because setting it here raises this event again and would otherwise loop.
    ''' </summary>
    Public Sub ClaimSet_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        Try
            If e.Column.ColumnName <> "Modified" Then e.Row("Modified") = True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' When a ClaimLineItems row is deleted, its detail rows with the same ClaimLineItemScreenID
    ''' are deleted too. An empty match gives UBound -1, so the loop does not run.
    ''' </summary>
    Public Sub ClaimSet_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Dim drLineItemDetails() As DataRow
        Dim intIndex As Integer
        Try
            If e.Action = DataRowAction.Delete Then
                If e.Row.Table.TableName = "ClaimLineItems" Then
                    drLineItemDetails = e.Row.Table.DataSet.Tables("ClaimLineItemDetails").Select("ClaimLineItemScreenID=" & e.Row("ClaimLineItemScreenID").ToString)

                    For intIndex = 0 To UBound(drLineItemDetails) Step 1
                        drLineItemDetails(intIndex).Delete()
                    Next
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the Modified flag on every row of the three claim tables. The ColumnChanged handler
    ''' ignores the Modified column, so these writes do not set the flags again.
    ''' </summary>
    Public Sub ClaimSet_ResetChangedRecords(ByRef objDSLoad As DataSet, Optional ByVal bIncludeAuditTables As Boolean = False)
        Try
            For Each drGeneric As DataRow In objDSLoad.Tables("Claims").Rows
                drGeneric("Modified") = False
            Next

            For Each drGeneric As DataRow In objDSLoad.Tables("ClaimLineItems").Rows
                drGeneric("Modified") = False
            Next

            For Each drGeneric As DataRow In objDSLoad.Tables("ClaimLineItemDetails").Rows
                drGeneric("Modified") = False
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes an information entry to the Application log, using the assembly's full name as the
    ''' source. The source is created on first use, which usually needs administrative rights. On
    ''' failure it shows the message and returns False.
    ''' </summary>
    Public Function WriteToEventLog(ByVal strMessage As String) As Boolean
        Dim strLogName As String
        Dim strSourceName As String

        strLogName = "APPLICATION"
        Dim EventLog As New System.Diagnostics.EventLog()
        strSourceName = System.Reflection.Assembly.GetExecutingAssembly.FullName

        Try
            ' Create the source, if it does not already exist.
            If Not System.Diagnostics.EventLog.SourceExists(strSourceName) Then
                System.Diagnostics.EventLog.CreateEventSource(strSourceName, strLogName)
            End If

            ' Create an EventLog instance and assign its source.
            EventLog.Source = strSourceName

            ' Write an informational entry to the event log.
            EventLog.WriteEntry(strMessage)

            WriteToEventLog = True
        Catch exEventLog As Exception
            ShowErrorMsg(New Exception("Error writing to event log (" & exEventLog.Message & "): " & strMessage), False)
            WriteToEventLog = False
        End Try
    End Function

    ''' <summary>
    ''' Recomputes only the charges given as a percentage of net or gross, because their amount
    ''' depends on the other charges, which is why the whole table is passed along. It returns -1
    ''' (True as a number) on success and 0 after showing an error.
    ''' </summary>
    Public Function RecalculateDependentCharges(ByVal objDTCharges As DataTable) As Decimal
        Dim drCharge As DataRow

        Try
            For Each drCharge In objDTCharges.Rows
                ' Deleted rows are skipped, because reading a field of a deleted row throws.
                If (Not drCharge.RowState = DataRowState.Deleted) Then
                    Select Case drCharge("ChargeUnits")
                        Case "% of Net", "% of Gross"
                            drCharge("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(Nz(drCharge("UnitCharge"), 0), Nz(drCharge("ChargeUnitQuantity"), 0), Nz(drCharge("ChargeUnits")), Nz(drCharge("ChargeType")), objDTCharges, pintCurrencyPrecision)
                    End Select
                End If
            Next

            RecalculateDependentCharges = -1
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            RecalculateDependentCharges = 0
        Finally
            drCharge = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Attaches the client certificate embedded as resource "PRILAVEX.tfconn.cer" to a SOAP proxy,
    ''' and sets the proxy to send the current Windows user's default credentials.
    ''' </summary>
    Public Sub addCertificate(ByRef proxy As System.Web.Services.Protocols.SoapHttpClientProtocol)
        Dim s As Stream
        Dim data As Byte()
        Dim clientCertificate As X509Certificate = Nothing
        Dim objAssembly As System.Reflection.Assembly

        objAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        s = objAssembly.GetManifestResourceStream("PRILAVEX.tfconn.cer")
        ReDim data(s.Length)
        s.Read(data, 0, s.Length)
        s.Close()
        clientCertificate = New X509Certificate(data)

        proxy.ClientCertificates.Add(clientCertificate)
        proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
    End Sub

    ''' <summary>
    ''' Warns when the driver row's physical expiry date (stored as a yyyyMMdd integer) is before
    ''' today. The No button is the default, and No returns False. A DBNull date or any error that
    ''' is shown also returns False only in the error case; a missing date returns True.
    ''' </summary>
    Public Function CheckDriverPhysical(ByVal objDR As DataRow) As Boolean
        Dim strMessage As String

        Try
            strMessage = ""

            If Nz(objDR("PhysicalExpDateInt"), Nothing) <> Nothing Then
                If Today > ConvertIntegerToDate(objDR("PhysicalExpDateInt")) Then
                    If strMessage <> "" Then strMessage = strMessage & ControlChars.NewLine
                    strMessage = strMessage & "Selected driver's physical expired on " & FormatDateTime(ConvertIntegerToDate(objDR("PhysicalExpDateInt")), DateFormat.ShortDate) & "."
                End If
            End If

            If strMessage <> "" Then
                If MsgBox(strMessage & ControlChars.NewLine & "Proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Return False
                Return True
            End If

            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a zero-padded yyyyMMdd string and lets it convert implicitly to Integer; for example,
    ''' month 3 and day 5 give "03" and "05" after the four-digit year.
    ''' </summary>
    Public Function ConvertDateToInteger(ByVal dat As Date) As Integer
        ConvertDateToInteger = dat.Year.ToString.PadLeft(4, "0") & dat.Month.ToString.PadLeft(2, "0") & dat.Day.ToString.PadLeft(2, "0")
    End Function

    ''' <summary>
    ''' Reverses ConvertDateToInteger. Only values of exactly 8 digits are split as year, month and
    ''' day, and an impossible part such as month 13 is caught. Both rejected cases return Nothing,
    ''' which for Date is its default value.
    ''' </summary>
    Public Function ConvertIntegerToDate(ByVal int As Integer) As Date
        Dim dat As Date
        Dim bSuccess As Boolean

        If int.ToString.Length = 8 Then
            bSuccess = True
            Try
                dat = New Date(CInt(int.ToString.Substring(0, 4)), CInt(int.ToString.Substring(4, 2)), CInt(int.ToString.Substring(6, 2)))
            Catch ex As Exception
                bSuccess = False
            End Try
            If bSuccess Then Return dat
            Return Nothing
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' The empty first item allows "no class". The remaining items are fixed values in ascending
    ''' order.
    ''' </summary>
    Public Sub PopulateFreightClassCombo(ByRef cbo As System.Windows.Forms.ComboBox)
        With cbo
            .Items.Clear()
            .Items.Add(New ComboItem(""))
            .Items.Add(New ComboItem("50"))
            .Items.Add(New ComboItem("55"))
            .Items.Add(New ComboItem("60"))
            .Items.Add(New ComboItem("65"))
            .Items.Add(New ComboItem("70"))
            .Items.Add(New ComboItem("77.5"))
            .Items.Add(New ComboItem("85"))
            .Items.Add(New ComboItem("92.5"))
            .Items.Add(New ComboItem("100"))
            .Items.Add(New ComboItem("110"))
            .Items.Add(New ComboItem("125"))
            .Items.Add(New ComboItem("150"))
            .Items.Add(New ComboItem("175"))
            .Items.Add(New ComboItem("200"))
            .Items.Add(New ComboItem("250"))
            .Items.Add(New ComboItem("300"))
            .Items.Add(New ComboItem("400"))
            .Items.Add(New ComboItem("500"))
        End With
    End Sub

    ''' <summary>
    ''' Sets the bill-to of one freight bill through clsLoad. For a "Charge" bill with no linked
    ''' orders yet, it offers to link every load order whose order contact or parent order contact
    ''' equals the new bill-to. Throws if the bill is not found or the set fails.
    ''' </summary>
    Public Function SetLoadInvoiceBillToWithPrompt(ByRef objLoad As clsLoad, ByVal intLoadInvoiceScreenID As Integer, ByVal int3PBillToContactID As Integer) As Boolean
        Dim drLI As DataRow
        Dim drLO As DataRow
        Dim drLIO As DataRow
        Dim intBillToID As Integer
        Dim intCount As Integer

        Try
            ' The bill is found by its LoadInvoiceScreenID, which must be the primary key of
            ' "LoadInvoices".
            drLI = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            If drLI Is Nothing Then Throw New Exception("Could not find freight bill in underlying dataset.")

            If objLoad.SetLoadInvoiceBillTo(intLoadInvoiceScreenID, int3PBillToContactID, False) Then
                intBillToID = Nz(drLI("BillToContactID"), 0)

                ' Linking is offered only when the bill-to is non-zero, the bill type is "Charge"
                ' and the bill has no child order rows, so an existing set of links is never added
                ' to.
                If Not Nz(drLI("BillToContactID"), 0) = 0 AndAlso drLI("LoadInvoiceType") = "Charge" AndAlso drLI.GetChildRows("LoadInvoicesToLoadInvoiceOrders").Length = 0 Then
                    For Each drLO In objLoad.LoadDataSet.Tables("LoadOrders").Rows
                        If Nz(drLO("OrderContactID"), 0) = intBillToID Then
                            intCount += 1
                        ElseIf Nz(drLO("ParentOrderContactID"), 0) = intBillToID Then
                            intCount += 1
                        End If
                    Next

                    If intCount > 0 Then
                        If MsgBox("This load has " & intCount & " order" & _
                                  IIf(intCount = 1, "", "s") & _
                                  " with an order contact of " & drLI("BillToContactCode") & "." & vbCrLf & _
                                  "Would you like to add " & _
                                  IIf(intCount = 1, "this order", "these orders") & _
                                  " to this PRO?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then

                            For Each drLO In objLoad.LoadDataSet.Tables("LoadOrders").Rows
                                If Nz(drLO("OrderContactID"), 0) = intBillToID Or _
                                    Nz(drLO("ParentOrderContactID"), 0) = intBillToID Then
                                    drLIO = objLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow

                                    drLIO("LoadInvoiceScreenID") = drLI("LoadInvoiceScreenID")
                                    drLIO("LoadInvoiceID") = drLI("LoadInvoiceID")
                                    ' The sequence is based on the row count of the whole
                                    ' LoadInvoiceOrders table, not just this bill. Each Add grows
                                    ' the count, so with 3 rows present the new rows get 4, 5 and
                                    ' so on.
                                    drLIO("OrderSequence") = objLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Count + 1
                                    drLIO("LoadOrderScreenID") = drLO("LoadOrderScreenID")
                                    drLIO("LoadOrderID") = drLO("LoadOrderID")

                                    objLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(drLIO)
                                End If
                            Next
                        End If
                    End If
                End If
            Else
                Throw New Exception("Set bill to failed for an unknown reason.")
            End If

            SetLoadInvoiceBillToWithPrompt = True
        Catch ex As Exception
            Throw ex
        Finally
            drLI = Nothing
            drLO = Nothing
            drLIO = Nothing
        End Try
    End Function
#End Region
End Module
