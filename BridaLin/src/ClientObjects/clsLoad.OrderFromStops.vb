' Copies stop and billing details into rows of the load's DataSet (mobjDSLoad). One routine fills
' a load order row from its first pickup and last dropoff stops, then from the invoices tied to
' the order or its stops. The other fills the first row of a caller's "Bids" table from one
' invoice's end stops, then walks the stops between them in sequence order. It records
' intermediate stops as comment lines, adds up pickup quantities and picks a commodity sample.
' Both call SyncLoadTotals before reading any row, and both either return True or let the
' exception propagate.
Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

        ''' <summary>
        ''' Takes the LoadOrders key and overwrites the order's pickup, dropoff and bill-to columns
        ''' in place; nothing is saved here. It either returns True or throws, so callers only see
        ''' False if they handle the exception themselves.
        ''' </summary>
        Public Function SyncLoadOrderFromStopsAndInvoices(ByVal intLoadOrderScreenID As Integer) As Boolean

            Dim objDRInvoice As DataRow
            Dim objDROrder As DataRow
            Dim objDRPickupStop As DataRow
            Dim objDRDeliveryStop As DataRow
            Dim objDREnumerator As IEnumerator
            Dim objDRStop As DataRow


            Try

                ' Rows.Find uses the LoadOrders primary key, so the argument must be an order
                ' screen ID, not a database ID; a miss stops the sync before any column is
                ' touched.
                objDROrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If objDROrder Is Nothing Then
                    Throw New Exception("Could not find order in underlying dataset.")
                End If

                ' Totals are synced before any value is copied, passing the class's audit-table
                ' flag through unchanged.
                Me.SyncLoadTotals(Me.mbIncludeAuditTables)

                'Make sure an order doesn't have more 2 stops
                If objDROrder.GetChildRows("LoadOrdersToLoadStopOrders").Length > 2 Then
                    ' An order linked to zero, one or two stop rows passes; a third link makes the
                    ' single pickup/single dropoff mapping below ambiguous, so the whole sync is
                    ' refused.
                    Throw New Exception("Cannot update stops from order information: order has multiple pickups and/or dropoffs.")
                End If

                '1) If order has pickup stop:
                objDRPickupStop = mobjDSLoad.Tables("LoadStops").Rows.Find(clsStringFunctions.Nz(objDROrder("FirstPickupLoadStopScreenID"), 0))
                ' A null stop ID is turned into 0 by Nz before the lookup; when no LoadStops row
                ' matches, Find returns Nothing and the matching block below is skipped, leaving
                ' those order columns as they were.
                objDRDeliveryStop = mobjDSLoad.Tables("LoadStops").Rows.Find(clsStringFunctions.Nz(objDROrder("LastDropoffLoadStopScreenID"), 0))
                'a) Set order equipment type equal to pickup equipment type
                If Not objDRPickupStop Is Nothing Then
                    ' Each stop column is copied as is, DBNull included, so a blank field on the
                    ' stop also blanks the order field.
                    With objDRPickupStop
                        objDROrder("EquipmentTypeID") = .Item("EquipmentTypeID")
                        objDROrder("PickupRequestedDateTimeBegin") = .Item("PickupOrDropoffDateTimeBegin")
                        objDROrder("PickupRequestedDateTimeBeginInt") = .Item("PickupOrDropoffDateTimeBeginInt")
                        objDROrder("PickupRequestedDateTimeBeginTime") = .Item("PickupOrDropoffDateTimeBeginTime")
                        objDROrder("PickupRequestedDateTimeEnd") = .Item("PickupOrDropoffDateTimeEnd")
                        objDROrder("PickupRequestedDateTimeEndInt") = .Item("PickupOrDropoffDateTimeEndInt")
                        objDROrder("PickupRequestedDateTimeEndTime") = .Item("PickupOrDropoffDateTimeEndTime")
                        objDROrder("PickupRequestedContactID") = .Item("StopContactID")
                        objDROrder("PickupRequestedName") = .Item("StopName")
                        objDROrder("PickupRequestedStreet") = .Item("StopStreet")
                        objDROrder("PickupRequestedCity") = .Item("StopCity")
                        objDROrder("PickupRequestedState") = .Item("StopState")
                        objDROrder("PickupRequestedZip") = .Item("StopZip")
                        objDROrder("PickupRequestedCountry") = .Item("StopCountry")
                        objDROrder("PickupRequestedAirportCode") = .Item("StopAirportCode")
                        objDROrder("PickupInstructions") = .Item("Comments")
                        objDROrder("PickupRequestedDateTimeBeginInt") = .Item("PickupOrDropoffDateTimeBeginInt")
                        objDROrder("PickupRequestedDateTimeBeginTime") = .Item("PickupOrDropoffDateTimeBeginTime")
                        objDROrder("PickupRequestedDateTimeEndInt") = .Item("PickupOrDropoffDateTimeEndInt")
                        objDROrder("PickupRequestedDateTimeEndTime") = .Item("PickupOrDropoffDateTimeEndTime")
                        objDROrder("PickupRequestedContactPersonName") = .Item("StopContactPersonName")
                        objDROrder("PickupRequestedContactPersonPhone") = .Item("StopContactPersonPhone")
                        objDROrder("PickupRequestedContactPersonFax") = .Item("StopContactPersonFax")
                        objDROrder("PickupRequestedContactPersonEmail") = .Item("StopContactPersonEmail")
                        objDROrder("PickupOpenTime") = .Item("StopOpenTime")
                        objDROrder("PickupOpenTimeInt") = .Item("StopOpenTimeInt")
                        objDROrder("PickupOpenTimeTime") = .Item("StopOpenTimeTime")
                        objDROrder("PickupCloseTime") = .Item("StopCloseTime")
                        objDROrder("PickupCloseTimeInt") = .Item("StopCloseTimeInt")
                        objDROrder("PickupCloseTimeTime") = .Item("StopCloseTimeTime")
                    End With
                End If

                ' The delivery block runs after the pickup block and also writes EquipmentTypeID,
                ' so when both stops exist the delivery stop's equipment type is the one left on
                ' the order.
                If Not objDRDeliveryStop Is Nothing Then
                    With objDRDeliveryStop
                        objDROrder("EquipmentTypeID") = .Item("EquipmentTypeID")
                        objDROrder("DropoffRequestedDateTimeBegin") = .Item("PickupOrDropoffDateTimeBegin")
                        objDROrder("DropoffRequestedDateTimeBeginInt") = .Item("PickupOrDropoffDateTimeBeginInt")
                        objDROrder("DropoffRequestedDateTimeBeginTime") = .Item("PickupOrDropoffDateTimeBeginTime")
                        objDROrder("DropoffRequestedDateTimeEnd") = .Item("PickupOrDropoffDateTimeEnd")
                        objDROrder("DropoffRequestedDateTimeEndInt") = .Item("PickupOrDropoffDateTimeEndInt")
                        objDROrder("DropoffRequestedDateTimeEndTime") = .Item("PickupOrDropoffDateTimeEndTime")
                        objDROrder("DropoffRequestedContactID") = .Item("StopContactID")
                        objDROrder("DropoffRequestedName") = .Item("StopName")
                        objDROrder("DropoffRequestedStreet") = .Item("StopStreet")
                        objDROrder("DropoffRequestedCity") = .Item("StopCity")
                        objDROrder("DropoffRequestedState") = .Item("StopState")
                        objDROrder("DropoffRequestedZip") = .Item("StopZip")
                        objDROrder("DropoffRequestedCountry") = .Item("StopCountry")
                        objDROrder("DropoffRequestedAirportCode") = .Item("StopAirportCode")
                        objDROrder("DropoffInstructions") = .Item("Comments")
                        objDROrder("DropoffRequestedDateTimeBeginInt") = .Item("PickupOrDropoffDateTimeBeginInt")
                        objDROrder("DropoffRequestedDateTimeBeginTime") = .Item("PickupOrDropoffDateTimeBeginTime")
                        objDROrder("DropoffRequestedDateTimeEndInt") = .Item("PickupOrDropoffDateTimeEndInt")
                        objDROrder("DropoffRequestedDateTimeEndTime") = .Item("PickupOrDropoffDateTimeEndTime")
                        objDROrder("DropoffRequestedContactPersonName") = .Item("StopContactPersonName")
                        objDROrder("DropoffRequestedContactPersonPhone") = .Item("StopContactPersonPhone")
                        objDROrder("DropoffRequestedContactPersonFax") = .Item("StopContactPersonFax")
                        objDROrder("DropoffRequestedContactPersonEmail") = .Item("StopContactPersonEmail")
                        objDROrder("DropoffOpenTime") = .Item("StopOpenTime")
                        objDROrder("DropoffOpenTimeInt") = .Item("StopOpenTimeInt")
                        objDROrder("DropoffOpenTimeTime") = .Item("StopOpenTimeTime")
                        objDROrder("DropoffCloseTime") = .Item("StopCloseTime")
                        objDROrder("DropoffCloseTimeInt") = .Item("StopCloseTimeInt")
                        objDROrder("DropoffCloseTimeTime") = .Item("StopCloseTimeTime")
                    End With
                End If

                ' Every invoice linked to the order writes the same bill-to columns, so with
                ' several invoices the last child row returned wins. Each linked
                ' LoadInvoiceScreenID has to resolve to a LoadInvoices row, since the With block
                ' reads from the found row directly.
                For Each objDRInvoice In objDROrder.GetChildRows("LoadOrdersToLoadInvoiceOrders")
                    With Me.LoadDataSet.Tables("LoadInvoices").Rows.Find(CInt(objDRInvoice("LoadInvoiceScreenID")))
                        objDROrder("MethodOfPayment") = .Item("MethodOfPayment")
                        objDROrder("BillToContactID") = .Item("BillToContactID")
                        objDROrder("BillToName") = .Item("BillToName")
                        objDROrder("BillToAttention") = .Item("BillToAttention")
                        objDROrder("BillToStreet") = .Item("BillToStreet")
                        objDROrder("BillToCity") = .Item("BillToCity")
                        objDROrder("BillToState") = .Item("BillToState")
                        objDROrder("BillToZip") = .Item("BillToZip")
                        objDROrder("BillToCountry") = .Item("BillToCountry")
                        objDROrder("BillToPhone") = .Item("BillToPhone")
                        objDROrder("BillToFax") = .Item("BillToFax")
                        objDROrder("BillToEmail") = .Item("BillToEmail")
                    End With
                Next objDRInvoice

                ' For loads that are not brokerage, the bill-to data can be overridden again by
                ' any invoice that covers the order's pickup or delivery stop. This runs after the
                ' invoice-link loop, so a match here takes precedence over it.
                If Me.LoadDataRow("LoadTypeID") <> clsTFEnums.LoadTypeID.Brokerage Then
                    ' The whole LoadInvoiceStops table is scanned, not only this order's rows;
                    ' matching is done purely on LoadStopScreenID.
                    objDREnumerator = Me.LoadDataSet.Tables("LoadInvoiceStops").Rows.GetEnumerator
                    While objDREnumerator.MoveNext
                        objDRStop = objDREnumerator.Current
                        ' AndAlso keeps a missing pickup or delivery stop from being indexed. A
                        ' stop counts if it is either end of the order, and each later matching
                        ' row overwrites the earlier one, so the last match in table order decides
                        ' the bill-to values.
                        If (objDRPickupStop IsNot Nothing AndAlso objDRStop("LoadStopScreenID") = objDRPickupStop("LoadStopScreenID")) OrElse
                           (objDRDeliveryStop IsNot Nothing AndAlso objDRStop("LoadStopScreenID") = objDRDeliveryStop("LoadStopScreenID")) Then
                            With Me.LoadDataSet.Tables("LoadInvoices").Rows.Find(CInt(objDRStop("LoadInvoiceScreenID")))
                                objDROrder("MethodOfPayment") = .Item("MethodOfPayment")
                                objDROrder("BillToContactID") = .Item("BillToContactID")
                                objDROrder("BillToName") = .Item("BillToName")
                                objDROrder("BillToAttention") = .Item("BillToAttention")
                                objDROrder("BillToStreet") = .Item("BillToStreet")
                                objDROrder("BillToCity") = .Item("BillToCity")
                                objDROrder("BillToState") = .Item("BillToState")
                                objDROrder("BillToZip") = .Item("BillToZip")
                                objDROrder("BillToCountry") = .Item("BillToCountry")
                                objDROrder("BillToPhone") = .Item("BillToPhone")
                                objDROrder("BillToFax") = .Item("BillToFax")
                                objDROrder("BillToEmail") = .Item("BillToEmail")
                            End With
                        End If
                    End While
                End If

                ' Reaching here means every copy succeeded; all failure paths leave through the
                ' exception.
                Return True

            Catch ex As Exception
                Throw ex
            Finally
                ' Only the local row references are cleared; the order row keeps every value
                ' written above.
                objDRInvoice = Nothing
                objDROrder = Nothing
                objDRPickupStop = Nothing
                objDRDeliveryStop = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Fills the first Bids row of objDSBid from one invoice: origin and destination come from
        ''' its first pickup and last dropoff stops. Quantities, the stop count and commodity
        ''' details come from the invoice's stops between them. Returns True or throws.
        ''' </summary>
        Public Function UpdateBidValues(ByRef objDSBid As DataSet, ByVal intLoadInvoiceScreenID As Integer) As Boolean

            Dim objDRInvoice As DataRow
            Dim objDRPickupStop As DataRow
            Dim objDRDestinationStop As DataRow
            Dim objDRBid As DataRow
            Dim aryloadStopInvoices() As DataRow
            Dim aryLoadStopOrders() As DataRow
            Dim aryLoadOrderItems() As DataRow
            Dim objDROrderItem As DataRow
            Dim intOriginalSequence As Integer
            Dim intDestinationSequence As Integer
            Dim objDRStop As DataRow
            Dim dblTotalActualWeight As Decimal
            Dim dblTotalDimWeight As Decimal
            Dim intTotalPieces As Integer
            Dim intTotalPallets As Integer
            Dim dblTotalCube As Decimal
            Dim strCommodityPackaging As String = ""
            Dim bIsStopOnInvoice As Boolean
            Dim intNumStops As Integer = 0
            Dim strCommodity As String = ""
            Dim strEquipment As String = ""
            Try

                ' Totals are synced without audit tables before the per-stop totals are read
                ' below.
                SyncLoadTotals(False)

                ' The argument is a LoadInvoices screen ID; the invoice row has to exist, because
                ' its stop IDs are read right away.
                objDRInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

                objDRPickupStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objDRInvoice("FirstPickupLoadStopScreenID"))
                objDRDestinationStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objDRInvoice("LastDropoffLoadStopScreenID"))

                ' Both end stops are required, since their StopSequence values bound the stop scan
                ' further down.
                If objDRPickupStop Is Nothing Then
                    Throw New Exception("No pickup stop specified.")
                End If

                If objDRDestinationStop Is Nothing Then
                    Throw New Exception("No delivery stop specified.")
                End If

                ' Only row 0 of Bids is written, so the caller must supply a table with at least
                ' one row; any other rows are ignored.
                objDRBid = objDSBid.Tables("Bids").Rows(0)

                ' Nz replaces nulls before the copy: the contact ID falls back to 0, and the
                ' address text uses Nz's one-argument default.
                objDRBid("BillToContactID") = clsStringFunctions.Nz(objDRInvoice("BillToContactID"), 0)
                objDRBid("OriginAddress") = clsStringFunctions.Nz(objDRPickupStop("StopAddress"))
                objDRBid("OriginName") = clsStringFunctions.Nz(objDRPickupStop("StopName"))
                objDRBid("OriginStreet") = clsStringFunctions.Nz(objDRPickupStop("StopStreet"))
                objDRBid("OriginCity") = clsStringFunctions.Nz(objDRPickupStop("StopCity"))
                objDRBid("OriginState") = clsStringFunctions.Nz(objDRPickupStop("StopState"))
                objDRBid("OriginZip") = clsStringFunctions.Nz(objDRPickupStop("StopZip"))
                objDRBid("OriginCountry") = clsStringFunctions.Nz(objDRPickupStop("StopCountry"))
                objDRBid("OriginAirportCode") = clsStringFunctions.Nz(objDRPickupStop("StopAirportCode"))
                objDRBid("DestinationAddress") = clsStringFunctions.Nz(objDRDestinationStop("StopAddress"))
                objDRBid("DestinationName") = clsStringFunctions.Nz(objDRDestinationStop("StopName"))
                objDRBid("DestinationStreet") = clsStringFunctions.Nz(objDRDestinationStop("StopStreet"))
                objDRBid("DestinationCity") = clsStringFunctions.Nz(objDRDestinationStop("StopCity"))
                objDRBid("DestinationState") = clsStringFunctions.Nz(objDRDestinationStop("StopState"))
                objDRBid("DestinationZip") = clsStringFunctions.Nz(objDRDestinationStop("StopZip"))
                objDRBid("DestinationCountry") = clsStringFunctions.Nz(objDRDestinationStop("StopCountry"))
                objDRBid("DestinationAirportCode") = clsStringFunctions.Nz(objDRDestinationStop("StopAirportCode"))
                ' Date columns keep DBNull when the stop has no date, while the Int and Time
                ' companions fall back to 0.
                objDRBid("PickupRequestedDateTimeBegin") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeBegin"), DBNull.Value)
                objDRBid("PickupRequestedDateTimeBeginInt") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeBeginInt"), 0)
                objDRBid("PickupRequestedDateTimeBeginTime") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeBeginTime"), 0)
                objDRBid("PickupRequestedDateTimeEnd") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeEnd"), DBNull.Value)
                objDRBid("PickupRequestedDateTimeEndInt") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeEndInt"), 0)
                objDRBid("PickupRequestedDateTimeEndTime") = clsStringFunctions.Nz(objDRPickupStop("PickupOrDropoffDateTimeEndTime"))
                objDRBid("DropoffRequestedDateTimeBegin") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeBegin"), DBNull.Value)
                objDRBid("DropoffRequestedDateTimeBeginInt") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeBeginInt"), 0)
                objDRBid("DropoffRequestedDateTimeBeginTime") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeBeginTime"), 0)
                objDRBid("DropoffRequestedDateTimeEnd") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeEnd"), DBNull.Value)
                objDRBid("DropoffRequestedDateTimeEndInt") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeEndInt"), 0)
                objDRBid("DropoffRequestedDateTimeEndTime") = clsStringFunctions.Nz(objDRDestinationStop("PickupOrDropoffDateTimeEndTime"), 0)

                'Obtain the info needed to build comment field:
                aryloadStopInvoices = objDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                ' The pickup and dropoff sequences form an inclusive window. For example, pickup 2
                ' and dropoff 5 make the select below return stops 2, 3, 4 and 5, sorted by
                ' StopSequence.
                intOriginalSequence = CType(objDRPickupStop("StopSequence"), Integer)
                intDestinationSequence = CType(objDRDestinationStop("StopSequence"), Integer)
                ' The filter string is built from the two integers, and the sort argument makes
                ' both the comment lines and the first-found commodity follow stop order.
                For Each objDRStop In mobjDSLoad.Tables("LoadStops").Select("(StopSequence>=" & intOriginalSequence.ToString & ") AND " & _
                                                                            "(StopSequence<=" & intDestinationSequence.ToString & ")", "StopSequence")
                    ' A stop inside the window that has no LoadInvoiceStops link for this invoice
                    ' is skipped entirely: no comment, no count, no totals.
                    bIsStopOnInvoice = False
                    For Each objDRInvoiceStop As DataRow In aryloadStopInvoices
                        If objDRInvoiceStop("LoadStopScreenID") = objDRStop("LoadStopScreenID") Then
                            bIsStopOnInvoice = True
                            Exit For
                        End If
                    Next objDRInvoiceStop

                    If bIsStopOnInvoice Then
                        ' Only stops strictly between the two ends produce a "Stopoff in City, ST
                        ' Zip" line. The first line fills an empty Comments field; later lines are
                        ' added after a CRLF, and any text already in Comments is kept in front of
                        ' them.
                        If objDRStop("StopSequence") <> intOriginalSequence And _
                            objDRStop("StopSequence") <> intDestinationSequence Then
                            If objDRBid("Comments").ToString = "" Then
                                objDRBid("Comments") = "Stopoff in " & clsStringFunctions.Nz(objDRStop("StopCity")) & ", " & _
                                                       clsStringFunctions.Nz(objDRStop("StopState")) & " " & clsStringFunctions.Nz(objDRStop("StopZip"))
                            Else
                                objDRBid("Comments") &= vbCrLf & "Stopoff in " & clsStringFunctions.Nz(objDRStop("StopCity")) & ", " & _
                                                            clsStringFunctions.Nz(objDRStop("StopState")) & " " & clsStringFunctions.Nz(objDRStop("StopZip"))
                            End If

                        End If
                        ' Every invoice stop in the window is counted, including the pickup and
                        ' dropoff ends, which are taken off again after the loop.
                        intNumStops += 1

                        ' Only pickup stops ("P") add to weight, pieces, pallets and cube, and
                        ' dropoff stops add nothing. For example, pickups of 1000 and 500 actual
                        ' weight give an ActualWeight of 1500, whatever the dropoffs carry.
                        If objDRStop("PickupOrDropoff") = "P" Then
                            dblTotalActualWeight += clsStringFunctions.Nz(objDRStop("TotalActualWeight"), 0)
                            dblTotalDimWeight += clsStringFunctions.Nz(objDRStop("TotalDimWeight"), 0)
                            intTotalPieces += clsStringFunctions.Nz(objDRStop("TotalPieces"), 0)
                            intTotalPallets += clsStringFunctions.Nz(objDRStop("TotalPallets"), 0)
                            dblTotalCube += clsStringFunctions.Nz(objDRStop("TotalCube"), 0)

                            ' An empty packaging string means no sample has been taken yet. The
                            ' sample is the first item of the first order link on the earliest
                            ' pickup stop that has one. If that item's PackageType is empty, a
                            ' later pickup is tried and overwrites commodity and equipment too.
                            If strCommodityPackaging = "" Then
                                aryLoadStopOrders = objDRStop.GetChildRows("LoadStopsToLoadStopOrders")
                                If aryLoadStopOrders.Length > 0 Then
                                    aryLoadOrderItems = aryLoadStopOrders(0).GetChildRows("LoadStopOrdersToLoadStopOrderItems")
                                    If aryLoadOrderItems.Length > 0 Then
                                        ' The item link is resolved against LoadOrderItems by its
                                        ' screen ID; an unmatched ID leaves all three strings
                                        ' unchanged for this stop.
                                        objDROrderItem = Me.mobjDSLoad.Tables("LoadOrderItems").Rows.Find(aryLoadOrderItems(0)("LoadOrderItemScreenID"))
                                        If Not objDROrderItem Is Nothing Then
                                            strCommodityPackaging = objDROrderItem("PackageType").ToString
                                            strCommodity = objDROrderItem("ItemDescription").ToString
                                            ' The equipment text comes from the stop, not the
                                            ' item, so it describes the pickup stop where the
                                            ' sample was found.
                                            strEquipment = objDRStop("EquipmentTypeDescription").ToString
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                Next


                ' The two ends are removed from the count. For example, four invoice stops in the
                ' window give 2 intermediate stops, and a count below 2 is clamped to 0 instead of
                ' going negative.
                If intNumStops < 2 Then
                    intNumStops = 0
                Else
                    intNumStops -= 2
                End If

                objDRBid("NumberOfStops") = intNumStops
                objDRBid("ActualWeight") = dblTotalActualWeight
                objDRBid("DimWeight") = dblTotalDimWeight
                objDRBid("Pieces") = intTotalPieces
                objDRBid("Pallets") = intTotalPallets
                objDRBid("Cube") = dblTotalCube
                ' Mileage and length are copied straight from the invoice without Nz, so a null
                ' there reaches the bid as DBNull.
                objDRBid("Mileage") = objDRInvoice("BillableMileage")
                objDRBid("Length") = objDRInvoice("TotalLength")
                'The following is set if the load_to_bid procedures have not been called yet to populate
                'these values (this is only the case if we aren't currently linked to a bid.)  If we were linked,
                'the populate procedures would have already set this value...
                If clsStringFunctions.Nz(objDRBid("BidID"), 0) = 0 Then
                    ' Commodity, packaging and equipment are only filled when BidID is null or 0;
                    ' otherwise the values already on the bid row are left alone.
                    objDRBid("PackageTypeDescription") = strCommodityPackaging
                    objDRBid("CommodityDescription") = strCommodity
                    objDRBid("EquipmentRequirements") = strEquipment
                End If
                objDRBid = Nothing

                ' All the bid columns above are written to the caller's DataSet row; nothing is
                ' saved here.
                Return True

            Catch ex As Exception
                Throw ex
            Finally
                objDRInvoice = Nothing
                objDRPickupStop = Nothing
                objDRDestinationStop = Nothing
                objDRBid = Nothing
                objDRStop = Nothing

            End Try

        End Function


    End Class

End Namespace
