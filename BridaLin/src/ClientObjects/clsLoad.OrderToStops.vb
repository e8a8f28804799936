' Copies a load order's requested pickup and dropoff details onto the load's first and last stops,
' and copies its bill-to and payment details onto related invoices. All work is done on rows of
' the load dataset tables in memory; nothing here writes to the database. The order row is found
' first, and SyncLoadTotals runs before any row is changed. Then the two stops are overwritten,
' then the invoices linked to the order. Last, the invoices linked to either of those stops are
' updated. The method returns True when it finishes and passes every failure on to the caller as
' an exception.
Imports BridaLin.ClientObjects.Validation
Imports BridaLin.DBObjects
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports BridaLin.ClientObjects.Validation.clsLoadOrderValidationFunctions
Imports BridaLin.ClientObjects.Validation.clsLoadValidationFunctions
Imports BridaLin.DBObjects.DBFunctions
Imports BridaLin.DBObjects.clsDataFunctions

Namespace ClientObjects

    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

#Region "Private Variables"
#End Region

#Region "Functions"
        ''' <summary>
        ''' The order is looked up by its screen ID, which must be the primary key of LoadOrders.
        ''' The order may have at most two stop-order child rows. Invoices are reached two ways:
        ''' directly through the order's invoice-order rows, and through invoice-stop rows that
        ''' point at the order's first or last stop. An invoice reached both ways is written twice,
        ''' and the second pass applies its own conditions.
        ''' </summary>
        Public Function SyncLoadOrderToStopsAndInvoices(ByVal intLoadOrderScreenID As Integer) As Boolean
            ' Stays 0 only if neither the pickup column nor the today fallback yields a value.
            ' Invoice PRODateInt is written only when this is greater than 0.
            Dim intPickupDateInt As Integer = 0

            Dim drInvoiceOrder As DataRow
            Dim drLoadOrder As DataRow
            Dim drStartingStop As DataRow
            Dim drLastStop As DataRow

            Try

                ' Rows.Find searches on the table's primary key and gives Nothing when no row
                ' matches, which the check below turns into an exception.
                drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

                If drLoadOrder Is Nothing Then
                    Throw New Exception("Could not find order in underlying dataset.")
                End If

                ' Called before any stop or invoice row below is modified, using the class's
                ' mbIncludeAuditTables setting.
                SyncLoadTotals(mbIncludeAuditTables)

                ' Convert.ToInt32 throws on DBNull or any unconvertible value, and
                ' then today's date, converted with ConvertDateToInteger, is used instead. So
                ' invoices always get a date even when the order has no pickup date.
                Try
                    'This may be null, so we need to handle that possibility.
                    intPickupDateInt = Convert.ToInt32(drLoadOrder("PickupRequestedDateTimeBeginInt"))
                Catch ex As Exception
                    intPickupDateInt = clsDataFunctions.ConvertDateToInteger(Today)
                End Try

                'If we have more than one stop, we're in trouble: throw an error.
                If drLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders").Length > 2 Then
                    ' For example, two pickups plus one dropoff give three child rows and end the
                    ' sync here, before any stop or invoice is touched. Two or fewer rows pass.
                    Throw New Exception("Cannot update stops from order information: order has multiple pickups and/or dropoffs.")
                End If

                ' Nz turns a null stop screen ID into 0, and Find then looks up key 0. If no stop
                ' has that key, the reference is Nothing and that stop's copy block is skipped
                ' rather than failing.
                drStartingStop = mobjDSLoad.Tables("LoadStops").Rows.Find(clsStringFunctions.Nz(drLoadOrder("FirstPickupLoadStopScreenID"), 0))
                drLastStop = mobjDSLoad.Tables("LoadStops").Rows.Find(clsStringFunctions.Nz(drLoadOrder("LastDropoffLoadStopScreenID"), 0))

                'Update the stop orders regardless
                If Not drStartingStop Is Nothing Then
                    ' The order's pickup columns map onto the stop's generic PickupOrDropoff and
                    ' Stop columns. The dropoff block below uses the same target columns for the
                    ' last stop.
                    drStartingStop("EquipmentTypeID") = drLoadOrder("EquipmentTypeID")

                    drStartingStop("PickupOrDropoffDateTimeBegin") = drLoadOrder("PickupRequestedDateTimeBegin")
                    drStartingStop("PickupOrDropoffDateTimeBeginInt") = drLoadOrder("PickupRequestedDateTimeBeginInt")
                    drStartingStop("PickupOrDropoffDateTimeBeginTime") = drLoadOrder("PickupRequestedDateTimeBeginTime")

                    drStartingStop("PickupOrDropoffDateTimeEnd") = drLoadOrder("PickupRequestedDateTimeEnd")
                    drStartingStop("PickupOrDropoffDateTimeEndInt") = drLoadOrder("PickupRequestedDateTimeEndInt")
                    drStartingStop("PickupOrDropoffDateTimeEndTime") = drLoadOrder("PickupRequestedDateTimeEndTime")


                    drStartingStop("StopContactID") = drLoadOrder("PickupRequestedContactID")

                    drStartingStop("StopName") = drLoadOrder("PickupRequestedName")
                    drStartingStop("StopStreet") = drLoadOrder("PickupRequestedStreet")
                    drStartingStop("StopCity") = drLoadOrder("PickupRequestedCity")
                    drStartingStop("StopState") = drLoadOrder("PickupRequestedState")
                    drStartingStop("StopZip") = drLoadOrder("PickupRequestedZip")
                    drStartingStop("StopCountry") = drLoadOrder("PickupRequestedCountry")
                    drStartingStop("StopAirportCode") = drLoadOrder("PickupRequestedAirportCode")

                    ' Pickup instructions become the first stop's Comments. The last stop's
                    ' Comments are never changed by this method.
                    drStartingStop("Comments") = drLoadOrder("PickupInstructions")

                    drStartingStop("PickupOrDropoffDateTimeBeginInt") = drLoadOrder("PickupRequestedDateTimeBeginInt")
                    drStartingStop("PickupOrDropoffDateTimeBeginTime") = drLoadOrder("PickupRequestedDateTimeBeginTime")

                    drStartingStop("PickupOrDropoffDateTimeEndInt") = drLoadOrder("PickupRequestedDateTimeEndInt")
                    drStartingStop("PickupOrDropoffDateTimeEndTime") = drLoadOrder("PickupRequestedDateTimeEndTime")

                    drStartingStop("StopContactPersonName") = drLoadOrder("PickupRequestedContactPersonName")
                    drStartingStop("StopContactPersonPhone") = drLoadOrder("PickupRequestedContactPersonPhone")
                    drStartingStop("StopContactPersonFax") = drLoadOrder("PickupRequestedContactPersonFax")
                    drStartingStop("StopContactPersonEmail") = drLoadOrder("PickupRequestedContactPersonEmail")

                    ' Each open and close time is copied as its three columns (value, Int and
                    ' Time), all taken from the matching order columns.
                    drStartingStop("StopOpenTime") = drLoadOrder("PickupOpenTime")
                    drStartingStop("StopOpenTimeInt") = drLoadOrder("PickupOpenTimeInt")
                    drStartingStop("StopOpenTimeTime") = drLoadOrder("PickupOpenTimeTime")

                    drStartingStop("StopCloseTime") = drLoadOrder("PickupCloseTime")
                    drStartingStop("StopCloseTimeInt") = drLoadOrder("PickupCloseTimeInt")
                    drStartingStop("StopCloseTimeTime") = drLoadOrder("PickupCloseTimeTime")
                End If

                If Not drLastStop Is Nothing Then
                    ' Mirrors the pickup block but reads the order's Dropoff columns, and it runs
                    ' only when the last-stop ID resolved to a row.
                    drLastStop("EquipmentTypeID") = drLoadOrder("EquipmentTypeID")

                    drLastStop("PickupOrDropoffDateTimeBegin") = drLoadOrder("DropoffRequestedDateTimeBegin")
                    drLastStop("PickupOrDropoffDateTimeBeginInt") = drLoadOrder("DropoffRequestedDateTimeBeginInt")
                    drLastStop("PickupOrDropoffDateTimeBeginTime") = drLoadOrder("DropoffRequestedDateTimeBeginTime")

                    drLastStop("PickupOrDropoffDateTimeEnd") = drLoadOrder("DropoffRequestedDateTimeEnd")
                    drLastStop("PickupOrDropoffDateTimeEndInt") = drLoadOrder("DropoffRequestedDateTimeEndInt")
                    drLastStop("PickupOrDropoffDateTimeEndTime") = drLoadOrder("DropoffRequestedDateTimeEndTime")

                    drLastStop("StopContactID") = drLoadOrder("DropoffRequestedContactID")

                    drLastStop("StopName") = drLoadOrder("DropoffRequestedName")
                    drLastStop("StopStreet") = drLoadOrder("DropoffRequestedStreet")
                    drLastStop("StopCity") = drLoadOrder("DropoffRequestedCity")
                    drLastStop("StopState") = drLoadOrder("DropoffRequestedState")
                    drLastStop("StopZip") = drLoadOrder("DropoffRequestedZip")
                    drLastStop("StopCountry") = drLoadOrder("DropoffRequestedCountry")
                    drLastStop("StopAirportCode") = drLoadOrder("DropoffRequestedAirportCode")

                    'No dropoff comments in orders

                    drLastStop("PickupOrDropoffDateTimeBeginInt") = drLoadOrder("DropoffRequestedDateTimeBeginInt")
                    drLastStop("PickupOrDropoffDateTimeBeginTime") = drLoadOrder("DropoffRequestedDateTimeBeginTime")

                    drLastStop("PickupOrDropoffDateTimeEndInt") = drLoadOrder("DropoffRequestedDateTimeEndInt")
                    drLastStop("PickupOrDropoffDateTimeEndTime") = drLoadOrder("DropoffRequestedDateTimeEndTime")

                    drLastStop("StopContactPersonName") = drLoadOrder("DropoffRequestedContactPersonName")
                    drLastStop("StopContactPersonPhone") = drLoadOrder("DropoffRequestedContactPersonPhone")
                    drLastStop("StopContactPersonFax") = drLoadOrder("DropoffRequestedContactPersonFax")
                    drLastStop("StopContactPersonEmail") = drLoadOrder("DropoffRequestedContactPersonEmail")

                    drLastStop("StopOpenTime") = drLoadOrder("DropoffOpenTime")
                    drLastStop("StopOpenTimeInt") = drLoadOrder("DropoffOpenTimeInt")
                    drLastStop("StopOpenTimeTime") = drLoadOrder("DropoffOpenTimeTime")

                    drLastStop("StopCloseTime") = drLoadOrder("DropoffCloseTime")
                    drLastStop("StopCloseTimeInt") = drLoadOrder("DropoffCloseTimeInt")
                    drLastStop("StopCloseTimeTime") = drLoadOrder("DropoffCloseTimeTime")
                End If

                ' First pass: invoices joined to the order through its invoice-order child rows.
                ' If Find gets no invoice for a linked screen ID, the With block fails on .Item
                ' and the exception reaches the caller.
                For Each drInvoiceOrder In drLoadOrder.GetChildRows("LoadOrdersToLoadInvoiceOrders")
                    With LoadDataSet.Tables("LoadInvoices").Rows.Find(CInt(drInvoiceOrder("LoadInvoiceScreenID")))

                        ' Both tests are evaluated because And does not short-circuit. For
                        ' example, an invoice whose status is anything other than the exact text
                        ' Open keeps its PRODateInt, while the fields below are still overwritten.
                        If .Item("InvoiceStatus").ToString = "Open" _
                            And intPickupDateInt > 0 Then
                            .Item("PRODateInt") = intPickupDateInt
                        End If

                        'Update regardless
                        .Item("ImportExportDomestic") = drLoadOrder("ImportExportDomestic")
                        ' Unlike the stop-based pass below, this pass copies payment and bill-to
                        ' fields whatever the load type or rate profile.
                        .Item("MethodOfPayment") = drLoadOrder("MethodOfPayment")

                        .Item("BillToContactID") = drLoadOrder("BillToContactID")

                        .Item("BillToName") = drLoadOrder("BillToName")
                        .Item("BillToAttention") = drLoadOrder("BillToAttention")
                        .Item("BillToStreet") = drLoadOrder("BillToStreet")
                        .Item("BillToCity") = drLoadOrder("BillToCity")
                        .Item("BillToState") = drLoadOrder("BillToState")
                        .Item("BillToZip") = drLoadOrder("BillToZip")
                        .Item("BillToCountry") = drLoadOrder("BillToCountry")

                        .Item("BillToPhone") = drLoadOrder("BillToPhone")
                        .Item("BillToFax") = drLoadOrder("BillToFax")
                        .Item("BillToEmail") = drLoadOrder("BillToEmail")
                    End With
                Next

                ' Second pass: scans every invoice-stop row in the dataset and keeps only those
                ' whose LoadStopScreenID equals the first or last stop's ID.
                For Each drInvoiceStop As DataRow In LoadDataSet.Tables("LoadInvoiceStops").Rows
                    With drInvoiceStop
                        ' The IsNot Nothing checks stop a missing stop from being compared.
                        ' AndAlso and OrElse short-circuit, so a stop that is Nothing is never
                        ' dereferenced.
                        If (drStartingStop IsNot Nothing AndAlso .Item("LoadStopScreenID") = drStartingStop.Item("LoadStopScreenID")) _
                           OrElse (drLastStop IsNot Nothing AndAlso .Item("LoadStopScreenID") = drLastStop.Item("LoadStopScreenID")) Then

                            ' As in the first pass, the invoice row must exist for the screen ID;
                            ' otherwise .Item throws.
                            With LoadDataSet.Tables("LoadInvoices").Rows.Find(CInt(.Item("LoadInvoiceScreenID")))

                                ' The import, export or domestic value is copied to every matched
                                ' invoice, with no load-type or pricing condition.
                                .Item("ImportExportDomestic") = drLoadOrder.Item("ImportExportDomestic")

                                If .Item("InvoiceStatus").ToString = "Open" _
                                   And intPickupDateInt > 0 Then
                                    .Item("PRODateInt") = intPickupDateInt
                                End If

                                ' On brokerage loads this pass leaves payment and bill-to alone.
                                ' An invoice that is also linked directly to the order will
                                ' already have received those fields in the first pass.
                                If LoadDataRow("LoadTypeID") <> clsTFEnums.LoadTypeID.Brokerage Then

                                    ' Nz maps a null pricing ID to 0. For example, a null ID
                                    ' copies the order's payment and bill-to fields, while an
                                    ' invoice with ID 12 keeps its own.
                                    If clsStringFunctions.Nz(.Item("RateProfilePricingID"), 0) = 0 Then
                                        .Item("MethodOfPayment") = drLoadOrder.Item("MethodOfPayment")
                                        .Item("BillToContactID") = drLoadOrder.Item("BillToContactID")

                                        .Item("BillToName") = drLoadOrder.Item("BillToName")
                                        .Item("BillToAttention") = drLoadOrder.Item("BillToAttention")
                                        .Item("BillToStreet") = drLoadOrder.Item("BillToStreet")
                                        .Item("BillToCity") = drLoadOrder.Item("BillToCity")
                                        .Item("BillToState") = drLoadOrder.Item("BillToState")
                                        .Item("BillToZip") = drLoadOrder.Item("BillToZip")
                                        .Item("BillToCountry") = drLoadOrder.Item("BillToCountry")

                                        .Item("BillToPhone") = drLoadOrder.Item("BillToPhone")
                                        .Item("BillToFax") = drLoadOrder.Item("BillToFax")
                                        .Item("BillToEmail") = drLoadOrder.Item("BillToEmail")
                                    End If
                                End If
                            End With
                        End If
                    End With
                Next
                ' True is the only value returned. Every failure leaves the method as an exception
                ' instead of False.
                Return True
            Catch ex As Exception
                ' Passes the caught exception on unchanged, so the caller sees the original error
                ' type and message.
                Throw ex
            Finally
                ' Runs on both success and failure, clearing the local row references after the
                ' sync ends.
                drInvoiceOrder = Nothing
                drLoadOrder = Nothing
                drStartingStop = Nothing
                drLastStop = Nothing
            End Try
        End Function
#End Region

    End Class

End Namespace
