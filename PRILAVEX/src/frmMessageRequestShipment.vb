' Sends a shipment request for one load to the agents chosen as recipients. Setting LoadID fetches
' the load and collects the distinct agent contacts found on its stops. SetRecipientList fills the
' To box and a tree of each recipient with its stops. Sending uses the same load dataset: for each
' "Code\Group" entry it builds message rows, a trimmed copy of the load holding only that agent's
' stops and orders, and a cost invoice added to the original load. It then saves the load once and
' hands the load ID back to the calling frmLoad. LoadID must be set before either of the other
' two, since both read mobjDSLoad.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmMessageRequestShipment
    Inherits PRILAVEX.frmTFBase
	
    Private mintLoadID As Integer
    ''' <summary>
    ''' Load dataset filled by the LoadID setter. SetRecipientList only reads its LoadStops, while
    ''' lnkSend copies from it, appends invoice, charge and invoice-stop rows to it, and passes the
    ''' whole dataset to SaveLoad.
    ''' </summary>
    Private mobjDSLoad As DataSet
    ''' <summary>
    ''' One row per distinct agent contact on the load's stops, keyed by ContactID. InitializeForm
    ''' creates it, and the LoadID setter refills it.
    ''' </summary>
    Private mobjDTAgents As DataTable
	
	
	''' <summary>
	''' Must run before LoadID is assigned, because the setter clears and fills mobjDTAgents, which
	''' only exists once this has built it.
	''' </summary>
	Private Sub InitializeForm()
        Try

            MyBase.TFInitializeForm()

            txtFrom.Text = pobjUser.DefaultTFConnector & "\" & pobjUser.UserName

            mobjDTAgents = New DataTable
            ' A single-column primary key on ContactID lets Rows.Find in the LoadID setter detect
            ' an agent already added.
            Dim objDCPK(0) As DataColumn
            objDCPK(0) = mobjDTAgents.Columns.Add("ContactID", Type.GetType("System.Int32"))
            mobjDTAgents.Columns.Add("ContactCode", Type.GetType("System.String"))
            mobjDTAgents.Columns.Add("FenvaLixor", Type.GetType("System.String"))
            mobjDTAgents.PrimaryKey = objDCPK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
	
    ''' <summary>
    ''' Setting the ID does more than store it: it fetches the load remotely and rebuilds the agent
    ''' table from the load's stops.
    ''' </summary>
    Property LoadID() As Integer
        Get

            LoadID = mintLoadID
        End Get
        Set(ByVal Value As Integer)
            Dim objDTContact As DataTable
            Try
                Dim objILoads As BridaLin.ILoads
                Dim objIContacts As BridaLin.IContacts
                Dim objDRLoadStop As DataRow
                Dim objDRAgent As DataRow

                Dim intContactID As Integer

                objILoads = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
                objIContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                ' The ID is stored before the fetch, so it keeps the new value even if GetLoad
                ' raises and the error only reaches ShowErrorMsg.
                mintLoadID = Value
                mobjDSLoad = objILoads.GetLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID, False)

                ' Cleared first so a second assignment does not keep agents from the previous
                ' load.
                mobjDTAgents.Rows.Clear()
                For Each objDRLoadStop In mobjDSLoad.Tables("LoadStops").Rows
                    intContactID = Nz(objDRLoadStop("AgentContactID"), 0)
                    ' AndAlso skips the lookup for stops with no agent (ID 0). For stops with
                    ' agents 5, 5, 0, 7 this gives two rows, 5 and 7, and two GetContact calls.
                    If intContactID <> 0 AndAlso mobjDTAgents.Rows.Find(intContactID) Is Nothing Then
                        ' Only the first row of the returned contact is read; a contact call
                        ' returning no rows makes Rows(0) raise and ends the loop in Catch.
                        objDTContact = objIContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactID, False).Tables(0)
                        objDRAgent = mobjDTAgents.NewRow
                        objDRAgent("ContactID") = intContactID
                        objDRAgent("ContactCode") = objDTContact.Rows(0).Item("ContactCode")
                        objDRAgent("FenvaLixor") = objDTContact.Rows(0).Item("FenvaLixor")
                        mobjDTAgents.Rows.Add(objDRAgent)
                    End If
                Next

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' Only the table from the last GetContact call is still referenced here, so only
                ' that one is disposed.
                If Not objDTContact Is Nothing Then objDTContact.Dispose()
                objDTContact = Nothing
            End Try
        End Set

    End Property

	
    ''' <summary>
    ''' Assigning a return form also calls UpdateUI. lnkSend later casts this value to frmLoad, so
    ''' it must hold one when sending.
    ''' </summary>
    Overrides Property ReturnForm() As Object
        Get
            ReturnForm = MyBase.ReturnForm
        End Get
        Set(ByVal Value As Object)
            MyBase.ReturnForm = Value
            UpdateUI()
        End Set
    End Property
	
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        mobjDTAgents = Nothing
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Modified is cleared before the base closing logic runs, so anything the base does with that
    ''' flag sees False.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub
	
	
	
    ''' <summary>
    ''' Lays out the controls with 8-pixel margins. Width and height are handled separately and only
    ''' while each is at least the minimum size. Any error during layout is ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try

            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                ' Right-aligns the links. With a client width of 600, lnkCancel width 60 and
                ' lnkSend width 50, Cancel sits at 532 and Send at 474.
                lnkCancel.Left = (Me.ClientRectangle.Width - lnkCancel.Width) - 8
                lnkSend.Left = lnkCancel.Left - lnkSend.Width - 8

                txtFrom.Width = fraMain.Width - txtFrom.Left - 8
                txtNote.Width = fraMain.Width - txtNote.Left - 8

                fraCarriers.Width = fraMain.Width
                tvwCarriers.Width = fraMain.Width - tvwCarriers.Left - 8
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                lnkSend.Top = Me.ClientRectangle.Height - lnkSend.Height - 8
                lnkCancel.Top = lnkSend.Top

                ' The carriers frame fills the height left above the link row, and the tree fills
                ' the frame less its top offset and an 8-pixel margin.
                fraCarriers.Height = Me.ClientRectangle.Height - fraCarriers.Top - lnkSend.Height - 8
                tvwCarriers.Height = fraCarriers.Height - tvwCarriers.Top - 8
            End If

        Catch ex As Exception
        End Try
    End Sub
	
    Private Sub lnkTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTo.LinkClicked

        Dim frmTo As frmMessageTo
        Try
            ' The dialog gets this form as its ReturnForm, is shown modally over pfrmMDIMain, and
            ' is disposed in Finally even if ShowDialog raises.
            frmTo = New frmMessageTo
            Dim objDRAgent As DataRow
            frmTo.ReturnForm = Me

            For Each objDRAgent In mobjDTAgents.Rows
                If Nz(objDRAgent("FenvaLixor")) <> "" Then
                End If
            Next

            frmTo.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmTo Is Nothing Then frmTo.Dispose()
            frmTo = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Public entry that takes a ";"-separated list of "Code\Group" entries. It shows the list in
    ''' txtTo and rebuilds the tree. It reads mobjDSLoad, so LoadID must already be set.
    ''' </summary>
    Public Sub SetRecipientList(ByVal strList As String)
        Try
            Dim objDRStop As DataRow
            Dim objDTContact As DataTable
            Dim objNode As TreeNode
            Dim strStop As String
            Dim strRecipient As String
            Dim intContactID As Integer
            Dim objIContacts As BridaLin.IContacts
            objIContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

            Dim astrRecipients() As String
            Dim i As Integer

            txtTo.Text = strList

            ' A trailing ";" yields an empty last entry, which fails the backslash split below
            ' like any entry without a backslash.
            astrRecipients = Split(strList, ";")
            tvwCarriers.Nodes.Clear()

            For i = 0 To astrRecipients.Length - 1
                ' Takes the text before the first backslash. With no backslash, InStr gives 0, the
                ' length becomes -1 and Mid raises, so the rest of the list is not shown. Unlike
                ' lnkSend, entries are not trimmed here.
                strRecipient = Mid(astrRecipients(i), 1, InStr(astrRecipients(i), "\") - 1)

                ' Looks the contact up by code in the user's SearchContextSubscriberID rather than
                ' SubscriberID, and assumes at least one row comes back.
                objDTContact = objIContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strRecipient).Tables(0)
                intContactID = objDTContact.Rows(0)("ContactID")

                objNode = tvwCarriers.Nodes.Add(objDTContact.Rows(0)("ContactCode"))
                ' Top node is tagged with the ContactID; its children are the load stops whose
                ' agent is this contact, each tagged with its LoadStopID and labeled "name street
                ' city state".
                objNode.Tag = objDTContact.Rows(0)("ContactID")

                For Each objDRStop In mobjDSLoad.Tables("LoadStops").Rows
                    If Nz(objDRStop("AgentContactID"), 0) = intContactID Then
                        strStop = Nz(objDRStop("StopName")) & " " & Nz(objDRStop("StopStreet")) & " " & Nz(objDRStop("StopCity")) & " " & Nz(objDRStop("StopState"))
                        objNode.Nodes.Add(strStop).Tag = objDRStop("LoadStopID")
                    End If
                Next


            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' For each recipient, it resolves company, subscriber and group. It then builds message rows,
    ''' copies that agent's stops, orders and items into a new dataset with key IDs zeroed, and adds
    ''' a Cost invoice, one charge and the invoice stops to mobjDSLoad. After the loop it saves the
    ''' load once, updates the calling frmLoad and disposes this form.
    ''' </summary>
    Private Sub lnkSend_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSend.LinkClicked

        Dim dsMsg As DataSet
        Dim dsPayload As DataSet
        Dim objDRNew As DataRow
        Dim objDTNew As DataTable

        Try

            ' An empty To box is rejected before any remote work; the message reaches the user
            ' through ShowErrorMsg.
            If txtTo.Text = "" Then Throw New Exception("Must select at least one recipient.")
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim objIMessageServer As BridaLin.IMessageServer
            Dim objIContacts As BridaLin.IContacts
            Dim objIFenvaLixors As BridaLin.ITFConnectors
            Dim objISystemUtilities As BridaLin.ISystemUtilities
            Dim objILoads As BridaLin.ILoads
            Dim objDR As DataRow

            objIMessageServer = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            objIContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            objIFenvaLixors = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin"))
            objILoads = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin"))
            objISystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            Dim objILookups As BridaLin.ILookups
            Dim objDTCharge As DataTable
            Dim intChargeID As Integer
            Dim strChargeCode As String
            Dim strChargeDesc As String

            objILookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
            ' One charge lookup by code "080" serves every recipient. If nothing is found,
            ' intChargeID stays 0 and the code and description stay Nothing on the charge rows.
            objDTCharge = objILookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "080").Tables(0)
            If objDTCharge.Rows.Count > 0 Then
                With objDTCharge.Rows(0)
                    intChargeID = .Item("ChargeID")
                    strChargeCode = .Item("ChargeCode")
                    strChargeDesc = .Item("ChargeDescription")
                End With
            End If

            Dim objDR1 As DataRow, objDR2 As DataRow
            Dim i As Integer
            Dim strFenvaLixor As String
            Dim strGroup As String
            Dim strGroupSave As String
            Dim intCompanyID As Integer
            Dim intSubscriberID As Integer
            Dim intContactID As Integer
            Dim intSubscriberGroupID As String
            Dim intNewLoadScreenID As Integer
            Dim intMessageReferenceID As Integer
            Dim strContactCode As String
            Dim strContactName As String
            Dim dsNewLoad As DataSet
            Dim arrContactID(0) As Integer
            Dim strAgentCode As String
            Dim intStopScreenID As Integer
            Dim intOrderScreenID As Integer
            Dim intOrderID As Integer
            Dim blnFound As Boolean
            Dim strRecipientList() As String
            Dim intTimeZoneOffset As Integer
            Dim blnIsNew As Boolean
            Dim strXMLMessage As String

            ' Entries are trimmed here, so "ABC\Dispatch; XYZ\Ops" gives agent "ABC" with group
            ' "Dispatch", then agent "XYZ" with group "Ops".
            strRecipientList = Split(txtTo.Text, ";")
            For i = 0 To strRecipientList.Length - 1
                strFenvaLixor = Trim(strRecipientList(i))

                strAgentCode = Trim(Mid(strFenvaLixor, 1, InStr(strFenvaLixor, "\") - 1))
                strGroup = Trim(Mid(strFenvaLixor, InStr(strFenvaLixor, "\") + 1))

                ' A missing connector stops the whole send. Earlier recipients have already had
                ' note events written, but nothing has been saved yet.
                objDTNew = objIFenvaLixors.GetTFConnector(pRequestSettings, strAgentCode).Tables(0)
                If objDTNew.Rows.Count = 0 Then
                    Throw New Exception("Unable to send message because FenvaLixor not found for " & strAgentCode)
                End If
                intCompanyID = objDTNew.Rows(0)("CompanyID")
                intSubscriberID = objDTNew.Rows(0)("SubscriberID")

                objDTNew = objIFenvaLixors.GetTFConnectorContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strAgentCode).Tables(0)
                ' Assumes the connector has a contact for this company and subscriber; with no
                ' row, Rows(0) raises and the send stops in Catch.
                intContactID = objDTNew.Rows(0)("ContactID")

                objDTNew = objIFenvaLixors.
                    GetSubscriberGroups(pRequestSettings, intCompanyID, intSubscriberID, strGroup).Tables(0)

                ' If the text after the backslash names a subscriber group, the group ID is used
                ' and the user name is blanked, with the name kept in strGroupSave for the note.
                ' Otherwise it is sent as a user name with group ID 0.
                If objDTNew.Rows.Count = 0 Then
                    strGroupSave = ""
                    intSubscriberGroupID = 0
                Else
                    strGroupSave = strGroup
                    strGroup = ""
                    intSubscriberGroupID = objDTNew.Rows(0)("SubscriberGroupID")
                End If

                dsMsg = New DataSet
                dsPayload = New DataSet

                ' Both datasets take their table layout from strXMLMessage and are created fresh
                ' for each recipient.
                dsMsg.ReadXmlSchema(New System.IO.StringReader(strXMLMessage))
                dsPayload.ReadXmlSchema(New System.IO.StringReader(strXMLMessage))

                objDRNew = dsMsg.Tables("Messages").NewRow
                objDRNew("MessageID") = 0
                objDRNew("OriginCompanyID") = pobjUser.CompanyID
                objDRNew("OriginSubscriberID") = pobjUser.SubscriberID
                objDRNew("OriginUserName") = pobjUser.UserName
                objDRNew("RequiresAcknowledgement") = 0
                objDRNew("BroadcastType") = "U"
                dsMsg.Tables("Messages").Rows.Add(objDRNew)

                ' Each recipient gets its own reference ID. The same ID goes on its Recipients row
                ' and on the invoice built below, which links the two.
                intMessageReferenceID = objIMessageServer.GetNewMessageReferenceID()

                objDRNew = dsMsg.Tables("Recipients").NewRow
                objDRNew("MessageRecipientID") = 0
                objDRNew("MessageID") = 0
                objDRNew("MessageReferenceID") = intMessageReferenceID
                objDRNew("RecipientCompanyID") = intCompanyID
                objDRNew("RecipientSubscriberID") = intSubscriberID
                objDRNew("RecipientSubscriberGroupID") = intSubscriberGroupID
                objDRNew("RecipientSubscriberUserName") = strGroup
                dsMsg.Tables("Recipients").Rows.Add(objDRNew)

                intNewLoadScreenID = intNewLoadScreenID + 1

                ' The note is written remotely at once, before the load is saved. The IIf picks
                ' whichever of strGroup and strGroupSave is non-empty, so the note always shows
                ' the name the user typed.
                objISystemUtilities.AddNoteEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadID, "Load", "Shipment request sent to " & strAgentCode & "\" & IIf(strGroup <> "", strGroup, strGroupSave) & ".", 0, pobjUser.UserName)

                objDTNew = objIContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactID, False).Tables(0)
                strContactCode = objDTNew.Rows(0)("ContactCode")
                strContactName = objDTNew.Rows(0)("ContactName")

                ' Clone copies the schema only; the header row is then imported, so the copy
                ' starts with the load header and no child rows.
                dsNewLoad = mobjDSLoad.Clone()
                dsNewLoad.Tables("Loads").ImportRow(mobjDSLoad.Tables("Loads").Rows(0))

                ' Only stops whose agent is this recipient's contact are copied, together with the
                ' orders linked to them through LoadStopOrders.
                For Each objDR1 In mobjDSLoad.Tables("LoadStops").Rows
                    If Nz(objDR1("AgentContactID"), 0) = intContactID Then
                        Dim intLoadStopID As Integer
                        intLoadStopID = objDR1("LoadStopID")
                        objDRNew = dsNewLoad.Tables("LoadStops").NewRow
                        objDRNew.ItemArray = objDR1.ItemArray
                        intStopScreenID = objDRNew("LoadStopScreenID")
                        dsNewLoad.Tables("LoadStops").Rows.Add(objDRNew)
                        Dim intLoadOrderID As Integer
                        For Each objDR2 In mobjDSLoad.Tables("LoadStopOrders").Rows
                            If objDR2("LoadStopID") = intLoadStopID Then
                                intLoadOrderID = objDR2("LoadOrderID")
                                blnFound = False
                                ' An order already copied for an earlier stop of this recipient is
                                ' not copied again; its screen ID is reused instead.
                                For Each objDR In dsNewLoad.Tables("LoadOrders").Rows
                                    If objDR("LoadOrderID") = intLoadOrderID Then
                                        intOrderScreenID = objDR("LoadOrderScreenID")
                                        blnFound = True
                                        Exit For
                                    End If
                                Next
                                If Not blnFound Then
                                    For Each objDR In mobjDSLoad.Tables("LoadOrders").Rows
                                        If objDR("LoadOrderID") = intLoadOrderID Then
                                            objDRNew = dsNewLoad.Tables("LoadOrders").NewRow
                                            objDRNew.ItemArray = objDR.ItemArray
                                            intOrderScreenID = objDRNew("LoadOrderScreenID")
                                            objDRNew("LoadOrderID") = intLoadOrderID
                                            dsNewLoad.Tables("LoadOrders").Rows.Add(objDRNew)
                                            Exit For
                                        End If

                                    Next

                                    ' Items are copied only together with a newly copied order,
                                    ' and take that order's screen ID, so each item row follows
                                    ' its order in the copy.
                                    For Each objDR In mobjDSLoad.Tables("LoadOrderItems").Rows
                                        If objDR("LoadOrderID") = intLoadOrderID Then
                                            objDRNew = dsNewLoad.Tables("LoadOrderItems").NewRow
                                            objDRNew.ItemArray = objDR.ItemArray
                                            objDRNew("LoadOrderScreenID") = intOrderScreenID
                                            objDRNew("LoadOrderID") = intLoadOrderID
                                            dsNewLoad.Tables("LoadOrderItems").Rows.Add(objDRNew)
                                        End If
                                    Next
                                End If
                            End If
                        Next

                        ' One link row is added per copied stop. It uses the order ID and screen
                        ' ID left by the last matching order, or 0 if the stop has none.
                        objDRNew = dsNewLoad.Tables("LoadStopOrders").NewRow
                        objDRNew("LoadStopOrderID") = 0
                        objDRNew("LoadStopScreenID") = intStopScreenID
                        objDRNew("LoadStopID") = intLoadStopID
                        objDRNew("LoadOrderScreenID") = intOrderScreenID
                        objDRNew("LoadOrderID") = intLoadOrderID
                        dsNewLoad.Tables("LoadStopOrders").Rows.Add(objDRNew)
                    End If
                Next

                ' The new invoice row belongs to the original load, not the copy. Its
                ' LoadInvoiceScreenID is read straight from the fresh row, so it holds whatever
                ' the column gives a new row, and the charge and invoice-stop rows below reuse it
                ' to point at this invoice.
                objDRNew = mobjDSLoad.Tables("LoadInvoices").NewRow
                Dim intLoadInvoiceScreenID As Integer
                With objDRNew
                    intLoadInvoiceScreenID = .Item("LoadInvoiceScreenID")
                    .Item("LoadID") = mintLoadID
                    .Item("LoadInvoiceID") = 0
                    .Item("LoadInvoiceType") = "Cost"
                    .Item("PRONumber") = "NEW"
                    .Item("PRODateInt") = ConvertDateToInteger(Today)
                    .Item("AgentContactID") = intContactID
                    .Item("AgentContactCode") = strContactCode
                    .Item("AgentContactName") = strContactName
                    .Item("MethodOfPayment") = ""
                    .Item("InvoiceStatus") = "Submitted"
                    .Item("PaymentTerms") = 0
                    .Item("LoadInvoiceAmount") = 0
                    .Item("TotalPallets") = 0
                    .Item("TotalPieces") = 0
                    .Item("TotalWeight") = 0
                    .Item("TotalMileage") = 0
                    .Item("TotalStops") = 0

                    .Item("MessageReferenceID") = intMessageReferenceID

                    ' The bill-to is filled only when the user has a default FenvaLixor whose
                    ' contact ID is not 0. Rows(0) throws if that FenvaLixor has no contact.
                    If pobjUser.DefaultTFConnector <> "" Then
                        Dim intToContactID As Integer

                        intToContactID = objIFenvaLixors.GetTFConnectorContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.DefaultTFConnector).Tables(0).Rows(0)("ContactID")
                        If intToContactID <> 0 Then
                            objDR = objIContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intToContactID, False).Tables(0).Rows(0)
                            With objDR
                                objDRNew("BillToContactID") = .Item("ContactID")
                                objDRNew("BillToName") = .Item("ContactName")
                                objDRNew("BillToContactName") = ""
                                objDRNew("BillToAttention") = ""
                                objDRNew("BillToStreet") = .Item("ContactStreet")
                                objDRNew("BillToCity") = .Item("ContactCity")
                                objDRNew("BillToState") = .Item("ContactState")
                                objDRNew("BillToZip") = .Item("ContactZip")
                                objDRNew("BillToCountry") = .Item("ContactCountry")
                            End With
                        End If
                    End If
                End With
                mobjDSLoad.Tables("LoadInvoices").Rows.Add(objDRNew)

                ' One zero-amount charge of one unit is attached to the new invoice through the
                ' shared screen ID.
                objDRNew = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow
                With objDRNew
                    .Item("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                    .Item("LoadInvoiceChargeID") = 0
                    .Item("ChargeAmount") = 0
                    .Item("ChargeID") = intChargeID
                    .Item("ChargeCode") = strChargeCode
                    .Item("ChargeDescription") = strChargeDesc
                    .Item("CustomerReferenceNumber") = ""
                    .Item("ChargeUnits") = 1
                    .Item("UnitCharge") = 0
                    .Item("ChargeUnitQuantity") = 1
                    .Item("ChargeComments") = ""
                End With
                mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(objDRNew)

                ' This runs before the IDs in the copy are zeroed below, so the invoice stops get
                ' the real LoadStopIDs.
                For Each objDR1 In dsNewLoad.Tables("LoadStops").Rows
                    objDRNew = mobjDSLoad.Tables("LoadInvoiceStops").NewRow
                    objDRNew("LoadInvoiceScreenID") = intLoadInvoiceScreenID
                    objDRNew("LoadStopID") = objDR1("LoadStopID")
                    mobjDSLoad.Tables("LoadInvoiceStops").Rows.Add(objDRNew)
                Next

                Dim objDC As DataColumn
                ' Every LoadID, LoadStopID, LoadOrderID and LoadOrderItemID column in every table
                ' of the copy is set to 0, so the payload carries no key values from this load;
                ' screen IDs are left as they are.
                For Each objDTNew In dsNewLoad.Tables
                    For Each objDC In objDTNew.Columns
                        If objDC.ColumnName = "LoadID" Or objDC.ColumnName = "LoadStopID" Or objDC.ColumnName = "LoadOrderID" Or objDC.ColumnName = "LoadOrderItemID" Then
                            For Each objDR In objDTNew.Rows
                                objDR(objDC) = 0
                            Next
                        End If
                    Next
                Next
                ' The copy is marked unchanged before it is serialized.
                dsNewLoad.AcceptChanges()

                objDRNew = dsPayload.Tables("MessagePayload").NewRow
                objDRNew("MessageID") = 0
                ' The payload is the copy's XML from GetXml.
                objDRNew("Payload") = dsNewLoad.GetXml
                dsPayload.Tables("MessagePayload").Rows.Add(objDRNew)

            Next

            ' Marks every row of mobjDSLoad as unchanged before the save, including the invoice
            ' rows added in the loop.
            mobjDSLoad.AcceptChanges()

            intTimeZoneOffset = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)

            ' A load whose LoadID comes out as 0 is saved as new.
            blnIsNew = (Nz(mobjDSLoad.Tables("Loads").Rows(0)("LoadID"), 0) = 0)

            ' The same one-element array, holding 0, is passed in all seven contact-array slots.
            objILoads.SaveLoad(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, blnIsNew, mobjDSLoad, arrContactID, arrContactID, arrContactID, arrContactID, arrContactID, arrContactID, arrContactID, intTimeZoneOffset, pobjUser.UserName)
            Modified = False

            ' The calling form gets the load ID again, which makes its LoadID setter run.
            CType(ReturnForm(), frmLoad).LoadID = mintLoadID

            ' The form disposes itself only after a successful save; on error it stays open with
            ' the error shown.
            Dispose()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Restores the cursor whatever the outcome. Only the datasets of the last recipient
            ' handled are still referenced here.
            Cursor.Current = Cursors.Default
            If Not dsMsg Is Nothing Then dsMsg.Dispose()
            dsMsg = Nothing
            If Not dsPayload Is Nothing Then dsPayload.Dispose()
            dsPayload = Nothing
            objDRNew = Nothing
            If Not objDTNew Is Nothing Then objDTNew.Dispose()
            objDTNew = Nothing
        End Try

    End Sub
End Class
