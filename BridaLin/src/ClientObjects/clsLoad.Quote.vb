' Turns a saved or new quote into a load by copying its data into the load dataset. It checks that
' neither the quote nor its source load order is already on a load, and renews or takes write
' locks. It then builds the first order from the quote row and copies the quote's items and
' accessorials under that order. Next it creates the pickup and dropoff stops and stamps them with
' the quote's agent and time windows. Last it creates a charge invoice, and then a cost invoice
' whose billing terms come from the accepted bid or from the quote. The screen IDs that each
' helper leaves on the class link these steps, so the stops must exist before the invoices are
' built, and the charge invoice's PRO number is passed to the cost invoice.
Imports BridaLin.Constants

Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

        ''' <summary>
        ''' Returns True when every step completes, and otherwise throws. The flags choose whether
        ''' the accepted bid's dates replace the quote's order dates, and whether the bid's billing
        ''' terms and charge lines are used for the cost invoice. The source load order's write lock
        ''' is always released in Finally, but rows already added to the load dataset stay there
        ''' when a later step throws.
        ''' </summary>
        Public Function AddQuoteToLoad(ByVal objQuote As clsQuote, _
                                        ByVal bUseAcceptedBidDates As Boolean, _
                                        ByVal bUseAcceptedBidTerms As Boolean) As Boolean

            Dim objCol As DataColumn
            Dim i As Integer
            Dim objOrderDR As DataRow
            Dim objOrderElementsDR As DataRow
            Dim sBilltoMOP As String
            Dim objItemsDR As DataRow
            Dim objServicesDR As DataRow
            Dim objInvoicesDR As DataRow
            Dim sChargeInvoicePRONumber As String
            Dim objSQL As ISystemUtilities
            Dim lWriteLockID As Long
            Dim dsTemp As DataSet
            Dim objContacts As IContacts
            Dim objChargeRows() As DataRow = Nothing
            Dim objSourceBidRows() As DataRow = Nothing
            Dim objBids As IBids
            Dim sCostContactPersonName As String
            Dim objContact As DataTable
            Dim dtContactPerson As DataTable
            Dim sCostContactPersonFax As String
            Dim sCostContactPhone As String
            Dim sCostContactEmail As String
            Dim objPickupDR As DataRow
            Dim objDropoffDR As DataRow
            Dim lSourceChargeContactID As Integer
            Dim lCostContactServiceID As Integer
            Dim lSourceLoadOrderID As Integer
            Dim objParentOrderDR As DataRow = Nothing
            Dim lChargeLoadOrderScreenID(0) As Integer
            Dim lCostLoadStopScreenIDs() As Integer
            Dim bUseBidTermsInsteadOfQuote As Boolean = False
            Dim dtBillToAddress As DataTable

            Try

                ' The quote is kept in the class field, and every read below goes through that
                ' field rather than through the parameter.
                mobjSourceQuote = objQuote

                ' Nz turns a DBNull LoadID into 0, so only a real link counts as "already added".
                ' The check runs before anything on the load is touched, so a rejected quote
                ' leaves the load unchanged.
                If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("LoadID"), 0) <> 0 Then
                    Throw New Exception("This quote has already been added to a load.")
                End If

                With mobjSourceQuote

                    ' Read before any change is made. A nonzero value means the quote came from an
                    ' existing load order: that order is fetched, checked and locked below, and it
                    ' supplies the source type and description of the new order.
                    lSourceLoadOrderID = clsStringFunctions.Nz(.QuoteDataRow.Item("LoadOrderID"), 0)

                    ' Only a quote that is not AddNew renews its write lock. The same rule is
                    ' applied to the load itself a few lines down.
                    If Not .AddNew Then
                        .RenewWriteLock()
                    End If

                End With

                With Me
                    ' A new load takes its type and agent defaults from the quote. An existing
                    ' load keeps its own header and only renews its lock.
                    If .AddNew Then
                        With .LoadDataRow
                            .Item("LoadTypeID") = mobjSourceQuote.QuoteDataRow("LoadTypeID")
                            .Item("LoadTypeDescription") = mobjSourceQuote.QuoteDataRow("LoadTypeDescription")
                            ' Status depends only on whether the quote names a cost agent. For
                            ' example, a DBNull CostAgentContactID becomes 0 and gives Available,
                            ' while 42 gives Assigned.
                            If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("CostAgentContactID"), 0) = 0 Then
                                .Item("LoadStatusID") = clsTFEnums.LoadStatusID.Available
                            Else
                                .Item("LoadStatusID") = clsTFEnums.LoadStatusID.Assigned
                            End If
                            .Item("DefaultAgentContactID") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("CostAgentContactID"), 0)
                            .Item("DefaultAgentContactCode") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("CostAgentContactCode"))
                            .Item("DefaultAgentContactName") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("CostAgentContactName"))
                            .Item("AssignedToSubscriberLoginID") = mobjSourceQuote.QuoteDataRow("AssignedToSubscriberLoginID")
                        End With
                    Else
                        .RenewWriteLock()
                    End If
                End With

                'now create the order(s) on the load.  there may be more than one.
                With mobjSourceQuote

                    'verify that the quote was assigned to a load order.  If so, then we need
                    'to change the load order into the new order
                    If lSourceLoadOrderID <> 0 Then
                        ' The parent order is fetched through the object activator, using the same
                        ' company, subscriber and request settings that every other service call
                        ' here uses.
                        dsTemp = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), ILoadOrders).GetLoadOrder(mRequestSettings, _
                                                           mobjUserInfo.CompanyID, _
                                                           mintSubscriberID, _
                                                           lSourceLoadOrderID)
                        ' An empty LoadOrders table means the ID on the quote no longer matches a
                        ' stored order, so the method stops before a lock is taken.
                        If dsTemp.Tables("LoadOrders").Rows.Count = 0 Then
                            Throw New Exception("Could not retrieve order from database.")
                        End If
                        ' This is the same rule that was applied to the quote, now at order level:
                        ' an order that already sits on a load cannot be added to a second one.
                        If clsStringFunctions.Nz(dsTemp.Tables("LoadOrders").Rows(0).Item("LoadID"), 0) <> 0 Then
                            Throw New Exception("This order has already been added to a load.")
                        End If
                        ' objParentOrderDR stays Nothing when lSourceLoadOrderID is 0. The column
                        ' loop below reads it only in the branches where lSourceLoadOrderID is
                        ' nonzero.
                        objParentOrderDR = dsTemp.Tables("LoadOrders").Rows(0)
                        ' objSQL is created only in this branch. Finally calls it only when
                        ' lWriteLockID is nonzero, and that value can only be set here.
                        objSQL = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)
                        ' The source load order stays locked while the load is built. A zero lock
                        ' ID aborts before any order row is added. The lock is released at the end
                        ' whether or not the load is completed.
                        lWriteLockID = objSQL.GetWriteLock(mRequestSettings, _
                                                           "Load Order", _
                                                           lSourceLoadOrderID, _
                                                           False, _
                                                           mobjUserInfo.UserName)
                        If lWriteLockID = 0 Then
                            Throw New Exception("Failed to get write lock for load order.")
                        End If
                    End If

                    'add the quote as the first order
                    objOrderDR = CreateNewOrderRow(0, "", "")
                    ' The order row is added to the load before its columns are filled. Its
                    ' LoadOrderScreenID is read straight away and becomes NewLoadOrderScreenID,
                    ' which keys the items, the accessorials and the charge invoice's order list.
                    AddOrderToLoad(objOrderDR)
                    Me.NewLoadOrderScreenID = clsStringFunctions.Nz(objOrderDR.Item("LoadOrderScreenID"), 0)

                    With objOrderDR
                        ' Each column of the order row is either skipped, set to a fixed value,
                        ' taken from the parent order, or copied from the quote row under the same
                        ' or a mapped name. Any column that no Case names must exist in the quote
                        ' row, or Item throws.
                        For Each objCol In .Table.Columns
                            Select Case objCol.ColumnName

                                Case "Modified"
                                    .Item(objCol.ColumnName) = False

                                Case "OrderSequence"
                                    ' The sequence number is the current LoadOrders row count,
                                    ' read after AddOrderToLoad has run for this order.
                                    .Item(objCol.ColumnName) = mobjDSLoad.Tables("LoadOrders").Rows.Count

                                ' A brand-new order is marked as a customer order. An order
                                ' converted from an existing load order keeps that order's source
                                ' type.
                                Case "OrderSourceTypeID"
                                    If lSourceLoadOrderID = 0 Then
                                        .Item(objCol.ColumnName) = clsTFEnums.OrderSourceTypeID.CustomerOrder
                                    Else
                                        .Item(objCol.ColumnName) = objParentOrderDR.Item(objCol.ColumnName)
                                    End If

                                Case "OrderSourceDescription"
                                    If lSourceLoadOrderID = 0 Then
                                        ' For example, CustomerOrderID 512 gives "Quote ID 512",
                                        ' and a DBNull ID gives "Quote ID 0".
                                        .Item(objCol.ColumnName) = "Quote ID " & _
                                                                    CStr(clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("CustomerOrderID"), 0))
                                    Else
                                        .Item(objCol.ColumnName) = objParentOrderDR.Item(objCol.ColumnName)
                                    End If

                                ' The screen ID was already set when the row was created and was
                                ' read into NewLoadOrderScreenID above. Overwriting it would break
                                ' the keys that the items, accessorials and invoice use.
                                Case "LoadOrderScreenID", "OrderShippingID"
                                    'do nothing

                                    '5/16/09 - this field is not needed here, it's computed in the DAL
                                    '          We just need to make sure that this spot in the row is skipped
                                Case "IsUS", "FreightAllowance", "ProductCostAmount", "ProductChargeAmount"
                                    'do nothing, but we don't overwrite it

                                    'outer loops should not need to have a bill of lading assigned to them
                                    'they should follow their parent
                                Case "ChargeBillOfLadingID", "CostBillOfLadingID", _
                                        "ChargeBillOfLadingTenderStatus", "CostBillOfLadingTenderStatus"

                                Case "PickupCount", "DropoffCount", "InvoiceCount"
                                    'these columns have been removed from the dataset
                                    .Item(objCol.ColumnName) = ""

                                Case "LoadOrderStatusID"
                                    ' The status is set only when the quote has no load order.
                                    ' Otherwise the column keeps whatever CreateNewOrderRow gave
                                    ' it.
                                    If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("LoadOrderID"), 0) = 0 Then
                                        .Item(objCol.ColumnName) = clsTFEnums.LoadOrderStatusID.Available
                                    End If

                                Case "LoadOrderStatus"
                                    If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("LoadOrderID"), 0) = 0 Then
                                        .Item(objCol.ColumnName) = "New"
                                    End If

                                ' The order's plain date columns map to differently named quote
                                ' columns, and the Int forms take the window's begin value.
                                Case "PickupRequestedDate"
                                    .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item("PickupRequestedDateTime")

                                Case "PickupRequestedDateInt"
                                    .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item("PickupRequestedDateTimeBeginInt")

                                Case "DropoffRequestedDate"
                                    .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item("DropoffRequestedDateTime")

                                Case "DropoffRequestedDateInt"
                                    .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item("DropoffRequestedDateTimeBeginInt")

                                Case "LoadOrderID"
                                    ' Nz turns a DBNull into 0, so a quote with no load order
                                    ' gives the row a zero LoadOrderID.
                                    .Item(objCol.ColumnName) = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName), 0)

                                Case "LoadID"
                                    ' The order row takes its LoadID from this load.
                                    .Item(objCol.ColumnName) = Me.LoadID

                                Case Else

                                    'check to see if this column starts with the term 'PickupRequested'. If so, then we need to replace
                                    'the 'PickupRequested' term with 'Shipper'. If we find this term, use the result of the analysis
                                    'instead of using the column name in the Load Order dataset.
                                    If objCol.ColumnName.StartsWith("PickupRequestedDateTime") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName)
                                    ElseIf objCol.ColumnName.StartsWith("DropoffRequestedDateTime") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName)
                                    ElseIf objCol.ColumnName.StartsWith("ParentPickupRequested") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName.Replace("ParentPickupRequested", "ParentShipper"))
                                    ElseIf objCol.ColumnName.StartsWith("PickupRequested") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName.Replace("PickupRequested", "Shipper"))
                                    ElseIf objCol.ColumnName.StartsWith("ParentPickupRequested") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName.Replace("ParentPickupRequested", "ParentShipper"))
                                    ElseIf objCol.ColumnName.StartsWith("DropoffRequested") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName.Replace("DropoffRequested", "Consignee"))
                                    ElseIf objCol.ColumnName.StartsWith("ParentDropoffRequested") Then
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName.Replace("ParentDropoffRequested", "ParentConsignee"))
                                    Else
                                        ' Every remaining column is copied from the quote column
                                        ' of the same name.
                                        .Item(objCol.ColumnName) = mobjSourceQuote.QuoteDataRow.Item(objCol.ColumnName)
                                    End If

                            End Select
                        Next
                    End With

                    'if we are to use the accepted bid dates, then we need to apply the bid dates
                    'to the order dates
                    If bUseAcceptedBidDates Then
                        With mobjSourceQuote.QuoteDataRow
                            ' The bid's windows apply only when there is a bid and its pickup
                            ' begin value is nonzero. All eight Int and Time columns are then
                            ' replaced together. The plain PickupRequestedDate and
                            ' DropoffRequestedDate keep the quote's values.
                            If clsStringFunctions.Nz(.Item("BidID"), 0) <> 0 AndAlso _
                                clsStringFunctions.Nz(.Item("BidPickupRequestedDateTimeBeginInt"), 0) <> 0 Then
                                objOrderDR.Item("PickupRequestedDateTimeBeginInt") = _
                                    .Item("BidPickupRequestedDateTimeBeginInt")
                                objOrderDR.Item("PickupRequestedDateTimeEndInt") = _
                                    .Item("BidPickupRequestedDateTimeEndInt")
                                objOrderDR.Item("DropoffRequestedDateTimeBeginInt") = _
                                    .Item("BidDropoffRequestedDateTimeBeginInt")
                                objOrderDR.Item("DropoffRequestedDateTimeEndInt") = _
                                    .Item("BidDropoffRequestedDateTimeEndInt")
                                objOrderDR.Item("PickupRequestedDateTimeBeginTime") = _
                                    .Item("BidPickupRequestedDateTimeBeginTime")
                                objOrderDR.Item("PickupRequestedDateTimeEndTime") = _
                                    .Item("BidPickupRequestedDateTimeEndTime")
                                objOrderDR.Item("DropoffRequestedDateTimeBeginTime") = _
                                    .Item("BidDropoffRequestedDateTimeBeginTime")
                                objOrderDR.Item("DropoffRequestedDateTimeEndTime") = _
                                    .Item("BidDropoffRequestedDateTimeEndTime")
                            End If
                        End With
                    End If

                    For Each objOrderElementsDR In _
                                mobjSourceQuote.QuoteDataSet.Tables("CustomerOrderItems").Rows
                        ' Reading a column of a deleted DataRow throws in ADO.NET, so rows the
                        ' quote marked deleted are passed over and never reach the load.
                        If objOrderElementsDR.RowState = DataRowState.Deleted Then Continue For

                        ' i is not reset before this loop starts, so the first live item gets
                        ' ItemSequence 1 and the next one 2. Deleted rows do not use up a number.
                        i += 1

                        'now add all of the related items
                        objItemsDR = CreateNewOrderItemRow(Me.NewLoadOrderScreenID)
                        With objItemsDR
                            ' The loop walks the load's item columns. Every column without its own
                            ' Case must also exist in CustomerOrderItems under the same name.
                            For Each objCol In mobjDSLoad.Tables("LoadOrderItems").Columns
                                Select Case objCol.ColumnName

                                    Case "LoadOrderID"
                                        ' The item takes the order row's LoadOrderID, which is 0
                                        ' for a quote that had no load order.
                                        .Item(objCol.ColumnName) = objOrderDR.Item("LoadOrderID")

                                    Case "LoadID"
                                        ' The item takes its LoadID from the first row of the
                                        ' Loads table.
                                        .Item(objCol.ColumnName) = mobjDSLoad.Tables("Loads").Rows(0).Item("LoadID")

                                    Case "ContractFAK", "BenchmarkFAK"
                                        ' Both FAK columns are filled from the same source, the
                                        ' item's freight class.
                                        .Item(objCol.ColumnName) = objOrderElementsDR.Item("FreightClass")

                                    Case "LoadOrderItemScreenID", _
                                            "LoadOrderScreenID", _
                                            "Modified", _
                                            "PickupCount", _
                                            "DropoffCount"
                                        'do nothing

                                    Case "ItemSequence"
                                        .Item(objCol.ColumnName) = i

                                    Case "LoadOrderItemID"
                                        ' Nz turns a DBNull item ID into 0.
                                        .Item(objCol.ColumnName) = _
                                            clsStringFunctions.Nz(objOrderElementsDR.Item(objCol.ColumnName), 0)

                                    Case Else
                                        .Item(objCol.ColumnName) = objOrderElementsDR.Item(objCol.ColumnName)
                                End Select
                            Next
                        End With
                        ' The item row joins the table only after every column has been set.
                        mobjDSLoad.Tables("LoadOrderItems").Rows.Add(objItemsDR)
                    Next

                    'now add all of the accessorials
                    For Each objOrderElementsDR In _
                                mobjSourceQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows
                        ' Deleted accessorial rows are skipped for the same reason as deleted
                        ' items.
                        If objOrderElementsDR.RowState = DataRowState.Deleted Then Continue For

                        i += 1

                        ' Accessorial rows hang off the same order screen ID as the items. All
                        ' columns except the keys are copied from the quote under the same names.
                        objServicesDR = CreateNewOrderAccessorialRow(Me.NewLoadOrderScreenID)
                        With objServicesDR
                            For Each objCol In mobjDSLoad.Tables("LoadOrderAccessorials").Columns
                                Select Case objCol.ColumnName

                                    Case "LoadOrderID"
                                        .Item(objCol.ColumnName) = objOrderDR.Item("LoadOrderID")

                                    Case "LoadOrderScreenID"
                                        'do nothing

                                    Case Else
                                        .Item(objCol.ColumnName) = objOrderElementsDR.Item(objCol.ColumnName)
                                End Select
                            Next
                        End With
                        ' The accessorial row is added only after its columns are filled, as with
                        ' the items.
                        mobjDSLoad.Tables("LoadOrderAccessorials").Rows.Add(objServicesDR)
                    Next

                    'now check the bid to see if we can get its agent contact person
                    objBids = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids)
                    ' The four contact strings start empty. When the quote has no cost agent they
                    ' stay empty, and empty values are written to both stops.
                    objContacts = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                    sCostContactPersonName = ""
                    sCostContactPhone = ""
                    sCostContactPersonFax = ""
                    sCostContactEmail = ""

                    'pretty convoluted, but these steps are being done here to use the agent contact person from the bid
                    'this was a customer requirement, otherwise we would just ignore the value when assigning to the load stops
                    If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0) <> 0 Then

                        'get the contact id from the bid first
                        If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("BidID"), 0) <> 0 Then
                            ' The bid can supply only the contact person's name. When the name
                            ' comes from the bid, phone and fax are filled from the agent's
                            ' contact record below, and email stays empty.
                            dsTemp = objBids.GetBid(mRequestSettings, _
                                                    mobjUserInfo.CompanyID, _
                                                    mintSubscriberID, _
                                                    mobjSourceQuote.QuoteDataRow.Item("BidID"))
                            ' The name is taken only when the bid lookup returns exactly one row.
                            If dsTemp.Tables(0).Rows.Count = 1 Then
                                sCostContactPersonName = clsStringFunctions.Nz(dsTemp.Tables(0).Rows(0).Item("AgentContactPersonName"))
                            End If
                        End If

                        ' The fallback runs when the bid gave no name. It reads the agent's
                        ' contact record and, if that record points to a contact person
                        ' (ContactPersonID above 0), takes all four values from that person.
                        If sCostContactPersonName = "" Then
                            'get name, phone, fax, email from contact person id (if set)
                            objContact = objContacts.GetContact(mRequestSettings, _
                                                                mobjUserInfo.CompanyID, _
                                                                mintSubscriberID, _
                                                                clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0), _
                                                                False).Tables(0)
                            ' The first row of the contact record is read here without a row count
                            ' check.
                            If clsStringFunctions.Nz(objContact.Rows(0).Item("ContactPersonID"), 0) > 0 Then
                                dtContactPerson = objContacts.GetContactPerson(mRequestSettings, _
                                                                               mobjUserInfo.CompanyID, _
                                                                               mintSubscriberID, _
                                                                               clsStringFunctions.Nz(objContact.Rows(0).Item("ContactPersonID"), 0)).Tables(0)
                                ' When the person lookup returns no rows, all four values stay
                                ' empty and the main contact fallbacks below apply.
                                If dtContactPerson.Rows.Count > 0 Then
                                    sCostContactPersonName = clsStringFunctions.Nz(dtContactPerson.Rows(0).Item("ContactPersonName"))
                                    sCostContactPhone = clsStringFunctions.Nz(dtContactPerson.Rows(0).Item("ContactPersonPhone"))
                                    sCostContactPersonFax = clsStringFunctions.Nz(dtContactPerson.Rows(0).Item("ContactPersonFax"))
                                    sCostContactEmail = clsStringFunctions.Nz(dtContactPerson.Rows(0).Item("ContactPersonEmail"))
                                End If
                            End If
                        End If

                        'get main contact phone and fax, only if the contact person did not specify them
                        If sCostContactPhone = "" Then
                            ' The contact's main phone is used only when no person phone was
                            ' found. The contact record is fetched again for this step.
                            objContact = objContacts.GetContact(mRequestSettings, _
                                                                mobjUserInfo.CompanyID, _
                                                                mintSubscriberID, _
                                                                clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0), _
                                                                False).Tables(0)
                            sCostContactPhone = clsStringFunctions.Nz(objContact.Rows(0).Item("ContactPhone"))
                        End If
                        If sCostContactPersonFax = "" Then
                            ' The fax follows the same fallback as the phone. Email has no
                            ' fallback and may stay empty.
                            objContact = objContacts.GetContact(mRequestSettings, _
                                                                mobjUserInfo.CompanyID, _
                                                                mintSubscriberID, _
                                                                clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0), _
                                                                False).Tables(0)
                            sCostContactPersonFax = clsStringFunctions.Nz(objContact.Rows(0).Item("ContactFax"))
                        End If

                    End If

                    'create pickup and dropoff stops for the 
                    'first order in the load

                    'pickup (should override bid)
                    Me.CreateStopsForLoadOrder(objOrderDR)
                    ' CreateStopsForLoadOrder sets the two new stop screen IDs, so these lookups
                    ' must come after it. Rows.Find needs LoadStops to have a primary key and
                    ' returns Nothing when no row matches.
                    objPickupDR = Me.LoadDataSet.Tables("LoadStops").Rows.Find(Me.NewPickupLoadStopScreenID)
                    objDropoffDR = Me.LoadDataSet.Tables("LoadStops").Rows.Find(Me.NewDropoffLoadStopScreenID)
                    ' The quote's agent values replace whatever the stop creation put on the
                    ' pickup stop. The contact strings worked out above are written here.
                    objPickupDR.Item("AgentContactID") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0)
                    objPickupDR.Item("ParentAgentContactID") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("ParentCostAgentContactID"), 0)
                    objPickupDR.Item("AgentContactCode") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactCode"))
                    objPickupDR.Item("AgentContactName") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactName"))
                    objPickupDR.Item("AgentContactPersonName") = sCostContactPersonName
                    objPickupDR.Item("AgentContactPersonPhone") = sCostContactPhone
                    objPickupDR.Item("AgentContactPersonFax") = sCostContactPersonFax
                    objPickupDR.Item("AgentContactPersonEmail") = sCostContactEmail
                    ' The pickup stop's open and close window is copied from the quote's pickup
                    ' columns in all three forms: value, Int and Time.
                    objPickupDR.Item("StopOpenTime") = mobjSourceQuote.QuoteDataRow.Item("PickupOpenTime")
                    objPickupDR.Item("StopOpenTimeInt") = mobjSourceQuote.QuoteDataRow.Item("PickupOpenTimeInt")
                    objPickupDR.Item("StopOpenTimeTime") = mobjSourceQuote.QuoteDataRow.Item("PickupOpenTimeTime")
                    objPickupDR.Item("StopCloseTime") = mobjSourceQuote.QuoteDataRow.Item("PickupCloseTime")
                    objPickupDR.Item("StopCloseTimeInt") = mobjSourceQuote.QuoteDataRow.Item("PickupCloseTimeInt")
                    objPickupDR.Item("StopCloseTimeTime") = mobjSourceQuote.QuoteDataRow.Item("PickupCloseTimeTime")

                    'dropoff (should override bid)
                    objDropoffDR.Item("AgentContactID") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactID"), 0)
                    objDropoffDR.Item("ParentAgentContactID") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("ParentCostAgentContactID"), 0)
                    objDropoffDR.Item("AgentContactCode") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactCode"))
                    objDropoffDR.Item("AgentContactName") = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactName"))
                    objDropoffDR.Item("AgentContactPersonName") = sCostContactPersonName
                    objDropoffDR.Item("AgentContactPersonPhone") = sCostContactPhone
                    objDropoffDR.Item("AgentContactPersonFax") = sCostContactPersonFax
                    objDropoffDR.Item("AgentContactPersonEmail") = sCostContactEmail
                    ' The dropoff stop's window comes from the quote's dropoff columns in the same
                    ' three forms.
                    objDropoffDR.Item("StopOpenTime") = mobjSourceQuote.QuoteDataRow.Item("DropoffOpenTime")
                    objDropoffDR.Item("StopOpenTimeInt") = mobjSourceQuote.QuoteDataRow.Item("DropoffOpenTimeInt")
                    objDropoffDR.Item("StopOpenTimeTime") = mobjSourceQuote.QuoteDataRow.Item("DropoffOpenTimeTime")
                    objDropoffDR.Item("StopCloseTime") = mobjSourceQuote.QuoteDataRow.Item("DropoffCloseTime")
                    objDropoffDR.Item("StopCloseTimeInt") = mobjSourceQuote.QuoteDataRow.Item("DropoffCloseTimeInt")
                    objDropoffDR.Item("StopCloseTimeTime") = mobjSourceQuote.QuoteDataRow.Item("DropoffCloseTimeTime")

                    'now, create the client invoice
                    lSourceChargeContactID = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("BillToContactID"), 0)
                    ' The PRO number stays empty when no charge invoice is made, and that empty
                    ' value is what the cost invoice then receives.
                    sChargeInvoicePRONumber = ""

                    ' A charge invoice is created only when the quote has charge lines and is not
                    ' route-only. Otherwise sChargeInvoicePRONumber stays "".
                    If mobjSourceQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Count > 0 And _
                                mobjSourceQuote.QuoteDataRow.Item("LoadTypeID") <> clsTFEnums.LoadTypeID.RouteOnly Then

                        ' The charge invoice's method of payment is taken from the quote.
                        sBilltoMOP = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow("MethodOfPayment"))

                        ' Select with an empty filter returns the table's current rows, so rows
                        ' marked deleted are left out of the charge lines.
                        objChargeRows = mobjSourceQuote.QuoteDataSet.Tables("CustomerOrderCharges").Select("")

                        ' The service ID depends on the load type. Brokerage, Dedicated and both
                        ' route-and-pay types must have a bill-as service. Every other type must
                        ' have a carrier service. A zero ID stops the whole conversion with a
                        ' message that names the missing field.
                        If clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("LoadTypeID"), 0) = _
                                    clsTFEnums.LoadTypeID.Brokerage Or _
                            clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("LoadTypeID"), 0) = _
                                    clsTFEnums.LoadTypeID.Dedicated Or _
                            clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("LoadTypeID"), 0) = _
                                    clsTFEnums.LoadTypeID.RouteAndPayBill Or _
                            clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("LoadTypeID"), 0) = _
                                    clsTFEnums.LoadTypeID.RouteAndPayQuote Then

                            lCostContactServiceID = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("ChargeAgentContactServiceID"), 0)
                            If lCostContactServiceID = 0 Then
                                Throw New Exception("The 'bill as service' has not been specified on this quote.")
                            End If

                        Else
                            lCostContactServiceID = clsStringFunctions.Nz(mobjSourceQuote.QuoteDataRow.Item("CostAgentContactServiceID"), 0)
                            If lCostContactServiceID = 0 Then
                                Throw New Exception("The 'carrier service' has not been specified on this quote.")
                            End If

                        End If

                        ' The single-element array holds the new order's screen ID, so the charge
                        ' invoice covers only this order.
                        lChargeLoadOrderScreenID(0) = Me.NewLoadOrderScreenID
                        ' The invoice date is the pickup stop's begin value, which Nz turns into 0
                        ' when it is DBNull.
                        Me.NewChargeLoadInvoiceScreenID = _
                                    Me.CreateChargeInvoice(0, lSourceChargeContactID, lCostContactServiceID, _
                                                            lChargeLoadOrderScreenID, _
                                                            clsStringFunctions.Nz(objPickupDR.Item("PickupOrDropoffDateTimeBeginInt"), 0), _
                                                            sBilltoMOP, _
                                                            objChargeRows, 0)
                        ' The PRO number is read back from the new invoice row and passed to the
                        ' cost invoice below.
                        objInvoicesDR = mobjDSLoad.Tables("LoadInvoices").Rows.Find(Me.NewChargeLoadInvoiceScreenID)
                        sChargeInvoicePRONumber = objInvoicesDR.Item("PRONumber").ToString
                    End If

                    'create the carrier invoice here
                    With mobjSourceQuote.QuoteDataRow
                        ' No cost invoice is created for Dedicated loads. Every other load type
                        ' gets one.
                        If clsStringFunctions.Nz(.Item("LoadTypeID"), 0) <> clsTFEnums.LoadTypeID.Dedicated Then

                            'if the quote has a carrier (non-route), then we need to 
                            'update the load order and invoice to mirror this
                            bUseBidTermsInsteadOfQuote = False
                            objSourceBidRows = Nothing
                            'first see if the accepted bid should be used
                            If bUseAcceptedBidTerms AndAlso clsStringFunctions.Nz(.Item("BidID"), 0) > 0 Then
                                ' Bid terms are used only when the caller asks for them and the
                                ' quote has a bid. The bid's charge lines are used even when the
                                ' bid has no bill-to. A nonzero bid bill-to also replaces the
                                ' contact and the method of payment.
                                dsTemp = objBids.GetBid(mRequestSettings, _
                                                        mobjUserInfo.CompanyID, _
                                                        mintSubscriberID, _
                                                        clsStringFunctions.Nz(.Item("BidID"), 0))
                                ' A bid ID that returns no bid row stops the conversion.
                                If dsTemp.Tables(0).Rows.Count = 0 Then
                                    Throw New Exception("Accepted bid not found in database.")
                                End If

                                ' The bid's charge lines go to the cost invoice in place of the
                                ' quote's.
                                objSourceBidRows = dsTemp.Tables("BidCharges").Select("")

                                If clsStringFunctions.Nz(dsTemp.Tables("Bids").Rows(0).Item("BillToContactID"), 0) <> 0 Then
                                    lSourceChargeContactID = dsTemp.Tables("Bids").Rows(0).Item("BillToContactID")
                                    sBilltoMOP = dsTemp.Tables("Bids").Rows(0).Item("MethodOfPayment").ToString
                                    bUseBidTermsInsteadOfQuote = True
                                End If
                            End If

                            'if we didn't use the accepted bid's terms, then use the quote's terms
                            If Not bUseBidTermsInsteadOfQuote Then
                                If clsStringFunctions.Nz(.Item("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteOnly Or _
                                    clsStringFunctions.Nz(.Item("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayBill Or _
                                    clsStringFunctions.Nz(.Item("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayQuote Then
                                    sBilltoMOP = clsStringFunctions.Nz(.Item("MethodOfPayment"))
                                Else
                                    lSourceChargeContactID = clsStringFunctions.Nz(.Item("ChargeAgentContactID"), 0)
                                    If lSourceChargeContactID = 0 Then
                                        sBilltoMOP = "3P"
                                    ElseIf lSourceChargeContactID = clsStringFunctions.Nz(.Item("ShipperContactID"), 0) Or _
                                            lSourceChargeContactID = clsStringFunctions.Nz(.Item("ParentShipperContactID"), 0) Then
                                        sBilltoMOP = "PPD"
                                    ElseIf lSourceChargeContactID = clsStringFunctions.Nz(.Item("ConsigneeContactID"), 0) Or _
                                            lSourceChargeContactID = clsStringFunctions.Nz(.Item("ParentConsigneeContactID"), 0) Then
                                        sBilltoMOP = "COL"
                                    Else
                                        sBilltoMOP = "3P"
                                    End If

                                End If

                            End If


                            ' The cost invoice covers both stops of this order, pickup first and
                            ' dropoff second.
                            ReDim lCostLoadStopScreenIDs(1)
                            lCostLoadStopScreenIDs(0) = Me.NewPickupLoadStopScreenID
                            lCostLoadStopScreenIDs(1) = Me.NewDropoffLoadStopScreenID

                            ' When bid terms were not used, objSourceBidRows is Nothing. The bid
                            ' ID goes through Nz, so it is 0 when there is no bid. The PRO number
                            ' is empty when no charge invoice was created.
                            Me.NewCostLoadInvoiceScreenID = Me.CreateCostInvoice(lSourceChargeContactID, _
                                                                        clsStringFunctions.Nz(.Item("CostAgentContactServiceID"), 0), _
                                                                        lCostLoadStopScreenIDs, _
                                                                        clsStringFunctions.Nz(objPickupDR.Item("PickupOrDropoffDateTimeBeginInt"), 0), _
                                                                        sBilltoMOP, _
                                                                        objSourceBidRows, clsStringFunctions.Nz(.Item("BidID"), 0), _
                                                                        sChargeInvoicePRONumber, False)

                            'set a few column values after the line is created
                            objInvoicesDR = mobjDSLoad.Tables("LoadInvoices").Rows.Find(Me.NewCostLoadInvoiceScreenID)
                            ' Mileage and the import, export or domestic flag are copied from the
                            ' quote onto the new cost invoice after it is created.
                            objInvoicesDR.Item("BillableMileage") = mobjSourceQuote.QuoteDataRow("Mileage")
                            objInvoicesDR.Item("ImportExportDomestic") = mobjSourceQuote.QuoteDataRow("ImportExportDomestic")

                            'only assign carrier rate base if a bid was accepted
                            'if a bid is not accepted, it's possible that the terms changed from the quoting screen
                            'in which case we don't want this stuff there
                            If clsStringFunctions.Nz(.Item("BidID"), 0) > 0 Then
                                ' When bid terms were used, dsTemp still holds the bid fetched
                                ' above. Otherwise the bid is fetched here, so dsTemp always holds
                                ' this bid before its Bids row is read.
                                If objSourceBidRows Is Nothing Then
                                    dsTemp = objBids.GetBid(mRequestSettings, _
                                                            mobjUserInfo.CompanyID, _
                                                            mintSubscriberID, _
                                                            clsStringFunctions.Nz(.Item("BidID"), 0))
                                End If

                                ' The cost invoice row is looked up again by its screen ID before
                                ' the bid fields are written.
                                objInvoicesDR = mobjDSLoad.Tables("LoadInvoices").Rows.Find(Me.NewCostLoadInvoiceScreenID)

                                ' The rate base and carrier details are copied as they stand from
                                ' the bid's single row.
                                objInvoicesDR.Item("RateBaseDescription") = dsTemp.Tables("Bids").Rows(0).Item("RateBaseDescription")
                                objInvoicesDR.Item("RateBaseUserName") = dsTemp.Tables("Bids").Rows(0).Item("RateBaseUserName")
                                objInvoicesDR.Item("RateBasePassword") = dsTemp.Tables("Bids").Rows(0).Item("RateBasePassword")
                                objInvoicesDR.Item("RateBaseAccountNumber") = dsTemp.Tables("Bids").Rows(0).Item("RateBaseAccountNumber")
                                objInvoicesDR.Item("RateBaseAccessKey") = dsTemp.Tables("Bids").Rows(0).Item("RateBaseAccessKey")
                                objInvoicesDR.Item("RateReferenceNumber") = dsTemp.Tables("Bids").Rows(0).Item("RateReferenceNumber")
                                objInvoicesDR.Item("ServiceGuideTransitDays") = dsTemp.Tables("Bids").Rows(0).Item("ServiceGuideTransitDays")
                                objInvoicesDR.Item("CarrierSCAC") = dsTemp.Tables("Bids").Rows(0).Item("CarrierSCAC")
                                objInvoicesDR.Item("CarrierName") = dsTemp.Tables("Bids").Rows(0).Item("CarrierName")
                                objInvoicesDR.Item("CarrierServiceDescription") = dsTemp.Tables("Bids").Rows(0).Item("CarrierServiceDescription")
                                ' The agent counts as the carrier when the bid names no carrier or
                                ' names the cost agent itself. For example, CarrierName "" gives
                                ' True, and a carrier name that differs from CostAgentContactName
                                ' gives False.
                                If dsTemp.Tables("Bids").Rows(0).Item("CarrierName").ToString = "" Or dsTemp.Tables("Bids").Rows(0).Item("CarrierName").ToString = .Item("CostAgentContactName").ToString Then
                                    objInvoicesDR.Item("AgentIsCarrier") = True
                                Else
                                    objInvoicesDR.Item("AgentIsCarrier") = False
                                End If
                                objInvoicesDR.Item("RateProfilePricingID") = dsTemp.Tables("Bids").Rows(0).Item("RateProfilePricingID")
                                ' A bid bill-to replaces the contact used in the rate profile
                                ' lookup below. The bid's address is copied only when its
                                ' BillToName is not null.
                                If clsStringFunctions.Nz(dsTemp.Tables("Bids").Rows(0).Item("BillToContactID"), 0) <> 0 Then
                                    lSourceChargeContactID = Convert.ToInt32(dsTemp.Tables("Bids").Rows(0).Item("BillToContactID"))

                                    'if the accepted bid contains a specific bill to address, then use it on the invoice
                                    If Not IsDBNull(dsTemp.Tables("Bids").Rows(0).Item("BillToName")) Then
                                        objInvoicesDR.Item("BillToName") = dsTemp.Tables("Bids").Rows(0).Item("BillToName")
                                        objInvoicesDR.Item("BillToStreet") = dsTemp.Tables("Bids").Rows(0).Item("BillToStreet")
                                        objInvoicesDR.Item("BillToCity") = dsTemp.Tables("Bids").Rows(0).Item("BillToCity")
                                        objInvoicesDR.Item("BillToState") = dsTemp.Tables("Bids").Rows(0).Item("BillToState")
                                        objInvoicesDR.Item("BillToZip") = dsTemp.Tables("Bids").Rows(0).Item("BillToZip")
                                        objInvoicesDR.Item("BillToCountry") = dsTemp.Tables("Bids").Rows(0).Item("BillToCountry")
                                    End If
                                End If

                                'check rate profile to see if it has a bill to address
                                If clsStringFunctions.Nz(objInvoicesDR.Item("RateProfilePricingID"), 0) <> 0 Then
                                    ' The rate profile's bill-to address is looked up for the
                                    ' current bill-to contact. An address from the profile is
                                    ' applied after the bid's and so replaces it, but only when
                                    ' exactly one row comes back.
                                    dtBillToAddress = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfilePricingBillToAddress(mRequestSettings, _
                                                                                                        mobjUserInfo.CompanyID, _
                                                                                                        mintSubscriberID, _
                                                                                                        objInvoicesDR.Item("RateProfilePricingID"), _
                                                                                                        lSourceChargeContactID, _
                                                                                                        mobjUserInfo.UserName).Tables(0)
                                    If dtBillToAddress.Rows.Count = 1 Then
                                        objInvoicesDR.Item("BillToName") = dtBillToAddress.Rows(0).Item("BillToName")
                                        objInvoicesDR.Item("BillToStreet") = dtBillToAddress.Rows(0).Item("BillToStreet")
                                        objInvoicesDR.Item("BillToCity") = dtBillToAddress.Rows(0).Item("BillToCity")
                                        objInvoicesDR.Item("BillToState") = dtBillToAddress.Rows(0).Item("BillToState")
                                        objInvoicesDR.Item("BillToZip") = dtBillToAddress.Rows(0).Item("BillToZip")
                                        objInvoicesDR.Item("BillToCountry") = dtBillToAddress.Rows(0).Item("BillToCountry")
                                        ' ToString turns a DBNull into an empty string, so these
                                        ' four fields are never left null by this copy.
                                        objInvoicesDR.Item("BillToPhone") = dtBillToAddress.Rows(0).Item("BillToPhone").ToString
                                        objInvoicesDR.Item("BillToFax") = dtBillToAddress.Rows(0).Item("BillToFax").ToString
                                        objInvoicesDR.Item("BillToAttention") = dtBillToAddress.Rows(0).Item("BillToAttention").ToString
                                        objInvoicesDR.Item("BillToEmail") = dtBillToAddress.Rows(0).Item("BillToEmail").ToString
                                    End If
                                End If

                            End If

                        End If

                    End With

                    ' Load totals are recalculated only after every order, item, accessorial, stop
                    ' and invoice row has been added.
                    SyncLoadTotals(False)

                    Return True

                End With

            Catch ex As Exception
                Throw ex
            Finally
                ' Finally runs after both success and failure. Releasing the write lock is the
                ' only step here whose effect reaches beyond this method.
                objContacts = Nothing
                If Not objCol Is Nothing Then
                    objCol.Dispose()
                End If
                objOrderElementsDR = Nothing
                objItemsDR = Nothing
                'release the write lock on the load order, if set
                If lWriteLockID <> 0 Then
                    ' The lock taken on the source load order is released whether the load was
                    ' built or not. When no lock was taken, lWriteLockID is 0 and this call is
                    ' skipped.
                    objSQL.ReleaseWriteLock(mRequestSettings, lWriteLockID, False)
                End If
                objSQL = Nothing
                objOrderDR = Nothing
                objBids = Nothing
                If Not objContact Is Nothing Then
                    objContact.Dispose()
                End If
                If Not dtContactPerson Is Nothing Then
                    dtContactPerson.Dispose()
                End If
                objPickupDR = Nothing
                objChargeRows = Nothing
                ' The last DataSet that was fetched is disposed, whether it came from the order,
                ' bid or contact lookups.
                If Not dsTemp Is Nothing Then
                    dsTemp.Dispose()
                End If
                objParentOrderDR = Nothing
                If Not dtBillToAddress Is Nothing Then
                    dtBillToAddress.Dispose()
                End If
            End Try


        End Function


    End Class
End Namespace
