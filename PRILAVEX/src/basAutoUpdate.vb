Option Compare Text

Module basAutoUpdate
    Private mdtmFileDownloadErrorGapTime As DateTime
    Private mobjFileDownloadErrorGapVersion As Version
    ''' <summary>
    ''' Set when the user answers No and never cleared in this module. After the hour passes, only
    ''' the time and version comparison decides whether the user is asked again.
    ''' </summary>
    Private mblnUserClickedNoForRecentUpdate As Boolean

    ''' <summary>
    ''' Holds one row of the server's update list. CopyUpdatesToClient fills one per row, and
    ''' IsFolder decides whether LocalPath becomes a directory or the target of a download from URL.
    ''' </summary>
    Private Class Resource
        Public Property Name As String
        Public Property RelativePath As String
        Public Property URL As String
        Public Property FullName As String
        Public Property LocalPath As String
        Public Property FileVersion As String
        Public Property CreationTime As DateTime
        Public Property LastWriteTime As DateTime
        Public Property SizeBytes As Integer
        Public Property IsFolder As Boolean
        Public Property AddedAtRuntime As Boolean
    End Class

    ''' <summary>
    ''' Mirrors the server's update list into strClientPath in row order. Folder rows become local
    ''' directories, file rows are downloaded from their URL, and progress goes to the status bar.
    ''' Returns True only if every row is processed. The first failure stops the loop, leaves files
    ''' already downloaded in place, shows the error and returns False.
    ''' </summary>
    Public Function CopyUpdatesToClient(strClientPath As String) As Boolean
        Dim drwFileInfo As DataRow
        Dim drFileList As DataTable          'This will be a list of file information from the Administrative User's computer.

        Dim lngFileCount As Integer
        Dim objResource As Resource

        Try

            'Get available folder and file list from the server.
            Call SendStatusToApp("Reading remote directory")
            ' The server builds the list from the user's company, subscriber and update path and
            ' URL settings. The first table of the returned DataSet is the list itself.
            drFileList = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).TFUpdate_GetFileList(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                 pobjUser.ApplicationAutoUpdatePath, pobjUser.ApplicationAutoUpdateURL, pobjUser.UserName).Tables(0)

            If drFileList Is Nothing Then
                Throw New Exception("Could not access updates directory.")
            End If

            'First, check that Client Path has a footer.
            If Not strClientPath.EndsWith("\") Then
                ' GetPathInsideFolder joins folder and relative path by plain concatenation, so
                ' the trailing backslash must be added here first.
                strClientPath &= "\"
            End If

            'If the directory path doesn't exist, then create it.  Otherwise, copy all the files to strClientPath.
            If Not System.IO.Directory.Exists(strClientPath) Then
                System.IO.Directory.CreateDirectory(strClientPath)
            End If

            lngFileCount = 0
            For Each drwFileInfo In drFileList.Rows
                lngFileCount += 1

                Dim strTopMessage As String = "Processing file " & lngFileCount & " of " & drFileList.Rows.Count
                Call SendStatusToApp(strTopMessage)

                ' The loop runs on the UI thread. Pumping messages lets the status text just sent
                ' be painted between downloads.
                System.Windows.Forms.Application.DoEvents()

                'Create a new resource item.
                objResource = New Resource()
                ' A DBNull or non-convertible value in any column makes these conversions throw,
                ' which ends the whole copy through the generic catch below.
                objResource.Name = CStr(drwFileInfo("Name"))
                objResource.FullName = CStr(drwFileInfo("FullName"))
                objResource.FileVersion = CStr(drwFileInfo("FileVersion"))
                objResource.RelativePath = CStr(drwFileInfo("RelativePath"))
                objResource.SizeBytes = CInt(drwFileInfo("SizeBytes"))
                objResource.CreationTime = CDate(drwFileInfo("CreationTime"))
                objResource.LastWriteTime = CDate(drwFileInfo("LastWriteTime"))
                ' Throws if RelativePath climbs out of the client folder, so a row such as
                ' ..\x.dll is never written outside it.
                objResource.LocalPath = GetPathInsideFolder(strClientPath, objResource.RelativePath)
                objResource.IsFolder = CBool(drwFileInfo("IsFolder"))
                objResource.URL = CStr(drwFileInfo("URL"))

                'Copy that file to the Updates folder.
                If Not objResource.IsFolder Then
                    ' WebClient.DownloadFile does not create missing folders, so a file's folder
                    ' must already exist, for example from an earlier IsFolder row in the list.
                    Call CopyFile(objResource.LocalPath, objResource.URL, strTopMessage)

                ElseIf objResource.IsFolder Then

                    If Not System.IO.Directory.Exists(objResource.LocalPath) Then
                        System.IO.Directory.CreateDirectory(objResource.LocalPath)
                    End If

                End If

            Next

            Return True
        Catch nex As UnauthorizedAccessException
            If pblnOSIsUACAware And Not pblnIsAdministratorRole Then
                Dim strMessage As String = "Copying update files to your computer resulted in an Access Denied error. " & _
              "Click OK to restart the application with Administrative Privileges."

                If MsgBox(strMessage, vbOKCancel, "FenvaLixStart") = vbOK Then

                    ' Exit code 3 differs from the 2 that CheckForApplicationUpdates sets after a
                    ' finished download, so whatever reads the exit code can tell the two exits
                    ' apart. Application.Exit does not stop this method, which then ends without a
                    ' Return and so gives the caller False.
                    Environment.ExitCode = 3
                    Call Application.Exit()

                Else
                    basErrorHandler.ShowErrorMsg(nex)
                    Return False
                End If
            Else
                Call basErrorHandler.ShowErrorMsg(nex)
                Return False
            End If
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex)
            Return False
        Finally
            objResource = Nothing
            drFileList = Nothing
        End Try
    End Function

    'This combines a folder and a relative path and makes sure the result lies within that folder.
    Private Function GetPathInsideFolder(ByVal strFolder As String, ByVal strRelativePath As String) As String
        ' Example: strFolder C:\App\Updates\ with bin\a.dll gives C:\App\Updates\bin\a.dll, which
        ' starts with the folder and is returned. With ..\a.dll it resolves to C:\App\a.dll and
        ' throws.
        Dim strFullFolder As String = System.IO.Path.GetFullPath(strFolder)
        If Not strFullFolder.EndsWith("\") Then
            ' The trailing backslash keeps a sibling such as C:\App\UpdatesOld from passing the
            ' prefix test.
            strFullFolder &= "\"
        End If

        Dim strFullPath As String = System.IO.Path.GetFullPath(strFolder & strRelativePath)
        ' Appending a backslash to the candidate lets a relative path that resolves to the folder
        ' itself, such as an empty one, match the folder prefix. Case is ignored, as in Windows
        ' paths.
        If Not (strFullPath & "\").StartsWith(strFullFolder, StringComparison.OrdinalIgnoreCase) Then
            Throw New Exception("The update file path """ & strRelativePath & """ is outside the updates folder.")
        End If

        Return strFullPath
    End Function

    'This writes a Byte array to a specified file path and creates the directory if it doesn't exist.  
    Public Sub WriteBytesToFile(ByVal buffer As Byte(), ByVal strClientFilePath As String, ByVal dtmCreationTime As Date, ByVal dtmLastWriteTime As Date)
        Dim objFile As System.IO.FileInfo

        Dim fileList As System.IO.FileStream
        Dim binaryWriterObj As System.IO.BinaryWriter

        Try

            ' FileMode.CreateNew throws when the file exists, so any old copy is deleted first.
            If System.IO.File.Exists(strClientFilePath) Then
                System.IO.File.Delete(strClientFilePath)
            End If

            fileList = New System.IO.FileStream(strClientFilePath, System.IO.FileMode.CreateNew)
            fileList.Write(buffer, 0, buffer.Length)
            fileList.Close()

            ' The timestamps are set only after the stream is closed, so the write itself cannot
            ' overwrite the LastWriteTime given by the caller.
            objFile = New System.IO.FileInfo(strClientFilePath)
            objFile.CreationTime = dtmCreationTime
            objFile.LastWriteTime = dtmLastWriteTime

        Catch ex As Exception
            Throw ex
        Finally
        End Try

    End Sub

    'This downloads the remote file to the local file path.
    Private Sub CopyFile(ByVal strNewFilePath As String, ByVal strURL As String, ByVal strMessageStub As String)
        Dim buffer(4096) As Byte

        Try

            ' DownloadFile replaces an existing file at the path. Network and file errors
            ' propagate to CopyUpdatesToClient's catch.
            Dim objWebClient As New System.Net.WebClient
            objWebClient.DownloadFile(strURL, strNewFilePath)

        Catch ex As Exception
            Throw ex
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Compares this assembly's version with the version stored for the user. If the running one is
    ''' older, it prompts, downloads into the Updates folder under the startup path, records the new
    ''' version in Updates.config and may exit for a restart. Any exception, including a user
    ''' version string that Version cannot parse, is shown and turned into ErrorCheckingForUpdate.
    ''' </summary>
    Public Function CheckForApplicationUpdates(ByVal bForceUpdate As Boolean, Optional bAllowAbortIfForce As Boolean = False) As prilavexApplicationUpdateStatus
        Dim objCurrent As Version
        Dim objNew As Version
        Dim strClientDir As String
        Dim blnCopiedFiles As Boolean
        Dim enuResult As prilavexApplicationUpdateStatus

        Try

            With Reflection.Assembly.GetExecutingAssembly().GetName()
                objCurrent = .Version
            End With

            If bForceUpdate = False Then
                ' A True argument always forces the update. A False one defers to the user's own
                ' ForceUpdate setting.
                bForceUpdate = pobjUser.ForceUpdate
            End If

            objNew = New Version(pobjUser.Version)

            'Comparison code: -1 if the first version is earlier, 1 if later, 0 if the same
            If objCurrent.CompareTo(objNew) < 0 Then  'If the user is a little earlier.

                'Do not nag them constantly if they click no. 
                If mblnUserClickedNoForRecentUpdate AndAlso
                    mobjFileDownloadErrorGapVersion.ToString = objNew.ToString AndAlso DateDiff(DateInterval.Minute, mdtmFileDownloadErrorGapTime, Now()) < 60 Then

                    Return prilavexApplicationUpdateStatus.NoUpdateAvailable

                Else

                    Dim enuMsgResult As MsgBoxResult

                    ' There are three prompts. An optional update asks Yes/No. A forced one with
                    ' abort allowed offers OK/Cancel, and Cancel ends the process at once with
                    ' End. A forced one without abort only informs. Every path except No goes on
                    ' to download.
                    If Not bForceUpdate Then
                        enuMsgResult = MsgBox("A newer version (" & objNew.ToString & ") of this software is available for download." & vbCrLf & _
                        "Would you like to download this version now?", vbYesNo, pstrMsgBoxTitle)

                    ElseIf bForceUpdate And bAllowAbortIfForce Then
                        enuMsgResult = MsgBox("A newer version (" & objNew.ToString & ") of this software is available for download." & vbCrLf & _
                       "This is a required update.  Press OK to begin downloading. Press Cancel to exit the application without downloading.", vbOKCancel, pstrMsgBoxTitle)
                        If enuMsgResult = vbCancel Then
                            End
                        Else
                            enuMsgResult = vbYes
                        End If

                    Else
                        MsgBox("A newer version (" & objNew.ToString & ") of this software is available for download." & vbCrLf & _
                       "This is a required update.  Press OK to begin downloading.", vbOKOnly, pstrMsgBoxTitle)
                        enuMsgResult = vbYes
                    End If

                    If enuMsgResult = vbNo Then

                        ' Starts the one-hour quiet period tested above, tied to this exact
                        ' version string.
                        mdtmFileDownloadErrorGapTime = Now()
                        mobjFileDownloadErrorGapVersion = objNew
                        mblnUserClickedNoForRecentUpdate = True

                    Else

                        'Copy the files to the local computer.
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        strClientDir = Application.StartupPath & "\Updates"
                        ' CopyUpdatesToClient catches its own errors and returns False, so the
                        ' next line always restores the cursor.
                        blnCopiedFiles = CopyUpdatesToClient(strClientDir)
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

                        If blnCopiedFiles Then

                            'Write the version ID to the Updates.config file.
                            Dim updateVersionFile As New System.IO.StreamWriter(strClientDir & "\Updates.config", False)
                            Dim xmlConfigFile As New Xml.XmlDocument
                            Dim xmlUpdateVersion As Xml.XmlElement
                            Dim xmlNode As Xml.XmlNode

                            xmlUpdateVersion = xmlConfigFile.CreateElement("UpdateVersion")

                            xmlNode = xmlConfigFile.CreateElement("Version")
                            xmlNode.InnerText = objNew.ToString
                            xmlUpdateVersion.AppendChild(xmlNode)

                            xmlNode = xmlConfigFile.CreateElement("EXEName")
                            xmlNode.InnerText = pobjUser.ApplicationEXE
                            xmlUpdateVersion.AppendChild(xmlNode)

                            updateVersionFile.Write(xmlUpdateVersion.OuterXml)
                            updateVersionFile.Close()

                            enuResult = prilavexApplicationUpdateStatus.ApplicationUpdated

                            If Not bForceUpdate Then

                                enuMsgResult = MsgBox("The file download is complete. " & vbCrLf & _
                                "The next time the application starts, you will be using the new version." & vbCrLf & _
                                "Would you like to restart the application now?", vbYesNo, pstrMsgBoxTitle)
                                If enuMsgResult = vbYes Then
                                    Environment.ExitCode = 2
                                    WriteToEventLog("Check for updates, restart now, no force")
                                    Application.Exit()
                                End If

                            Else 'Forcing an update.
                                ' Exit code 2 marks an exit after a completed download.
                                ' Application.Exit only asks the message loops to close, so this
                                ' method still returns ApplicationUpdated.
                                Environment.ExitCode = 2
                                WriteToEventLog("Check for updates, restart now, force")
                                Application.Exit()
                            End If

                        Else

                            ' A forced update cannot go ahead without its files, so the
                            ' application closes. An optional one throws into this method's catch
                            ' and returns ErrorCheckingForUpdate.
                            If bForceUpdate Then
                                'Tell user and Exit Application
                                MsgBox("An error occurred copying required update files to your computer, and the application must now close." & vbCrLf & _
                              "The next time you start the application it will attempt to get the updates again.", vbOKOnly, pstrMsgBoxTitle)

                                Application.Exit()
                            Else
                                'ERROR - Did not copy files successfully.
                                Throw New Exception("An error occurred copying update files to your computer.")

                            End If

                        End If

                    End If

                End If

            Else
                'FenvaLix is up to date.
                enuResult = prilavexApplicationUpdateStatus.NoUpdateAvailable
            End If

            Return enuResult

        Catch ex As Exception
            Call ShowErrorMsg(ex)
            Return prilavexApplicationUpdateStatus.ErrorCheckingForUpdate
        Finally
        End Try

    End Function

    Private Sub SendStatusToApp(ByVal strMessage As String)
        Try

            ' Status goes to the main window's message bar when it exists. Before that, it goes to
            ' an open About form found by name, and otherwise nowhere.
            If pfrmMDIMain IsNot Nothing Then
                pfrmMDIMain.SetMessageBarText(strMessage + "...")
            Else
                'Is a form not instantiated yet such as the error handler?  Check to see if the about form is around.
                Dim objForm As System.Windows.Forms.Form
                objForm = basFormUtilities.Forms.Find("frmAbout")

                If objForm Is Nothing = False Then
                    CType(objForm, frmAbout).SetStatus(strMessage)
                End If

            End If


        Catch ex As Exception
            ' Errors are shown here rather than rethrown, so a status update never aborts a
            ' download.
            Call ShowErrorMsg(ex)
        End Try
    End Sub

End Module
