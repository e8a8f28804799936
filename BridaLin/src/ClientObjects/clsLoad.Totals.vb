' Recomputes every derived total on an in-memory load DataSet from its detail rows and writes each
' result back only when the stored value is DBNull or different. The passes run in a fixed order
' because each one reads what an earlier pass wrote: order totals and item dim weights come first,
' then stop-order totals drawn from those items, then stop totals drawn from the stop orders, then
' invoice totals drawn from orders or stops. Later passes fill in the pickup, dropoff and invoice
' counters and the first/last stop and first-invoice links on orders, items and stops. An optional
' last pass rolls audit charges and adjustments into per-amount-type columns. Class-level charge,
' cost and client-quote totals are reset and rebuilt during the invoice pass.
Imports System.Data.SqlClient
Imports TTTLBOInterfaces
Imports PelraViaGlobals.Extensions
Imports RalleRixInterfaces

Namespace ClientObjects
Partial Public Class clsLoad
    Inherits clsClientObject
    Implements ICloneable



    ''' <summary>
    ''' Returns True when every pass finishes; any exception is rethrown to the caller, so the
    ''' method never returns False. Pass True for bIncludeAuditTables to also recompute the Audits
    ''' rows, which requires an "Audits" table with the "AuditsToAuditCharges" and
    ''' "AuditsToLoadInvoiceAdjustments" relations in mobjDSLoad.
    ''' </summary>
    Public Function SyncLoadTotals(Optional ByVal bIncludeAuditTables As Boolean = False) As Boolean

        Dim objrowChild As DataRow = Nothing
        Dim objrowChildren() As DataRow = Nothing
        Dim objrowsChildren() As DataRow = Nothing
        Dim objrowLoadOrder As DataRow = Nothing
        Dim objrowLoadOrderStop As DataRow = Nothing
        Dim objrowLoadStop As DataRow = Nothing
        Dim objrowLoadInvoice As DataRow = Nothing
        Dim objrowLoadStopOrder As DataRow = Nothing
        Dim objrowLoadStopOrderItem As DataRow = Nothing
        Dim objrowLoadOrderItem As DataRow = Nothing
        Dim objrowAudit As DataRow = Nothing
        Dim objrowsChildRows() As DataRow = Nothing
        Dim objrowsAuditLoadInvoiceAdjustments() As DataRow = Nothing
        ' Pallet and piece counts are held as Integer, while weights, cube, mileage and length are
        ' Decimal; the same accumulators are reset and reused in every pass below.
        Dim decPallets As Integer
        Dim decPieces As Integer
        Dim decActualWeight As Decimal
        Dim decDimWeight As Decimal
        Dim decItemDimWeight As Decimal
        Dim decCube As Decimal
        Dim decCharge As Decimal
        Dim decPickupCount As Integer
        Dim decDropoffCount As Integer
        Dim decInvoiceCount As Integer
        Dim intFirstPickupScreenID As Integer
        Dim intLastDropoffScreenID As Integer
        ' These three hold invoice screen IDs, not amounts; 0 means no matching invoice has been
        ' seen yet, and the lowest ID found replaces it.
        Dim decCostInvoice As Integer
        Dim decChargeInvoice As Integer
        Dim decClientInvoice As Integer
        ' A VB Collection used as a set of distinct stop screen IDs for charge invoices; it is
        ' emptied at the start of each charge invoice, and its Count becomes TotalStops.
        Dim hsetStopScreenIDs As Collection = New Collection()
        Dim i As Integer
        Dim strCountText As String
        Dim strSystemOfMeasurement As String
        Dim strUserDefaultCountry As String
        Dim strLoadStops As String
        Dim blnFound As Boolean
        Dim strCountry As String
        Dim decTotalMileage As Decimal
        Dim decTotalLength As Decimal
        Dim intAmountIndex As Integer
        Dim strAmountPrefix As String
        ' Index 0 to 3 maps to the Benchmark, Pay, Carrier and Contract amount columns of an audit
        ' row; only those four slots are filled or read.
        Dim decTotalGrossAmount(4) As Decimal
        Dim decTotalDiscountAmount(4) As Decimal
        Dim decTotalRebateAmount(4) As Decimal
        Dim decTotalAmount(4) As Decimal

        ' Everything runs inside one Try so the Finally block releases the row references even
        ' when a lookup throws partway through a pass.
        Try


            'AUG 2015 - converted this to look at SystemOfMeasurement directly instead of Customer Object as part of the CDM 
            'migration of org
            If Me.mobjDSLoad.Tables(0).Rows.Count > 0 Then
                ' The system of measurement comes from the first row of the first table and is
                ' passed to the dim-weight and length calculations below; when that table has no
                ' rows it stays Nothing.
                strSystemOfMeasurement = clsStringFunctions.Nz(Me.mobjDSLoad.Tables(0).Rows(0)("SystemOfMeasurement"))
            End If

            ' Without user info the default country falls back to "US"; it only matters for stops
            ' whose StopCountry is blank.
            If Me.mobjUserInfo Is Nothing Then
                strUserDefaultCountry = "US"
            Else
                strUserDefaultCountry = Me.mobjUserInfo.DefaultCountry
            End If

            ' Pass 1 works on each live order: it sets IsUS, refreshes each item's DimWeight, sums
            ' the item measurements into the order totals and fills TotalLength when it is zero.
            ' Later passes read these order values, so this pass must come first.
            For Each objrowLoadOrder In Me.mobjDSLoad.Tables("LoadOrders").Rows
                With objrowLoadOrder
                    ' Deleted rows are skipped in every pass, because reading a column of a
                    ' deleted DataRow throws.
                    If .RowState <> DataRowState.Deleted Then
                        'Sync the IsUS column
                        blnFound = True
                        ' An order counts as US only when every live stop it visits resolves to
                        ' "US". An order with no live stop orders keeps blnFound = True. Example:
                        ' stops in "US" and "CA" give IsUS = False, and the loop exits at the
                        ' first non-US stop.
                        objrowsChildRows = objrowLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")
                        For Each objrowChild In objrowsChildRows
                            If objrowChild.RowState <> DataRowState.Deleted Then
                                ' The stop is looked up by its primary key in LoadStops; a blank
                                ' StopCountry is treated as the user's default country.
                                objrowLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objrowChild("LoadStopScreenID"))
                                strCountry = clsStringFunctions.Nz(objrowLoadStop("StopCountry"))
                                If strCountry = "" Then
                                    strCountry = strUserDefaultCountry
                                End If
                                If strCountry <> "US" Then
                                    blnFound = False
                                    Exit For
                                End If
                            End If
                        Next
                        ' The IsUS value just written is also what blnFound carries into
                        ' CalculateDimWeight for this order's items below.
                        objrowLoadOrder("IsUS") = blnFound

                        'Sync the order Totals
                        decPallets = 0
                        decPieces = 0
                        decActualWeight = 0
                        decDimWeight = 0
                        decCube = 0
                        ' Totals are rebuilt from zero on every call, so they track edits to item
                        ' rows instead of accumulating across calls.
                        objrowsChildRows = objrowLoadOrder.GetChildRows("LoadOrdersToLoadOrderItems")
                        For Each objrowChild In objrowsChildRows
                            If objrowChild.RowState <> DataRowState.Deleted Then
                                'Calculate the dimweight for the item
                                'This is not optimal because we should really be calculating this at the load level and this may cause
                                'problems if at a future point we start multiplying dimweights of items if the sum of the dimweight exceed a 
                                'threshold, but the load may have too many accessors to recalculate this at the load level every time one of its
                                'items changes.
                                decItemDimWeight = clsDataFunctions.CalculateDimWeight(clsStringFunctions.Nz(objrowChild("ActualWeight"), 0), clsStringFunctions.Nz(objrowChild("Pallets"), 0), clsStringFunctions.Nz(objrowChild("Pieces"), 0), clsStringFunctions.Nz(objrowChild("Length"), 0), clsStringFunctions.Nz(objrowChild("Width"), 0), clsStringFunctions.Nz(objrowChild("Height"), 0), strSystemOfMeasurement, blnFound)
                                ' A stored DBNull has to be checked before the <> comparison,
                                ' because a late-bound comparison between DBNull and a number
                                ' throws. A value is assigned only when it is missing or differs,
                                ' so unchanged columns are left alone. Every write-back in this
                                ' method follows this pattern.
                                If IsDBNull(objrowChild("DimWeight")) Then
                                    objrowChild("DimWeight") = decItemDimWeight
                                Else
                                    If objrowChild("DimWeight") <> decItemDimWeight Then
                                        objrowChild("DimWeight") = decItemDimWeight
                                    End If
                                End If
                                ' The order totals sum the item columns after the dim-weight
                                ' refresh, so TotalDimWeight includes the values written just
                                ' above. Example: items with 2 and 3 pallets give TotalPallets =
                                ' 5.
                                decPallets += clsStringFunctions.Nz(objrowChild("Pallets"), 0)
                                decPieces += clsStringFunctions.Nz(objrowChild("Pieces"), 0)
                                decActualWeight += clsStringFunctions.Nz(objrowChild("ActualWeight"), 0)
                                decDimWeight += clsStringFunctions.Nz(objrowChild("DimWeight"), 0)
                                decCube += clsStringFunctions.Nz(objrowChild("Cube"), 0)
                            End If
                        Next
                        ' The five order totals below follow the same
                        ' write-only-if-null-or-different rule, and pass 4 reads them when it
                        ' builds charge invoices.
                        If IsDBNull(objrowLoadOrder("TotalPallets")) Then
                            objrowLoadOrder("TotalPallets") = decPallets
                        Else
                            If objrowLoadOrder("TotalPallets") <> decPallets Then
                                objrowLoadOrder("TotalPallets") = decPallets
                            End If
                        End If
                        If IsDBNull(objrowLoadOrder("TotalPieces")) Then
                            objrowLoadOrder("TotalPieces") = decPieces
                        Else
                            If objrowLoadOrder("TotalPieces") <> decPieces Then
                                objrowLoadOrder("TotalPieces") = decPieces
                            End If
                        End If
                        If IsDBNull(objrowLoadOrder("TotalActualWeight")) Then
                            objrowLoadOrder("TotalActualWeight") = decActualWeight
                        Else
                            If objrowLoadOrder("TotalActualWeight") <> decActualWeight Then
                                objrowLoadOrder("TotalActualWeight") = decActualWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadOrder("TotalDimWeight")) Then
                            objrowLoadOrder("TotalDimWeight") = decDimWeight
                        Else
                            If objrowLoadOrder("TotalDimWeight") <> decDimWeight Then
                                objrowLoadOrder("TotalDimWeight") = decDimWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadOrder("TotalCube")) Then
                            objrowLoadOrder("TotalCube") = decCube
                        Else
                            If objrowLoadOrder("TotalCube") <> decCube Then
                                objrowLoadOrder("TotalCube") = decCube
                            End If
                        End If

                        'If load total length is 0, calculate it
                        If clsStringFunctions.Nz(objrowLoadOrder.Item("TotalLength"), 0) = 0 Then
                            ' The length is only derived when the order's stored TotalLength is
                            ' zero or null, so a nonzero stored length is never overwritten. It is
                            ' calculated from the same item rows used for the totals above.
                            Dim decLength As Decimal = clsDataFunctions.CalculateLength(strSystemOfMeasurement, objrowsChildRows)
                            'If we got a nonzero value calculated from the items, replace the total length
                            If decLength <> 0 Then
                                ' A calculated length of zero leaves the column as it was, so a
                                ' null TotalLength stays null when nothing can be derived.
                                objrowLoadOrder.Item("TotalLength") = decLength
                            End If
                        End If
                    End If
                End With
            Next

            'Sync the load order stops
            For Each objrowLoadOrderStop In Me.mobjDSLoad.Tables("LoadStopOrders").Rows
                ' Pass 2 builds totals for each stop order from the load order items it carries,
                ' plus mileage and length copied from its parent order.
                With objrowLoadOrderStop
                    If .RowState <> DataRowState.Deleted Then
                        ' The accumulators are reset per stop order, because pass 1 left them
                        ' holding the last order's totals.
                        decPallets = 0
                        decPieces = 0
                        decActualWeight = 0
                        decDimWeight = 0
                        decCube = 0
                        decTotalMileage = 0
                        decTotalLength = 0
                        ' Mileage and TotalLength are taken whole from the parent order, not split
                        ' across stops. Every stop order of an order therefore carries the order's
                        ' full mileage and length, which pass 3 then adds up per stop.
                        Dim objLoadOrder As DataRow = Me.mobjDSLoad.Tables("LoadOrders").Rows.Find(objrowLoadOrderStop("LoadOrderScreenID"))
                        decTotalMileage += clsStringFunctions.Nz(objLoadOrder.Item("Mileage"), 0)
                        decTotalLength += clsStringFunctions.Nz(objLoadOrder.Item("TotalLength"), 0)
                        objLoadOrder = Nothing

                        ' The measurements come from the LoadOrderItems rows, whose DimWeight pass
                        ' 1 has just refreshed; the stop-order item row itself only supplies the
                        ' item's key.
                        objrowsChildRows = objrowLoadOrderStop.GetChildRows("LoadStopOrdersToLoadStopOrderItems")
                        For Each objrowChild In objrowsChildRows
                            If objrowChild.RowState <> DataRowState.Deleted Then
                                ' A stop-order item whose order item cannot be found aborts the
                                ' whole sync with an exception instead of being skipped.
                                objrowLoadOrderItem = mobjDSLoad.Tables("LoadOrderItems").Rows.Find(objrowChild("LoadOrderItemScreenID"))
                                If objrowLoadOrderItem Is Nothing Then
                                    Throw New Exception("Could not find an order item in the underlying data table.")
                                End If
                                ' Null item columns are read through Nz with 0 as the fallback, so
                                ' an item with no pallets adds nothing to StopPallets.
                                With objrowLoadOrderItem
                                    decPallets += clsStringFunctions.Nz(.Item("Pallets"), 0)
                                    decPieces += clsStringFunctions.Nz(.Item("Pieces"), 0)
                                    decActualWeight += clsStringFunctions.Nz(.Item("ActualWeight"), 0)
                                    decDimWeight += clsStringFunctions.Nz(.Item("DimWeight"), 0)
                                    decCube += clsStringFunctions.Nz(.Item("Cube"), 0)
                                End With
                            End If
                        Next
                        ' The Stop* columns written here are the inputs for the stop totals in the
                        ' next pass.
                        If IsDBNull(objrowLoadOrderStop("StopPallets")) Then
                            objrowLoadOrderStop("StopPallets") = decPallets
                        Else
                            If objrowLoadOrderStop("StopPallets") <> decPallets Then
                                objrowLoadOrderStop("StopPallets") = decPallets
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderStop("StopPieces")) Then
                            objrowLoadOrderStop("StopPieces") = decPieces
                        Else
                            If objrowLoadOrderStop("StopPieces") <> decPieces Then
                                objrowLoadOrderStop("StopPieces") = decPieces
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderStop("StopActualWeight")) Then
                            objrowLoadOrderStop("StopActualWeight") = decActualWeight
                        Else
                            If objrowLoadOrderStop("StopActualWeight") <> decActualWeight Then
                                objrowLoadOrderStop("StopActualWeight") = decActualWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderStop("StopDimWeight")) Then
                            objrowLoadOrderStop("StopDimWeight") = decDimWeight
                        Else
                            If objrowLoadOrderStop("StopDimWeight") <> decDimWeight Then
                                objrowLoadOrderStop("StopDimWeight") = decDimWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderStop("StopCube")) Then
                            objrowLoadOrderStop("StopCube") = decCube
                        Else
                            If objrowLoadOrderStop("StopCube") <> decCube Then
                                objrowLoadOrderStop("StopCube") = decCube
                            End If
                        End If
                        ' StopMileage and StopLength hold the parent order's mileage and length
                        ' from the lookup above, not a sum over items.
                        If IsDBNull(objrowLoadOrderStop("StopMileage")) Then
                            objrowLoadOrderStop("StopMileage") = decTotalMileage
                        Else
                            If objrowLoadOrderStop("StopMileage") <> decTotalMileage Then
                                objrowLoadOrderStop("StopMileage") = decTotalMileage
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderStop("StopLength")) Then
                            objrowLoadOrderStop("StopLength") = decTotalLength
                        Else
                            If objrowLoadOrderStop("StopLength") <> decTotalLength Then
                                objrowLoadOrderStop("StopLength") = decTotalLength
                            End If
                        End If
                    End If
                End With
            Next

            ' Pass 3 rolls the stop-order columns written in pass 2 up to each stop. Cost and
            ' client-quote invoices read these stop totals in pass 4, so this pass must run before
            ' it.
            For Each objrowLoadStop In Me.mobjDSLoad.Tables("LoadStops").Rows
                With objrowLoadStop
                    If .RowState <> DataRowState.Deleted Then
                        decPallets = 0
                        decPieces = 0
                        decActualWeight = 0
                        decDimWeight = 0
                        decCube = 0
                        decTotalMileage = 0
                        decTotalLength = 0
                        ' Example: a stop serving two orders whose stop orders carry 3 and 4
                        ' pallets and mileages of 120 and 80 ends with TotalPallets = 7 and
                        ' TotalMileage = 200.
                        objrowsChildRows = objrowLoadStop.GetChildRows("LoadStopsToLoadStopOrders")
                        For Each objrowChild In objrowsChildRows
                            If objrowChild.RowState <> DataRowState.Deleted Then
                                ' Only live stop orders are added; a stop with none ends with
                                ' every total set to 0.
                                decPallets += clsStringFunctions.Nz(objrowChild("StopPallets"), 0)
                                decPieces += clsStringFunctions.Nz(objrowChild("StopPieces"), 0)
                                decActualWeight += clsStringFunctions.Nz(objrowChild("StopActualWeight"), 0)
                                decDimWeight += clsStringFunctions.Nz(objrowChild("StopDimWeight"), 0)
                                decCube += clsStringFunctions.Nz(objrowChild("StopCube"), 0)
                                decTotalMileage += clsStringFunctions.Nz(objrowChild("StopMileage"), 0)
                                decTotalLength += clsStringFunctions.Nz(objrowChild("StopLength"), 0)
                            End If
                        Next
                        ' The seven stop totals are written back only when null or different, as
                        ' elsewhere in this method.
                        If IsDBNull(objrowLoadStop("TotalPallets")) Then
                            objrowLoadStop("TotalPallets") = decPallets
                        Else
                            If objrowLoadStop("TotalPallets") <> decPallets Then
                                objrowLoadStop("TotalPallets") = decPallets
                            End If
                        End If
                        If IsDBNull(objrowLoadStop("TotalPieces")) Then
                            objrowLoadStop("TotalPieces") = decPieces
                        Else
                            If objrowLoadStop("TotalPieces") <> decPieces Then
                                objrowLoadStop("TotalPieces") = decPieces
                            End If
                        End If
                        If IsDBNull(objrowLoadStop("TotalActualWeight")) Then
                            objrowLoadStop("TotalActualWeight") = decActualWeight
                        Else
                            If objrowLoadStop("TotalActualWeight") <> decActualWeight Then
                                objrowLoadStop("TotalActualWeight") = decActualWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadStop("TotalDimWeight")) Then
                            objrowLoadStop("TotalDimWeight") = decDimWeight
                        Else
                            If objrowLoadStop("TotalDimWeight") <> decDimWeight Then
                                objrowLoadStop("TotalDimWeight") = decDimWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadStop("TotalCube")) Then
                            objrowLoadStop("TotalCube") = decCube
                        Else
                            If objrowLoadStop("TotalCube") <> decCube Then
                                objrowLoadStop("TotalCube") = decCube
                            End If
                        End If
                        ' TotalMileage and TotalLength here are sums of the parent orders' values,
                        ' so a stop shared by several orders adds up all of their mileages.
                        If IsDBNull(objrowLoadStop("TotalMileage")) Then
                            objrowLoadStop("TotalMileage") = decTotalMileage
                        Else
                            If objrowLoadStop("TotalMileage") <> decTotalMileage Then
                                objrowLoadStop("TotalMileage") = decTotalMileage
                            End If
                        End If
                        If IsDBNull(objrowLoadStop("TotalLength")) Then
                            objrowLoadStop("TotalLength") = decTotalLength
                        Else
                            If objrowLoadStop("TotalLength") <> decTotalLength Then
                                objrowLoadStop("TotalLength") = decTotalLength
                            End If
                        End If
                    End If
                End With


            Next

            'Sync Load invoices
            Me.mdecTotalCharges = 0
            ' The class-level charge, cost and client-quote totals, balances and counts are
            ' cleared here and rebuilt only from the live, non-canceled invoices below.
            Me.mdecTotalCosts = 0
            Me.mdecChargesCount = 0
            Me.mdecCostsCount = 0
            mdecTotalClientQuotes = 0
            Me.mdecTotalCostBalance = 0
            Me.mdecTotalChargeBalance = 0

            ' Pass 4 works on each live invoice: it recomputes LoadInvoiceAmount, adds it to the
            ' class totals, and then rebuilds the invoice's freight totals, stop count and first
            ' pickup / last dropoff links.
            For Each objrowLoadInvoice In Me.mobjDSLoad.Tables("LoadInvoices").Rows
                With objrowLoadInvoice
                    ' Invoices with the status "Canceled" are skipped entirely. Their stored
                    ' amounts and totals are not refreshed, and they add nothing to the class
                    ' totals. A null status becomes "" through ToString and is not treated as
                    ' canceled.
                    If .RowState <> DataRowState.Deleted AndAlso .Item("InvoiceStatus").ToString <> "Canceled" Then
                        'Calculate the total amount of the invoice and concurrently sync the stops
                        decCharge = 0
                        ' LoadInvoiceAmount is the plain sum of ChargeAmount over the live charge
                        ' rows. Example: charges of 250 and 40 give 290.
                        objrowsChildRows = objrowLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                        For Each objrowChild In objrowsChildRows
                            If objrowChild.RowState <> DataRowState.Deleted Then
                                decCharge += clsStringFunctions.Nz(objrowChild("ChargeAmount"), 0)
                            End If
                        Next
                        ' The amount is written back before the classification below, which adds
                        ' the same decCharge to the class totals.
                        If IsDBNull(objrowLoadInvoice("LoadInvoiceAmount")) Then
                            objrowLoadInvoice("LoadInvoiceAmount") = decCharge
                        Else
                            If objrowLoadInvoice("LoadInvoiceAmount") <> decCharge Then
                                objrowLoadInvoice("LoadInvoiceAmount") = decCharge
                            End If
                        End If
                        ' Each counted invoice goes into exactly one bucket. Type "Cost" always
                        ' goes to costs. Otherwise the status "Client Quote" goes to client
                        ' quotes, and every remaining invoice goes to charges. Only the cost and
                        ' charge buckets add the invoice balance and a count.
                        If clsStringFunctions.Nz(objrowLoadInvoice("LoadInvoiceType")) = "Cost" Then
                            mdecTotalCosts += decCharge
                            Me.mdecTotalCostBalance += clsStringFunctions.Nz(objrowLoadInvoice("LoadInvoiceBalance"), 0)
                            Me.mdecCostsCount += 1
                        ' A client-quote invoice adds its amount to mdecTotalClientQuotes only;
                        ' its balance is not added to any balance total.
                        ElseIf .Item("InvoiceStatus").ToString = "Client Quote" Then
                            Me.mdecTotalClientQuotes += decCharge
                        Else
                            mdecTotalCharges += decCharge
                            Me.mdecTotalChargeBalance += clsStringFunctions.Nz(objrowLoadInvoice("LoadInvoiceBalance"), 0)
                            Me.mdecChargesCount += 1
                        End If
                        ' The freight accumulators are reset per invoice. They are filled from
                        ' orders or from stops depending on the invoice type, never from both.
                        decPallets = 0
                        decPieces = 0
                        decActualWeight = 0
                        decDimWeight = 0
                        decCube = 0
                        decTotalMileage = 0
                        decTotalLength = 0
                        'Initialize the total stops
                        decInvoiceCount = 0
                        ' strLoadStops collects the stop screen IDs as a comma-separated list,
                        ' such as "3, 5, 7", which is later placed inside an IN (...) filter. The
                        ' two IDs reset to 0 so an invoice without stops ends with 0 links.
                        strLoadStops = ""
                        intFirstPickupScreenID = 0
                        intLastDropoffScreenID = 0
                        'If this is a charge, add up all the orders associated with the invoice to calculate the total amount and sync the stops
                        If objrowLoadInvoice("LoadInvoiceType") = "Charge" Then
                            'Clear out the hash set which we use to calculate the unique count of stops
                            For i = 1 To hsetStopScreenIDs.Count
                                ' A VB Collection is 1-based, and the For bound is evaluated once
                                ' at the start, so removing item 1 Count times empties the set
                                ' left from the previous charge invoice.
                                hsetStopScreenIDs.Remove(1)
                            Next
                            ' Only type "Charge" takes this branch, whatever its status, so a
                            ' charge-type client quote is still totaled from its orders. The order
                            ' totals from pass 1 are summed over the invoice's live
                            ' LoadInvoiceOrders rows.
                            objrowsChildRows = objrowLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                            For Each objrowChild In objrowsChildRows
                                If objrowChild.RowState <> DataRowState.Deleted Then
                                    ' A missing order aborts the sync with an exception.
                                    objrowLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(objrowChild("LoadOrderScreenID"))
                                    If objrowLoadOrder Is Nothing Then
                                        Throw New Exception("Could not find an order in the underlying data table.")
                                    End If
                                    With objrowLoadOrder
                                        ' Mileage and TotalLength are the order-level values from
                                        ' pass 1. Example: two orders of 100 and 150 miles give
                                        ' the invoice TotalMileage = 250.
                                        decPallets += clsStringFunctions.Nz(.Item("TotalPallets"), 0)
                                        decPieces += clsStringFunctions.Nz(.Item("TotalPieces"), 0)
                                        decActualWeight += clsStringFunctions.Nz(.Item("TotalActualWeight"), 0)
                                        decDimWeight += clsStringFunctions.Nz(.Item("TotalDimWeight"), 0)
                                        decCube += clsStringFunctions.Nz(.Item("TotalCube"), 0)
                                        decTotalMileage += clsStringFunctions.Nz(.Item("Mileage"), 0)
                                        decTotalLength += clsStringFunctions.Nz(.Item("TotalLength"), 0)
                                        ' Every stop order of the order is listed here, with no
                                        ' RowState check. A stop served by two orders on the
                                        ' invoice appears twice in strLoadStops, but only once in
                                        ' the set.
                                        For Each objrowLoadStopOrder In objrowLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")
                                            'Build the list of stop screen ids associated with this consolidation
                                            If strLoadStops = "" Then
                                                strLoadStops = objrowLoadStopOrder("LoadStopScreenID")
                                            Else
                                                strLoadStops &= ", " & objrowLoadStopOrder("LoadStopScreenID")
                                            End If
                                            ' Adding an existing key makes the Collection throw,
                                            ' and the empty Catch discards that, so the set keeps
                                            ' one entry per stop. Example: orders with stops 3, 5
                                            ' and 5, 7 give strLoadStops "3, 5, 5, 7" and
                                            ' TotalStops 3.
                                            Try
                                                'Concatenate the key with an alphanumeric character; otherwise, the insertion of a numeric key might fail if the collection is not empty because it wouldn't know whether to insert it before or after
                                                hsetStopScreenIDs.Add(objrowLoadStopOrder("LoadStopScreenID"), "K" & objrowLoadStopOrder("LoadStopScreenID"))
                                            Catch ex As Exception
                                            End Try
                                        Next
                                    End With
                                End If
                            Next
                            ' For charge invoices TotalStops is the number of distinct stops
                            ' across all linked orders.
                            decInvoiceCount = hsetStopScreenIDs.Count
                        Else
                            'If this is a cost or a client quote, just add up all the stops
                            objrowsChildRows = objrowLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                            ' Every non-"Charge" invoice counts its live LoadInvoiceStops rows
                            ' directly, so a stop listed twice would be counted twice.
                            For Each objrowChild In objrowsChildRows
                                If objrowChild.RowState <> DataRowState.Deleted Then
                                    If strLoadStops = "" Then
                                        strLoadStops = objrowChild("LoadStopScreenID")
                                    Else
                                        strLoadStops &= ", " & objrowChild("LoadStopScreenID")
                                    End If
                                    ' The stop is counted before its type is checked, so
                                    ' TotalStops includes both pickups and dropoffs.
                                    decInvoiceCount += 1
                                    ' A missing stop aborts the sync with an exception.
                                    objrowLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objrowChild("LoadStopScreenID"))
                                    If objrowLoadStop Is Nothing Then
                                        Throw New Exception("Could not find a stop in the underlying data table.")
                                    End If
                                    With objrowLoadStop
                                        ' Only pickup stops add to the freight totals, so goods
                                        ' are counted once rather than again at delivery. Example:
                                        ' a pickup of 500 lb and a dropoff of the same 500 lb give
                                        ' TotalActualWeight = 500 and TotalStops = 2.
                                        If .Item("PickupOrDropoff") = "P" Then
                                            decPallets += clsStringFunctions.Nz(.Item("TotalPallets"), 0)
                                            decPieces += clsStringFunctions.Nz(.Item("TotalPieces"), 0)
                                            decActualWeight += clsStringFunctions.Nz(.Item("TotalActualWeight"), 0)
                                            decDimWeight += clsStringFunctions.Nz(.Item("TotalDimWeight"), 0)
                                            decCube += clsStringFunctions.Nz(.Item("TotalCube"), 0)
                                            decTotalMileage += clsStringFunctions.Nz(.Item("TotalMileage"), 0)
                                            decTotalLength += clsStringFunctions.Nz(.Item("TotalLength"), 0)
                                        End If
                                    End With
                                End If
                            Next
                        End If
                        ' The invoice's freight totals, stop count and stop links below are
                        ' written back with the same null-or-different rule as the rows above.
                        If IsDBNull(objrowLoadInvoice("TotalPallets")) Then
                            objrowLoadInvoice("TotalPallets") = decPallets
                        Else
                            If objrowLoadInvoice("TotalPallets") <> decPallets Then
                                objrowLoadInvoice("TotalPallets") = decPallets
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalPieces")) Then
                            objrowLoadInvoice("TotalPieces") = decPieces
                        Else
                            If objrowLoadInvoice("TotalPieces") <> decPieces Then
                                objrowLoadInvoice("TotalPieces") = decPieces
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalActualWeight")) Then
                            objrowLoadInvoice("TotalActualWeight") = decActualWeight
                        Else
                            If objrowLoadInvoice("TotalActualWeight") <> decActualWeight Then
                                objrowLoadInvoice("TotalActualWeight") = decActualWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalDimWeight")) Then
                            objrowLoadInvoice("TotalDimWeight") = decDimWeight
                        Else
                            If objrowLoadInvoice("TotalDimWeight") <> decDimWeight Then
                                objrowLoadInvoice("TotalDimWeight") = decDimWeight
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalCube")) Then
                            objrowLoadInvoice("TotalCube") = decCube
                        Else
                            If objrowLoadInvoice("TotalCube") <> decCube Then
                                objrowLoadInvoice("TotalCube") = decCube
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalMileage")) Then
                            objrowLoadInvoice("TotalMileage") = decTotalMileage
                        Else
                            If objrowLoadInvoice("TotalMileage") <> decTotalMileage Then
                                objrowLoadInvoice("TotalMileage") = decTotalMileage
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("TotalLength")) Then
                            objrowLoadInvoice("TotalLength") = decTotalLength
                        Else
                            If objrowLoadInvoice("TotalLength") <> decTotalLength Then
                                objrowLoadInvoice("TotalLength") = decTotalLength
                            End If
                        End If
                        ' TotalStops is the distinct-stop count for charge invoices and the
                        ' live-row count for the others.
                        If IsDBNull(objrowLoadInvoice("TotalStops")) Then
                            objrowLoadInvoice("TotalStops") = decInvoiceCount
                        Else
                            If objrowLoadInvoice("TotalStops") <> decInvoiceCount Then
                                objrowLoadInvoice("TotalStops") = decInvoiceCount
                            End If
                        End If
                        'If no stops were found, clear out the first pickup and last dropoff
                        If strLoadStops <> "" Then
                            'Find the first pickup for this load
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'P') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence")
                            ' The stops are filtered to pickups among the collected IDs and sorted
                            ' by StopSequence ascending, so the first row is the earliest pickup.
                            ' DataTable.Select with a filter returns only current rows, so deleted
                            ' stops are left out. When strLoadStops is empty, the 0 from the reset
                            ' above is written instead.
                            If objrowsChildren.Length > 0 Then
                                intFirstPickupScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intFirstPickupScreenID = 0
                            End If

                            'Find the last dropoff for this load
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'D') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence DESC")
                            ' The same filter with dropoffs sorted by StopSequence DESC makes the
                            ' first row the latest dropoff. Example: dropoffs at sequences 2 and 6
                            ' give the screen ID of the stop at 6.
                            If objrowsChildren.Length > 0 Then
                                intLastDropoffScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intLastDropoffScreenID = 0
                            End If
                        End If
                        ' The link columns take a screen ID, or 0 when no stop of that kind exists
                        ' on the invoice.
                        If IsDBNull(objrowLoadInvoice("FirstPickupLoadStopScreenID")) Then
                            objrowLoadInvoice("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                        Else
                            If objrowLoadInvoice("FirstPickupLoadStopScreenID") <> intFirstPickupScreenID Then
                                objrowLoadInvoice("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                            End If
                        End If
                        If IsDBNull(objrowLoadInvoice("LastDropoffLoadStopScreenID")) Then
                            objrowLoadInvoice("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                        Else
                            If objrowLoadInvoice("LastDropoffLoadStopScreenID") <> intLastDropoffScreenID Then
                                objrowLoadInvoice("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                            End If
                        End If
                    End If
                End With
            Next

            'Sync count of stops,  costs, orders and stops
            For Each objrowLoadOrder In Me.mobjDSLoad.Tables("LoadOrders").Rows
                ' Pass 5 works per order. It counts pickups, dropoffs and charge invoices, finds
                ' the order's first pickup and last dropoff, and picks the lowest cost, charge and
                ' client-quote invoice IDs. It scans the LoadStopOrders and LoadInvoiceOrders
                ' tables in full, matching on LoadOrderScreenID, instead of following child
                ' relations.
                With objrowLoadOrder
                    If .RowState <> DataRowState.Deleted Then
                        ' All counters and IDs are reset per order, because they still hold the
                        ' last invoice's or order's values from the previous pass.
                        strLoadStops = ""
                        intFirstPickupScreenID = 0
                        intLastDropoffScreenID = 0
                        decCostInvoice = 0
                        decChargeInvoice = 0
                        decClientInvoice = 0
                        decPickupCount = 0
                        decDropoffCount = 0
                        decInvoiceCount = 0

                        ' Each matching live stop order contributes its stop ID to strLoadStops
                        ' and one to the pickup or dropoff count.
                        For Each objrowLoadStopOrder In mobjDSLoad.Tables("LoadStopOrders").Rows
                            With objrowLoadStopOrder
                                If .RowState <> DataRowState.Deleted Then
                                    'Compare the load order to the load stop order
                                    If (objrowLoadOrder("LoadOrderScreenID") = .Item("LoadOrderScreenID")) Then
                                        ' Stop IDs are not de-duplicated here, but the IN filter
                                        ' below is unaffected by repeats.
                                        If strLoadStops = "" Then
                                            strLoadStops = .Item("LoadStopScreenID")
                                        Else
                                            strLoadStops &= ", " & .Item("LoadStopScreenID")
                                        End If
                                        ' A stop order that points to a missing stop aborts the
                                        ' sync with an exception.
                                        objrowChild = Me.mobjDSLoad.Tables("LoadStops").Rows.Find(.Item("LoadStopScreenID"))
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find a stop in the underlying data table.")
                                        End If
                                        ' Any PickupOrDropoff value other than "P" is counted as a
                                        ' dropoff.
                                        If objrowChild("PickupOrDropoff") = "P" Then
                                            decPickupCount += 1
                                        Else
                                            decDropoffCount += 1
                                        End If
                                    End If
                                End If
                            End With
                        Next
                        ' The objrowLoadStopOrder variable is reused here to walk the
                        ' LoadInvoiceOrders rows, which link invoices to orders.
                        For Each objrowLoadStopOrder In mobjDSLoad.Tables("LoadInvoiceOrders").Rows
                            With objrowLoadStopOrder
                                If .RowState <> DataRowState.Deleted Then
                                    'Compare the load order to the load invoice order
                                    If (objrowLoadOrder("LoadOrderScreenID") = .Item("LoadOrderScreenID")) Then
                                        ' The invoice is found by primary key; a link to a missing
                                        ' invoice aborts the sync with an exception.
                                        objrowChild = Me.mobjDSLoad.Tables("LoadInvoices").Rows.Find(.Item("LoadInvoiceScreenID"))
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find an invoice in the underlying data table.")
                                        End If
                                        ' InvoiceCount counts only links to invoices of type
                                        ' "Charge". A charge-type client quote is counted here,
                                        ' and it is also the candidate for the client-quote ID
                                        ' below.
                                        If objrowChild("LoadInvoiceType") = "Charge" Then
                                            decInvoiceCount += 1
                                        End If

                                        ' Client-quote invoices compete for
                                        ' FirstClientLoadInvoiceScreenID. Every other invoice
                                        ' linked through LoadInvoiceOrders competes for
                                        ' FirstChargeLoadInvoiceScreenID, with no type test.
                                        If objrowChild("InvoiceStatus") = "Client Quote" Then
                                            i = objrowChild("LoadInvoiceScreenID")
                                            ' Keeps the lowest screen ID, with 0 as "none yet".
                                            ' Example: linked quotes 12, 9 and 15 set 12, then 9,
                                            ' and 15 leaves it at 9.
                                            If decClientInvoice = 0 Then  'Initialize the first record counter
                                                decClientInvoice = i
                                            End If
                                            If i < decClientInvoice Then  'Otherwise, if this invoice is less than the previous
                                                decClientInvoice = i 'The first invoice will be the lowest
                                            End If
                                        Else
                                            ' The same lowest-ID rule as above, applied to the
                                            ' non-client-quote invoices.
                                            i = objrowChild("LoadInvoiceScreenID")
                                            If decChargeInvoice = 0 Then  'Initialize the first record counter
                                                decChargeInvoice = i
                                            End If
                                            If i < decChargeInvoice Then   'Otherwise, if this invoice is less than the previous
                                                decChargeInvoice = i  'The first invoice will be the lowest
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        Next
                        ' Counts are stored as display text: 0 becomes "", and 2 becomes "2x". The
                        ' text is compared with the stored string before writing.
                        strCountText = IIf(decPickupCount = 0, "", decPickupCount.ToString & "x")
                        If IsDBNull(objrowLoadOrder("PickupCount")) Then
                            objrowLoadOrder("PickupCount") = strCountText
                        Else
                            If objrowLoadOrder("PickupCount") <> strCountText Then
                                objrowLoadOrder("PickupCount") = strCountText
                            End If
                        End If

                        strCountText = IIf(decDropoffCount = 0, "", decDropoffCount.ToString & "x")
                        If IsDBNull(objrowLoadOrder("DropoffCount")) Then
                            objrowLoadOrder("DropoffCount") = strCountText
                        Else
                            If objrowLoadOrder("DropoffCount") <> strCountText Then
                                objrowLoadOrder("DropoffCount") = strCountText
                            End If
                        End If

                        ' Example: an order linked to three charge invoices gets InvoiceCount
                        ' "3x".
                        strCountText = IIf(decInvoiceCount = 0, "", decInvoiceCount.ToString & "x")
                        If IsDBNull(objrowLoadOrder("InvoiceCount")) Then
                            objrowLoadOrder("InvoiceCount") = strCountText
                        Else
                            If objrowLoadOrder("InvoiceCount") <> strCountText Then
                                objrowLoadOrder("InvoiceCount") = strCountText
                            End If
                        End If

                        'If no stops were found, clear out the first pickup and last dropoff
                        If strLoadStops <> "" Then
                            'Find the first pickup for this load
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'P') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence")
                            ' The first pickup and last dropoff are found the same way as for
                            ' invoices, but over this order's stops only. With no stop orders both
                            ' stay 0.
                            If objrowsChildren.Length > 0 Then
                                intFirstPickupScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intFirstPickupScreenID = 0
                            End If

                            'Find the last dropoff for this load
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'D') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence DESC")
                            ' Descending StopSequence makes row 0 the latest dropoff among this
                            ' order's stops.
                            If objrowsChildren.Length > 0 Then
                                intLastDropoffScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intLastDropoffScreenID = 0
                            End If
                        End If

                        'Determine if the load has any orders
                        If strLoadStops <> "" Then
                            'For each child object, determine the record to put in the table
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadInvoiceStops").Select("LoadStopScreenID IN (" & strLoadStops & ")")
                            ' The cost invoice is not linked to orders directly, so it is reached
                            ' through the LoadInvoiceStops rows of the order's stops. Select with
                            ' a filter returns current rows only, so deleted links are excluded
                            ' without a RowState test.
                            For Each objrowSomeChild As DataRow In objrowsChildren
                                objrowChild = Me.mobjDSLoad.Tables("LoadInvoices").Rows.Find(objrowSomeChild("LoadInvoiceScreenID"))
                                ' Only type "Cost" competes here, and the lowest screen ID wins.
                                ' Example: cost invoices 21 and 17 on the order's stops give 17.
                                If objrowChild("LoadInvoiceType") = "Cost" Then
                                    i = objrowChild("LoadInvoiceScreenID")
                                    If decCostInvoice = 0 Then  'Initialize the first record counter
                                        decCostInvoice = i
                                    End If
                                    If i < decCostInvoice Then  'Otherwise, if this invoice is less than the previous
                                        decCostInvoice = i 'The first invoice will be the lowest
                                    End If
                                End If
                            Next
                        End If

                        ' The five link columns below get a screen ID, or 0 when no stop or
                        ' invoice of that kind was found.
                        If IsDBNull(objrowLoadOrder("FirstPickupLoadStopScreenID")) Then
                            objrowLoadOrder("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                        Else
                            If objrowLoadOrder("FirstPickupLoadStopScreenID") <> intFirstPickupScreenID Then
                                objrowLoadOrder("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                            End If
                        End If
                        If IsDBNull(objrowLoadOrder("LastDropoffLoadStopScreenID")) Then
                            objrowLoadOrder("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                        Else
                            If objrowLoadOrder("LastDropoffLoadStopScreenID") <> intLastDropoffScreenID Then
                                objrowLoadOrder("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                            End If
                        End If

                        ' FirstCostLoadInvoiceScreenID stays 0 when the order has no stops,
                        ' because the lookup above only runs when strLoadStops is not empty.
                        If IsDBNull(objrowLoadOrder("FirstCostLoadInvoiceScreenID")) Then
                            objrowLoadOrder("FirstCostLoadInvoiceScreenID") = decCostInvoice
                        Else
                            If objrowLoadOrder("FirstCostLoadInvoiceScreenID") <> decCostInvoice Then
                                objrowLoadOrder("FirstCostLoadInvoiceScreenID") = decCostInvoice
                            End If
                        End If

                        ' FirstChargeLoadInvoiceScreenID is the lowest ID among the order's linked
                        ' invoices that are not client quotes.
                        If IsDBNull(objrowLoadOrder("FirstChargeLoadInvoiceScreenID")) Then
                            objrowLoadOrder("FirstChargeLoadInvoiceScreenID") = decChargeInvoice
                        Else
                            If objrowLoadOrder("FirstChargeLoadInvoiceScreenID") <> decChargeInvoice Then
                                objrowLoadOrder("FirstChargeLoadInvoiceScreenID") = decChargeInvoice
                            End If
                        End If

                        ' FirstClientLoadInvoiceScreenID is the lowest ID among the order's linked
                        ' client-quote invoices.
                        If IsDBNull(objrowLoadOrder("FirstClientLoadInvoiceScreenID")) Then
                            objrowLoadOrder("FirstClientLoadInvoiceScreenID") = decClientInvoice
                        Else
                            If objrowLoadOrder("FirstClientLoadInvoiceScreenID") <> decClientInvoice Then
                                objrowLoadOrder("FirstClientLoadInvoiceScreenID") = decClientInvoice
                            End If
                        End If
                    End If
                End With
            Next


            'Sync count of stops, invoices, order item and stops
            For Each objrowLoadOrderItem In mobjDSLoad.Tables("LoadOrderItems").Rows
                ' Pass 6 gives each live order item its pickup and dropoff counts and its first
                ' pickup / last dropoff links. It does this by scanning all LoadStopOrderItems
                ' rows for the item's screen ID and following each match to its stop order and
                ' stop.
                With objrowLoadOrderItem
                    If .RowState <> DataRowState.Deleted Then
                        'Get the detail items associated with the load order items
                        strLoadStops = ""
                        ' The counters are reset per item; decInvoiceCount is reset but not
                        ' written for items.
                        intFirstPickupScreenID = 0
                        intLastDropoffScreenID = 0
                        decPickupCount = 0
                        decDropoffCount = 0
                        decInvoiceCount = 0
                        'Use the load stop orders corresponding to the load order item
                        For Each objrowLoadStopOrderItem In mobjDSLoad.Tables("LoadStopOrderItems").Rows
                            ' Only live stop-order items whose LoadOrderItemScreenID equals this
                            ' item's ID are used.
                            With objrowLoadStopOrderItem
                                If .RowState <> DataRowState.Deleted Then
                                    If (objrowLoadOrderItem("LoadOrderItemScreenID") = .Item("LoadOrderItemScreenID")) Then
                                        'Then use the load stop order to get the load stop
                                        objrowChild = mobjDSLoad.Tables("LoadStopOrders").Rows.Find(.Item("LoadStopOrderScreenID"))
                                        ' A stop-order item pointing to a missing stop order
                                        ' aborts the sync with an exception.
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find a stop order record in underlying data table.")
                                        End If

                                        ' The stop ID comes from the stop order, because the
                                        ' stop-order item row carries only the stop order's key.
                                        If strLoadStops = "" Then
                                            strLoadStops = objrowChild.Item("LoadStopScreenID")
                                        Else
                                            strLoadStops &= ", " & objrowChild.Item("LoadStopScreenID")
                                        End If

                                        'Get the load stop
                                        objrowChild = mobjDSLoad.Tables("LoadStopOrders").Rows.Find(.Item("LoadStopOrderScreenID"))
                                        ' The stop order is fetched again by the same
                                        ' LoadStopOrderScreenID and followed to its LoadStops row,
                                        ' which holds PickupOrDropoff.
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find a stop order record in the underlying data table.")
                                        End If
                                        ' A stop order pointing to a missing stop aborts the sync
                                        ' with an exception.
                                        objrowChild = mobjDSLoad.Tables("LoadStops").Rows.Find(objrowChild.Item("LoadStopScreenID"))
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find a stop in the underlying data table.")
                                        End If
                                        ' As for orders, any value other than "P" counts as a
                                        ' dropoff.
                                        If objrowChild.Item("PickupOrDropoff") = "P" Then
                                            decPickupCount += 1
                                        Else
                                            decDropoffCount += 1
                                        End If
                                    End If
                                End If
                            End With
                        Next

                        ' Example: an item loaded at one stop and split across two deliveries gets
                        ' PickupCount "1x" and DropoffCount "2x".
                        strCountText = IIf(decPickupCount = 0, "", decPickupCount.ToString & "x")
                        If IsDBNull(objrowLoadOrderItem("PickupCount")) Then
                            objrowLoadOrderItem("PickupCount") = strCountText
                        Else
                            If objrowLoadOrderItem("PickupCount") <> strCountText Then
                                objrowLoadOrderItem("PickupCount") = strCountText
                            End If
                        End If

                        strCountText = IIf(decDropoffCount = 0, "", decDropoffCount.ToString & "x")
                        If IsDBNull(objrowLoadOrderItem("DropoffCount")) Then
                            objrowLoadOrderItem("DropoffCount") = strCountText
                        Else
                            If objrowLoadOrderItem("DropoffCount") <> strCountText Then
                                objrowLoadOrderItem("DropoffCount") = strCountText
                            End If
                        End If


                        'Determine if the load has any orders
                        If strLoadStops <> "" Then
                            'If yes, then select the first pickup
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'P') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence")
                            ' The item's first pickup is the lowest-StopSequence pickup among the
                            ' stops it passes through, or 0 when it has none.
                            If objrowsChildren.Length > 0 Then
                                intFirstPickupScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intFirstPickupScreenID = 0
                            End If
                            'Then, select the last dropoff
                            objrowsChildren = Me.mobjDSLoad.Tables("LoadStops").Select("(PickupOrDropoff = 'D') AND (LoadStopScreenID IN (" & strLoadStops & "))", "StopSequence DESC")
                            If objrowsChildren.Length > 0 Then
                                intLastDropoffScreenID = objrowsChildren(0).Item("LoadStopScreenID")
                            Else
                                intLastDropoffScreenID = 0
                            End If
                        End If

                        'Update it
                        If IsDBNull(objrowLoadOrderItem("FirstPickupLoadStopScreenID")) Then
                            ' Both item links are written with the null-or-different rule; an item
                            ' with no stop orders is set to 0 and 0.
                            objrowLoadOrderItem("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                        Else
                            If objrowLoadOrderItem("FirstPickupLoadStopScreenID") <> intFirstPickupScreenID Then
                                objrowLoadOrderItem("FirstPickupLoadStopScreenID") = intFirstPickupScreenID
                            End If
                        End If
                        If IsDBNull(objrowLoadOrderItem("LastDropoffLoadStopScreenID")) Then
                            objrowLoadOrderItem("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                        Else
                            If objrowLoadOrderItem("LastDropoffLoadStopScreenID") <> intLastDropoffScreenID Then
                                objrowLoadOrderItem("LastDropoffLoadStopScreenID") = intLastDropoffScreenID
                            End If
                        End If
                    End If
                End With
            Next

            'Sync count of stops, invoices and orders
            For Each objrowLoadStop In mobjDSLoad.Tables("LoadStops").Rows
                ' Pass 7 sets each live stop's InvoiceCount to the number of cost invoices linked
                ' to it through LoadInvoiceStops. It scans that table in full for matching stop
                ' IDs.
                With objrowLoadStop
                    If .RowState <> DataRowState.Deleted Then
                        decInvoiceCount = 0
                        'Count the cost invoices associated with this load stop
                        For Each objrowLoadInvoiceStop As DataRow In mobjDSLoad.Tables("LoadInvoiceStops").Rows
                            ' Deleted link rows are skipped; the remaining links are matched on
                            ' LoadStopScreenID.
                            With objrowLoadInvoiceStop
                                If .RowState <> DataRowState.Deleted Then
                                    'Compare the load stop to the load invoice stop
                                    If objrowLoadStop("LoadStopScreenID") = .Item("LoadStopScreenID") Then
                                        'Then use the load invoice stop to get the invoice
                                        objrowChild = mobjDSLoad.Tables("LoadInvoices").Rows.Find(.Item("LoadInvoiceScreenID"))
                                        ' A link to a missing invoice aborts the sync with an
                                        ' exception.
                                        If objrowChild Is Nothing Then
                                            Throw New Exception("Could not find an invoice in the underlying data table.")
                                        End If
                                        ' Only type "Cost" is counted, so charge and client-quote
                                        ' invoices on a stop leave its count unchanged.
                                        If objrowChild.Item("LoadInvoiceType") = "Cost" Then
                                            decInvoiceCount += 1
                                        End If
                                    End If
                                End If
                            End With
                        Next

                        ' Example: two cost invoices on a stop give "2x", and none gives "".
                        strCountText = IIf(decInvoiceCount = 0, "", decInvoiceCount.ToString & "x")
                        If IsDBNull(objrowLoadStop("InvoiceCount")) Then
                            objrowLoadStop("InvoiceCount") = strCountText
                        Else
                            If objrowLoadStop("InvoiceCount") <> strCountText Then
                                objrowLoadStop("InvoiceCount") = strCountText
                            End If
                        End If
                    End If
                End With
            Next

            ' The audit pass runs only on request, and it touches only the Audits rows and their
            ' two child relations.
            If bIncludeAuditTables Then

                'Aug 2016 - Charge Detail
                For Each objrowAudit In mobjDSLoad.Tables("Audits").Rows
                    ' For each live audit row, charges and adjustments are summed into gross,
                    ' discount, rebate and overall buckets for each of the four amount types, and
                    ' the results are written to columns named by prefix.
                    With objrowAudit
                        If .RowState <> DataRowState.Deleted Then
                            ' All four slots are cleared per audit, so the totals never carry over
                            ' from the previous audit row.
                            For intAmountIndex = 0 To 3
                                decTotalGrossAmount(intAmountIndex) = 0
                                decTotalDiscountAmount(intAmountIndex) = 0
                                decTotalRebateAmount(intAmountIndex) = 0
                                decTotalAmount(intAmountIndex) = 0
                            Next

                            ' Each live audit charge adds its four amounts to the bucket for its
                            ' ChargeType and always to the overall Amount.
                            objrowsChildRows = objrowAudit.GetChildRows("AuditsToAuditCharges")
                            For Each objrowChild In objrowsChildRows
                                If objrowChild.RowState <> DataRowState.Deleted Then
                                    ' "Freight", "Deficit" and "Minimum Adjustment" feed Gross;
                                    ' "Discount" feeds Discount; "Rebate" and "Fuel Rebate" feed
                                    ' Rebate. Any other type is left out of all three buckets.
                                    Select Case clsStringFunctions.Nz(objrowChild("ChargeType"))
                                        Case "Freight", "Deficit", "Minimum Adjustment"
                                            ' The slot order is fixed: 0 Benchmark, 1 Pay, 2
                                            ' Carrier, 3 Contract, matching the prefixes chosen
                                            ' when writing back.
                                            decTotalGrossAmount(0) += clsStringFunctions.Nz(objrowChild("BenchmarkChargeAmount"), 0)
                                            decTotalGrossAmount(1) += clsStringFunctions.Nz(objrowChild("PayChargeAmount"), 0)
                                            decTotalGrossAmount(2) += clsStringFunctions.Nz(objrowChild("CarrierChargeAmount"), 0)
                                            decTotalGrossAmount(3) += clsStringFunctions.Nz(objrowChild("ContractChargeAmount"), 0)
                                        Case "Discount"
                                            decTotalDiscountAmount(0) += clsStringFunctions.Nz(objrowChild("BenchmarkChargeAmount"), 0)
                                            decTotalDiscountAmount(1) += clsStringFunctions.Nz(objrowChild("PayChargeAmount"), 0)
                                            decTotalDiscountAmount(2) += clsStringFunctions.Nz(objrowChild("CarrierChargeAmount"), 0)
                                            decTotalDiscountAmount(3) += clsStringFunctions.Nz(objrowChild("ContractChargeAmount"), 0)
                                        Case "Rebate", "Fuel Rebate"
                                            decTotalRebateAmount(0) += clsStringFunctions.Nz(objrowChild("BenchmarkChargeAmount"), 0)
                                            decTotalRebateAmount(1) += clsStringFunctions.Nz(objrowChild("PayChargeAmount"), 0)
                                            decTotalRebateAmount(2) += clsStringFunctions.Nz(objrowChild("CarrierChargeAmount"), 0)
                                            decTotalRebateAmount(3) += clsStringFunctions.Nz(objrowChild("ContractChargeAmount"), 0)
                                    End Select

                                    ' Amount sums every live charge whatever its type. Example:
                                    ' Freight 100, Discount 20 and a charge of another type of 15
                                    ' give BenchmarkGrossAmount 100, BenchmarkDiscountAmount 20
                                    ' and BenchmarkAmount 135.
                                    decTotalAmount(0) += clsStringFunctions.Nz(objrowChild("BenchmarkChargeAmount"), 0)
                                    decTotalAmount(1) += clsStringFunctions.Nz(objrowChild("PayChargeAmount"), 0)
                                    decTotalAmount(2) += clsStringFunctions.Nz(objrowChild("CarrierChargeAmount"), 0)
                                    decTotalAmount(3) += clsStringFunctions.Nz(objrowChild("ContractChargeAmount"), 0)
                                End If
                            Next

                            ' The invoice adjustments linked to the audit are added only to slot
                            ' 2, so they change the Carrier columns alone.
                            objrowsAuditLoadInvoiceAdjustments = objrowAudit.GetChildRows("AuditsToLoadInvoiceAdjustments")
                            For Each objrowChild In objrowsAuditLoadInvoiceAdjustments
                                If objrowChild.RowState <> DataRowState.Deleted Then
                                    ' The adjustment's ChargeType is read through Nz and then
                                    ' matched against the same groups as the charges above.
                                    Dim vstrChargeType = clsStringFunctions.Nz(objrowChild("ChargeType"))
                                    ' The groups match the charge Select Case above, but each
                                    ' adjustment contributes its single AdjustmentAmount instead
                                    ' of four amounts.
                                    If vstrChargeType = "Freight" OrElse vstrChargeType = "Deficit" OrElse vstrChargeType = "Minimum Adjustment" Then
                                        decTotalGrossAmount(2) += clsStringFunctions.Nz(objrowChild("AdjustmentAmount"), 0)
                                    ElseIf vstrChargeType = "Discount" Then
                                        decTotalDiscountAmount(2) += clsStringFunctions.Nz(objrowChild("AdjustmentAmount"), 0)
                                    ElseIf vstrChargeType = "Rebate" OrElse vstrChargeType = "Fuel Rebate" Then
                                        decTotalRebateAmount(2) += clsStringFunctions.Nz(objrowChild("AdjustmentAmount"), 0)
                                    End If
                                    ' Like charges, every live adjustment adds to CarrierAmount
                                    ' whatever its type. Example: a Freight adjustment of 30
                                    ' raises both CarrierGrossAmount and CarrierAmount by 30.
                                    decTotalAmount(2) += clsStringFunctions.Nz(objrowChild("AdjustmentAmount"), 0)
                                End If
                            Next

                            ' Each slot is written to columns built from its prefix, such as
                            ' "Carrier" & "GrossAmount" giving "CarrierGrossAmount". The audit
                            ' table must have all sixteen of these columns.
                            For intAmountIndex = 0 To 3
                                Select Case intAmountIndex
                                    Case 0
                                        strAmountPrefix = "Benchmark"
                                    Case 1
                                        strAmountPrefix = "Pay"
                                    Case 2
                                        strAmountPrefix = "Carrier"
                                    Case 3
                                        strAmountPrefix = "Contract"
                                End Select

                                ' The same null-or-different rule applies to each of the four
                                ' column groups.
                                If IsDBNull(objrowAudit(strAmountPrefix & "GrossAmount")) Then
                                    objrowAudit(strAmountPrefix & "GrossAmount") = decTotalGrossAmount(intAmountIndex)
                                Else
                                    If objrowAudit(strAmountPrefix & "GrossAmount") <> decTotalGrossAmount(intAmountIndex) Then
                                        objrowAudit(strAmountPrefix & "GrossAmount") = decTotalGrossAmount(intAmountIndex)
                                    End If
                                End If

                                If IsDBNull(objrowAudit(strAmountPrefix & "DiscountAmount")) Then
                                    objrowAudit(strAmountPrefix & "DiscountAmount") = decTotalDiscountAmount(intAmountIndex)
                                Else
                                    If objrowAudit(strAmountPrefix & "DiscountAmount") <> decTotalDiscountAmount(intAmountIndex) Then
                                        objrowAudit(strAmountPrefix & "DiscountAmount") = decTotalDiscountAmount(intAmountIndex)
                                    End If
                                End If

                                If IsDBNull(objrowAudit(strAmountPrefix & "RebateAmount")) Then
                                    objrowAudit(strAmountPrefix & "RebateAmount") = decTotalRebateAmount(intAmountIndex)
                                Else
                                    If objrowAudit(strAmountPrefix & "RebateAmount") <> decTotalRebateAmount(intAmountIndex) Then
                                        objrowAudit(strAmountPrefix & "RebateAmount") = decTotalRebateAmount(intAmountIndex)
                                    End If
                                End If

                                ' The overall Amount column receives the sum of all live charges,
                                ' plus the adjustments for the Carrier slot.
                                If IsDBNull(objrowAudit(strAmountPrefix & "Amount")) Then
                                    objrowAudit(strAmountPrefix & "Amount") = decTotalAmount(intAmountIndex)
                                Else
                                    If objrowAudit(strAmountPrefix & "Amount") <> decTotalAmount(intAmountIndex) Then
                                        objrowAudit(strAmountPrefix & "Amount") = decTotalAmount(intAmountIndex)
                                    End If
                                End If
                            Next
                        End If
                    End With
                Next
            End If

            ' Reached only after every pass completes; the changed rows stay in the DataSet and
            ' are not saved here.
            Return True
        Catch ex As Exception
            ' The caught exception is thrown again, so a missing-row lookup or a bad cast reaches
            ' the caller. The rows changed before the failure keep their new values.
            Throw ex
        Finally
            ' The row and collection references are cleared whether the method returned or threw.
            objrowChild = Nothing
            objrowChildren = Nothing
            objrowLoadInvoice = Nothing
            objrowLoadOrder = Nothing
            objrowLoadStopOrder = Nothing
            objrowLoadStop = Nothing
            objrowLoadOrderStop = Nothing
            hsetStopScreenIDs = Nothing
        End Try
    End Function
End Class
End Namespace
