' Turns one stored web quote into a new order on the load this object holds, copying its route, up
' to five freight items, accessorial codes and billing choice into the load dataset. The quote row
' comes from the web-users service and the bill-to contact from the contacts service. Both then
' pass through this class's own row builders: order, items, stops, cost invoice, accessorials and
' finally the totals. The order of steps matters. Items and accessorials are keyed on
' NewLoadOrderScreenID, read after the order is added. Stop contacts and the cost invoice are set
' only after the stops exist.
Namespace ClientObjects
Partial Public Class clsLoad
    Inherits clsClientObject

    ''' <summary>
    ''' Returns True when every step succeeds and otherwise ends in an exception, never False. Each
    ''' item copies LoadID from the first row of the "Loads" table, so the load must already have
    ''' that row.
    ''' </summary>
    Public Function AddWebQuoteToLoad(ByVal intWebQuoteID As Integer) As Boolean
        Dim objWebUsers As IWebUsers
        Dim objContacts As IContacts
        Dim dsWebQuote As DataSet
        Dim drTemp, drLoadOrder As DataRow
        Dim drLoadOrderItem As DataRow
        Dim intContactID As Integer
        Dim strContactCode As String
        Dim strContactName As String
        Dim arrDimensions() As String
        Dim intCount, intLoadTypeID, intPrimaryContactID, intBillToContactID As Integer

        Try


            ' Both services are resolved by type name through the activator, so a name it cannot
            ' resolve fails here, before the load dataset is touched.
            objWebUsers = DirectCast(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin")), IWebUsers)
            objContacts = DirectCast(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

            ' Only the first row of the first table is used as the quote, and an empty result
            ' stops the method before any order row is created.
            dsWebQuote = objWebUsers.GetWebQuote(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intWebQuoteID, mobjUserInfo.UserName)

            If dsWebQuote.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Web quote could not be found in underlying dataset.")
            End If

            drTemp = dsWebQuote.Tables(0).Rows(0)


            ' These three columns are converted without null handling, so a DBNull in any of them
            ' throws here.
            intLoadTypeID = Convert.ToInt32(drTemp("LoadTypeID"))
            intPrimaryContactID = Convert.ToInt32(drTemp("BillAsContactID"))
            intBillToContactID = Convert.ToInt32(drTemp("BillToContactID"))

            Dim dsContact As DataSet = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intBillToContactID, False)

            If dsContact.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Bill to contact not found")
            End If

            Dim drContact As DataRow = dsContact.Tables("Contacts").Rows(0)
            intContactID = CType(drContact("ContactID"), Integer)
            strContactCode = CType(drContact("ContactCode"), String)
            strContactName = CType(drContact("ContactName"), String)

            ' The order's customer is always the bill-to contact read above, even when load type 1
            ' later moves billing to the bill-as contact.
            drLoadOrder = CreateNewOrderRow(intContactID, strContactCode, strContactName)

            AddOrderToLoad(drLoadOrder)
            ' Items and accessorials below are keyed on this screen ID, so it must be read after
            ' AddOrderToLoad. A null value becomes 0.
            NewLoadOrderScreenID = clsStringFunctions.Nz(drLoadOrder("LoadOrderScreenID"), 0)

            'Add the items to the new order.
            With drLoadOrder
                .Item("PickupRequestedZip") = drTemp("OriginZip")
                .Item("DropoffRequestedZip") = drTemp("DestinationZip")
                ' Begin and end both take the single quote date, so the requested pickup window
                ' has zero width.
                .Item("PickupRequestedDateTimeBegin") = drTemp("PickupOrDropoffDate")
                .Item("PickupRequestedDateTimeEnd") = drTemp("PickupOrDropoffDate")
                .Item("PickupRequestedCity") = drTemp("OriginCity")
                .Item("PickupRequestedState") = drTemp("OriginState")
                .Item("PickupRequestedCountry") = drTemp("OriginCountry")
                .Item("PickupRequestedAirportCode") = drTemp("OriginAirportCode")
                .Item("DropoffRequestedCity") = drTemp("DestinationCity")
                .Item("DropoffRequestedState") = drTemp("DestinationState")
                .Item("DropoffRequestedCountry") = drTemp("DestinationCountry")
                .Item("DropoffRequestedAirportCode") = drTemp("DestinationAirportCode")


                ' The quote has five fixed item slots. A slot becomes an order item when its
                ' freight class or its actual weight is nonzero after Nz maps nulls to 0. For
                ' example, class 0 with weight 500 still creates an item, while class 0 with a
                ' null weight does not.
                If clsStringFunctions.Nz(drTemp("Item1FreightClass"), 0) <> 0 Or clsStringFunctions.Nz(drTemp("Item1ActualWeight"), 0) <> 0 Then
                    drLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    With drLoadOrderItem
                        .Item("LoadOrderID") = drLoadOrder("LoadOrderID")
                        .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")

                        .Item("FreightClass") = clsStringFunctions.Nz(drTemp("Item1FreightClass"), 0)
                        ' Every quoted item is typed as pallets, and the quote's quantity is
                        ' stored as the pallet count.
                        .Item("PackageType") = "Pallet"
                        .Item("ActualWeight") = clsStringFunctions.Nz(drTemp("Item1ActualWeight"), 0)
                        .Item("Pallets") = clsStringFunctions.Nz(drTemp("Item1Quantity"), 0)
                        ' Dimensions are expected as length, width and height joined by "x", so
                        ' "48x40x36" gives 48, 40 and 36. Any other number of parts, such as
                        ' "48x40" or an empty value, leaves all three columns unset. A part that
                        ' is not a whole number, such as "48.5", throws.
                        arrDimensions = drTemp("Item1Dimensions").ToString.Split("x"c)

                        If arrDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(arrDimensions(0))
                            .Item("Width") = Convert.ToInt32(arrDimensions(1))
                            .Item("Height") = Convert.ToInt32(arrDimensions(2))
                        End If

                    End With

                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(drLoadOrderItem)

                End If

                ' Slots two to five repeat the first slot's rules with their own columns, so a
                ' change to one slot has to be copied to all five.
                If clsStringFunctions.Nz(drTemp("Item2FreightClass"), 0) <> 0 Or clsStringFunctions.Nz(drTemp("Item2ActualWeight"), 0) <> 0 Then
                    drLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    With drLoadOrderItem
                        .Item("LoadOrderID") = drLoadOrder("LoadOrderID")
                        .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")
                        .Item("FreightClass") = clsStringFunctions.Nz(drTemp("Item2FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("ActualWeight") = clsStringFunctions.Nz(drTemp("Item2ActualWeight"), 0)
                        .Item("Pallets") = clsStringFunctions.Nz(drTemp("Item2Quantity"), 0)
                        arrDimensions = drTemp("Item2Dimensions").ToString.Split("x"c)
                        If arrDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(arrDimensions(0))
                            .Item("Width") = Convert.ToInt32(arrDimensions(1))
                            .Item("Height") = Convert.ToInt32(arrDimensions(2))
                        End If
                    End With
                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(drLoadOrderItem)
                End If

                'Third Item possible.
                If clsStringFunctions.Nz(drTemp("Item3FreightClass"), 0) <> 0 Or clsStringFunctions.Nz(drTemp("Item3ActualWeight"), 0) <> 0 Then
                    drLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    With drLoadOrderItem
                        .Item("LoadOrderID") = drLoadOrder("LoadOrderID")
                        .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")
                        .Item("FreightClass") = clsStringFunctions.Nz(drTemp("Item3FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("ActualWeight") = clsStringFunctions.Nz(drTemp("Item3ActualWeight"), 0)
                        .Item("Pallets") = clsStringFunctions.Nz(drTemp("Item3Quantity"), 0)
                        arrDimensions = drTemp("Item3Dimensions").ToString.Split("x"c)
                        If arrDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(arrDimensions(0))
                            .Item("Width") = Convert.ToInt32(arrDimensions(1))
                            .Item("Height") = Convert.ToInt32(arrDimensions(2))
                        End If
                    End With
                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(drLoadOrderItem)
                End If

                'Fourth Item possible.
                If clsStringFunctions.Nz(drTemp("Item4FreightClass"), 0) <> 0 Or clsStringFunctions.Nz(drTemp("Item4ActualWeight"), 0) <> 0 Then
                    drLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    With drLoadOrderItem
                        .Item("LoadOrderID") = drLoadOrder("LoadOrderID")
                        .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")
                        .Item("FreightClass") = clsStringFunctions.Nz(drTemp("Item4FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("ActualWeight") = clsStringFunctions.Nz(drTemp("Item4ActualWeight"), 0)
                        .Item("Pallets") = clsStringFunctions.Nz(drTemp("Item4Quantity"), 0)
                        arrDimensions = drTemp("Item4Dimensions").ToString.Split("x"c)
                        If arrDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(arrDimensions(0))
                            .Item("Width") = Convert.ToInt32(arrDimensions(1))
                            .Item("Height") = Convert.ToInt32(arrDimensions(2))
                        End If
                    End With
                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(drLoadOrderItem)
                End If

                'Fifth Item possible.
                If clsStringFunctions.Nz(drTemp("Item5FreightClass"), 0) <> 0 Or clsStringFunctions.Nz(drTemp("Item5ActualWeight"), 0) <> 0 Then
                    drLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    With drLoadOrderItem
                        .Item("LoadOrderID") = drLoadOrder("LoadOrderID")
                        .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")
                        .Item("FreightClass") = clsStringFunctions.Nz(drTemp("Item5FreightClass"), 0)
                        .Item("PackageType") = "Pallet"
                        .Item("ActualWeight") = clsStringFunctions.Nz(drTemp("Item5ActualWeight"), 0)
                        .Item("Pallets") = clsStringFunctions.Nz(drTemp("Item5Quantity"), 0)
                        arrDimensions = drTemp("Item5Dimensions").ToString.Split("x"c)
                        If arrDimensions.Length = 3 Then
                            .Item("Length") = Convert.ToInt32(arrDimensions(0))
                            .Item("Width") = Convert.ToInt32(arrDimensions(1))
                            .Item("Height") = Convert.ToInt32(arrDimensions(2))
                        End If
                    End With
                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(drLoadOrderItem)
                End If

            End With

            ' The lookups below find the new pickup and dropoff stops by the screen IDs available
            ' after this call. If Find returns nothing, the contact checks that follow fail on a
            ' null row.
            CreateStopsForLoadOrder(drLoadOrder)

            Dim drPickup As DataRow = LoadDataSet.Tables("LoadStops").Rows.Find(NewPickupLoadStopScreenID)
            Dim drDeliver As DataRow = LoadDataSet.Tables("LoadStops").Rows.Find(NewDropoffLoadStopScreenID)
            Dim strMethodOfPayment As String = clsStringFunctions.Nz(drTemp("MethodOfPayment"))
            Dim blnIsDirect As Boolean = clsStringFunctions.Nz(drTemp("IsDirect"), True)

            ' The payment method decides which stop receives the bill-to contact. "PPD" fills the
            ' pickup stop, "COL" fills the delivery stop, and any other value changes neither. A
            ' stop that already has a nonzero contact keeps it.
            If strMethodOfPayment = "PPD" Then
                If clsStringFunctions.Nz(drPickup("StopContactID"), 0) = 0 Then
                    drPickup("StopContactID") = intBillToContactID
                End If
            ElseIf strMethodOfPayment = "COL" Then
                If clsStringFunctions.Nz(drDeliver("StopContactID"), 0) = 0 Then
                    drDeliver("StopContactID") = intBillToContactID
                End If
            End If


            ' This override runs after the stop contacts were filled, so those stops keep the
            ' quote's original bill-to even though the order and invoice switch to the bill-as
            ' contact with method "3P".
            If intLoadTypeID = 1 Then
                'Default the bill-to to be the primary contact if Quick Quote
                intBillToContactID = intPrimaryContactID
                strMethodOfPayment = "3P"
            End If

            ' The order's billing fields are written only here, after the load type rule, so they
            ' always match what the cost invoice receives.
            drLoadOrder("BillToContactID") = intBillToContactID
            drLoadOrder("MethodOfPayment") = strMethodOfPayment

            ' The cost invoice uses the final bill-to and payment method and covers exactly the
            ' two new stops. Its date comes from the pickup stop's integer begin time, or 0 when
            ' that is null. The remaining arguments are fixed values, and the returned screen ID
            ' is kept for later use.
            NewCostLoadInvoiceScreenID = Me.CreateCostInvoice(intBillToContactID, 0, New Int32() {NewPickupLoadStopScreenID, NewDropoffLoadStopScreenID}, clsStringFunctions.Nz(drPickup("PickupOrDropoffDateTimeBeginInt"), 0), strMethodOfPayment, Nothing, 0, "", False)

            Dim strCodes() As String
            ' Accessorial codes arrive as one comma-separated value. Each non-blank code is
            ' trimmed and becomes its own row on the new order, so "LIFT, RES,," yields LIFT and
            ' RES. A repeated code is added once per occurrence.
            strCodes = drTemp("AccessorialCodes").ToString.Split(","c)

            For intCount = 0 To strCodes.Length - 1
                If strCodes(intCount).Trim <> "" Then
                    drLoadOrderItem = LoadDataSet.Tables("LoadOrderAccessorials").NewRow
                    drLoadOrderItem("LoadOrderScreenID") = NewLoadOrderScreenID
                    drLoadOrderItem("ChargeCode") = strCodes(intCount).Trim
                    LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLoadOrderItem)
                End If
            Next
            ' Totals are recomputed last, so they include every item, stop, invoice and
            ' accessorial added above.
            SyncLoadTotals(False)

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            objWebUsers = Nothing
        End Try

    End Function


End Class
End Namespace
