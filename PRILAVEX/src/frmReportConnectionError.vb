' Collects a semicolon-separated recipient list and body text, and on Send checks every address
' before acting according to EmailMethod. The report and data-extract paths get an IReports object
' through the remoting helper and pass it the report key, the parameters DataSet, the export
' format and the recipients; a false result becomes an exception that the Send handler shows. The
' standard path reads each attachment file into a byte array and gets an ISystemUtilities object.
' Callers set ReportKey, ReportExportFormat, ReportParameters and EmailMethod before calling
' SendEmail or clicking Send, and success sets DialogResult to OK.
Option Compare Text
Option Explicit On

Imports BridaLin

Public Class frmReportConnectionError
    Inherits frmTFBase

    ''' <summary>
    ''' Attachment file paths, read by 1-based Collection index in SendStandardEMail and released in
    ''' OnClosed.
    ''' </summary>
    Private mcolAttachments As Collection = New Collection
    Private mintLoadID As Integer
    Private menuEmailMethod As eEmailMethod
    Private mobjDSReportInfo As DataSet
    Private mstrReportKey As String
    Private menuReportExportFormat As BridaLin.IReports.ReportExportFormat
    Private mobjDSParameters As DataSet

    Public Enum eEmailMethod
        StandardEmail
        ReportEmail
        DataExtractEmail
    End Enum

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        Me.InitializeForm()
    End Sub



	Public Property ReportKey() As String
		Get
			ReportKey = Nz(mstrReportKey, "")
		End Get
		Set(ByVal Value As String)
			mstrReportKey = Value
		End Set
	End Property

	Public Property ReportExportFormat() As BridaLin.IReports.ReportExportFormat
		Get
			ReportExportFormat = menuReportExportFormat
		End Get
		Set(ByVal Value As BridaLin.IReports.ReportExportFormat)
			menuReportExportFormat = Value
		End Set
	End Property

	Public Property ReportParameters() As DataSet
		Get
			ReportParameters = mobjDSParameters
		End Get
		Set(ByVal Value As DataSet)
			mobjDSParameters = Value
		End Set
	End Property

	Public Property EmailMethod() As eEmailMethod
		Get
			EmailMethod = menuEmailMethod
		End Get
		Set(ByVal Value As eEmailMethod)
			menuEmailMethod = Value
		End Set

	End Property

	Public Property DSEmailWebServiceInfo() As DataSet
		Get
			DSEmailWebServiceInfo = mobjDSReportInfo
		End Get
		Set(ByVal Value As DataSet)
			mobjDSReportInfo = Value
		End Set
	End Property


	Public Sub ClearEmailToAddress()
        ' clears out the email to address
        txtEmailTo.Text = ""
	End Sub

	Public Sub AddEmailTo(ByVal str As String)
        If Trim(txtEmailTo.Text) = "" Then
            ' first email address - don't need the ;
            txtEmailTo.Text = str
        Else
            txtEmailTo.Text = Trim(txtEmailTo.Text) + ";" + str
        End If
	End Sub

	Public Sub SetFromEmailAddress(ByVal str As String)
		' for this form no from address is accepted - always from current user
	End Sub

	Public Sub SetSubject(ByVal str As String)

	End Sub

	Public Sub SetBody(ByVal str As String)
        txtEmailBody.Text = str

	End Sub

	Public Sub AddEmailCC(ByVal str As String)
		' not implemented
	End Sub

	Public Sub AddEmailBCC(ByVal str As String)
		' not implemented
	End Sub

	''' <summary>
	''' Runs the same validation and dispatch as the Send link, so a failure is shown to the user
	''' rather than thrown back to the caller.
	''' </summary>
	Public Sub SendEmail()
        lnkSend_LinkClicked(New Object, Nothing)
	End Sub

	''' <summary>
	''' Called from the constructor after InitializeComponent, so the text box exists when it is
	''' given the current user's address.
	''' </summary>
	Private Sub InitializeForm()
		' default properties
        Me.Width = 472
        Me.Height = 368

        TFInitializeForm()

        txtEmailTo.Text = pobjUser.EmailAddress
        EmailMethod = eEmailMethod.StandardEmail
    End Sub

	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Me.Modified = False
		Me.DialogResult = DialogResult.Cancel
	End Sub

	Private Sub SendStandardEMail()
		Dim strTo() As String
		Dim objFileStream As System.IO.FileStream
        Dim bytes() As Byte

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		' Splits on the same ';' separator that AddEmailTo writes, using text comparison.
		strTo = Split(txtEmailTo.Text, ";", -1, CompareMethod.Text)

		' Add attachments
		' Get a byte array representing the attachment
		Dim i As Short
        Dim strFileName() As String
        Dim bytAttachmentData()() As Byte
        Dim objEmailWebService As ISystemUtilities


        ReDim strFileName(mcolAttachments.Count)
        ReDim bytAttachmentData(mcolAttachments.Count)

        ' The Collection is 1-based, so item i goes into array slot i - 1.
        For i = 1 To mcolAttachments.Count
            strFileName(i - 1) = System.IO.Path.GetFileName(mcolAttachments.Item(i))
            ' Each file is opened read-only and closed once its bytes are copied, so it is not
            ' held open between iterations.
            objFileStream = New System.IO.FileStream(mcolAttachments.Item(i), System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ReDim bytes(objFileStream.Length)
            objFileStream.Read(bytes, 0, objFileStream.Length)
            bytAttachmentData(i - 1) = bytes
            objFileStream.Close()
            objFileStream = Nothing
        Next

        ' Resolves the utilities service by assembly-qualified type name through the remoting
        ' helper.
        objEmailWebService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)


    End Sub

    ''' <summary>
    ''' Sends the current user's company and subscriber IDs, key, parameters, recipients and format
    ''' to IReports.EmailReport; the key also serves as the title, and the server, database, path,
    ''' user and password arguments go as empty strings.
    ''' </summary>
    Private Sub SendReportEMail()
        Dim objReportService As IReports
        Dim intSubscriberID As Integer
        Dim intCompanyID As Integer
        Dim strServer As String = ""
        Dim strDatabase As String = ""
        Dim strRemoteServerPath As String = ""
        Dim strPassword As String = ""
        Dim strUserID As String = ""
        Dim strReportKey As String
        Dim strEmailTo As String = ""
        Dim intExportFormat As Integer
        Dim strReportTitle As String = ""


        strReportKey = Me.ReportKey
        strEmailTo = Me.txtEmailTo.Text
        strReportTitle = Me.ReportKey
        ' The export format enum is passed to the service as its integer value.
        intExportFormat = Convert.ToInt32(Me.ReportExportFormat)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objReportService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), IReports)

        If Not objReportService.EmailReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, Me.ReportParameters, strServer, strDatabase, strRemoteServerPath, strUserID, strPassword, strEmailTo, strReportTitle, intExportFormat) Then
            ' The exception is caught in lnkSend_LinkClicked, which leaves DialogResult unset.
            Throw New Exception("send report email failed")
        End If
    End Sub
    ''' <summary>
    ''' Same as SendReportEMail except that it calls EmailDataExtract; a failure raises the same
    ''' message text.
    ''' </summary>
    Private Sub SendDataExtractEMail()
        Dim objReportService As IReports
        Dim intSubscriberID As Integer
        Dim intCompanyID As Integer
        Dim strServer As String = ""
        Dim strDatabase As String = ""
        Dim strRemoteServerPath As String = ""
        Dim strPassword As String = ""
        Dim strUserID As String = ""
        Dim strReportKey As String
        Dim strEmailTo As String = ""
        Dim intExportFormat As Integer
        Dim strReportTitle As String = ""


        strReportKey = Me.ReportKey
        strEmailTo = Me.txtEmailTo.Text
        strReportTitle = Me.ReportKey
        intExportFormat = Convert.ToInt32(Me.ReportExportFormat)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        objReportService = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IReports,BridaLin")), IReports)

        If Not objReportService.EmailDataExtract(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, Me.ReportParameters, strServer, strDatabase, strRemoteServerPath, strUserID, strPassword, strEmailTo, strReportTitle, intExportFormat) Then
            Throw New Exception("send report email failed")
        End If
    End Sub


    ''' <summary>
    ''' An invalid address throws before any service call, so nothing is sent and the catch below
    ''' reports the warning text.
    ''' </summary>
    Private Sub lnkSend_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSend.LinkClicked
        Dim bFatal As Boolean
        Dim strWarnings As String = ""

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' first validate everything
            bFatal = False

            ' check the txtTo for at least one valid email address
            If Not IsValidEmailList(txtEmailTo.Text) Then
                bFatal = True
                strWarnings = strWarnings + "Please enter a valid TO email address."
            End If

            If bFatal Then
                Throw New System.Exception(strWarnings)
            End If

            ' An EmailMethod value outside these three sends nothing but still reaches the OK
            ' result below.
            If Me.EmailMethod = eEmailMethod.StandardEmail Then
                Me.SendStandardEMail()
            ElseIf Me.EmailMethod = eEmailMethod.ReportEmail Then
                SendReportEMail()
            ElseIf Me.EmailMethod = eEmailMethod.DataExtractEmail Then
                Me.SendDataExtractEMail()
            End If


            ' Reached only when validation and the chosen send path did not throw.
            Me.Modified = False
            Me.DialogResult = DialogResult.OK


        Catch ex As Exception
            ' DialogResult stays unset on failure, so a modal form remains open for correction.
            ShowErrorMsg(ex, False)
        Finally
            ' Restores the cursor on both success and failure, since the send methods set the wait
            ' cursor again without resetting it.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub


    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Dereference all objects here, especially objects with events sinked to them
        mcolAttachments = Nothing
        MyBase.OnClosed(e)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Controls are laid out only while the base form reports a width at or above the
            ' minimum size.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' resize the controls on this form 
                fraHeader.Width = Me.ClientRectangle.Width - (fraHeader.Left * 2)
                ' Send is right-aligned 8 pixels inside the header, and Cancel shares its left
                ' edge.
                lnkSend.Left = fraHeader.Width - 8 - Me.lnkSend.Width
                lnkCancel.Left = lnkSend.Left

                fraBody.Width = fraHeader.Width
                txtEmailBody.Width = fraBody.Width - (txtEmailBody.Left * 2)
            End If
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The body stretches to 8 pixels above the client bottom: client height 330 with
                ' body top 100 gives 222, and the text box is then inset by its own top offset at
                ' top and bottom.
                fraBody.Height = Me.ClientRectangle.Height - 8 - fraBody.Top
                txtEmailBody.Height = fraBody.Height - (txtEmailBody.Top * 2)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Function IsValidEmail(ByVal strEmailAddress As Object) As Boolean
        ' Copied from system tab options. Not sure it works but is better than nothing
        Dim strRegAddress As String = _
            "^(([A-Za-z0-9]+_+)|([A-Za-z0-9]+\-+)|([A-Za-z0-9]+\.+)|([A-Za-z0-9]+\++))*[A-Za-z0-9]+@((\w+\" & _
            "-+)|(\w+\.))*\w{1,63}\.[a-zA-Z]{2,6}$"

        IsValidEmail = System.Text.RegularExpressions.Regex.IsMatch(CStr(strEmailAddress), strRegAddress)
    End Function

    ' New function added to validate TO field - can contain a list of email addresses
    Function IsValidEmailList(ByVal strEmailAddress As String) As Boolean
        Dim astrEmailAddresses() As String
        Dim strEmail As String
        Dim bValid As Boolean = True

        ' split into separate email addresses 
        astrEmailAddresses = strEmailAddress.Split(";"c)
        For Each strEmail In astrEmailAddresses
            Dim trimmedEmail As String = strEmail.Trim()
            bValid = IsValidEmail(trimmedEmail)
            If bValid = False Then
                Return bValid
            End If
        Next
        Return bValid
    End Function


End Class
