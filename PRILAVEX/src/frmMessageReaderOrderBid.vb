' Shows a received bid-request message for a customer order or load and lets the user accept it
' into a quote or decline it. Setting MessageID runs RefreshMessage, which fetches the message
' from the remote message server, fills the header and address fields, caches the sender and
' reference IDs, parses the XML payload into mobjDSPayload and looks up a local contact for each
' connector name in it. Decline sends a "Declined" status through SendStatusUpdateMessage. Accept
' fills in the payload dataset, sends an "In Process" status and passes the dataset to frmQuote to
' save and show. mobjDSPayload lives from RefreshMessage until OnClosed disposes it, so MessageID
' must be set before Accept is used; Option Compare Text makes the plain string comparisons here
' case-insensitive.
Option Compare Text

Public Class frmMessageReaderOrderBid
    Inherits frmTFBase

    ''' <summary>
    ''' Message currently shown; assigning the MessageID property stores it here and reloads the
    ''' whole form from it.
    ''' </summary>
    Dim mintMessageID As Integer
    ''' <summary>
    ''' Taken from the first Recipients row of the message; it is sent back in the status update and
    ''' stamped on the order created by Accept.
    ''' </summary>
    Dim mintMessageReferenceID As Integer
    ''' <summary>
    ''' Sender identity cached with the two fields below, so that SendStatusUpdateMessage can
    ''' address its reply to the original sender.
    ''' </summary>
    Dim mintOriginCompanyID As Integer
    Dim mintOriginSubscriberID As Integer
    Dim mstrOriginUserName As String
    ''' <summary>
    ''' Payload parsed from the message XML, holding the CustomerOrders and CustomerOrderItems
    ''' tables; Accept adds columns to it and hands it to frmQuote.
    ''' </summary>
    Dim mobjDSPayload As DataSet
    ''' <summary>
    ''' "Load" when the payload's CustomerOrderID is 0, otherwise "Customer Order"; the status
    ''' update uses it as a prefix, giving for example "Load Bid".
    ''' </summary>
    Dim mstrBidType As String

    ''' <summary>
    ''' Builds one grid table style with a column per item field and attaches it to grdItems; it
    ''' takes effect only because RefreshMessage names its display table "Items".
    ''' </summary>
    Private Sub InitializeForm()

        Dim tgsStyle As New DataGridTableStyle
        Dim glcItem As DataGridTextBoxColumn

        Try
            TFInitializeForm()

            ' Must match the TableName given to the copied item table when binding, or the grid
            ' falls back to default columns.
            tgsStyle.MappingName = "Items"

            'Item description
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "ItemDescription"
            glcItem.HeaderText = "Description"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Freight Class
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "FreightClass"
            glcItem.HeaderText = "Class"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Pieces
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "Pieces"
            glcItem.HeaderText = "Pieces"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Pallets
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "Pallets"
            glcItem.HeaderText = "Pallets"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Actual Weight
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "ActualWeight"
            glcItem.HeaderText = "Act. Weight"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Length
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "Length"
            glcItem.HeaderText = "Length"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Width
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "Width"
            glcItem.HeaderText = "Width"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Height
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "Height"
            glcItem.HeaderText = "Height"
            tgsStyle.GridColumnStyles.Add(glcItem)

            'Dim Weight
            glcItem = New DataGridTextBoxColumn
            glcItem.MappingName = "DimWeight"
            glcItem.HeaderText = "Dim Weight"
            ' Dim weight cannot be edited in the grid; RefreshMessage also makes the whole grid
            ' read-only.
            glcItem.ReadOnly = True
            tgsStyle.GridColumnStyles.Add(glcItem)

            grdItems.TableStyles.Add(tgsStyle)

        Catch ex As Exception
            'Show Error Message
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the payload dataset when the form closes; after this mobjDSPayload is Nothing, so
    ''' Accept cannot run on a closed form.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)

        If Not (mobjDSPayload Is Nothing) Then mobjDSPayload.Dispose()
        mobjDSPayload = Nothing

        MyBase.OnClosed(e)

    End Sub

    ''' <summary>
    ''' Each assignment, even of the same value, refetches and redisplays the message.
    ''' </summary>
    Public Property MessageID() As Integer

        Get
            Return mintMessageID
        End Get
        Set(ByVal value As Integer)
            mintMessageID = value
            RefreshMessage()
        End Set

    End Property

    ''' <summary>
    ''' Loads the message into the form in a fixed order: header, first recipient, payload XML,
    ''' connector contacts, address and date fields, the item grid, the button state and the table
    ''' relation. Any exception is reported and stops the load, which can leave fields half filled
    ''' and the relation unset.
    ''' </summary>
    Private Sub RefreshMessage()

        Dim objTFConnectors As BridaLin.ITFConnectors
        Dim objMessages As BridaLin.IMessageServer
        Dim dtContacts As DataTable
        Dim dsMessage As DataSet
        Dim dsDisplayPayload As DataSet
        Dim dtDisplay As DataTable

        Try

            ' Remote objects are looked up by assembly-qualified type name through the shared
            ' remoting helper.
            objMessages = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            objTFConnectors = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin"))
            Dim xmlDoc As New Xml.XmlDocument

            ' The message call takes subscriber then company, while the connector contact calls
            ' below take company then subscriber.
            dsMessage = objMessages.GetMessage(pRequestSettings, pobjUser.SubscriberID, pobjUser.CompanyID, mintMessageID)
            mobjDSPayload = New DataSet()

            Dim dtMessages As DataTable
            Dim strMessageStatus As String
            dtMessages = dsMessage.Tables("Messages")

            ' Only the first Messages row is read; an empty table throws, and the error is shown
            ' by the Catch block.
            With dtMessages.Rows(0)
                txtMessageID.Text = .Item("MessageID")
                strMessageStatus = .Item("MessageStatus")
                ' The sender reads "Company - Subscriber - First Middle Last", with the middle
                ' name and its space added only when Nz returns a non-empty value, so a user with
                ' no middle name gives "Co - Sub - First Last".
                txtFrom.Text = .Item("OriginCompanyName") & " - " & .Item("OriginSubscriberName") & " - "
                txtFrom.Text += .Item("OriginUserFirstName") & " "
                If Nz(.Item("OriginUserMiddleName")) <> "" Then
                    txtFrom.Text += .Item("OriginUserMiddleName") & " "
                End If
                txtFrom.Text += .Item("OriginUserLastName")

                'Cache the OriginCompanyID and OriginSubscriberID
                mintOriginCompanyID = .Item("OriginCompanyID")
                mintOriginSubscriberID = .Item("OriginSubscriberID")
                mstrOriginUserName = .Item("OriginUserName")
            End With

            dtMessages = dsMessage.Tables("Recipients")
            ' Only the first recipient is used, both for the To box and for the reference ID kept
            ' for replies.
            With dtMessages.Rows(0)
                mintMessageReferenceID = .Item("MessageReferenceID")
                txtTo.Text = .Item("RecipientSubscriberUserName")
            End With

            Dim strPayload As String

            strPayload = dsMessage.Tables("MessagePayload").Rows(0).Item("Payload")
            ' The payload is read from a string with DTD processing prohibited, so a payload
            ' containing a DTD raises an exception and goes to the Catch.
            Dim xtrPayload As New Xml.XmlTextReader(New IO.StringReader(strPayload))
            xtrPayload.DtdProcessing = Xml.DtdProcessing.Prohibit
            ' The new dataset has no schema, so ReadXml infers tables and columns from the payload
            ' itself.
            mobjDSPayload.ReadXml(xtrPayload)

            Dim strTFConnectorName As String

            'Get the Quote
            With mobjDSPayload.Tables("CustomerOrders").Rows(0)

                ' An order ID of 0 marks a load bid; any other ID marks a customer order bid.
                mstrBidType = IIf(.Item("CustomerOrderID") = 0, "Load", "Customer Order")

                txtNote.Text = .Item("Note")

                'Entity - Client
                If .Item("OrderedByTFConnector") <> "" Then
                    strTFConnectorName = .Item("OrderedByTFConnector")
                    dtContacts = objTFConnectors.GetTFConnectorContact(pRequestSettings, _
                                pobjUser.CompanyID, pobjUser.SubscriberID, strTFConnectorName).Tables(0)
                    If dtContacts.Rows.Count > 0 Then
                        txtOrderedByContactCode.Text = dtContacts.Rows(0).Item("ContactCode")
                        txtOrderedByContactName.Text = dtContacts.Rows(0).Item("ContactName")
                    Else
                        ' This disabled state survives the status check further down, which ANDs
                        ' with it, so both Accept and Decline stay off.
                        lnkAccept.Enabled = False
                        MsgBox("Warning: You will not be able to accept this bid request until you put a contact in your system for TFConnector " & strTFConnectorName & ".", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    End If
                End If

                txtOrderedByName.Text = .Item("OrderedByName")
                txtOrderedByStreet.Text = .Item("OrderedByStreet")
                txtOrderedByCity.Text = .Item("OrderedByCity")
                txtOrderedByState.Text = .Item("OrderedByState")
                txtOrderedByZip.Text = .Item("OrderedByZip")
                txtOrderedByCountry.Text = .Item("OrderedByCountry")

                'Entity - Shipper
                txtShipperName.Text = .Item("ShipperName")
                txtShipperStreet.Text = .Item("ShipperStreet")
                txtShipperCity.Text = .Item("ShipperCity")
                txtShipperState.Text = .Item("ShipperState")
                txtShipperZip.Text = .Item("ShipperZip")
                txtShipperCountry.Text = .Item("ShipperCountry")

                If .Item("ShipperTFConnector") <> "" Then

                    strTFConnectorName = .Item("ShipperTFConnector")
                    dtContacts = objTFConnectors.GetTFConnectorContact(pRequestSettings, _
                                pobjUser.CompanyID, pobjUser.SubscriberID, strTFConnectorName).Tables(0)
                    If dtContacts.Rows.Count > 0 Then
                        txtShipperContactCode.Text = dtContacts.Rows(0).Item("ContactCode")
                        txtShipperContactName.Text = dtContacts.Rows(0).Item("ContactName")
                    End If

                End If

                'Entity - Consignee
                txtConsigneeName.Text = .Item("ConsigneeName")
                txtConsigneeStreet.Text = .Item("ConsigneeStreet")
                txtConsigneeCity.Text = .Item("ConsigneeCity")
                txtConsigneeState.Text = .Item("ConsigneeState")
                txtConsigneeZip.Text = .Item("ConsigneeZip")
                txtConsigneeCountry.Text = .Item("ConsigneeCountry")

                If .Item("ConsigneeTFConnector") <> "" Then

                    strTFConnectorName = .Item("ConsigneeTFConnector")
                    dtContacts = objTFConnectors.GetTFConnectorContact(pRequestSettings, _
                                pobjUser.CompanyID, pobjUser.SubscriberID, strTFConnectorName).Tables(0)
                    If dtContacts.Rows.Count > 0 Then
                        txtConsigneeContactCode.Text = dtContacts.Rows(0).Item("ContactCode")
                        txtConsigneeContactName.Text = dtContacts.Rows(0).Item("ContactName")
                    End If

                End If

                txtOrderNumber.Text = .Item("OrderNumber")
                txtBOLNumber.Text = .Item("BOLNumber")

                'Contact
                txtOrderContactPersonName.Text = .Item("OrderContactPersonName")
                txtOrderContactPersonPhone.Text = .Item("OrderContactPersonPhone")

                'MOP
                txtMOP.Text = .Item("MethodOfPayment")

                'Miles
                tfdecMileage.Text = .Item("Mileage")

                'Comments
                txtComments.Text = .Item("Comments")

                'Pickup
                If Nz(.Item("PickupRequestedDateTimeInt"), Nothing) <> Nothing Then
                    txtPickupDate.Text = FormatDateTime(ConvertIntegerToDate(.Item("PickupRequestedDateTimeInt")), DateFormat.ShortDate)
                End If
                If Nz(.Item("PickupRequestedDateTimeTime")) <> "" Then
                    txtPickupDate.Text &= IIf(txtPickupDate.Text = "", "", " ") & .Item("PickupRequestedDateTimeTime")
                End If

                'Dropoff
                If Nz(.Item("DropoffRequestedDateTimeInt"), Nothing) <> Nothing Then
                    txtDropoffDate.Text = FormatDateTime(ConvertIntegerToDate(.Item("DropoffRequestedDateTimeInt")), DateFormat.ShortDate)
                End If
                If Nz(.Item("DropoffRequestedDateTimeTime")) <> "" Then
                    txtDropoffDate.Text &= IIf(txtDropoffDate.Text = "", "", " ") & .Item("DropoffRequestedDateTimeTime")
                End If

            End With

            ' The item table is copied so that dropping CustomerOrderID for display does not
            ' change the payload that Accept later edits.
            dsDisplayPayload = New DataSet
            dtDisplay = mobjDSPayload.Tables("CustomerOrderItems").Copy()
            dtDisplay.Columns.Remove("CustomerOrderID")
            dtDisplay.TableName = "Items"
            dsDisplayPayload.Tables.Add(dtDisplay)

            'Items
            grdItems.SetDataBinding(dsDisplayPayload, "Items")
            grdItems.ReadOnly = True

            ' Accept stays enabled only if no earlier step disabled it and the status is "NEW" in
            ' any letter case; Decline follows Accept exactly.
            lnkAccept.Enabled = lnkAccept.Enabled And (UCase(strMessageStatus) = "NEW")
            lnkDecline.Enabled = lnkAccept.Enabled

            'Add relation between Header and Item tables for tabbed control
            mobjDSPayload.Relations.Add(New DataRelation("CustomerOrdersToCustomerOrderItems", _
                        mobjDSPayload.Tables("CustomerOrders").Columns("CustomerOrderID"), _
                        mobjDSPayload.Tables("CustomerOrderItems").Columns("CustomerOrderID")))

        Catch ex As Exception
            'Show Error Message
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' dtContacts holds only the last connector lookup, so only that table is disposed
            ' here.
            If Not (dtContacts Is Nothing) Then dtContacts.Dispose()
            dtContacts = Nothing
            If Not (dsMessage Is Nothing) Then dsMessage.Dispose()
            dsMessage = Nothing
            If Not (dsDisplayPayload Is Nothing) Then dsDisplayPayload.Dispose()
            dsDisplayPayload = Nothing
            If Not dtDisplay Is Nothing Then dtDisplay.Dispose()
            dtDisplay = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Overridden with an empty body and no call to MyBase.OnResize, so the base-class resize
    ''' handling does not run for this form.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Clears Modified before the base closing logic runs, so frmTFBase sees the form as unmodified
    ''' whenever it is closed.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        Modified = False
        MyBase.OnClosing(e)

    End Sub

    ''' <summary>
    ''' Builds a status reply to the original sender in three datasets that share the schema read
    ''' from strPayload: a Messages header, a Recipients row and a MessagePayload row holding a
    ''' serialized StatusUpdate. It then clears Modified and disposes this form, and both Accept and
    ''' Decline reach this point.
    ''' </summary>
    Private Sub SendStatusUpdateMessage(ByVal strStatus As String)

        Dim objMessages As BridaLin.IMessageServer
        Dim dsMessageDefault As DataSet
        Dim dsMessage As DataSet
        Dim dsPayload As DataSet
        Dim drMessage As DataRow
        Dim dtMain As DataTable
        Dim strPayload As String

        Try

            objMessages = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))

            dsMessageDefault = New DataSet
            dsMessage = New DataSet
            dsPayload = New DataSet

            ' The wait cursor is restored in the Finally block whether or not building succeeds.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            objMessages = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))

            dsMessageDefault.ReadXmlSchema(New IO.StringReader(strPayload))
            dsPayload.ReadXmlSchema(New IO.StringReader(strPayload))
            dsMessage.ReadXmlSchema(New IO.StringReader(strPayload))

            'Add a Quote Message Header
            drMessage = dsMessageDefault.Tables("Messages").NewRow()
            ' The new message gets ID 0 in the header, recipient and payload rows alike.
            drMessage("MessageID") = 0
            drMessage("OriginCompanyID") = pobjUser.CompanyID
            drMessage("OriginSubscriberID") = pobjUser.SubscriberID
            drMessage("OriginUserName") = pobjUser.UserName
            drMessage("RequiresAcknowledgement") = 0
            drMessage("BroadcastType") = "U"
            dsMessageDefault.Tables("Messages").Rows.Add(drMessage)

            'Add a Quote Message Header
            drMessage = dsPayload.Tables("StatusUpdate").NewRow()
            ' For example, a load bid declined gives ObjectType "Load Bid" and Status "Declined".
            drMessage("ObjectType") = mstrBidType & " Bid"
            drMessage("Status") = strStatus
            drMessage("Note") = ""
            dsPayload.Tables("StatusUpdate").Rows.Add(drMessage)

            'Add Recipients
            drMessage = dsMessageDefault.Tables("Recipients").NewRow()
            ' The recipient is the cached sender of the received message, and the reference ID
            ' ties this reply to that message.
            drMessage("MessageRecipientID") = 0
            drMessage("MessageID") = 0
            drMessage("MessageReferenceID") = mintMessageReferenceID
            drMessage("RecipientCompanyID") = mintOriginCompanyID
            drMessage("RecipientSubscriberID") = mintOriginSubscriberID
            drMessage("RecipientSubscriberGroupID") = 0
            drMessage("RecipientSubscriberUserName") = mstrOriginUserName
            dsMessageDefault.Tables("Recipients").Rows.Add(drMessage)

            'Add Payload
            drMessage = dsMessage.Tables("MessagePayload").NewRow()
            drMessage("MessageID") = 0
            ' The status row travels as the XML text of dsPayload inside the message payload row.
            drMessage("Payload") = dsPayload.GetXml()
            dsMessage.Tables("MessagePayload").Rows.Add(drMessage)

            'Set Clean Flag
            Modified = False
            ' Disposes this form; Accept keeps using mobjDSPayload and Me after this call returns.
            Me.Dispose()

        Catch ex As Exception
            'Show Error Message
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            If Not (dsMessageDefault Is Nothing) Then dsMessageDefault.Dispose()
            dsMessageDefault = Nothing
            If Not (dsMessage Is Nothing) Then dsMessage.Dispose()
            dsMessage = Nothing
            drMessage = Nothing
            If Not (dtMain Is Nothing) Then dtMain.Dispose()
            dtMain = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation; answering No leaves everything unchanged, and Yes sends a "Declined"
    ''' status.
    ''' </summary>
    Private Sub lnkDecline_LinkClicked(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
            Handles lnkDecline.LinkClicked

        Try

            If MsgBox("Are you sure you want to decline bidding on this order?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            SendStatusUpdateMessage("Declined")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Fills in the payload so frmQuote can treat it as a new order, sends an "In Process" status,
    ''' saves the quote, records the message reference and a note event, and then shows the quote
    ''' modally.
    ''' </summary>
    Private Sub lnkAccept_LinkClicked(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles lnkAccept.LinkClicked

        Dim frm As frmQuote
        Dim objTFConnectors As BridaLin.ITFConnectors
        Dim objMessages As BridaLin.IMessageServer
        Dim objContacts As BridaLin.IContacts
        Dim objUtilities As BridaLin.ISystemUtilities
        Dim dsContacts As DataSet
        Dim intContactID As Integer
        Dim intCustomerOrderID As Integer

        Try

            'Get Remoting Objects
            objTFConnectors = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITFConnectors,BridaLin"))
            objMessages = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IMessageServer,BridaLin"))
            objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            objUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

            frm = New frmQuote()
            Dim strContactCode As String

            'Enhance the dataset
            With mobjDSPayload.Tables("CustomerOrders")
                ' Each column is added only when missing, so a second Accept on the same dataset
                ' does not fail with a duplicate column name.
                If .Columns("CustomerOrderStatusID") Is Nothing Then _
                        .Columns.Add("CustomerOrderStatusID", Type.GetType("System.Int32"))
                If .Columns("CustomerOrderStatusID") Is Nothing Then _
                        .Columns.Add("CustomerOrderStatusID", Type.GetType("System.Int32"))
                If .Columns("BillToContactID") Is Nothing Then _
                        .Columns.Add("BillToContactID", Type.GetType("System.Int32"))
                If .Columns("ShipperContactID") Is Nothing Then _
                        .Columns.Add("ShipperContactID", Type.GetType("System.Int32"))
                If .Columns("ConsigneeContactID") Is Nothing Then _
                        .Columns.Add("ConsigneeContactID", Type.GetType("System.Int32"))
                If .Columns("OrderContactID") Is Nothing Then _
                        .Columns.Add("OrderContactID", Type.GetType("System.Int32"))
                If .Columns("AgentContactID") Is Nothing Then _
                        .Columns.Add("AgentContactID", Type.GetType("System.Int32"))
                If .Columns("RateTypeID") Is Nothing Then _
                        .Columns.Add("RateTypeID", Type.GetType("System.Int32"))
                If .Columns("RateQuantity") Is Nothing Then _
                        .Columns.Add("RateQuantity", Type.GetType("System.Int32"))
                If .Columns("Rate") Is Nothing Then _
                        .Columns.Add("Rate", Type.GetType("System.Decimal"))
                If .Columns("MiscCharges") Is Nothing Then _
                        .Columns.Add("MiscCharges", Type.GetType("System.Decimal"))
                If .Columns("TotalQuoteAmount") Is Nothing Then _
                        .Columns.Add("TotalQuoteAmount", Type.GetType("System.Decimal"))
                If .Columns("ShipperContact") Is Nothing Then _
                        .Columns.Add("ShipperContact", Type.GetType("System.String"))
                If .Columns("ShipperContactPhone") Is Nothing Then _
                        .Columns.Add("ShipperContactPhone", Type.GetType("System.String"))
                If .Columns("ConsigneeContact") Is Nothing Then _
                        .Columns.Add("ConsigneeContact", Type.GetType("System.String"))
                If .Columns("ConsigneeContactPhone") Is Nothing Then _
                        .Columns.Add("ConsigneeContactPhone", Type.GetType("System.String"))
                If .Columns("TotalPallets") Is Nothing Then _
                        .Columns.Add("TotalPallets", Type.GetType("System.Decimal"))
                If .Columns("TotalPieces") Is Nothing Then _
                        .Columns.Add("TotalPieces", Type.GetType("System.Decimal"))
                If .Columns("TotalWeight") Is Nothing Then _
                        .Columns.Add("TotalWeight", Type.GetType("System.Decimal"))
                If .Columns("MessageReferenceID") Is Nothing Then _
                        .Columns.Add("MessageReferenceID", Type.GetType("System.Int32"))
            End With

            With mobjDSPayload.Tables("CustomerOrderItems")
                ' The item screen ID and item ID columns are added the same way, before the loop
                ' below fills them.
                If .Columns("CustomerOrderItemScreenID") Is Nothing Then _
                        .Columns.Add("CustomerOrderItemScreenID", Type.GetType("System.Int32"))
                If .Columns("CustomerOrderItemID") Is Nothing Then _
                        .Columns.Add("CustomerOrderItemID", Type.GetType("System.Int32"))
            End With

            'Set Quote Defaults in the dataset
            With mobjDSPayload.Tables("CustomerOrders").Rows(0)

                'Fill ID columns 
                strContactCode = txtShipperContactCode.Text
                If strContactCode <> "" Then
                    dsContacts = objContacts.GetContact(pRequestSettings, _
                            pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strContactCode)
                    If dsContacts.Tables(0).Rows.Count > 0 Then
                        intContactID = dsContacts.Tables(0).Rows(0).Item("ContactID")
                        .Item("ShipperContactID") = intContactID
                    End If
                End If
                strContactCode = txtConsigneeContactCode.Text
                If strContactCode <> "" Then
                    dsContacts = objContacts.GetContact(pRequestSettings, _
                            pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strContactCode)
                    If dsContacts.Tables(0).Rows.Count > 0 Then
                        intContactID = dsContacts.Tables(0).Rows(0).Item("ContactID")
                        .Item("ConsigneeContactID") = intContactID
                    End If
                End If
                strContactCode = txtOrderedByContactCode.Text
                If strContactCode <> "" Then
                    dsContacts = objContacts.GetContact(pRequestSettings, _
                            pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strContactCode)
                    If dsContacts.Tables(0).Rows.Count > 0 Then
                        intContactID = dsContacts.Tables(0).Rows(0).Item("ContactID")
                        ' The ordered-by contact fills both the order contact and the bill-to
                        ' contact.
                        .Item("OrderContactID") = intContactID
                        .Item("BillToContactID") = intContactID
                    End If
                End If

                ' Resets the order to ID 0 with status 1, with zero rates and charges and empty
                ' contact names and phones.
                .Item("CustomerOrderID") = 0
                .Item("CustomerOrderStatusID") = 1
                .Item("MessageReferenceID") = mintMessageReferenceID
                .Item("AgentContactID") = 0
                .Item("RateTypeID") = 0
                .Item("RateQuantity") = 0
                .Item("Rate") = 0
                .Item("MiscCharges") = 0
                .Item("TotalQuoteAmount") = 0

                .Item("ShipperContact") = ""
                .Item("ShipperContactPhone") = ""
                .Item("ConsigneeContact") = ""
                .Item("ConsigneeContactPhone") = ""

            End With

            Dim i As Integer

            ' Each item is reset to order ID 0 and item ID 0 and numbered on screen from 1, so
            ' three items get screen IDs 1, 2 and 3.
            For i = 0 To mobjDSPayload.Tables("CustomerOrderItems").Rows.Count - 1
                mobjDSPayload.Tables("CustomerOrderItems").Rows(i).Item("CustomerOrderID") = 0
                mobjDSPayload.Tables("CustomerOrderItems").Rows(i).Item("CustomerOrderItemScreenID") = i + 1
                mobjDSPayload.Tables("CustomerOrderItems").Rows(i).Item("CustomerOrderItemID") = 0
            Next

            ' The "In Process" status is built before the quote is saved, so it happens even if
            ' SaveQuote fails.
            SendStatusUpdateMessage("In Process")

            frm.SetQuoteDataSet(mobjDSPayload)
            frm.ReturnForm = Me
            With frm
                ' SaveQuote(False) returns the new order ID, which is then used to link the
                ' message reference as a "Customer Order" and to log a note event carrying the
                ' message ID.
                intCustomerOrderID = .SaveQuote(False)
                objMessages.StoreMessageReference(mintMessageReferenceID, pobjUser.SubscriberID, _
                    "Customer Order", intCustomerOrderID)
                objUtilities.AddNoteEvent(pRequestSettings, pobjUser.CompanyID, _
                            pobjUser.SubscriberID, intCustomerOrderID, "Customer Order", _
                            "Order imported from message.", mintMessageID, pobjUser.UserName)
                .ShowDialog()
            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The quote form is disposed after its dialog closes or after any error.
            If Not (frm Is Nothing) Then frm.Dispose()
            frm = Nothing
        End Try

    End Sub

End Class
