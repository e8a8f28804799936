Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports System.Reflection
Imports System.IO
Imports System.Net
Imports OutlookBar
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Document.Section

Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form



    Public Sub SetApplicationFunction(ByVal strFunction As String, ByVal bEnabled As Boolean)
        '********************************************************************************
        'Purpose: Enables or disables a specific application function
        'Inputs:  strFunction = label of function to disable/enable (e.g. "File.New")
        '           bEnabled = TRUE to enable; FALSE to disable
        'Dependencies: -
        'Tables: -
        'Integrations: -
        'Created:  3/9/2005
        'Modified:
        '********************************************************************************

        Try
            'Enable the menu item
            mcolApplicationFunctions.Item(strFunction).enabled = bEnabled

            ' Not every function has an Outlook bar button, so a missing button key is ignored. A
            ' missing menu key fails above, so the button is never touched.
            Try
                'Enable the outlook bar button
                mcolOutlookButtons.Item(strFunction).Enabled = bEnabled
            Catch e As Exception
                'do nothing
            End Try

        Catch e As Exception
            ShowErrorMsg(e, False)
        End Try

    End Sub

    ''' <summary>
    ''' Only the menu item is shown or hidden, never the Outlook bar button, and an unknown function
    ''' is ignored silently.
    ''' </summary>
    Public Sub SetApplicationFunctionVisible(ByVal strFunction As String, ByVal bVisible As Boolean)
        '********************************************************************************
        'Purpose: Makes a specific application function visible or invisible
        'Inputs:  strFunction = label of function to disable/enable (e.g. "File.New")
        '           bVisible = TRUE to show; FALSE to hide
        'Dependencies: -
        'Tables: -
        'Integrations: -
        'Created:  3/9/2005
        'Modified:
        '********************************************************************************

        Try
            'Make the menu item visible
            mcolApplicationFunctions.Item(strFunction).Visible = bVisible
        Catch e As Exception
            'do nothing
        End Try

    End Sub

    Public Function IsApplicationFunctionEnabled(ByVal strFunction As String) As Boolean
        '********************************************************************************
        'Purpose: Determines whether a given application function is enabled
        'Inputs:  strFunction = application function label (e.g. "File.New")
        'Returns: TRUE if enabled; FALSE if not or on error
        'Dependencies: -
        'Tables: -
        'Integrations: -
        'Created:  3/9/2005
        'Modified:
        '********************************************************************************

        Try

            ' Late-bound under Option Strict Off. An unknown function shows an error and counts as
            ' disabled.
            Return mcolApplicationFunctions.Item(strFunction).enabled

        Catch e As Exception

            ShowErrorMsg(e, False)
            Return False

        End Try

    End Function

    Public Function PrintReport(ByVal strPrintAction As String, _
                                ByVal strReportFileName As String, _
                                ByVal strReportFilePath As String, _
                                ByVal strReportType As String, _
                                ByVal strReportTitle As String, _
                                ByVal colParams As Collection, _
                                ByVal bPrintPreview As Boolean, _
                                ByVal strReportKey As String, _
                                Optional ByRef ctlViewer As ctlReportViewerActiveReports = Nothing, _
                                Optional ByVal bForceContainData As Boolean = False, _
                                Optional ByVal strDefaultEmailTo As String = "", _
                                Optional ByVal strDefaultExportFileName As String = "") As Boolean
        '**********************************************************************************
        'Function:      PrintReport
        '
        'Purpose:       Generic reporting function; runs an ActiveReport or a CSV data extract
        '               based on the information in a report tree node
        '
        'Parameters:    strPrintAction - "Print" for reports; "E-mail" or "Save" for extracts
        '               strReportFileName - filename of report
        '               strReportFilePath - report directory on server filesystem
        '               strReportType - "ActiveReport" or "CSV Extract"
        '               strReportTitle - report title
        '               colParams - Collection of ReportParameter objects containing user parameters
        '               bPrintPreview - TRUE to use the print preview control; FALSE for straight print
        '               strReportKey - used for external reporting (ie CSV Extract ABC123)
        '               ctlViewer - control to host the report inside, or Nothing if none
        '               bForceContainData - if True, don't let user choose option
        '               strDefaultEmailTo - used for external reporting to pass an e-mail address (ie ACTUAL)
        '               strDefaultExportFileName - used for external reporting to pass an Export file name (ie ACTUAL)
        'Returns:       TRUE if sucessful; FALSE otherwise
        'Assumptions:
        '
        'Notes:
        '
        'Created:       3/6/2008
        'Modified:
        '
        '**********************************************************************************

        Dim frmViewerActiveReports As frmReportViewerActiveReports = Nothing

        Dim i As Integer

        Dim ds As System.Data.DataSet

        Try

            'If no viewer control is passed in, the user will see a new
            '  report viewer window on the screen.
            If ctlViewer Is Nothing Then
                ' With no viewer passed in, a new MDI child window is made. Because ctlViewer is
                ' ByRef, the caller gets back the control it hosts.
                frmViewerActiveReports = New frmReportViewerActiveReports
                frmViewerActiveReports.MdiParent = pfrmMDIMain
                ctlViewer = frmViewerActiveReports.ctlViewer
            End If

            'Make sure we can handle the requested report type
            If strReportType = "ActiveReport" Then
                ' With Option Compare Text these comparisons ignore case, so "print" is accepted
                ' as "Print".
                If strPrintAction <> "Print" Then
                    Throw New Exception("The specified report may only be previewed or printed.")
                End If
            ElseIf strReportType = "CSV Extract" Then
                If strPrintAction <> "E-mail" And strPrintAction <> "Save" Then
                    Throw New Exception("The specified extract may only be e-mailed or saved to disk.")
                End If
            Else
                Throw New Exception("Invalid report type '" & strReportType & "' specified.")
            End If

            'Build a parameter dataset
            ds = clsReportParameter.GetReportParametersDataSet(colParams)

            'For CSV Extracts branch off here and return/exit
            '  -Based on the PrintAction either save or e-mail the output
            If strReportType = "CSV Extract" Then
                If strPrintAction = "Save" Then
                    Return SaveDataExtract(strReportKey, ds)
                Else
                    Return EmailDataExtract(strReportKey, ds, strReportTitle)
                End If
            End If

            'Preset the data on the viewer before the report is run
            With ctlViewer
                ' Clear first so a reused viewer does not keep the previous report's data or
                ' settings.
                .ClearAll()
                .SetReportParameterDataSet(ds)
                .Text = strReportTitle
                .ReportTitle = strReportTitle
                .ReportKey = strReportKey
                .PrintPreview = bPrintPreview
                .DefaultEmailTo = strDefaultEmailTo
                .DefaultExportFileName = strDefaultExportFileName

                'If the user does not get to choose, suppress exporting
                If bForceContainData Then
                    ' Only ever switches exporting off. When False, the viewer keeps whatever
                    ' export setting it already had.
                    .ExportEnabled = False
                End If
            End With

            ctlViewer.RunReport(Nothing)

            'Show the viewer window if we are in preview mode
            If frmViewerActiveReports IsNot Nothing Then
                ' Straight print: the window only hosted the control for RunReport and is disposed
                ' without being shown.
                If bPrintPreview = True Then
                    frmViewerActiveReports.Show()
                Else
                    frmViewerActiveReports.Dispose()
                End If
            End If

            Return True

        Catch pexError As Exception
            ShowErrorMsg(pexError, False)
            If frmViewerActiveReports IsNot Nothing Then
                frmViewerActiveReports.Dispose()
            End If
            Return False
        Finally

            frmViewerActiveReports = Nothing

            ' Collections are reference types, so this empties the caller's own collection even
            ' though it is passed ByVal. Removing item 1 Count times clears it; the caller cannot
            ' reuse its parameters afterwards.
            If colParams IsNot Nothing Then
                For i = 1 To colParams.Count
                    colParams.Remove(1)
                Next i
                colParams = Nothing
            End If

            ' ds is still Nothing when validation threw before it was built.
            If ds IsNot Nothing Then
                ds.Dispose()
            End If

        End Try

    End Function


    Private Function SaveDataExtract(ByVal strReportKey As String, ByVal objDSParameters As DataSet) As Boolean
        '********************************************************************************
        'Function:      SaveDataExtract
        '
        'Purpose:       Saves a CSV Data Extract to disk
        '
        'Parameters:    strReportKey - key to DataExtract object in DB
        '                   objDSParameters - Dataset containing extract parameters
        'Returns:       TRUE if sucessful; FALSE otherwise
        'Assumptions:
        '
        'Notes:
        '
        'Created:       4/25/2010
        'Modified:
        '
        '********************************************************************************

        Dim objStreamIn As Stream
        Dim objFS As FileStream
        Dim strFilename As String
        ' A VB array bound of 4096 gives 4097 bytes; reads only ever fill the first 4096.
        Dim bytBuffer(4096) As Byte
        Dim intBytesRead As Integer
        Dim intBlocks As Integer
        Dim objDialog As SaveFileDialog

        Try

            ' Open a load dialog for the user
            objDialog = New SaveFileDialog
            objDialog.Title = "Export Report Document"
            objDialog.AddExtension = True
            objDialog.DefaultExt = "csv"
            objDialog.Filter = "Comma-Separated Values Files (*.csv)|*.csv"
            ' Cancelling returns False with no message and before any request, so no extract is
            ' generated on the server.
            If objDialog.ShowDialog <> Windows.Forms.DialogResult.OK Then Return False
            strFilename = objDialog.FileName

            'Request Stream URL from Server Remoting service
            Dim requestUrl As String = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), IReports).RunDataExtract(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, objDSParameters)

            ' In VB an empty string also equals Nothing, so an empty URL fails here too.
            If requestUrl = Nothing Then
                Throw New Exception("Report creation failed (no URL returned).")
            End If

            'Retrieve report using URL above
            Dim request As HttpWebRequest = HttpWebRequest.Create(requestUrl)

            'Sets up the connection to return a file
            request.Credentials = CredentialCache.DefaultCredentials
            ' An HTTP error status throws here, before the output file is opened, so no partial
            ' file is left.
            Dim response As HttpWebResponse = request.GetResponse()

            'Read stream data from file
            objStreamIn = response.GetResponseStream
            ' The output file is created only after the first read succeeded. FileMode.Create
            ' overwrites a file of the same name.
            intBytesRead = objStreamIn.Read(bytBuffer, 0, 4096)
            intBlocks = 0

            'Open the output stream (file on user's computer)
            objFS = New FileStream(strFilename, FileMode.Create)

            'Write it to the output file
            Do While intBytesRead > 0
                intBlocks = intBlocks + 1
                objFS.Write(bytBuffer, 0, intBytesRead)
                intBytesRead = objStreamIn.Read(bytBuffer, 0, 4096)
            Loop

            'Show a message
            MsgBox("Your export has been saved to " & strFilename & ".", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            Return True

        Catch pex As Exception

            ShowErrorMsg(pex, False)
            Return False

        Finally

            'Clean house
            If objFS IsNot Nothing Then
                ' Closing the file flushes the buffered bytes. It runs on every path, including a
                ' failure in the middle of a copy.
                objFS.Close()
                objFS.Dispose()
            End If

            If objStreamIn IsNot Nothing Then
                objStreamIn.Close()
            End If

        End Try

    End Function

    Private Function EmailDataExtract(ByVal strReportKey As String, ByVal objDSParameters As DataSet, ByVal strReportTitle As String) As Boolean
        '********************************************************************************
        'Function:      EmailDataExtract
        '
        'Purpose:       Emails a CSV Data Extract in an email attachment using SMTP
        '
        'Parameters:    strReportKey - key to actual Data Extract object in DB
        '                   objDSParameters - Dataset containing extract parameters
        'Returns:       TRUE if sucessful; FALSE otherwise
        'Assumptions:
        '
        'Notes:
        '
        'Created:       6/07/2011
        'Modified:
        '
        '********************************************************************************

        Dim objEmailDocument As String

        Try
            objEmailDocument = strReportKey 'set the report to email, which is only the report key (report is actually saved on the server)
            Dim frmSendEmail As frmSendEmail = New frmSendEmail
            frmSendEmail.ReturnForm = Me
            frmSendEmail.AddAttachment(objEmailDocument)
            frmSendEmail.SetSubject(strReportTitle)
            frmSendEmail.SetBody("A " & strReportTitle & " data extract file is attached.")
            frmSendEmail.ReportParameters = objDSParameters
            frmSendEmail.ReportKey = strReportKey
            frmSendEmail.EmailMethod = frmSendEmail.eEmailMethod.DataExtractEmail
            frmSendEmail.ShowDialog(pfrmMDIMain)

            ' Returns True once the dialog closes, whether the user sent the mail or not.
            Return True

        Catch pex As Exception

            ShowErrorMsg(pex, False)
            Return False

        End Try

    End Function

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        Dim strTBCat As String
        Dim c As OutlookBarCategory

        Try

            If Visible Then
                SetFormPosition(Me)

                'Set the last toolbar category
                strTBCat = GetSetting(pstrApplicationName, "ScreenSettings", "ToolbarCategory", "Quotes")

                ' Option Compare Text makes the category match case-insensitive. With no match,
                ' the bar keeps its current category.
                For Each c In barMain.Categories
                    If c.Text = strTBCat Then
                        barMain.SelectedCategory = c
                        Exit For
                    End If
                Next c

            Else
                SaveFormPosition(Me)
            End If

        Catch pex As Exception
            'Do nothing

        Finally
            ' The base call sits in Finally so VisibleChanged is still raised when restoring
            ' settings fails.
            MyBase.OnVisibleChanged(e)
        End Try
    End Sub

    Public Sub CallResize()
        '********************************************************************************
        'Function:      CallResize
        '
        'Purpose:       public wrapper for OnResize so it can be called from other forms
        '
        'Parameters:
        'Returns:
        'Assumptions:
        '
        'Notes:         Called from the tab order debugger window to force the
        '               remaining width of the status bar to be recalculated
        'Created:       3/5/2009
        'Modified:
        '
        '********************************************************************************
        OnResize(New EventArgs)
    End Sub

    ''' <summary>
    ''' The messages pane takes the status bar width minus the date pane and a 15-pixel margin, e.g.
    ''' 800 - 150 - 15 = 635.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        '********************************************************************************
        'Function:      OnResize
        '
        'Purpose:       Form resize handler
        '
        'Parameters:    e - event arguments
        'Returns:       -
        'Assumptions:
        '
        'Notes:
        '
        'Created:       11/8/2004
        'Modified:
        '
        '********************************************************************************
        Try

            MyBase.OnResize(e)

            ' Do nothing if minimized
            If WindowState = FormWindowState.Minimized Then

                ' Minimized, the status bar width is not a usable basis for the pane width, so
                ' sizing is skipped.
                Exit Sub

            End If

            'Resize the messages pane
            stpanMessages.Width = statMain.Width - stPanDateTime.Width - 15

        Catch e1 As Exception
            'do nothing
        End Try

    End Sub

    Private Sub SelectMenuItem(ByVal sender As Object, ByVal e As System.EventArgs)
        '********************************************************************************
        'Purpose: Handles clicking a menu item and runs the corresponding app function
        'Inputs:  Standard VB event parameters
        'Dependencies: -
        'Tables: -
        'Integrations: -
        'Created:  3/6/2005
        'Modified:
        '********************************************************************************

        Try

            If TypeOf (sender) Is ToolStripMenuItem Then

                Dim objMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

                RunApplicationFunction(objMenuItem.Tag)

            End If

        Catch pex As Exception

            ShowErrorMsg(pex, False)

        End Try

    End Sub

    Private Function GetImageFromResourceFile(ByVal name As String) As Image

        Dim img As Image = Nothing

        Try

            ' Looked up by key in ImageList1; a missing key returns Nothing.
            img = ImageList1.Images(name)
            If img Is Nothing Then
                Throw New Exception("cant find image")
            End If


            Return img

        Catch ex As Exception
            ' Shows the missing key before the error. The caller then gets Nothing and the item
            ' has no image.
            MsgBox(name)
            ShowErrorMsg(ex, False)
            Return Nothing
        End Try

    End Function
    Private Sub OnToolbarButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        '********************************************************************************
        'Purpose: Handles clicking a toolbar button or menu item and runs the corresponding app function
        'Inputs:  Standard VB event parameters
        'Dependencies: -
        'Tables: -
        'Integrations: -
        'Created:  11/24/2004
        'Modified:
        '********************************************************************************

        Try

            If TypeOf (sender) Is ToolStripButton Then

                Dim objButton As ToolStripButton = CType(sender, ToolStripButton)

                'This function handles "drop open" toolbar buttons. In order to do so, we
                '   must handle these buttons differently than ones for a general menu page.
                '   This is because for drop items are also captioned toolbar buttons.
                If objButton.tag = "File.New" Then
                    ' Only File.New and File.Open are checked for enabled before running. Other
                    ' toolbar buttons run their function unchecked.
                    If mcolApplicationFunctions.Item("File.New").enabled Then _
                    RunApplicationFunction(objButton.Tag)

                ElseIf objButton.tag = "File.Open" Then
                    If mcolApplicationFunctions.Item("File.Open").enabled Then _
                    RunApplicationFunction(objButton.Tag)
                Else
                    'this executes for non "drop open" toolbar buttons.
                    RunApplicationFunction(objButton.Tag)

                End If

            ElseIf TypeOf (sender) Is ToolStripMenuItem Then

                Dim objMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)

                RunApplicationFunction(objMenuItem.Tag)

            End If

        Catch pex As Exception

            ShowErrorMsg(pex, False)

        End Try

    End Sub


    Private Sub CreateMenusFromXML()

        Dim _elmntElement As XmlElement
        Dim _nodlstChildren As XmlNodeList
        Dim _mnuMenu As ToolStripMenuItem
        Dim _strTag As String
        Dim _strName As String
        Try
            Dim xmlRM As XmlDocument = New XmlDocument()
            ' The resource name is the root namespace plus the file name, so renaming either
            ' breaks the lookup. A missing resource gives Nothing, Load then throws, and the error
            ' is shown with no menus built.
            Dim myStream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream("PRILAVEX.MainMenu.xml")
            xmlRM.Load(myStream)

            _nodlstChildren = xmlRM.DocumentElement.ChildNodes()

            For Each _elmntElement In _nodlstChildren


                _strTag = _elmntElement.Attributes("Tag").InnerXml
                _strName = _elmntElement.Attributes("Name").InnerXml
                ' InnerXml returns the attribute still XML-escaped, so "&amp;" is turned back into
                ' "&", which the menu then treats as its mnemonic marker. Other escapes such as
                ' "&lt;" stay as written.
                _strName = Replace(_strName, "&amp;", "&")
                _mnuMenu = New ToolStripMenuItem
                _mnuMenu.Name = _strName
                _mnuMenu.Text = _strName
                _mnuMenu.Tag = _strTag

                ' Functions are keyed by Tag, and Collection keys ignore case. A tag already in
                ' the collection makes Add throw, which ends this loop, so the top-level menus
                ' after it are not built.
                mcolApplicationFunctions.Add(New clsTFApplicationFunction(_mnuMenu.Tag, _mnuMenu.Enabled, _mnuMenu), _mnuMenu.Tag)

                If _mnuMenu.Tag = "Window" Then WindowsMenu = _mnuMenu
                If _mnuMenu.Tag = "Reports" Then ReportsMenu = _mnuMenu


                CreateDropDownMenus(_mnuMenu, _elmntElement)
                MenuStrip.Items.Add(_mnuMenu)

            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try


    End Sub

    Private Sub CreateDropDownMenus(ByVal mnuParent As ToolStripMenuItem, ByVal element As XmlElement)
        Dim _mnuMenu As ToolStripMenuItem
        Dim _mnuSep As ToolStripSeparator
        Dim _elmntNode As XmlNode
        Dim _strName As String
        Dim _strShortCut As String
        Dim _strIcon As String
        Dim _strChecked As String
        Dim _strRadio As String
        Dim _strEnabled As String
        Dim _strTag As String
        Dim _arrParams() As Object

        Dim _bndr As reflection.Binder
        Dim _shrtct As System.Windows.Forms.Shortcut

        Try
            For Each _elmntNode In element.ChildNodes()
                ' Every child element must carry all seven attributes, separators ("-") included.
                ' A missing one gives Nothing here, and the resulting exception ends this level,
                ' skipping the remaining siblings.
                _strName = _elmntNode.Attributes("Name").InnerXml
                _strName = Replace(_strName, "&amp;", "&")
                _strShortCut = _elmntNode.Attributes("Shortcut").InnerXml
                _strIcon = _elmntNode.Attributes("Icon").InnerXml
                _strChecked = _elmntNode.Attributes("Checked").InnerXml
                _strRadio = _elmntNode.Attributes("Radio").InnerXml
                _strEnabled = _elmntNode.Attributes("Enabled").InnerXml
                _strTag = _elmntNode.Attributes("Tag").InnerXml

                If _strName = "-" Then
                    _mnuSep = New ToolStripSeparator
                    mnuParent.DropDownItems.Add(_mnuSep)
                Else
                    _mnuMenu = New ToolStripMenuItem
                    _mnuMenu.Name = _strName
                    _mnuMenu.Text = _strName
                    _mnuMenu.Tag = _strTag

                    If _strIcon <> "" Then _mnuMenu.Image = GetImageFromResourceFile(_strIcon)

                    If _strShortCut <> "" Then
                        ' The Shortcut attribute must be the name of a Shortcut enum field, e.g.
                        ' "CtrlS" resolves to Shortcut.CtrlS. An unknown name throws and ends this
                        ' level of the menu.
                        _shrtct = CType(GetType(Shortcut).InvokeMember(_strShortCut, Reflection.BindingFlags.GetField, _bndr, Shortcut.F1, _arrParams), Shortcut)
                        _mnuMenu.ShortcutKeys = _shrtct
                    End If

                    If _strChecked = "True" Then _mnuMenu.Checked = True
                    If _strEnabled = "False" Then _mnuMenu.Enabled = False

                    Try
                        ' An entry already registered under this tag decides the enabled state
                        ' over the XML. A missing key throws, is ignored, and the item keeps its
                        ' current state.
                        _mnuMenu.Enabled = mcolApplicationFunctions.Item(_strTag).enabled
                    Catch
                        'do nothing
                    End Try

                    ' Only leaf items run a function on click; items with children just open their
                    ' drop-down.
                    If _elmntNode.ChildNodes.Count = 0 Then
                        AddHandler _mnuMenu.Click, AddressOf SelectMenuItem
                    End If

                    ' Adding a tag that is already registered throws here, outside any inner Try,
                    ' and ends the loop for the remaining siblings.
                    mcolApplicationFunctions.Add(New clsTFApplicationFunction(_mnuMenu.Tag, _mnuMenu.Enabled, _mnuMenu), _mnuMenu.Tag)

                    mnuParent.DropDownItems.Add(_mnuMenu)
                    Try

                        mcolApplicationFunctions.Add(New clsTFApplicationFunction(_mnuMenu.Tag, _mnuMenu.Enabled, _mnuMenu), _mnuMenu.Tag)
                    Catch ex As Exception

                    End Try


                    If _elmntNode.ChildNodes.Count > 0 Then
                        CreateDropDownMenus(_mnuMenu, _elmntNode)
                    End If

                End If


            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        Dim lForm As Form

        ' Developer-only shortcuts, each needing Ctrl+Shift together with the letter.
        If pobjUser.IsDeveloper Then
            Select Case e.KeyCode
                Case Keys.S
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+S has been pressed.
                        lForm = New frmRolePolicies
                        ' Only this window opens as an MDI child; the other shortcut windows open
                        ' as separate top-level forms.
                        lForm.MdiParent = Me
                        lForm.Show()
                    End If
                Case Keys.U ' Update the User Menus
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+U has been pressed.
                        GetUserPreferences()
                        ResetToolbar()
                        pobjUser.UpdateUserMenus()
                    End If
                Case Keys.A ' edit the Company table.
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+A has been pressed.
                        'Loads frmCompany Screen
                        Dim frm As New frmCompany()
                        frm.Show()
                    End If
                Case Keys.B ' edit the Subscriber table.
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+B has been pressed.
                        'Loads frmSubscriber 
                        Dim frm As New frmSubscriber()
                        frm.Show()
                    End If
                Case Keys.C ' edit the User table.
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+C has been pressed.
                        'Loads frmUser 
                        Dim frm As New frmUser()
                        frm.Show()
                    End If
                Case Keys.I ' Impersonation of User
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+I has been pressed.
                        Dim lstrUser As String

                        'Perform Impersonation
                        lstrUser = InputBox("Enter user name:", "Impersonate User", pobjUser.UserName)

                        ' InputBox returns "" on Cancel, so Cancel and blank input do nothing.
                        ' Under Option Compare Text a name differing only in case counts as the
                        ' same user.
                        If (lstrUser <> pobjUser.UserName) And (Trim(lstrUser) <> "") Then
                            ImpersonateUser(lstrUser)
                            ' Reports menu, toolbar and user menus are rebuilt so they reflect the
                            ' impersonated user's rights.
                            SetupReportsMenu()
                            ResetToolbar()
                            pobjUser.UpdateUserMenus()
                        End If
                    End If
                Case Keys.D
                    If e.Shift AndAlso (e.Modifiers And Keys.Control) <> 0 Then
                        'Means Ctrl+Shift+D has been pressed.
                        'Loads the test window to develop/test out new notification
                        Dim frm As New frmMessageSystemNotification()
                        frm.Show()
                    End If
            End Select
        End If

        MyBase.OnKeyUp(e)

    End Sub


    ''' <summary>
    ''' Loads the watermark from the resource named by this type's namespace plus the file name.
    ''' There is no Try, so a missing resource throws out of OnLoad.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        Dim c As Control

        MyBase.OnLoad(e)

        ' Do a rezise
        OnResize(New EventArgs)

        ' Identify MDI client and set color/properties
        For Each c In Me.Controls

            ' Assigning the MDI client to the WithEvents field is what hooks up the Paint and
            ' Resize handlers below.
            If TypeOf (c) Is MdiClient Then

                mMDIClient = c
                mMDIClient.BackColor = Color.White
                Exit For

            End If

        Next

        'Get the watermark image
        mimgLogo = New Bitmap(Me.GetType, "FenvaLix_Background.jpg")

    End Sub


    Private Sub mMDIClient_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles mMDIClient.Paint
        ' Draw the logo
        Dim top, left As Integer

        left = 0
        top = 0

        ' The logo is always drawn at the top-left and scaled to 870 x 246 pixels, whatever the
        ' image's own size.
        e.Graphics.DrawImage(mimgLogo, left, top, 870, 246)

    End Sub


    Private Sub mMDIClient_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles mMDIClient.Resize

        ' Refresh repaints the whole client area on every resize, so the logo is redrawn in full.
        mMDIClient.Refresh()

    End Sub


    Private Sub barMain_ButtonClick(ByVal sender As Object, ByVal e As OutlookBar.OutlookBarButtonClickEventArgs) Handles barMain.ButtonClick

        ' Disabled functions do nothing when their button is clicked. An unknown tag shows an
        ' error and runs nothing.
        If IsApplicationFunctionEnabled(e.Button.Tag) Then
            RunApplicationFunction(e.Button.Tag)
        End If

    End Sub


    Private Sub barMain_SelectedCategoryChanged() Handles barMain.SelectedCategoryChanged

        Dim categoryName As String
        categoryName = barMain.SelectedCategory.Text

        Select Case categoryName

            Case "Quotes"

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

            Case "Loads"

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

            Case "Track"

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

            Case "Invoices"

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

            Case "Audits"

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

            Case Else

                barMain.BackColor = System.Drawing.Color.White
                barMain.ForeColor = Color.FromName("Black")

        End Select

    End Sub

    Private Sub ShowNewMessageIndicator()
        '********************************************************************************
        'Purpose: Flashes a yellow square in the bottom right corner of the screen to
        '           signal a new message
        'Inputs:
        'Dependencies: Main form
        'Tables: -
        'Integrations: -
        'Created:  5/23/2013
        'Modified:
        '********************************************************************************

        Dim frmMessage As Form
        Dim intLeft As Integer
        Dim intTop As Integer
        Dim frmActive As Form
        Dim ctlActive As Control

        Try

            'Save a reference to the active form
            frmActive = ActiveMdiChild

            'The line below only "wakes up" the control if it is inactive
            If Not ActiveMdiChild Is Nothing Then ctlActive = ActiveMdiChild.ActiveControl

            'Get a reference to the message when it pops up
            frmMessage = basFormUtilities.Forms.Find("frmSystemNotify")



            ' Only one notification window is kept; an open one is reused and shown again.
            If frmMessage Is Nothing Then

                'Create a reference to a new message box, turn off its taskbar icon
                frmMessage = New frmSystemNotify
                frmMessage.ShowInTaskbar = False
                frmMessage.StartPosition = FormStartPosition.Manual

                If intLeft < 0 Then intLeft = 0
                If intTop < 0 Then intTop = 0

                'Initialize message box as hidden
                frmMessage.Opacity = 0
                ' Shown at zero opacity so the form exists before it is moved, then kept
                ' half-transparent.
                frmMessage.Show()
                frmMessage.Opacity = 0.5
            Else
                frmMessage.Opacity = 0.5
                frmMessage.Visible = True

            End If

            'Figure out where to put the message
            If WindowState = System.Windows.Forms.FormWindowState.Normal Then
                ' Normal window: anchor to the main form's bottom-right above the status bar. E.g.
                ' Left 100, Width 1000, message width 200 gives 100 + 1000 - 200 - 5 = 895; Top
                ' 50, Height 700, message 100, status bar 22 gives 50 + 700 - 100 - 22 - 5 = 623.
                intLeft = Me.Left + Me.Width - frmMessage.Width - 5
                intTop = Me.Top + Me.Height - frmMessage.Height - statMain.Height - 5
            Else
                ' Otherwise only the desktop width and height are used, so the position is
                ' measured from the desktop's top-left corner.
                intLeft = Me.DesktopBounds.Width - frmMessage.Width - 5
                intTop = Me.DesktopBounds.Height - frmMessage.Height - statMain.Height - 5
            End If

            'Show message on primary desktop and display it in front if not there already
            frmMessage.DesktopLocation = New Point(intLeft, intTop)
            ' After bringing the notification forward, focus goes back to the saved active child
            ' so typing is not taken over.
            frmMessage.BringToFront()

            'Give the focus back to its original owner
            If frmActive IsNot Nothing Then frmActive.Focus()

        Catch pex As Exception

            ShowErrorMsg(pex, False)

        Finally

            ' Only the local reference is cleared; the notification window stays open.
            frmMessage = Nothing

        End Try

    End Sub

End Class
