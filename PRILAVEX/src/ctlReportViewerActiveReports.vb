Option Compare Text

Imports System.IO
Imports GrapeCity.ActiveReports.Viewer.Win
Imports GrapeCity.ActiveReports.Document
Imports BridaLin
Public Class ctlReportViewerActiveReports

#Region "Declarations"
    ' Declaration of the variables local to this class
    Private mfrmParentForm As frmTFBase

    ''' <summary>
    ''' This must be set before RunReport or e-mailing; both throw when it is Nothing.
    ''' </summary>
    Private mobjDSParameters As DataSet

    Private mbIgnoreKeyPress As Boolean

    ' Report properties...
    Private mstrReportKey As String
    Private mstrReportSource As String
    Private mintReportSourceType As ReportSourceType
    Private mstrReportTitle As String
    Private mstrErrorDescription As String
    Private mbPrintPreview As Boolean
    ''' <summary>
    ''' True matches the toolbar, whose Save and Email buttons start visible.
    ''' </summary>
    Private mbExportEnabled As Boolean = True

    Private mmnuEmailAsAttachment As System.Windows.Forms.ContextMenu

    Private mstrDefaultEmailTo As String
    Private mstrDefaultExportFileName As String
    ''' <summary>
    ''' This is written by the callback thread and polled by RunReport on the UI thread.
    ''' </summary>
    Private mbReportComplete As Boolean
    Private mstrTempFileURL As String

    Private mtsiSave As System.Windows.Forms.ToolStripItem
    Private mtsiEmail As System.Windows.Forms.ToolStripItem

#End Region

#Region "Enumerations"
    Public Enum ReportSourceType
        File = 1
        WebService = 2
    End Enum
#End Region


#Region "Properties"

    Public Property ParentForm() As frmTFBase
        Get
            Return Me.mfrmParentForm
        End Get
        Set(ByVal Value As frmTFBase)
            Me.mfrmParentForm = Value
        End Set
    End Property

    Public Property ReportKey() As String
        Get
            Return Me.mstrReportKey
        End Get
        Set(ByVal Value As String)
            Me.mstrReportKey = Value
        End Set
    End Property

    Public Property ExportEnabled() As Boolean
        Get
            Return Me.mbExportEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' Hiding the buttons removes both Save and Email from the toolbar; the flag alone does
            ' not.
            EnableExportButtons(Value)
            Me.mbExportEnabled = Value
        End Set
    End Property

    Public Property PrintPreview() As Boolean
        Get
            Return Me.mbPrintPreview
        End Get
        Set(ByVal Value As Boolean)
            Me.mbPrintPreview = Value
        End Set
    End Property

    Public Property DefaultEmailTo() As String
        Get
            Return Me.mstrDefaultEmailTo
        End Get
        Set(ByVal Value As String)
            Me.mstrDefaultEmailTo = Value
        End Set
    End Property

    Public Property DefaultExportFileName() As String
        Get
            Return Me.mstrDefaultExportFileName
        End Get
        Set(ByVal Value As String)
            Me.mstrDefaultExportFileName = Value
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs on a thread-pool thread when the back-end call ends, not on the UI thread. Its only
    ''' link back to RunReport is the two fields it sets, which the polling loop there reads.
    ''' </summary>
    Public Sub RunReportComplete(ByVal ar As IAsyncResult)
        ' Called by the Framework when it has completed the Async Call to BO

        Dim del As clsAsyncBOCalls.RunReportDelegate

        Try

            ' Retrieve the original delegate from 'asynchronous state object' (asynchronous result).
            del = DirectCast(ar, Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate

            ' Retrieve the return value, along with any 'by ref' or 'out' parameters.
            mstrTempFileURL = del.EndInvoke(ar)

            ' Allow the foreground thread to continue...
            mbReportComplete = True

        Catch e As Exception
            ' The flag is set on failure too. Without it the polling loop in RunReport would spin
            ' until the user cancels.
            mstrTempFileURL = Nothing
            ShowErrorMsg(e, False)
            mbReportComplete = True
        End Try
    End Sub

    Public Function RunReport(Optional frmParent As System.Windows.Forms.Form = Nothing) As Boolean
        Dim strReportFileURL As String = ""
        Dim arByteReportFileContents() As Byte = Nothing
        Dim DocReport As New GrapeCity.ActiveReports.Document.SectionDocument

        Try
            If mobjDSParameters Is Nothing Then
                Throw New Exception("No report parameters have been specified.")
            End If

            ' This must be reset before BeginInvoke, because the callback may set it before the
            ' polling loop starts.
            mbReportComplete = False

            ' Call the BO in an Async fashion so we can show the 
            ' progress from this thread while the BO call runs on a different thread.
            With New clsAsyncBOCalls
                ' BeginInvoke on a delegate runs RunReport on the thread pool. The cast to
                ' AsyncResult in RunReportComplete holds only for calls started this way.
                With New clsAsyncBOCalls.RunReportDelegate(AddressOf .RunReport)
                    Dim callback As AsyncCallback = AddressOf RunReportComplete
                    Dim ar As IAsyncResult
                    ar = .BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.ReportKey, _
                        mobjDSParameters, callback, Nothing)
                End With
            End With

            ' Show the progress form to simulate activity...
            With frmSearchProgress
                .MdiParent = pfrmMDIMain
                If Not frmParent Is Nothing Then
                    .ReturnForm = frmParent
                Else
                    .ReturnForm = Me.ParentForm
                End If
                .Show()
                .Focus()
                .StartProgressBar()

                ' Loop until BO call completes...
                Do
                    ' DoEvents keeps the screen painting and lets the progress form's cancel be
                    ' clicked. The loop ends on completion or on cancel, whichever comes first.
                    Application.DoEvents()
                Loop Until mbReportComplete = True OrElse .Canceled = True
                .Close()
            End With

            ' Retrieve Report Attachment from the Report ComObj...
            If mbReportComplete = True Then
                strReportFileURL = mstrTempFileURL
                ' In Visual Basic a string compared with Nothing is also equal when it is "", so
                ' an empty URL fails here as well.
                If strReportFileURL = Nothing Then
                    Throw New Exception("Report creation failed (no URL returned).")
                End If

                ' Get the report file...
                arByteReportFileContents = DownloadReportFile(strReportFileURL)

                ' Load it into the ctlReportViewer
                Dim mStream As MemoryStream = New MemoryStream(arByteReportFileContents, 0, arByteReportFileContents.Length)
                DocReport.Load(mStream)
                If Not frmParent Is Nothing Then
                    ' frmParent is typed as Form, so ARViewer is resolved late at run time. A form
                    ' without that member throws here.
                    Dim v As Viewer = CObj(frmParent).ARViewer
                    v.Document = DocReport
                    v.ReportViewer.Zoom = -1  'Sets the AutoFit Zoom, since this is a new report
                Else
                    ' Display the report
                    Me.ctlViewer.Document = DocReport
                    Me.ctlViewer.ReportViewer.Zoom = -1   'Sets the AutoFit Zoom, since this is a new report
                End If
                RunReport = True
            End If


        Catch e As Exception
            Throw e
        End Try

    End Function

    Private Sub CustomizeToolbar()

        ' *************************************************************************
        ' Customize Toolbar for specific circumstances....
        ' *************************************************************************
        ' Add the Save and Email buttons to the viewer's toolbar.
        ' *************************************************************************

        mtsiSave = Me.ctlViewer.Toolbar.ToolStrip.Items.Add("Save", Me.ImageList1.Images("Save"), AddressOf tsbSave_Click)
        mtsiEmail = Me.ctlViewer.Toolbar.ToolStrip.Items.Add("Email", Me.ImageList1.Images("NewMessage"), AddressOf tsbEmail_Click)

    End Sub

    Private Sub EnableExportButtons(ByVal blnEnabled As Boolean)

        ' The buttons exist only after CustomizeToolbar has run. Before that, the visibility
        ' change is skipped and only the stored flag changes.
        If (mtsiEmail Is Nothing) Or (mtsiSave Is Nothing) Then
            ' Do nothing
        Else
            mtsiEmail.Visible = blnEnabled
            mtsiSave.Visible = blnEnabled
        End If

    End Sub

    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SaveReport()
    End Sub

    Public Sub SaveReport()

        ' Create and Display the Export Method Selection Form
        Dim frm As New frmReportViewerExport

        With frm
            ' This exports whatever this control's viewer holds. A report that RunReport sent to
            ' frmParent's viewer is not the one saved here.
            .ReturnForm = Me.ParentForm
            .ReportDocument = Me.ctlViewer.Document
            .DefaultExportFileName = mstrDefaultExportFileName
            .ShowDialog(Me)
        End With

    End Sub

    Public Property ReportTitle() As String
        Get
            Return Me.mstrReportTitle
        End Get
        Set(ByVal Value As String)
            Me.mstrReportTitle = Value
        End Set
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Return Me.mstrErrorDescription
        End Get
    End Property

    Public Sub SetReportParameterDataSet(ByVal objDS As DataSet)
        ' Only the reference is stored, so later changes the caller makes to the DataSet are seen
        ' by RunReport and by e-mail.
        Me.mobjDSParameters = objDS
    End Sub

    ''' <summary>
    ''' This must run after InitializeComponent, since the toolbar additions need ctlViewer and
    ''' ImageList1 to exist.
    ''' </summary>
    Private Sub InitializeControl()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.mbIgnoreKeyPress = False
            Me.mbPrintPreview = True

            ' Customize the standard toolbar with the available controls.
            CustomizeToolbar()

            Me.mmnuEmailAsAttachment = New System.Windows.Forms.ContextMenu()

            With Me.mmnuEmailAsAttachment
                ' All items share one handler, which tells them apart only by their text. The text
                ' here must match the Select Case strings in EmailAsAttachment.
                .MenuItems.Add("As Adobe PDF", AddressOf EmailAsAttachment)
                .MenuItems.Add("As Microsoft Excel", AddressOf EmailAsAttachment)
                .MenuItems.Add("As Rich Text", AddressOf EmailAsAttachment)
                .MenuItems.Add("As HTML", AddressOf EmailAsAttachment)
                .MenuItems.Add("As TIFF", AddressOf EmailAsAttachment)
                .MenuItems.Add("As Text", AddressOf EmailAsAttachment)
            End With

        Finally
            ' The cursor is restored even if building the toolbar or menu throws.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' MyBase.OnKeyPress is never called, so KeyPress handlers attached to this control are not
    ''' raised.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Protocol BEFORE the default key event runs... 

        Try
            If Me.mbIgnoreKeyPress = True Then
                e.Handled = True
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Public Sub ClearAll()
        ' The caller's DataSet is disposed here, but the reference to it is kept.
        If Me.mobjDSParameters Is Nothing = False Then
            Me.mobjDSParameters.Dispose()
        End If
        Me.PrintPreview = True
        Me.ReportTitle = ""
    End Sub

    Private Function DownloadReportFile(ByVal strURL As String) As Byte()
        ' This function requires the file location of the report
        ' loads the report into memory in the form of an array of
        ' bytes.  The byte array containing the report data is 
        ' returned to the caller.

        Try

            Dim myStream As Stream
            Dim byBuffer(4096) As Byte
            Dim iByteSize As Integer
            Dim iCount As Integer

            ' Create and set parameters of the MemoryStream object
            ' This object will house the report data.
            Dim msgStream As New MemoryStream

            ' Use HttpWebRequest and HttpWebResponse objects
            ' to communicate our request to the server.  The 
            ' code below handles authentication in particular.

            Dim objRequest As System.Net.HttpWebRequest
            Dim objResponse As System.Net.HttpWebResponse

            objRequest = System.Net.WebRequest.Create(strURL)
            ' The request carries the Windows identity of the signed-in user.
            objRequest.Credentials = System.Net.CredentialCache.DefaultCredentials

            objResponse = objRequest.GetResponse()
            Try

                ' Read the report data from the Request's
                ' response stream.  This is the stream that contains
                ' report data.

                myStream = objResponse.GetResponseStream()

                ' Reading stops when Read returns 0, at the end of the response stream. Short reads
                ' are allowed, so only iByteSize bytes of each block are written.
                iByteSize = myStream.Read(byBuffer, 0, 4096)
                iCount = 0
                While iByteSize > 0

                    ' Count the blocks read...
                    iCount += 1

                    ' Write the block of bytes to the memory stream
                    msgStream.Write(byBuffer, 0, iByteSize)

                    ' Read again...
                    iByteSize = myStream.Read(byBuffer, 0, 4096)

                End While
            Finally
                ' The response holds its connection to the server (shared with the remoting calls)
                ' until it is closed.
                objResponse.Close()
            End Try

            ' Once all the bytes have been parsed from the report datastream
            ' Dump it to an array...
            DownloadReportFile = msgStream.ToArray()


        Catch e As Exception
            ' Rethrow...
            Throw e
        End Try

    End Function

    Private Function IsValidToEmail() As Boolean

        Dim blnValid As Boolean = True

        ' A ReportKey of Nothing also equals "" here, so e-mail is refused without a key.
        ' frmSendEmail needs the key to resubmit the report.
        If Me.ReportKey = "" Then
            blnValid = False
        End If

        Return blnValid

    End Function

    Private Sub tsbEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Show the Email Format Selection Menu
        Try
            ' The menu opens at the bottom edge of the toolbar, right-aligned to the Email
            ' button's width. With a 800-pixel strip and a 50-pixel button it opens at x = 750.
            Me.mmnuEmailAsAttachment.Show(Me.ctlViewer, New Point(Me.ctlViewer.Toolbar.ToolStrip.Width - Me.mtsiEmail.Width, Me.ctlViewer.Toolbar.ToolStrip.Height))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub EmailAsAttachment(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Create the message body.
        If IsValidToEmail() = True Then

            ' Construct the Report Filepath...
            Dim strFilepath As String
            ' For example, a title of "Sales" with the "As HTML" item gives "Sales (As HTML)".
            strFilepath = (Me.ReportTitle & " (" & sender.text & ")")

            ' Construct the Report DataSet..
            If Me.mobjDSParameters Is Nothing = True Then
                Throw New Exception("No report parameters have been specified.")
            End If

            Dim enuReportExportFormat As BridaLin.IReports.ReportExportFormat
            ' Option Compare Text makes these matches case-insensitive. sender is late-bound, so
            ' it must be an object with a Text member.
            Select Case sender.text
                Case "As Adobe PDF"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.AdobePDF
                Case "As Microsoft Excel"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.MSExcel
                Case "As Microsoft Word"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.Rtf
                Case "As Rich Text"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.Rtf
                Case "As HTML"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.HTML
                Case "As TIFF"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.Tif
                Case "As Text"
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.Txt
                ' Any text not listed falls back to PDF.
                Case Else
                    enuReportExportFormat = BridaLin.IReports.ReportExportFormat.AdobePDF
            End Select
            ' Now Email it...
            With New frmSendEmail
                .ReturnForm = Me.ParentForm
                ' ONLY TO WILL BE FILLED IN BY THE USER... (LIKE AN OUTLOOK EMAIL REMINDER WHEN IT POPS UP)
                .AddAttachment(strFilepath)
                .SetSubject(Me.ReportTitle)

                ' This reads as (mstrDefaultEmailTo = "") = False. A Nothing address also equals
                ' "", so it is skipped too.
                If Me.mstrDefaultEmailTo = "" = False Then
                    .AddEmailTo(Me.mstrDefaultEmailTo)
                End If
                .SetBody("A " & Me.ReportTitle & " report file is attached.")

                ' This is required to rebuild the report and place an up-to-date ReportDocument on the .frm
                .ReportParameters = Me.mobjDSParameters

                ' The unique report key allows the form to "resubmit" the report request on demand.
                .ReportKey = Me.ReportKey
                .ReportExportFormat = enuReportExportFormat

                .EmailMethod = frmSendEmail.eEmailMethod.ReportEmail
                .ShowDialog(pfrmMDIMain)

            End With
        End If
    End Sub

#End Region

#Region "Constructors"

    Public Sub New()
        Me.InitializeComponent()
        Me.InitializeControl()
    End Sub

#End Region

End Class
