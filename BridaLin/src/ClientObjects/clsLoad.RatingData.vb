' Builds the input DataSet for rating one load invoice of this load, and switches which invoice
' object this load holds as current. GetRatingDataSet makes the requested invoice current, then
' reads the invoice, its origin and destination stops and any single carrier Cost invoice from
' mobjDSLoad. It then fills the rating helper's empty table structure with one ShipmentParameters
' row, one ShipmentItems row per order item, per-freight-class totals and one ShipmentAccessorials
' row per charge code. If it replaced a different current invoice, its Finally block switches back
' to that invoice, so callers keep the current invoice they had.
Option Compare Binary
Option Explicit On
Option Infer Off

Namespace ClientObjects
Partial Public Class clsLoad
	Inherits clsClientObject

#Region "Page Variables"

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Drops the held invoice object and builds a new one for the given screen ID, passing Me so
    ''' the invoice can refer back to this load; it returns True on success and never returns False,
    ''' because any failure is rethrown.
    ''' </summary>
    Public Function SetCurrentLoadInvoice(ByVal intLoadInvoiceScreenID As Integer) As Boolean
        Try
            mobjCurrentLoadInvoice = Nothing
            mobjCurrentLoadInvoice = New clsLoadInvoice(mRequestSettings, mobjObjectActivator, mobjUserInfo, Me, intLoadInvoiceScreenID)
            Return True
        Catch ex As Exception
            ' After a failed build the field stays Nothing instead of keeping the earlier invoice,
            ' so later reads of CurrentLoadInvoice see no invoice.
            mobjCurrentLoadInvoice = Nothing
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the rating helper's DataSet filled for one invoice; the invoice object for
    ''' intLoadInvoiceScreenID is current only while this runs if another one was already set.
    ''' </summary>
    Public Function GetRatingDataSet(ByVal intLoadInvoiceScreenID As Integer) As DataSet
        Dim blnCurrentLoadInvoiceChanged As Boolean = False
        Dim intCurrentLoadInvoiceScreenID As Integer
        Dim objAvgRateProfileDS As DataSet
        Dim drShipmentParameters As DataRow
        Dim dtShipmentItemsGroupedByClass As DataTable
        Dim drShipmentItems As DataRow
        Dim drItems As DataRow
        Dim drGroupedByClassItems As DataRow
        Dim drLoadStopOrigin As DataRow
        Dim drLoadStopDestination As DataRow
        Dim drLoadInvoice As DataRow
        Dim drCarrierCostLoadInvoice As DataRow
        Dim drFilter() As DataRow
        Dim decNumBoxes As Decimal = 0.0
        Dim decBoxDensity As Decimal = 0.0
        Dim decMaxBoxDensity As Decimal = 0.0
        Dim decMaxHeight As Decimal = 0.0

        Try
            ' Runs before any LoadInvoices row is read, so the invoice totals copied into
            ' ShipmentParameters below are read after this step.
            SyncLoadTotals(False)
            Dim objRatingHelper As IRateProfiles

            ' Only a real switch away from a nonzero invoice is restored later: with current ID 7
            ' and request 9 the flag is set and Finally restores 7, while a Nothing or zero-ID
            ' current invoice is simply replaced.
            If CurrentLoadInvoice Is Nothing Then
                SetCurrentLoadInvoice(intLoadInvoiceScreenID)
            Else
                intCurrentLoadInvoiceScreenID = CurrentLoadInvoice.LoadInvoiceScreenID
                If intLoadInvoiceScreenID <> intCurrentLoadInvoiceScreenID Then
                    If intCurrentLoadInvoiceScreenID <> 0 Then
                        blnCurrentLoadInvoiceChanged = True
                    End If
                    SetCurrentLoadInvoice(intLoadInvoiceScreenID)
                End If
            End If

            ' Rows.Find searches by the table's primary key and gives Nothing when no row matches;
            ' the indexing below needs all three rows to exist.
            drLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            drLoadStopOrigin = mobjDSLoad.Tables("LoadStops").Rows.Find(CurrentLoadInvoice.OriginLoadStopScreenID)
            drLoadStopDestination = mobjDSLoad.Tables("LoadStops").Rows.Find(CurrentLoadInvoice.DestinationLoadStopScreenID)

            ' A non-Cost invoice also takes the pricing ID of the carrier Cost invoice, but only
            ' when exactly one Cost row exists; with none or several, CarrierRateProfilePricingID
            ' becomes DBNull below.
            If drLoadInvoice("LoadInvoiceType") <> "Cost" Then
                drFilter = mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'")
                If drFilter.Length = 1 Then
                    drCarrierCostLoadInvoice = drFilter(0)
                End If
            End If

            ' The helper is resolved by type name through the object activator; its structure
            ' dataset must hold the ShipmentParameters, ShipmentItems and ShipmentAccessorials
            ' tables that are filled below.
            objRatingHelper = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)
            objAvgRateProfileDS = objRatingHelper.GetDataTableStructureForRating(mRequestSettings)

            drShipmentParameters = objAvgRateProfileDS.Tables("ShipmentParameters").NewRow
            With drShipmentParameters
                .Item("CompanyID") = mobjUserInfo.CompanyID
                .Item("SubscriberID") = mintSubscriberID
                .Item("BillToContactID") = drLoadInvoice("BillToContactID")
                .Item("BillToStreet") = drLoadInvoice("BillToStreet")
                .Item("BillToCity") = drLoadInvoice("BillToCity")
                .Item("BillToState") = drLoadInvoice("BillToState")
                .Item("BillToZip") = drLoadInvoice("BillToZip")
                .Item("BillToCountry") = drLoadInvoice("BillToCountry")
                .Item("AgentContactID") = drLoadInvoice("AgentContactID")
                .Item("AgentContactServiceID") = drLoadInvoice("AgentContactServiceID")
                .Item("BenchmarkRateProfileID") = 0 'no benchmark is needed because this is not an invoicing operation
                .Item("PRODateInt") = drLoadInvoice("PRODateInt")
                .Item("MethodOfPayment") = drLoadInvoice("MethodOfPayment")
                .Item("DirectOrIndirect") = drLoadInvoice("DirectOrIndirect")
                .Item("OriginName") = drLoadStopOrigin("StopName")
                .Item("OriginContactName") = drLoadStopOrigin("StopContactPersonName")
                .Item("OriginContactPhone") = drLoadStopOrigin("StopContactPersonPhone")
                .Item("OriginContactEmail") = drLoadStopOrigin("StopContactPersonEmail")
                .Item("OriginStreet") = drLoadStopOrigin("StopStreet")
                .Item("OriginCity") = drLoadStopOrigin("StopCity")
                .Item("OriginState") = drLoadStopOrigin("StopState")
                .Item("OriginZip") = drLoadStopOrigin("StopZip")
                .Item("OriginCountry") = drLoadStopOrigin("StopCountry")
                .Item("OriginAirportCode") = drLoadStopOrigin("StopAirportCode")
                .Item("DestinationName") = drLoadStopDestination("StopName")
                .Item("DestinationContactName") = drLoadStopDestination("StopContactPersonName")
                .Item("DestinationContactPhone") = drLoadStopDestination("StopContactPersonPhone")
                .Item("DestinationContactEmail") = drLoadStopDestination("StopContactPersonEmail")
                .Item("DestinationStreet") = drLoadStopDestination("StopStreet")
                .Item("DestinationCity") = drLoadStopDestination("StopCity")
                .Item("DestinationState") = drLoadStopDestination("StopState")
                .Item("DestinationZip") = drLoadStopDestination("StopZip")
                .Item("DestinationCountry") = drLoadStopDestination("StopCountry")
                .Item("DestinationAirportCode") = drLoadStopDestination("StopAirportCode")
                .Item("Mileage") = drLoadInvoice("BillableMileage")
                .Item("PerformWebRating") = True
                ' A DBNull email also gives an empty string from ToString, so missing and blank
                ' origin emails both take the fixed rating address.
                If drLoadStopOrigin("StopContactPersonEmail").ToString = "" Then
                    .Item("EmailAddress") = "rating@freightdesk.example"
                Else
                    .Item("EmailAddress") = drLoadStopOrigin("StopContactPersonEmail").ToString
                End If
                .Item("SystemOfMeasurement") = LoadDataRow("SystemOfMeasurement")
                .Item("ShipmentReferenceNumber") = drLoadInvoice("ReferenceNumber")
                .Item("Pieces") = drLoadInvoice("TotalPieces")
                .Item("Pallets") = drLoadInvoice("TotalPallets")
                .Item("Stops") = drLoadInvoice("TotalStops")
                .Item("DimWeight") = drLoadInvoice("TotalDimWeight")
                .Item("ActualWeight") = drLoadInvoice("TotalActualWeight")
                .Item("Length") = drLoadInvoice("TotalLength")
                .Item("Cube") = drLoadInvoice("TotalCube")
                ' Cost invoices are rated against carrier profiles; every other invoice type is
                ' rated as Customer.
                .Item("RateProfileType") = IIf(drLoadInvoice("LoadInvoiceType") = "Cost", "Carrier", "Customer")
                .Item("CODAmount") = drLoadInvoice("CODAmount")
                ' Placeholder only; it is overwritten after the item loop with the largest weight
                ' per unit.
                .Item("UnitWeight") = 0
                .Item("CustomerBillToContactID") = CurrentLoadInvoice.CustomerBillToContactID
                If drCarrierCostLoadInvoice Is Nothing Then
                    .Item("CarrierRateProfilePricingID") = DBNull.Value
                Else
                    .Item("CarrierRateProfilePricingID") = drCarrierCostLoadInvoice("RateProfilePricingID")
                End If
                ' A null service mode is sent as 0.
                .Item("ServiceModeID") = clsStringFunctions.Nz(drLoadInvoice("ServiceModeID"), 0)
            End With
            objAvgRateProfileDS.Tables("ShipmentParameters").Rows.Add(drShipmentParameters)

            ' Clone copies the ShipmentItems columns without rows, so the grouped table has the
            ' same schema and goes back to the caller inside the same dataset.
            dtShipmentItemsGroupedByClass = objAvgRateProfileDS.Tables("ShipmentItems").Clone
            dtShipmentItemsGroupedByClass.TableName = "ShipmentItemsGroupedByClass"
            objAvgRateProfileDS.Tables.Add(dtShipmentItemsGroupedByClass)

            decMaxHeight = 0
            ' Items come from the invoice's own list of order item IDs, and each is looked up by
            ' key in LoadOrderItems; decMaxHeight was reset just before, so the maximum covers
            ' only this invoice.
            For Each objLoadOrderItemScreenID As Object In CurrentLoadInvoice.LoadOrderItemScreenIDs
                drShipmentItems = objAvgRateProfileDS.Tables("ShipmentItems").NewRow
                drItems = LoadDataSet.Tables("LoadOrderItems").Rows.Find(objLoadOrderItemScreenID)
                With drShipmentItems
                    .Item("ScreenID") = objLoadOrderItemScreenID
                    .Item("ItemCode") = drItems("ItemCode")
                    .Item("ItemDescription") = drItems("ItemDescription")
                    .Item("ActualWeight") = clsStringFunctions.Nz(drItems("ActualWeight"), 0)
                    .Item("DimWeight") = clsStringFunctions.Nz(drItems("DimWeight"), 0)
                    .Item("FreightClass") = clsStringFunctions.Nz(drItems("FreightClass"), 0)
                    ' A positive contract FAK overrides the class: ContractFAK 70 with class 85
                    ' gives FAK 70, while a null ContractFAK counts as 0 and gives FAK 85.
                    If Convert.ToDecimal(clsStringFunctions.Nz(drItems("ContractFAK"), 0)) > 0 Then
                        .Item("FAK") = drItems("ContractFAK")
                    Else
                        .Item("FAK") = clsStringFunctions.Nz(drItems("FreightClass"), 0)
                    End If
                    .Item("PackageType") = drItems("PackageType")
                    .Item("Pallets") = clsStringFunctions.Nz(drItems("Pallets"), 0)
                    .Item("Pieces") = clsStringFunctions.Nz(drItems("Pieces"), 0)
                    .Item("Length") = drItems("Length")
                    .Item("Width") = drItems("Width")
                    .Item("Height") = drItems("Height")
                    ' Null heights count as 0, so an item without a height never raises the
                    ' maximum.
                    If clsStringFunctions.Nz(drItems("Height"), 0) >= decMaxHeight Then
                        decMaxHeight = CDec(clsStringFunctions.Nz(drItems("Height"), 0))
                    End If
                    .Item("Cube") = clsStringFunctions.Nz(drItems("Cube"), 0)
                    .Item("IsStackable") = drItems("IsStackable")

                    If clsStringFunctions.Nz(.Item("Pallets") = 0) Then
                        decNumBoxes = CDec(clsStringFunctions.Nz(.Item("Pieces"), 0))
                    Else
                        decNumBoxes = CDec(clsStringFunctions.Nz(.Item("Pallets"), 0))
                    End If

                    ' Pallets are used as the unit count when present, otherwise pieces; an item
                    ' with neither counts as one unit, which also keeps the division below from
                    ' being by zero.
                    If decNumBoxes = 0 Then
                        decNumBoxes = 1
                    End If

                    ' Weight per unit, e.g. 1200 actual weight over 3 pallets gives 400; the
                    ' largest value over all items becomes UnitWeight.
                    decBoxDensity = CDec(clsStringFunctions.Nz(.Item("ActualWeight"), 0)) / decNumBoxes
                    If decBoxDensity > decMaxBoxDensity Then '** This kludge is only here because of ABF and you can overstack it because they rate it rediculously
                        decMaxBoxDensity = decBoxDensity
                    End If
                End With
                objAvgRateProfileDS.Tables("ShipmentItems").Rows.Add(drShipmentItems)

                ' Finds whether a grouped row for this freight class already exists, so each class
                ' ends up with a single row.
                drFilter = dtShipmentItemsGroupedByClass.Select("FreightClass=" & drShipmentItems.Item("FreightClass").ToString)
                If drFilter.Length = 0 Then
                    drGroupedByClassItems = dtShipmentItemsGroupedByClass.NewRow
                    drGroupedByClassItems.Item("FreightClass") = drShipmentItems.Item("FreightClass")
                    drGroupedByClassItems.Item("FAK") = drShipmentItems.Item("FAK")
                    drGroupedByClassItems.Item("ActualWeight") = drShipmentItems.Item("ActualWeight")
                    drGroupedByClassItems.Item("DimWeight") = drShipmentItems.Item("DimWeight")
                    drGroupedByClassItems.Item("Cube") = drShipmentItems.Item("Cube")
                    ' A new class row starts with the item's unit count, which is at least 1.
                    ' Later items in the same class add their own unit count in the same way.
                    drGroupedByClassItems.Item("Pallets") = decNumBoxes
                    ' Grouped rows carry units only in Pallets, so Pieces stays 0 for every class.
                    drGroupedByClassItems.Item("Pieces") = 0
                    dtShipmentItemsGroupedByClass.Rows.Add(drGroupedByClassItems)
                Else
                    ' Later items of a known class add to its row, e.g. two class 70 items of 500
                    ' and 300 weight with 2 and 1 pallets give one row of 800 weight and 3
                    ' pallets; FAK keeps the first item's value.
                    drFilter(0).Item("ActualWeight") += drShipmentItems.Item("ActualWeight")
                    drFilter(0).Item("DimWeight") += drShipmentItems.Item("DimWeight")
                    drFilter(0).Item("Cube") += drShipmentItems.Item("Cube")
                    drFilter(0).Item("Pallets") += decNumBoxes
                End If
            Next

            ' With no items both values stay 0, since the loop never ran.
            drShipmentParameters("UnitWeight") = decMaxBoxDensity
            drShipmentParameters("MaxHeight") = decMaxHeight

            ' Each accessorial charge code on the invoice becomes its own row; drShipmentItems is
            ' reused here only as a row variable.
            For intCount As Integer = 0 To CurrentLoadInvoice.Accessorials.Count - 1
                drShipmentItems = objAvgRateProfileDS.Tables("ShipmentAccessorials").NewRow
                drShipmentItems("ChargeCode") = CurrentLoadInvoice.Accessorials(intCount)
                objAvgRateProfileDS.Tables("ShipmentAccessorials").Rows.Add(drShipmentItems)
            Next

            ' The Finally block still runs after this return, so the restore happens before the
            ' caller gets the dataset.
            Return objAvgRateProfileDS

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both success and failure, putting back the invoice that was current before
            ' this call whenever a switch away from it was flagged.
            If blnCurrentLoadInvoiceChanged = True Then
                SetCurrentLoadInvoice(intCurrentLoadInvoiceScreenID)
            End If
        End Try
    End Function

#End Region

End Class
End Namespace
