' Shows one bid-submission message fetched from a remote message server and lets the user open the
' customer order or load it refers to. Assigning MessageID calls RefreshMessage, which fills the
' sender, recipient, note and bid fields. RefreshMessage also scans the message references to set
' mstrObjectType and the object IDs, and the link handlers branch on those fields. Option Compare
' Text makes every literal string comparison and Select Case in the class case-insensitive.
' Exceptions are shown through ShowErrorMsg rather than passed to the caller.
Option Compare Text

Public Class frmMessageReaderBidSubmission
    Inherits frmTFBase

    ''' <summary>
    ''' RefreshMessage fills these fields; mintMessageReferenceID comes from the first Recipients
    ''' row and is the key for GetMessageReference.
    ''' </summary>
    Private mintMessageID As Integer
    Private mintMessageReferenceID As Integer
    ''' <summary>
    ''' Stays "" until a reference row is matched, then holds "Customer Order Bid" or "Load Bid";
    ''' both link handlers branch on it.
    ''' </summary>
    Private mstrObjectType As String
    ''' <summary>
    ''' mintObjectID1 is the parent order or load opened by lnkObject; mintObjectID2 is the bid's
    ''' own object ID.
    ''' </summary>
    Private mintObjectID1 As Integer
    Private mintObjectID2 As Integer

    Private Sub InitializeForm()

        Dim tgsConsignments As New DataGridTableStyle

        Try

            ' Setup is left to the base form; a failure is shown to the user and the form still
            ' opens.
            TFInitializeForm()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try


    End Sub

    Public Property MessageID() As Integer
        Get
            Return mintMessageID
        End Get
        Set(ByVal Value As Integer)
            ' The value is stored before RefreshMessage runs because that method reads
            ' mintMessageID; assigning the same ID again fetches it again.
            mintMessageID = Value
            RefreshMessage()
        End Set
    End Property

    Private Sub RefreshMessage()
        Dim tblMessages As DataTable
        Dim dstMessageServer As DataSet
        Dim dstCustomerOrders As DataSet
        Dim tblCustomerOrders As DataTable
        Dim dstTemp As DataSet
        Dim iserver As BridaLin.IMessageServer

        Try

            ' The server is resolved by assembly-qualified type name through the shared remoting
            ' helper.
            iserver = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin"))
            Dim pdocToSession As System.Xml.XmlDocument

            pdocToSession = New System.Xml.XmlDocument

            ' Only the first row of the Messages, Recipients and MessagePayload tables is read, so
            ' a missing table or empty row raises an error that the Catch reports.
            dstMessageServer = iserver.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, mintMessageID)
            dstCustomerOrders = New DataSet

            Dim drwMessage As DataRow
            Dim drwRecipients As DataRow
            Dim drwCO As DataRow
            Dim drwReadReceipt As DataRow
            Dim strPayload As String
            Dim strStatus As String

            tblMessages = dstMessageServer.Tables("Messages")
            drwMessage = tblMessages.Rows(0)
            txtMessageID.Text = drwMessage("MessageID")
            strStatus = drwMessage("MessageStatus")
            ' Builds "Company - Subscriber - First Middle Last"; Nz leaves out a null or empty
            ' middle name, giving "C - S - First Last" with one space.
            txtFrom.Text = drwMessage("OriginCompanyName") & " - " & drwMessage("OriginSubscriberName") & " - "
            txtFrom.Text += drwMessage("OriginUserFirstName") & " "
            If Nz(drwMessage("OriginUserMiddleName")) <> "" Then
                txtFrom.Text += drwMessage("OriginUserMiddleName") & " "
            End If
            txtFrom.Text += drwMessage("OriginUserLastName")
            drwMessage = Nothing

            tblMessages = dstMessageServer.Tables("Recipients")
            drwRecipients = tblMessages.Rows(0)
            mintMessageReferenceID = drwRecipients("MessageReferenceID")
            txtTo.Text = drwRecipients("RecipientSubscriberUserName")
            drwRecipients = Nothing

            strPayload = dstMessageServer.Tables("MessagePayload").Rows(0)("Payload")
            Dim xtrPayload As New Xml.XmlTextReader(New IO.StringReader(strPayload))
            ' With no resolver, ReadXml cannot load external DTDs or entities while it turns the
            ' payload into tables.
            xtrPayload.XmlResolver = Nothing
            dstCustomerOrders.ReadXml(xtrPayload)

            ' Cleared first so a type from a previously loaded message cannot carry over.
            mstrObjectType = ""

            ' The first reference row with type "Customer Order" or "Load" picks the bid kind; if
            ' there is none, the throw stops the fields below from being filled without a type.
            dstMessageServer = iserver.GetMessageReference(pobjUser.SubscriberID, mintMessageReferenceID)
            For Each drwCO In dstMessageServer.Tables(0).Rows
                If drwCO("ObjectType") = "Customer Order" Then
                    mstrObjectType = "Customer Order Bid"
                    Exit For
                ElseIf drwCO("ObjectType") = "Load" Then
                    mstrObjectType = "Load Bid"
                    Exit For
                End If
            Next
            If mstrObjectType = "" Then
                Throw New Exception("Unable to continue:  Cannot determine message object type.")
            End If


            ' The payload dataset must contain a BidSubmission table; its first row supplies the
            ' note and the bid text.
            drwReadReceipt = dstCustomerOrders.Tables(("BidSubmission")).Rows(0)
            txtNote.Text = drwReadReceipt("Note")
            txtBidAmount.Text = drwReadReceipt("Bid")


            Select Case mstrObjectType
                Case "Customer Order Bid"
                    lnkObject.Text = "View This Customer Order"
                    ' References are read again; the row of the parent type sets ObjectID1 and the
                    ' row of the bid type sets ObjectID2, and if a type appears twice the later
                    ' row wins.
                    dstMessageServer = iserver.GetMessageReference(pobjUser.SubscriberID, mintMessageReferenceID)
                    For Each drwCO In dstMessageServer.Tables(0).Rows
                        If drwCO("ObjectType") = "Customer Order" Then
                            mintObjectID1 = drwCO("ObjectID")
                        ElseIf drwCO("ObjectType") = "Customer Order Bid" Then
                            mintObjectID2 = drwCO("ObjectID")
                        End If
                    Next

                Case "Load Bid"
                    lnkObject.Text = "View This Load"
                    dstMessageServer = iserver.GetMessageReference(pobjUser.SubscriberID, mintMessageReferenceID)
                    For Each drwCO In dstMessageServer.Tables(0).Rows
                        If drwCO("ObjectType") = "Load" Then
                            mintObjectID1 = drwCO("ObjectID")
                        ElseIf drwCO("ObjectType") = "Load Bid" Then
                            mintObjectID2 = drwCO("ObjectID")
                        End If
                    Next

            End Select


            drwReadReceipt = Nothing

            ' Acknowledge is enabled only for status NEW, whatever its case, e.g. "new" or "New".
            lnkAcknowledge.Enabled = UCase(strStatus) = "NEW"

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            ' Runs on success and on failure, and disposes only the objects that were actually
            ' assigned.
            If Not tblMessages Is Nothing Then tblMessages.Dispose()
            tblMessages = Nothing
            If Not dstMessageServer Is Nothing Then dstMessageServer.Dispose()
            dstMessageServer = Nothing
            If Not dstCustomerOrders Is Nothing Then dstCustomerOrders.Dispose()
            dstCustomerOrders = Nothing
            If Not dstTemp Is Nothing Then dstTemp.Dispose()
            dstTemp = Nothing
            If Not tblCustomerOrders Is Nothing Then tblCustomerOrders.Dispose()
            tblCustomerOrders = Nothing

        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base closing logic runs, so that logic sees the form as
        ' unchanged.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub lnkObject_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkObject.LinkClicked

        Dim frmLD As System.Windows.Forms.Form

        Try

            ' Opens the parent object modally; if mstrObjectType is still "", no case matches and
            ' nothing opens.
            Select Case mstrObjectType
                Case "Customer Order Bid"
                    frmLD = New frmQuote
                    With CType(frmLD, frmQuote)
                        ' Only the quote form gets ReturnForm, which points back to this reader.
                        .SetQuoteID(mintObjectID1, False)
                        .ReturnForm = Me
                        .ShowDialog(pfrmMDIMain)
                    End With

                Case "Load Bid"
                    frmLD = New frmLoad
                    With CType(frmLD, frmLoad)
                        .LoadID = mintObjectID1
                        .ShowDialog(pfrmMDIMain)
                    End With

            End Select


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once the dialog returns.
            If Not frmLD Is Nothing Then frmLD.Dispose()
            frmLD = Nothing
        End Try

    End Sub

    Private Sub lnkAcknowledge_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAcknowledge.LinkClicked

        Dim iobjLoad As BridaLin.ILoads
        Dim imsgserver As BridaLin.IMessageServer
        Dim isysutilities As BridaLin.ISystemUtilities

        Try

            ' Three remote interfaces are resolved by type name through the remoting helper before
            ' the handler branches on mstrObjectType.
            iobjLoad = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin"))
            imsgserver = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin"))
            isysutilities = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            Select Case mstrObjectType
                Case "Customer Order Bid"
                    Throw New Exception("No handler found for " & mstrObjectType)
                Case "Load Bid"
                    Throw New Exception("No handler found for " & mstrObjectType)
                Case Else
                    Throw New Exception("No handler found for " & mstrObjectType)
            End Select

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try


    End Sub

End Class
