' Shows one status-update message from the message server and lets the user open the customer
' order or load it concerns. Setting MessageID calls RefreshMessage, which fills the header boxes,
' parses the XML payload for note, status and object type, and looks up the referenced object IDs.
' The link handlers then read the object type and IDs that the refresh left in the fields. Option
' Compare Text makes the = and Select Case string tests on object types and statuses ignore case.
Option Compare Text

Public Class frmMessageReaderStatusChange
    Inherits frmTFBase
    Private mintMessageID As Integer
    Private mintMessageReferenceID As Integer
    Private mstrObjectType As String
    ''' <summary>
    ''' For a bid message this holds the parent Customer Order or Load ID and mintObjectID2 holds
    ''' the bid's own ID. Only RefreshMessage sets them, and a type with no matching reference row
    ''' keeps its previous value.
    ''' </summary>
    Private mintObjectID1 As Integer
    Private mintObjectID2 As Integer


    Private Sub InitializeForm()

        Try
            Me.TFInitializeForm()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Each assignment, even of the same value, calls the server again and rewrites the text boxes
    ''' and links.
    ''' </summary>
    Public Property MessageID() As Integer
        Get
            Return mintMessageID
        End Get
        Set(ByVal Value As Integer)

            mintMessageID = Value

            RefreshMessage()

        End Set
    End Property

    Private Sub RefreshMessage()

        Dim xmlMessageData As System.Xml.XmlDocument
        Dim tblMessages As System.Data.DataTable
        Dim dsMessage As System.Data.DataSet
        Dim strPayload As String
        Dim dsPayload As System.Data.DataSet
        Dim tblStatusUpdate As System.Data.DataTable
        Dim dr As System.Data.DataRow
        Dim dsMessageReference As System.Data.DataSet
        Dim strStatus As String

        Try

            Dim objMessageServer As BridaLin.IMessageServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin")), BridaLin.IMessageServer)

            xmlMessageData = New System.Xml.XmlDocument

            dsMessage = objMessageServer.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, mintMessageID)

            dsPayload = New System.Data.DataSet

            tblMessages = dsMessage.Tables("Messages")

            ' Only the first row is read. An empty table throws into the catch and leaves the
            ' earlier fields half filled.
            With tblMessages.Rows(0)

                Me.txtMessageID.Text = .Item("MessageID")
                strStatus = .Item("MessageStatus")

                ' With company C, subscriber S, first name F, no middle name and last name L, the
                ' box reads "C - S - F L".
                Me.txtFrom.Text = .Item("OriginCompanyName") & " - " & .Item("OriginSubscriberName") & " - "
                Me.txtFrom.Text += .Item("OriginUserFirstName") & " "
                ' The middle name and its trailing space are added only when this check passes, so
                ' a missing middle name leaves no double space.
                If Nz(.Item("OriginUserMiddleName")) <> "" Then
                    Me.txtFrom.Text += .Item("OriginUserMiddleName") & " "
                End If
                Me.txtFrom.Text += .Item("OriginUserLastName")

            End With

            tblMessages = dsMessage.Tables("Recipients")

            With tblMessages.Rows(0)

                ' The first recipient's reference ID is the key for the GetMessageReference
                ' lookups below.
                mintMessageReferenceID = .Item("MessageReferenceID")
                Me.txtTo.Text = .Item("RecipientSubscriberUserName")

            End With

            strPayload = dsMessage.Tables("MessagePayload").Rows(0).Item("Payload")

            Dim xtrPayload As New System.Xml.XmlTextReader(New System.IO.StringReader(strPayload))
            ' With no resolver, the reader does not fetch external resources that the payload
            ' refers to.
            xtrPayload.XmlResolver = Nothing
            ' ReadXml turns elements into tables. A payload without a StatusUpdate element holding
            ' Note, Status and ObjectType makes the next With block throw.
            dsPayload.ReadXml(xtrPayload)

            With dsPayload.Tables("StatusUpdate").Rows(0)

                Me.txtNote.Text = .Item("Note")
                Me.txtStatus.Text = .Item("Status")
                mstrObjectType = .Item("ObjectType")


                ' Only these two object types set the link text and IDs. Any other type leaves
                ' them as they were.
                Select Case mstrObjectType
                    Case "Customer Order Bid"

                        Me.lnkObject.Text = "View This Customer Order"

                        dsMessage = objMessageServer.GetMessageReference(pobjUser.SubscriberID, mintMessageReferenceID)

                        ' If several reference rows share a type, the last one read wins.
                        For Each dr In dsMessage.Tables(0).Rows

                            If dr("ObjectType") = "Customer Order" Then
                                mintObjectID1 = dr.Item("ObjectID")
                            ElseIf dr("ObjectType") = "Customer Order Bid" Then
                                mintObjectID2 = dr.Item("ObjectID")
                            End If

                        Next

                    Case "Load Bid"

                        Me.lnkObject.Text = "View This Load"

                        dsMessage = objMessageServer.GetMessageReference(pobjUser.SubscriberID, mintMessageReferenceID)

                        For Each dr In dsMessage.Tables(0).Rows

                            If dr("ObjectType") = "Load" Then
                                mintObjectID1 = dr.Item("ObjectID")
                            ElseIf dr("ObjectType") = "Load Bid" Then
                                mintObjectID2 = dr.Item("ObjectID")
                            End If

                        Next

                End Select

            End With

            ' The message's own status, not the payload status, decides this. "new" and "New" both
            ' enable the link.
            Me.lnkAcknowledge.Enabled = UCase(strStatus) = "NEW"

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' By now tblMessages points at the Recipients table, and dsMessage may hold the
            ' reference lookup rather than the message.
            If Not tblMessages Is Nothing Then
                tblMessages.Dispose()
            End If
            tblMessages = Nothing
            If Not dsMessage Is Nothing Then
                dsMessage.Dispose()
            End If
            dsMessage = Nothing
            If Not dsPayload Is Nothing Then
                dsPayload.Dispose()
            End If
            dsPayload = Nothing
            If Not dsMessageReference Is Nothing Then
                dsMessageReference.Dispose()
            End If
            dsMessageReference = Nothing
            If Not tblStatusUpdate Is Nothing Then
                tblStatusUpdate.Dispose()
            End If
            tblStatusUpdate = Nothing

        End Try

    End Sub

   

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Modified is cleared before the base closing logic runs, so that logic sees this view
        ' form as unmodified.
        Modified = False

        MyBase.OnClosing(e)

    End Sub

    ''' <summary>
    ''' Opens the parent object, not the bid, through mintObjectID1 in a modal dialog. The form is
    ''' disposed in Finally once the dialog returns. For other object types frm stays Nothing and
    ''' nothing opens.
    ''' </summary>
    Private Sub lnkObject_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkObject.LinkClicked

        Dim frm As System.Windows.Forms.Form

        Try

            Select Case mstrObjectType

                Case "Customer Order Bid"

                    frm = New frmQuote
                    With DirectCast(frm, frmQuote)
                        .SetQuoteID(mintObjectID1, False)
                        .ReturnForm = Me
                        .ShowDialog(pfrmMDIMain)
                    End With

                Case "Load Bid"

                    frm = New frmLoad
                    With DirectCast(frm, frmLoad)
                        .LoadID = mintObjectID1
                        .ShowDialog(pfrmMDIMain)
                    End With

            End Select

        Catch ex As Exception

            basErrorHandler.ShowErrorMsg(ex, False)

        Finally

            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            frm = Nothing

        End Try


    End Sub

    Private Sub lnkAcknowledge_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAcknowledge.LinkClicked

        Try

            ' Remote proxies are fetched through the shared remoting helper by assembly-qualified
            ' interface name.
            Dim objLoads As BridaLin.ILoads = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)

            Dim objMessageServer As BridaLin.IMessageServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IMessageServer,BridaLin")), BridaLin.IMessageServer)

            Dim objSystemUtilities As BridaLin.ISystemUtilities = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)


            ' Each branch, including Case Else, raises an exception that the catch below reports
            ' to the user.
            Select Case mstrObjectType

                Case "Customer Order Bid"
                    Throw New Exception("No handler found for " & mstrObjectType)
                Case "Load Bid"

                    Throw New Exception("No handler found for " & mstrObjectType)

                Case Else
                    Throw New Exception("No handler found for " & mstrObjectType)

            End Select

        Catch ex As Exception

            basErrorHandler.ShowErrorMsg(ex, False)
        Finally

        End Try

    End Sub

 
End Class
