' Provides an email compose dialog that callers fill in through properties and Add/Set methods
' before it is shown, and sends when the user clicks Send or when SendEmail is called.
' lnkSend_LinkClicked checks the addresses, then runs one Send routine chosen by EmailMethod.
' After a successful send it logs the email and, for some methods, saves a load event. Local file
' attachments are kept as paths; up to two link attachments keep their description in a collection
' and their URL or temp path in a link label's Tag. Option Compare Text makes the string
' comparisons below ignore case. EmailMethod must be set before Bids, because the Bids setter
' branches on it.
Option Compare Text
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects
Imports BridaLin.ClientServices

Imports System.IO

''' <summary>
''' Uses TFInitializeForm, Modified and ResizeFormWidth/ResizeFormHeight from the frmTFBase base
''' form.
''' </summary>
Public Class frmSendEmail
    Inherits frmTFBase

    ''' <summary>
    ''' Full local paths added by AddAttachment. SendStandardEMail reads these files when it sends,
    ''' so each file must still exist at that point.
    ''' </summary>
    Private mcolAttachments As New Collection
    ''' <summary>
    ''' Holds only the display text of each link attachment. The matching URL or temp path is kept
    ''' in lnkAttachment1.Tag or lnkAttachment2.Tag, so the count here also decides which label the
    ''' next entry uses.
    ''' </summary>
    Private mcolAttachmentLinks As New Collection
    ''' <summary>
    ''' Local copies written to the temp folder by AddAttachmentImage, deleted when the form closes.
    ''' </summary>
    Private mcolTempFiles As New Collection

    ' vars passed in by caller
    Private mintLoadID As Integer

    ''' <summary>
    ''' Selects the Send routine that lnkSend_LinkClicked runs. StandardEmail, TrackingUpdateEmail,
    ''' BillOfLadingEmail and RebillNotificationEmail all go through SendStandardEMail and differ
    ''' only in the load event saved afterwards.
    ''' </summary>
    Public Enum eEmailMethod
        StandardEmail
        ReportEmail
        DataExtractEmail
        BidEmail
        BidRejectionEmail
        TrackingUpdateEmail
        PostingInvitationEmail
        BillOfLadingEmail
        RebillNotificationEmail
    End Enum
    ''' <summary>
    ''' Defaults to StandardEmail in InitializeForm. It is read directly by the Bids setter, so
    ''' assign EmailMethod before Bids.
    ''' </summary>
    Private menuEmailMethod As eEmailMethod
    ''' <summary>
    ''' Exposed only through DSEmailWebServiceInfo.
    ''' </summary>
    Private mobjDSReportInfo As DataSet

    ''' <summary>
    ''' Used by the report, data-extract and bid routines both as the report key and as the template
    ''' ID.
    ''' </summary>
    Private mstrReportKey As String
    ''' <summary>
    ''' Cast to Integer and passed as the email type argument by the report, data-extract and bid
    ''' routines.
    ''' </summary>
    Private menuReportExportFormat As IReports.ReportExportFormat
    Private mobjDSParameters As DataSet

    ' stores the recipients selected from the contact search form
    Private mobjDSRecipients As DataSet

    ' variables for bid acceptance emails
    Private mbBids_AllowOnlineBidSubmission As Boolean
    ''' <summary>
    ''' Set through the Bids property. The first row supplies the body template, and each row can
    ''' add a To address.
    ''' </summary>
    Private mobjDSBids As DataSet

    ''' <summary>
    ''' Compared with "Delivered" when a tracking update is sent, to choose the load event type. It
    ''' is also appended to the event text.
    ''' </summary>
    Private mstrEventComments As String

    ''' <summary>
    ''' Zero means no list. Any nonzero value makes lnkSend_LinkClicked skip the To address checks.
    ''' </summary>
    Private mintDistributionListID As Integer

    ''' <summary>
    ''' InitializeForm runs after InitializeComponent because it writes to controls such as
    ''' txtEmailFrom.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Adds the entry to the collection first, then uses the new count to pick the label. The first
    ''' link goes in lnkAttachment1 and moves lnkAttachment2 10 pixels to its right; the second
    ''' fills lnkAttachment2. A third throws, and this overload does not catch the exception.
    ''' </summary>
    Public Sub AddAttachmentLink(ByVal strAttachmentURL As String, ByVal strAttachmentDescription As String)
        mcolAttachmentLinks.Add(strAttachmentDescription)
        If mcolAttachmentLinks.Count = 1 Then
            lnkAttachment1.Tag = strAttachmentURL
            lnkAttachment1.Text = strAttachmentDescription
            lnkAttachment1.Visible = True
            lnkAttachment2.Left = lnkAttachment1.Left + lnkAttachment1.Width + 10
        ElseIf mcolAttachmentLinks.Count = 2 Then
            lnkAttachment2.Tag = strAttachmentURL
            lnkAttachment2.Text = strAttachmentDescription
            lnkAttachment2.Visible = True
        Else
            Throw New System.Exception("A maximum of 2 attachment links are currently supported.")
        End If
    End Sub

    ''' <summary>
    ''' Fetches image metadata from the system utilities service. A File resource is downloaded and
    ''' written to a temp file that becomes a link attachment. An HttpURL resource is handed to
    ''' AddAttachmentLink as is. Errors are shown to the user and not rethrown, so the caller keeps
    ''' running.
    ''' </summary>
    Public Sub AddAttachmentImage(ByVal intImageID As Object, ByVal strAttachmentDescription As Object)
        Dim dsImage As DataSet
        Dim intImageResourceTypeID As Integer
        Dim strFileName As String
        Dim strTempPath As String = Nothing
        Dim fiTempFile As FileInfo
        Dim strFileExtension As String
        Dim aFileContents() As Byte
        Dim fsImage As FileStream

        Try
            dsImage = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetImage(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intImageID, pobjUser.UserName)

            ' No row means the image ID is not known to the service.
            If dsImage.Tables(0).Rows.Count = 0 Then
                Throw New System.Exception("Image not found.")
            Else
                intImageResourceTypeID = dsImage.Tables(0).Rows(0).Item("ImageResourceTypeID")

                ' The bytes are fetched here, but the file name is built from the stored location
                ' only to keep its extension.
                If intImageResourceTypeID = clsTFEnums.ImageResourceType.File Then
                    ' local file
                    aFileContents = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).GetFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dsImage.Tables(0).Rows(0).Item("ImageResourceLocation").ToString, pobjUser.UserName)
                    fiTempFile = New FileInfo(dsImage.Tables(0).Rows(0).Item("ImageResourceLocation").ToString)
                    strFileExtension = fiTempFile.Extension
                    ' GetTempFileName creates a zero-byte .tmp file. The code then swaps in the
                    ' image's extension and deletes that placeholder. For example, a location
                    ' ending in photo.jpg turns a path ending tmp1A.tmp into one ending tmp1A.jpg.
                    strTempPath = System.IO.Path.GetTempFileName
                    fiTempFile = New FileInfo(strTempPath)
                    strTempPath = strTempPath.Replace(fiTempFile.Extension, strFileExtension)
                    System.IO.File.Delete(fiTempFile.FullName)

                    ' Clears any file already at the renamed path, so FileMode.Create starts from
                    ' an empty file.
                    If System.IO.File.Exists(strTempPath) Then
                        System.IO.File.Delete(strTempPath)
                    End If

                    fsImage = New FileStream(strTempPath, FileMode.Create)
                    fsImage.Write(aFileContents, 0, aFileContents.Length)
                    fsImage.Close()
                    ' Recorded so DeleteTempFiles removes it when the form closes.
                    mcolTempFiles.Add(strTempPath)

                ElseIf intImageResourceTypeID = clsTFEnums.ImageResourceType.HttpURL Then
                    ' url
                    AddAttachmentLink(dsImage.Tables(0).Rows(0).Item("ImageResourceLocation").ToString, strAttachmentDescription)
                Else
                    Throw New System.Exception("Unrecognized image resource type.")
                End If

            ' Only the File branch lands here. The HttpURL branch has already added its link
            ' through AddAttachmentLink, so the entry is not counted twice.
            If intImageResourceTypeID = clsTFEnums.ImageResourceType.File Then
            ' Same two-slot placement as AddAttachmentLink, except the Tag holds the local temp
            ' path. Clicking the link opens that file, and sending uploads it.
            mcolAttachmentLinks.Add(strAttachmentDescription)
            If mcolAttachmentLinks.Count = 1 Then
                lnkAttachment1.Tag = strTempPath
                lnkAttachment1.Text = strAttachmentDescription
                lnkAttachment1.Visible = True
                lnkAttachment2.Left = lnkAttachment1.Left + lnkAttachment1.Width + 10
            ElseIf mcolAttachmentLinks.Count = 2 Then
                lnkAttachment2.Tag = strTempPath
                lnkAttachment2.Text = strAttachmentDescription
                lnkAttachment2.Visible = True
            Else
                Throw New System.Exception("A maximum of 2 attachment links are currently supported.")
            End If
            End If
            End If

        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        End Try
    End Sub

    ''' <summary>
    ''' Asks the reports service to export the report with the given parameters and format. The URL
    ''' it returns becomes the link target, and strFileName is shown as the link text. Slot rules
    ''' match the other AddAttachmentLink overload, but errors here are shown rather than thrown.
    ''' </summary>
    Public Sub AddAttachmentLink(ByVal strReportKey As String, ByVal objDSParameters As DataSet, ByVal enuFormat As IReports.ReportExportFormat, ByVal strFileName As String)
        Dim strReportURL As String

        Try
            strReportURL = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), IReports).ExportReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, objDSParameters, enuFormat)

            mcolAttachmentLinks.Add(strFileName)
            If mcolAttachmentLinks.Count = 1 Then
                lnkAttachment1.Tag = strReportURL
                lnkAttachment1.Text = strFileName
                lnkAttachment1.Visible = True
                lnkAttachment2.Left = lnkAttachment1.Left + lnkAttachment1.Width + 10
            ElseIf mcolAttachmentLinks.Count = 2 Then
                lnkAttachment2.Tag = strReportURL
                lnkAttachment2.Text = strFileName
                lnkAttachment2.Visible = True
            Else
                Throw New System.Exception("A maximum of 2 attachment links are currently supported.")
            End If
        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sent with LogUserEmail and used as the load for saved events. It stays 0 unless a caller
    ''' sets it.
    ''' </summary>
    Public Property LoadID() As Integer
        Get
            Return mintLoadID
        End Get
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property

    ''' <summary>
    ''' Only used for TrackingUpdateEmail. An exact "Delivered" value, with case ignored, selects a
    ''' different event type.
    ''' </summary>
    Public Property EventComments() As String
        Get
            Return mstrEventComments
        End Get
        Set(ByVal Value As String)
            mstrEventComments = Value
        End Set
    End Property

    ' if happens to be email report
    Public Property ReportKey() As String
        Get
            Dim strValue As String

            ' Returns an empty string instead of Nothing when no key has been set.
            strValue = basMain.Nz(mstrReportKey, "")

            Return strValue
        End Get
        Set(ByVal Value As String)
            mstrReportKey = Value
        End Set
    End Property
    Public Property ReportExportFormat() As IReports.ReportExportFormat
        Get
            Return menuReportExportFormat
        End Get
        Set(ByVal Value As IReports.ReportExportFormat)
            menuReportExportFormat = Value
        End Set
    End Property
    Public Property ReportParameters() As DataSet
        Get
            Return mobjDSParameters
        End Get
        Set(ByVal Value As DataSet)
            mobjDSParameters = Value
        End Set
    End Property

    ''' <summary>
    ''' Set this before Bids. The Bids setter decides whether to add recipients and the invitation
    ''' text based on this value.
    ''' </summary>
    Public Property EmailMethod() As eEmailMethod
        Get
            Dim euValue As eEmailMethod

            euValue = menuEmailMethod

            Return euValue
        End Get
        Set(ByVal Value As eEmailMethod)
            menuEmailMethod = Value
        End Set
    End Property

    Public Property DSEmailWebServiceInfo() As DataSet
        Get
            Dim objValue As DataSet

            objValue = mobjDSReportInfo

            Return objValue
        End Get
        Set(ByVal Value As DataSet)
            mobjDSReportInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Besides storing the ID, the setter replaces the To text with a label and locks both the To
    ''' box and the contact picker. Sending then goes by the list ID instead of typed addresses.
    ''' </summary>
    Public Property DistributionListID() As Integer
        Get
            Return mintDistributionListID
        End Get
        Set(ByVal Value As Integer)
            mintDistributionListID = Value
            txtEmailTo.Text = "Distribution List ID " & mintDistributionListID.ToString
            txtEmailTo.Enabled = False
            lnkTo.Enabled = False
        End Set
    End Property

    Public Sub ClearEmailToAddress()
        txtEmailTo.Text = ""
    End Sub

    Public Sub AddEmailTo(ByVal str As String)
        If Trim(txtEmailTo.Text) = "" Then
            txtEmailTo.Text = str
        Else
            txtEmailTo.Text = Trim(txtEmailTo.Text) & ";" & str
        End If
    End Sub

    Public Sub SetFromEmailAddress(ByVal str As String)
        txtEmailFrom.Text = str
    End Sub

    Public Sub SetSubject(ByVal str As String)
        txtEmailSubject.Text = str
    End Sub

    Public Sub SetBody(ByVal str As String)
        txtEmailBody.Text = str
    End Sub

    ''' <summary>
    ''' Same joining rule as AddEmailTo, applied to the BCC box.
    ''' </summary>
    Public Sub AddEmailBCC(ByVal str As String)
        If Trim(txtEmailBCC.Text) = "" Then
            txtEmailBCC.Text = str
        Else
            txtEmailBCC.Text = Trim(txtEmailBCC.Text) & ";" & str
        End If
    End Sub

    ' allows us to programmatically send an email from this form
    Public Sub SendEmail()
        ' Runs the Send click handler directly. That handler ignores both arguments, so
        ' placeholder values are enough.
        lnkSend_LinkClicked(New Object, Nothing)
    End Sub

    ''' <summary>
    ''' Stores the full path, then rebuilds the display from all paths using file names only. For
    ''' example, C:\a\x.pdf and D:\y.doc show as "x.pdf;y.doc".
    ''' </summary>
    Public Sub AddAttachment(ByVal strPath As String)
        Dim i As Short 'Variable used in For...Next loop.

        mcolAttachments.Add(strPath)

        txtEmailAttachment.Text = ""
        For i = 1 To mcolAttachments.Count
            If Trim(txtEmailAttachment.Text) = "" Then
                txtEmailAttachment.Text = System.IO.Path.GetFileName(mcolAttachments.Item(i))
            Else
                txtEmailAttachment.Text = Trim(txtEmailAttachment.Text) & ";" & System.IO.Path.GetFileName(mcolAttachments.Item(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills the From address from the logged-in user and builds an empty Recipients table.
    ''' AddRecipient uses that table to spot repeated addresses.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            MyBase.TFInitializeForm()

            txtEmailFrom.Text = pobjUser.EmailAddress
            EmailMethod = eEmailMethod.StandardEmail

            mobjDSRecipients = New DataSet
            mobjDSRecipients.Tables.Add(New DataTable("Recipients"))
            With mobjDSRecipients.Tables("Recipients")
                .Columns.Add(New DataColumn("DeliveryMethod"))
                .Columns.Add(New DataColumn("RecipientContactID"))
                .Columns.Add(New DataColumn("RecipientContactCode"))
                .Columns.Add(New DataColumn("RecipientName"))
                .Columns.Add(New DataColumn("RecipientEmail"))
                .Columns.Add(New DataColumn("RecipientFax"))
                .Columns.Add(New DataColumn(""))
            End With

        Catch ex As System.Exception
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Clearing Modified before setting DialogResult closes the form without the base form treating
    ''' it as changed.
    ''' </summary>
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Builds one list of attachment names and one matching list of byte arrays. Local files come
    ''' first, then links. For example, two files and one link fill indices 0 and 1 with the files
    ''' and 2 with the link. It then calls SendEmail once for each To entry, passing the whole BCC
    ''' text each time.
    ''' </summary>
    Private Sub SendStandardEMail()
        Dim objSystemUtilities As ISystemUtilities
        Dim arrRecipientEmailAddresses() As String
        Dim strEmailAddress As String
        Dim i As Short 'Variable used in For...Next loop.
        Dim fsAttachment As System.IO.FileStream
        Dim arrAttachmentNames() As String
        Dim bAttachments As Boolean
        Dim intAttachmentIndex As Integer
        Dim wbClient As System.Net.WebClient
        Dim fiAttachment As System.IO.FileInfo
        ' The size is fixed when this runs. With no attachments the upper bound is -1, which gives
        ' an empty array.
        Dim aFileContents(mcolAttachments.Count + mcolAttachmentLinks.Count - 1)() As Byte
        Dim aTempFileContents() As Byte
        Dim strRemotePath As String


        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' build an array with out each recipient
        arrRecipientEmailAddresses = Split(txtEmailTo.Text, ";")

        If (mcolAttachments.Count + mcolAttachmentLinks.Count) = 0 Then
            bAttachments = False
        Else
            bAttachments = True
            ReDim arrAttachmentNames(mcolAttachments.Count + mcolAttachmentLinks.Count - 1)
        End If

        ' Starts at -1 so the first increment writes index 0. The counter keeps rising through
        ' both loops, so link entries follow the files.
        intAttachmentIndex = -1

        ' first load any local files
        For i = 1 To mcolAttachments.Count
            intAttachmentIndex = intAttachmentIndex + 1

            arrAttachmentNames(intAttachmentIndex) = System.IO.Path.GetFileName(mcolAttachments.Item(i))

            ' load the file into an array of bytes
            fsAttachment = New System.IO.FileStream(mcolAttachments.Item(i), System.IO.FileMode.Open, IO.FileAccess.Read)
            ' The array is sized from the stream length minus one, so a 100-byte file gives
            ' indices 0 to 99.
            ReDim aTempFileContents(fsAttachment.Length - 1)
            fsAttachment.Read(aTempFileContents, 0, fsAttachment.Length)
            aFileContents(intAttachmentIndex) = aTempFileContents
            fsAttachment.Close()
            fsAttachment = Nothing
        Next

        ' process link attachments next

        For i = 1 To mcolAttachmentLinks.Count
            intAttachmentIndex = intAttachmentIndex + 1

            ' Created only when there is at least one link, and then reused for both downloads.
            If wbClient Is Nothing Then wbClient = New System.Net.WebClient

            ' Link URLs exist only in the two label Tags, so the loop position selects the label.
            If i = 1 Then

                ' grab the remote resource
                strRemotePath = lnkAttachment1.Tag.ToString.ToLower.Replace("http://", "c:\").Replace("https://", "c:\").Replace("/", "\")
                fiAttachment = New FileInfo(strRemotePath)

                ' Spaces in the link text become underscores before the extension is added. For
                ' example, "Load Report" becomes "Load_Report.pdf".
                arrAttachmentNames(intAttachmentIndex) = lnkAttachment1.Text.Replace(" ", "_") & fiAttachment.Extension

                ' DownloadData takes both web URLs and local temp paths, so image files saved by
                ' AddAttachmentImage load here as well.
                aFileContents(intAttachmentIndex) = wbClient.DownloadData(lnkAttachment1.Tag)

            ElseIf i = 2 Then
                ' grab the remote resource
                strRemotePath = lnkAttachment2.Tag.ToString.ToLower.Replace("http://", "c:\").Replace("https://", "c:\").Replace("/", "\")
                fiAttachment = New FileInfo(strRemotePath)

                arrAttachmentNames(intAttachmentIndex) = lnkAttachment2.Text.Replace(" ", "_") & fiAttachment.Extension

                aFileContents(intAttachmentIndex) = wbClient.DownloadData(lnkAttachment2.Tag)

            Else
                Throw New System.Exception("A maximum of 2 attachment links are currently supported.")
            End If
        Next

        objSystemUtilities = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
        ' One service call per address. A False result throws right away, so later addresses are
        ' not sent and the click handler shows the error.
        For Each strEmailAddress In arrRecipientEmailAddresses
            If bAttachments Then
                If objSystemUtilities.SendEmail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strEmailAddress, "", txtEmailBCC.Text, txtEmailFrom.Text, txtEmailSubject.Text, txtEmailBody.Text, arrAttachmentNames, aFileContents, False, 0, pobjUser.UserName) = False Then Throw New System.Exception("send report email failed")
            Else
                If objSystemUtilities.SendEmail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strEmailAddress, "", txtEmailBCC.Text, txtEmailFrom.Text, txtEmailSubject.Text, txtEmailBody.Text, Nothing, Nothing, False, 0, pobjUser.UserName) = False Then Throw New System.Exception("send report email failed")
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the form fields, then asks the reports service to email the report separately to each
    ''' ';'-separated To address. CC is always empty.
    ''' </summary>
    Private Sub SendReportEMail()
        Dim objReports As IReports
        Dim objConnection As BridaLin.IConnection
        Dim strReportKey As String
        Dim strFromEMailAddress As String = ""
        Dim strCCEMailAddres As String = ""
        Dim strBCCEMailAddres As String = ""
        Dim strSubject As String = ""
        Dim strBody As String = ""
        Dim strTemplateID As String = ""
        Dim intEmailType As Integer
        Dim strRecipientEmailAddresses() As String
        Dim strRecipientEmailAddress As String

        strReportKey = ReportKey
        strFromEMailAddress = txtEmailFrom.Text
        strRecipientEmailAddresses = txtEmailTo.Text.Split(";")
        strCCEMailAddres = ""
        strBCCEMailAddres = txtEmailBCC.Text
        strSubject = txtEmailSubject.Text
        strBody = txtEmailBody.Text
        strTemplateID = ReportKey
        ' The ReportExportFormat enum is passed as its integer value.
        intEmailType = ReportExportFormat


        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        objReports = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), IReports)
        objConnection = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IConnection,BridaLin")), BridaLin.IConnection)

        For Each strRecipientEmailAddress In strRecipientEmailAddresses

            ' The report parameters come from ReportParameters, which the caller sets.
            If objReports.EmailReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, ReportParameters, strFromEMailAddress, strRecipientEmailAddress, strCCEMailAddres, strBCCEMailAddres, strSubject, strBody, strTemplateID, intEmailType) = False Then Throw New System.Exception("send report email failed")
        Next

    End Sub

    ''' <summary>
    ''' Makes one call that passes the whole bids dataset. The TO argument is empty, and the BCC box
    ''' text goes in the CC argument.
    ''' </summary>
    Private Sub SendBidEmail()
        Dim objBids As IBids
        Dim objConnection As BridaLin.IConnection
        Dim strReportKey As String
        Dim strFromEMailAddress As String = ""
        Dim strTOEMailAddress As String = ""
        Dim strCCEMailAddres As String = ""
        Dim strSubject As String = ""
        Dim strBody As String = ""
        Dim strTemplateID As String = ""
        Dim intEmailType As Integer

        strReportKey = ReportKey
        strFromEMailAddress = txtEmailFrom.Text
        strTOEMailAddress = ""
        strCCEMailAddres = txtEmailBCC.Text
        strSubject = txtEmailSubject.Text
        strBody = txtEmailBody.Text
        strTemplateID = ReportKey
        intEmailType = ReportExportFormat

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        objBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids)
        objConnection = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IConnection,BridaLin")), BridaLin.IConnection)
        ' Also passes the flag set through Bids_AllowOnlineBidSubmission, which is False unless a
        ' caller sets it.
        If objBids.SendEmailBids(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSBids, strReportKey, ReportParameters, strFromEMailAddress, strTOEMailAddress, strCCEMailAddres, strSubject, strBody, mbBids_AllowOnlineBidSubmission, strTemplateID, intEmailType, pobjUser.UserName) = False Then Throw New System.Exception("send bid email failed")

    End Sub

    ''' <summary>
    ''' Makes one rejection call for the bids dataset, with an empty TO argument and the BCC box
    ''' text as CC.
    ''' </summary>
    Private Sub SendBidRejectionEmail()
        Dim objBids As IBids
        Dim strFromEMailAddress As String = ""
        Dim strTOEMailAddress As String = ""
        Dim strCCEMailAddres As String = ""
        Dim strSubject As String = ""
        Dim strBody As String = ""

        strFromEMailAddress = txtEmailFrom.Text
        strTOEMailAddress = ""
        strCCEMailAddres = txtEmailBCC.Text
        strSubject = txtEmailSubject.Text
        strBody = txtEmailBody.Text

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        objBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids)
        If objBids.SendBidRejectionEmails(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSBids, strFromEMailAddress, strTOEMailAddress, strCCEMailAddres, strSubject, strBody, pobjUser.UserName) = False Then Throw New System.Exception("send bid rejection email failed")

    End Sub

    ''' <summary>
    ''' Sends to the distribution list chosen through DistributionListID, then shows the result
    ''' counts.
    ''' </summary>
    Private Sub SendPostingInvitationEmail()
        Dim objBids As IBids
        Dim strFromEMailAddress As String = ""
        Dim strBCCEMailAddres As String
        Dim strSubject As String = ""
        Dim strBody As String = ""
        Dim aintListCounts() As Integer

        strFromEMailAddress = txtEmailFrom.Text
        strBCCEMailAddres = txtEmailBCC.Text
        strSubject = txtEmailSubject.Text
        strBody = txtEmailBody.Text

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        objBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids)

        aintListCounts = objBids.SendPostInvitationToDistributionList(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDistributionListID, strFromEMailAddress, strSubject, strBody, pobjUser.UserName)

        ' Element 0 is read as the sent count and element 1 as the failed count. For example, 12
        ' and 1 display "12 emails sent, 1 emails failed".
        MsgBox(aintListCounts(0) & " emails sent, " & aintListCounts(1) & " emails failed")
    End Sub

    ''' <summary>
    ''' Works like SendReportEMail but calls EmailDataExtract, again once per To address.
    ''' </summary>
    Private Sub SendDataExtractEMail()
        Dim objReports As IReports
        Dim strReportKey As String
        Dim strFromEMailAddress As String = ""
        Dim strCCEMailAddres As String = ""
        Dim strBCCEMailAddres As String = ""
        Dim strSubject As String = ""
        Dim strBody As String = ""
        Dim strTemplateID As String = ""
        Dim intEmailType As Integer
        Dim strRecipientEmailAddresses() As String
        Dim strRecipientEmailAddress As String

        strReportKey = ReportKey
        strFromEMailAddress = txtEmailFrom.Text
        strRecipientEmailAddresses = txtEmailTo.Text.Split(";")
        strCCEMailAddres = ""
        strBCCEMailAddres = txtEmailBCC.Text
        strSubject = txtEmailSubject.Text
        strBody = txtEmailBody.Text
        strTemplateID = ReportKey
        intEmailType = ReportExportFormat

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        objReports = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin")), IReports)

        For Each strRecipientEmailAddress In strRecipientEmailAddresses

            If objReports.EmailDataExtract(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strReportKey, ReportParameters, strFromEMailAddress, strRecipientEmailAddress, strCCEMailAddres, strBCCEMailAddres, strSubject, strBody, strTemplateID, intEmailType) = False Then Throw New System.Exception("send report email failed")
        Next
    End Sub

    ''' <summary>
    ''' Checks addresses, dispatches on EmailMethod, logs the email, saves any load event, and
    ''' closes with OK. Any exception skips the remaining steps and leaves the form open with the
    ''' error shown. The Finally block always restores the cursor.
    ''' </summary>
    Private Sub lnkSend_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSend.LinkClicked
        Try
            Dim objLoads As ILoads
            Dim strEmailAddress As String = ""

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            'If this is not a distribution list send but an email with individual TO addresses, validate e-mail addresses
            If mintDistributionListID = 0 Then
                'validate that at least one email address exists in the TO email field
                If txtEmailTo.Text.Trim = "" Then Throw New System.Exception("Please enter an e-mail TO address.")

                ' Each ';' piece is checked without trimming, so the exact text between separators
                ' is tested.
                For Each strEmailAddress In txtEmailTo.Text.Split(";")
                    If Not clsStringFunctions.IsValidEmail(strEmailAddress) Then
                        Throw New System.Exception("Email " & strEmailAddress & " is not a valid address.")
                    End If
                Next
            End If

            'validate from exists and filled in
            If Not clsStringFunctions.IsValidEmail(txtEmailFrom.Text) Then Throw New System.Exception("Please enter a valid From: e-mail address")

            'if there is a BCC e-mail address then validate that it is in the proper format
            If Not txtEmailBCC.Text.Trim = "" Then
                For Each strEmailAddress In txtEmailBCC.Text.Split(";")
                    If Not clsStringFunctions.IsValidEmail(strEmailAddress) Then Throw New System.Exception("Email " & strEmailAddress & " is not a valid address.")
                Next
            End If

            ' These four methods share the plain send path and differ only in the event saved
            ' below.
            If EmailMethod = eEmailMethod.StandardEmail Or EmailMethod = eEmailMethod.TrackingUpdateEmail Or EmailMethod = eEmailMethod.BillOfLadingEmail Or EmailMethod = eEmailMethod.RebillNotificationEmail Then
                ' just send a regular e-mail
                SendStandardEMail()

            ElseIf EmailMethod = eEmailMethod.ReportEmail Then
                ' report
                SendReportEMail()

            ElseIf EmailMethod = eEmailMethod.DataExtractEmail Then
                ' report
                SendDataExtractEMail()

            ElseIf EmailMethod = eEmailMethod.BidEmail Then
                ' send bid 
                SendBidEmail()

            ElseIf EmailMethod = eEmailMethod.BidRejectionEmail Then
                ' send bid rejection
                SendBidRejectionEmail()

            ElseIf EmailMethod = eEmailMethod.PostingInvitationEmail Then
                SendPostingInvitationEmail()

            Else
                ' Guards against enum values that have no send routine here.
                Throw New System.Exception("Unrecognized e-mail method")
            End If

            'save the email in the activity log
            CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities).LogUserEmail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, mintLoadID, Trim(txtEmailFrom.Text), Trim(txtEmailTo.Text), Trim(txtEmailSubject.Text), txtEmailBody.Text, Trim(txtEmailAttachment.Text))

            ' Fetched for every method, but it is only used by the three branches below.
            objLoads = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

            'if this is the status update e-mail, then save the event
            If EmailMethod = eEmailMethod.TrackingUpdateEmail Then
                ' With Option Compare Text, "delivered" in any case also matches. That choice
                ' selects type 18 instead of 17, and the event text is the To text plus the
                ' comments.
                If mstrEventComments = "Delivered" Then
                    objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, 0, 18, ConvertDateToInteger(Now), Now.ToShortTimeString, 0, "", "", "", "", "", Trim(txtEmailTo.Text) & ": " & mstrEventComments, pobjUser.UserName)
                Else
                    objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, 0, 17, ConvertDateToInteger(Now), Now.ToShortTimeString, 0, "", "", "", "", "", Trim(txtEmailTo.Text) & ": " & mstrEventComments, pobjUser.UserName)
                End If
            ElseIf EmailMethod = eEmailMethod.BillOfLadingEmail Then
                ' BOL and re-bill sends save the same event type, today's date, the current time,
                ' and text that names the To addresses.
                objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, 0, clsTFEnums.EventTypeID.BillOfLadingFaxedOrEmailed, ConvertDateToInteger(Date.Today), Date.Now.ToShortTimeString, 0, "", "", "", "", "", "BOL sent to " & txtEmailTo.Text, pobjUser.UserName)
            ElseIf EmailMethod = eEmailMethod.RebillNotificationEmail Then
                objLoads.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintLoadID, 0, 0, clsTFEnums.EventTypeID.BillOfLadingFaxedOrEmailed, ConvertDateToInteger(Date.Today), Date.Now.ToShortTimeString, 0, "", "", "", "", "", "Re-bill notice sent to " & txtEmailTo.Text, pobjUser.UserName)
            End If

            ' Setting DialogResult to OK closes a dialog shown with ShowDialog. Clearing Modified
            ' first keeps the base form from treating it as changed.
            Modified = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Drops the attachment paths and removes the temp image files before the base close logic
    ''' runs.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        mcolAttachments = Nothing
        DeleteTempFiles()
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Each delete has its own Try, so one file that cannot be removed does not stop the others.
    ''' The collection is then replaced, so a second call does not retry those paths.
    ''' </summary>
    Private Sub DeleteTempFiles()
        Dim strPath As String

        For Each strPath In mcolTempFiles
            Try
                System.IO.File.Delete(strPath)
            Catch ex As System.Exception
                ' the file may still be open in another program
            End Try
        Next
        mcolTempFiles = New Collection
    End Sub

    ''' <summary>
    ''' Stretches the header, text boxes and body frame to the client width, and pins Send and
    ''' Cancel to the bottom right. Each axis is laid out only when the base form's resize size
    ''' meets MinimumSize. Layout errors are ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal margins on both sides. For example, a client width of 600 with
                ' fraHeader.Left = 8 gives a header 584 wide.
                fraHeader.Width = Me.ClientRectangle.Width - (fraHeader.Left * 2)
                txtEmailTo.Width = fraHeader.Width - txtEmailTo.Left - 2
                txtEmailFrom.Width = txtEmailTo.Width
                txtEmailBCC.Width = txtEmailTo.Width
                txtEmailSubject.Width = txtEmailTo.Width
                txtEmailAttachment.Width = txtEmailTo.Width

                fraBody.Width = fraHeader.Width
                txtEmailBody.Width = fraBody.Width - (txtEmailBody.Left * 2)

                ' Cancel sits 2 pixels inside the header's right edge, and Send sits 4 pixels to
                ' its left.
                lnkCancel.Left = fraHeader.Left + fraHeader.Width - lnkCancel.Width - 2
                lnkSend.Left = lnkCancel.Left - lnkSend.Width - 4
            End If

            If Me.ResizeFormHeight >= MinimumSize.Height Then
                lnkSend.Top = Me.ClientRectangle.Height - lnkSend.Height - 8
                lnkCancel.Top = lnkSend.Top

                fraBody.Top = fraHeader.Top + fraHeader.Height + 4
                ' The body frame fills the space between the header (plus 4) and the buttons
                ' (minus 6).
                fraBody.Height = lnkSend.Top - 6 - fraBody.Top
                txtEmailBody.Height = fraBody.Height - txtEmailBody.Top - 2
            End If
        Catch ex As System.Exception
            'don't display error
        End Try
    End Sub

    Public Function IsValidEmailList(ByVal strEmailAddress As String) As Boolean
        'Purpose : Validate email address format using Regular Expressions
        'Inputs  : Email string to be validated
        'Outputs : True or False

        Dim bValid As Boolean = True
        Dim arrstrEmailAddresses() As String
        Dim i As Integer

        'check format of e-mail

        arrstrEmailAddresses = strEmailAddress.Split(";")
        ' Each piece is trimmed before it is checked, and the first invalid piece returns False at
        ' once. An empty string splits into one empty piece, which is checked as well.
        For i = 0 To arrstrEmailAddresses.Length - 1
            bValid = BridaLin.ClientObjects.clsStringFunctions.IsValidEmail(arrstrEmailAddresses(i).Trim)
            If bValid = False Then
                Return bValid
            End If
        Next
        Return bValid
    End Function


    ''' <summary>
    ''' Opens the contact search with checkboxes as a modal child of the main MDI form, passing this
    ''' form as ReturnForm. The search form is disposed afterwards whatever the result.
    ''' </summary>
    Private Sub lnkTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTo.LinkClicked
        Dim f As frmContactPersonSearch
        Dim dr As DialogResult

        Try
            f = New frmContactPersonSearch
            f.Text = "Check the contact persons you want to add to this bid request."
            f.ShowCheckBoxes(True)
            f.ReturnForm = Me
            f.ShowDialog(pfrmMDIMain)
            dr = f.DialogResult

        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            If Not f Is Nothing Then f.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Ignores entries with no email. A row is added to Recipients and the address is appended to
    ''' To only if that email is not already in the table. Only the delivery method, contact ID,
    ''' code, name, email and fax are stored.
    ''' </summary>
    Public Sub AddRecipient(ByVal strDeliveryMethod As String, ByVal intContactID As Integer, ByVal intContactServiceID As Integer, ByVal strServiceDescription As String, ByVal strContactCode As String, ByVal strName As String, ByVal strEmail As String, ByVal strFax As String, ByVal strPhone As String)
        Dim bAlreadyInList As Boolean
        Dim dr As DataRow = Nothing

        Try
            If strEmail = "" Then Exit Sub

            ' check if already in list
            bAlreadyInList = False

            For Each dr In mobjDSRecipients.Tables("Recipients").Rows
                If dr("RecipientEmail") = strEmail Then
                    bAlreadyInList = True
                    Exit For
                End If
            Next

            If bAlreadyInList = False Then
                dr = mobjDSRecipients.Tables("Recipients").NewRow
                dr("DeliveryMethod") = strDeliveryMethod
                dr("RecipientContactID") = intContactID
                dr("RecipientContactCode") = strContactCode
                dr("RecipientName") = strName
                dr("RecipientEmail") = strEmail
                dr("RecipientFax") = strFax
                mobjDSRecipients.Tables("Recipients").Rows.Add(dr)

                AddEmailTo(strEmail)
            End If

        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Setting Bids stores the dataset. For bid and bid-rejection methods it appends each row's
    ''' agent email to To, and it then rebuilds the body from the first row, overwriting any earlier
    ''' SetBody text. An empty table still stores the dataset but leaves the body unchanged.
    ''' </summary>
    Public Property Bids() As DataSet
        Get
            Return mobjDSBids
        End Get
        Set(ByVal Value As DataSet)
            Dim dr As DataRow
            Dim strTemplate As String
            Dim objSystem As ISystemUtilities

            Try
                mobjDSBids = Value

                'In BIDEMAIL, the recipients are all selected here
                If menuEmailMethod = eEmailMethod.BidEmail Or menuEmailMethod = eEmailMethod.BidRejectionEmail Then
                    ' Nz handles a null email value. AddEmailTo adds entries in row order and does
                    ' not remove duplicates.
                    For Each dr In mobjDSBids.Tables(0).Rows
                        AddEmailTo(Nz(dr.Item("AgentContactPersonEMail")))
                    Next
                End If

                If mobjDSBids.Tables(0).Rows.Count = 0 Then
                    Exit Property
                End If

                dr = mobjDSBids.Tables(0).Rows(0)
                objSystem = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
                With dr
                    strTemplate = ""

                    ' Only posting invitations get the opening paragraph. The rest of the template
                    ' is shared by all methods.
                    If menuEmailMethod = eEmailMethod.PostingInvitationEmail Then
                        strTemplate = strTemplate & "Thank you for being one of our preferred carriers. We have posted a load at http://loads.freightportal.example that may be a fit for your company:" & ControlChars.CrLf & ControlChars.CrLf
                    End If

                    ' A null or 0 LoadID makes the row count as a quote, so CustomerOrderID is
                    ' used as the reference instead.
                    If Nz(dr.Item("LoadID"), 0) = 0 Then
                        strTemplate = strTemplate & "Reference: Quote ID " & dr.Item("CustomerOrderID").ToString & ControlChars.CrLf
                    Else
                        strTemplate = strTemplate & "Reference: Load ID " & dr.Item("LoadID").ToString & ControlChars.CrLf
                    End If
                    ' Origin and destination are formatted by the service from city, state, zip
                    ' and country, with the first three address arguments left blank.
                    strTemplate = strTemplate & "Origin: " & objSystem.GetFormattedAddress(pRequestSettings, "", "", "", Nz(.Item("OriginCity")), Nz(.Item("OriginState")), Nz(.Item("OriginZip")), Nz(.Item("OriginCountry")), False) & ControlChars.CrLf
                    strTemplate = strTemplate & "Destination: " & objSystem.GetFormattedAddress(pRequestSettings, "", "", "", Nz(.Item("DestinationCity")), Nz(.Item("DestinationState")), Nz(.Item("DestinationZip")), Nz(.Item("DestinationCountry")), False) & ControlChars.CrLf

                    strTemplate = strTemplate & ControlChars.CrLf & "Pick up: " & clsStringFunctions.GetDateRangeString(.Item("PickupRequestedDateTimeBeginInt"), .Item("PickupRequestedDateTimeBeginTime"), .Item("PickupRequestedDateTimeEndInt"), .Item("PickupRequestedDateTimeEndTime")) & ControlChars.CrLf
                    strTemplate = strTemplate & "Deliver: " & clsStringFunctions.GetDateRangeString(.Item("DropoffRequestedDateTimeBeginInt"), .Item("DropoffRequestedDateTimeBeginTime"), .Item("DropoffRequestedDateTimeEndInt"), .Item("DropoffRequestedDateTimeEndTime")) & ControlChars.CrLf

                    strTemplate = strTemplate & "Equipment: " & .Item("EquipmentRequirements") & ControlChars.CrLf
                    strTemplate = strTemplate & "Commodity: " & .Item("CommodityDescription") & ControlChars.CrLf
                    strTemplate = strTemplate & "Handling Units: " & .Item("Pallets") & ControlChars.CrLf
                    strTemplate = strTemplate & "Type: " & .Item("PackageTypeDescription") & ControlChars.CrLf
                    strTemplate = strTemplate & "Actual Weight: " & .Item("ActualWeight") & ControlChars.CrLf
                    strTemplate = strTemplate & "Cube: " & .Item("Cube") & ControlChars.CrLf

                    ' Stops are counted as stop-offs beyond the first two. For example, 4 stops
                    ' print "Stopoffs: 2", and 0 to 2 stops (or a null value) print "Stopoffs: 0".
                    If Nz(.Item("NumberOfStops"), 0) <= 2 Then
                        strTemplate = strTemplate & "Stopoffs: 0" & ControlChars.CrLf
                    Else
                        strTemplate = strTemplate & "Stopoffs: " & Nz(.Item("NumberOfStops"), 0) - 2 & ControlChars.CrLf
                    End If

                    strTemplate = strTemplate & "Comments: " & .Item("Comments") & ControlChars.CrLf
                End With

                txtEmailBody.Text = strTemplate

                ' The closing line is added only for bid emails when the user's CompanyID is 4 or
                ' less.
                If menuEmailMethod = eEmailMethod.BidEmail AndAlso pobjUser.CompanyID <= 4 Then
                    txtEmailBody.Text &= ControlChars.CrLf & ControlChars.CrLf & "Please visit http://loads.freightportal.example daily to see all loads available from Contoso Logistics."
                End If

            Catch ex As System.Exception
                Throw ex

            End Try
        End Set
    End Property
    ''' <summary>
    ''' Write-only. It is passed to SendEmailBids and not read anywhere else.
    ''' </summary>
    Public WriteOnly Property Bids_AllowOnlineBidSubmission() As Boolean
        Set(ByVal value As Boolean)
            mbBids_AllowOnlineBidSubmission = value
        End Set
    End Property

    ''' <summary>
    ''' Both attachment labels share this handler. The clicked label's Tag holds a URL or temp file
    ''' path, which the shell opens with its default handler. The process object is disposed after
    ''' starting, and start errors are shown to the user.
    ''' </summary>
    Private Sub lnkAttachment_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAttachment1.LinkClicked, lnkAttachment2.LinkClicked
        Try
            Dim prc As New System.Diagnostics.Process

            Try
                With prc
                    .StartInfo.FileName = CType(sender, LinkLabel).Tag
                    .StartInfo.UseShellExecute = True
                    .Start()
                End With

            Catch ex As System.Exception
                Throw ex

            Finally
                prc.Dispose()

            End Try

        Catch ex As System.Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        End Try
    End Sub

End Class
