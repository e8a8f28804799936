' Rates one customer load invoice and writes the resulting charges into the LoadInvoiceCharges
' table of the shared mobjDSLoad dataset. RateLoadInvoice gathers rating parameters and looks up
' exactly one rate profile pricing record. It then rates the shipment and copies the rated charges
' in. Next it applies the shipment profile, merging those results into the charges by ChargeID.
' For Charge invoices with a minimum or maximum markup, it then moves the freight charge so the
' sell total sits within that markup over the matching cost invoice's total.
Option Strict Off
Imports System.Data.SqlTypes
Imports BridaLin.ClientObjects

Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject

        ''' <summary>
        ''' Returns True on success; every failure is reported by throwing, so the shown code never
        ''' returns False. intLoadInvoiceScreenID must identify a row in LoadInvoices, because
        ''' Rows.Find looks it up by that table's primary key.
        ''' </summary>
        Public Function RateLoadInvoice(ByVal intLoadInvoiceScreenID As Integer) As Boolean
            Dim dstRatingParameters As DataSet
            Dim dstProfilePricing As DataSet
            Dim dtbProfilePricing As DataTable
            Dim dstRating As DataSet
            Dim dtbCostRateProfileAccessorials As DataTable
            Dim rowExistingCharge As DataRow
            Dim objRateProfile As IRateProfiles
            Dim drExistingCharges() As DataRow
            Dim booAddCharge As Boolean
            Dim intCostLoadInvoiceScreenID As Integer
            Dim dtbAppliedRating As DataTable
            Dim dblMarkupMinimum As Decimal = 0
            Dim dblMarkupMaximum As Decimal = 0
            Dim rowLoadInvoice As DataRow
            Dim rowFreightCharge As DataRow
            Dim dblCostLoadInvoiceAmount As Decimal = 0
            Dim dblSellLoadInvoiceAmount As Decimal = 0

            Try

                'The load invoice must not have any charges yet
                drExistingCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & intLoadInvoiceScreenID)
                ' Select with only a filter looks at current rows, so charges already marked
                ' deleted do not block rating.
                If drExistingCharges.Length > 0 Then
                    Throw New Exception("Invoice has existing charges.")
                End If

                rowLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

                'Get dataset containing information used for rating
                dstRatingParameters = GetRatingDataSet(intLoadInvoiceScreenID)

                ' The rating calls below work from a single parameter row, so zero rows or several
                ' rows both stop rating here.
                If dstRatingParameters.Tables(0).Rows.Count <> 1 Then
                    Throw New Exception("An error occurred setting rating parameters.")
                End If

                ' The rating component is created through the object activator from the
                ' assembly-qualified interface name rather than constructed directly.
                objRateProfile = mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin"))

                'Get the rate profile pricing record
                dstProfilePricing = objRateProfile.GetShipmentRateProfilePricing(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, dstRatingParameters, 0, 0, "", "", True)
                ' Exactly one pricing row is required, because every later read of pricing values
                ' takes row 0.
                If dstProfilePricing.Tables("RateProfilePricing").Rows.Count > 1 Then
                    Throw New Exception("Customer rate failed because multiple rate profile pricing records were found.")
                ElseIf dstProfilePricing.Tables("RateProfilePricing").Rows.Count = 0 Then
                    Throw New Exception("Customer rate failed because no rate profile pricing record could be found.")
                End If
                CurrentLoadInvoice.RateProfileDescription = dstProfilePricing.Tables("RateProfilePricing").Rows(0)("RateProfileDescription").ToString()

                ' A copy is needed because a DataTable can belong to only one DataSet. It is
                ' renamed to ShipmentProfilePricing so it can be found by that name later, when it
                ' is copied into the rating results.
                dtbProfilePricing = dstProfilePricing.Tables("RateProfilePricing").Copy
                dtbProfilePricing.TableName = "ShipmentProfilePricing"
                dstRatingParameters.Tables.Add(dtbProfilePricing)

                'Clear the "FAK" value of the shipment items
                For Each rowShipmentItem In dstRatingParameters.Tables("ShipmentItems").Rows
                    ' Deleted rows are skipped because reading or writing their items throws.
                    If Not (rowShipmentItem.RowState = DataRowState.Deleted) Then
                        rowShipmentItem.Item("FAK") = DBNull.Value
                    End If
                Next

                'Rate the shipment
                If CBool(dtbProfilePricing.Rows(0)("RateProfileIsDirect")) Then
                    ' Only direct rate profiles are rated; any other kind throws below.
                    dstRating = objRateProfile.RateShipment(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, dstRatingParameters, mobjUserInfo.UserName)
                    If Not (dstRating.Tables("RateProfileAccessorials") Is Nothing) Then
                        dtbCostRateProfileAccessorials = dstRating.Tables("RateProfileAccessorials").Copy()
                    End If
                    ' A RatingErrors table in the result means rating failed, and only its first
                    ' description is reported.
                    If Not dstRating.Tables("RatingErrors") Is Nothing Then
                        Throw New Exception("Customer rate failed because the shipment could not be rated: " + dstRating.Tables("RatingErrors").Rows(0)("RatingErrorDescription").ToString())
                    End If

                    'Determine if we will need to enforce min/max markup
                    If rowLoadInvoice("LoadInvoiceType") = "Charge" AndAlso (clsStringFunctions.Nz(dtbProfilePricing.Rows(0)("MinimumMarkup"), 0) > 0 Or clsStringFunctions.Nz(dtbProfilePricing.Rows(0)("MaximumMarkup"), 0) > 0) Then
                        ' Markup is enforced only for Charge invoices whose pricing has a positive
                        ' minimum or maximum markup, with null treated as 0. A returned ID of 0
                        ' means no cost invoice was found for this charge invoice.
                        intCostLoadInvoiceScreenID = GetCostLoadInvoiceForChargeLoadInvoice(intLoadInvoiceScreenID)
                        If intCostLoadInvoiceScreenID = 0 Then
                            Throw New Exception("Could not identify carrier invoice to apply min/max markup.")
                        Else
                            ' Both limits are kept as Decimal so the markup arithmetic below is
                            ' exact.
                            dblMarkupMinimum = CType(clsStringFunctions.Nz(dtbProfilePricing.Rows(0)("MinimumMarkup"), 0), Decimal)
                            dblMarkupMaximum = CType(clsStringFunctions.Nz(dtbProfilePricing.Rows(0)("MaximumMarkup"), 0), Decimal)
                        End If
                    End If
                Else
                    'Not yet supported
                    Throw New Exception("Indirect customer rating not yet supported!")
                End If

                'Add rated charges to the load invoice
                If Not dstRating.Tables("ShipmentCharges") Is Nothing Then
                    ' First pass: each live rated charge is copied as a new row.
                    ' LoadInvoiceChargeID is 0, and LoadID comes from this object's LoadID
                    ' property.
                    For Each rowCharge In dstRating.Tables("ShipmentCharges").Rows
                        If Not rowCharge.RowState = DataRowState.Deleted Then
                            rowExistingCharge = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow
                            With rowExistingCharge
                                .Item("LoadInvoiceChargeID") = 0
                                .Item("LoadInvoiceID") = rowLoadInvoice("LoadInvoiceID")
                                .Item("LoadID") = LoadID
                                .Item("LoadInvoiceScreenID") = rowLoadInvoice("LoadInvoiceScreenID")
                                .Item("ChargeID") = rowCharge.Item("ChargeID")
                                .Item("ChargeCode") = rowCharge.Item("ChargeCode")
                                .Item("ChargeType") = rowCharge.Item("ChargeType")
                                .Item("ChargeUnits") = rowCharge.Item("ChargeUnits")
                                .Item("ChargeUnitQuantity") = rowCharge.Item("ChargeUnitQuantity")
                                .Item("UnitCharge") = rowCharge.Item("UnitCharge")
                                .Item("ChargeAmount") = rowCharge.Item("ChargeAmount")
                            End With
                            mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(rowExistingCharge)
                        End If
                    Next
                End If

                'Add shipment parameters and profile pricing to the rating dataset to prepare for application of rate to the shipment charges
                dstRating.Tables.Add(dstRatingParameters.Tables("ShipmentParameters").Copy())
                dstRating.Tables.Add(dstRatingParameters.Tables("ShipmentProfilePricing").Copy())

                ' The profile is applied to the rated charges together with the copied shipment
                ' parameters and pricing, and only the first table of its result is used.
                dtbAppliedRating = objRateProfile.ApplyShipmentProfile(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, dstRating).Tables(0)
                For Each rowCharge In dtbAppliedRating.Rows
                    ' Each applied row is matched to a current charge on this invoice by ChargeID.
                    ' If several match, only the first is updated.
                    drExistingCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & rowLoadInvoice("LoadInvoiceScreenID") & " AND ChargeID=" & rowCharge.Item("ChargeID").ToString())
                    If drExistingCharges.Count > 0 Then
                        rowExistingCharge = drExistingCharges(0)
                        booAddCharge = False
                    Else
                        booAddCharge = True
                    End If
                    ' A charge not produced by the first pass is added with zero amounts, and its
                    ' LoadID is taken from the first row of Loads. The With block below then fills
                    ' in its real type, units and amounts.
                    If booAddCharge Then
                        rowExistingCharge = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow
                        With rowExistingCharge
                            .Item("LoadInvoiceChargeID") = 0
                            .Item("LoadInvoiceID") = rowLoadInvoice("LoadInvoiceID")
                            .Item("LoadID") = mobjDSLoad.Tables("Loads").Rows(0)("LoadID")
                            .Item("LoadInvoiceScreenID") = rowLoadInvoice("LoadInvoiceScreenID")
                            .Item("ChargeID") = rowCharge.Item("ChargeID")
                            .Item("ChargeCode") = rowCharge.Item("ChargeCode")
                            .Item("UnitCharge") = 0
                            .Item("ChargeAmount") = 0
                        End With
                        mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(rowExistingCharge)
                    End If
                    ' The applied values overwrite the first-pass amounts, so the profile result
                    ' is what remains on each matched charge.
                    With rowExistingCharge
                        .Item("ChargeType") = rowCharge.Item("ChargeType")
                        .Item("ChargeUnits") = rowCharge.Item("ChargeUnits")
                        .Item("ChargeUnitQuantity") = rowCharge.Item("ChargeUnitQuantity")
                        .Item("UnitCharge") = rowCharge.Item("UnitCharge")
                        .Item("ChargeAmount") = rowCharge.Item("ChargeAmount")
                    End With
                Next

                ' Both invoice totals are read only after SyncLoadTotals(False) has run, once all
                ' charges are in place. intCostLoadInvoiceScreenID is set whenever either limit is
                ' positive, because both are assigned only after a cost invoice is found.
                If dblMarkupMinimum > 0 Or dblMarkupMaximum > 0 Then
                    SyncLoadTotals(False)
                    dblCostLoadInvoiceAmount = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intCostLoadInvoiceScreenID)("LoadInvoiceAmount")
                    dblSellLoadInvoiceAmount = rowLoadInvoice("LoadInvoiceAmount")
                    ' The whole markup adjustment goes onto the first Freight charge of this
                    ' invoice.
                    drExistingCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & intLoadInvoiceScreenID.ToString() & " AND ChargeType='Freight'")
                    If drExistingCharges.Length = 0 Then
                        Throw New Exception("Could not find freight charge to apply min/max markup.")
                    Else
                        rowFreightCharge = drExistingCharges(0)
                    End If
                End If

                'Enforce minimum markup
                If dblMarkupMinimum > 0 Then
                    ' Example: cost 1000, minimum markup 150, sell 1100. Since 1100 < 1150, the
                    ' freight charge rises by 50, which brings the sell total to 1150.
                    If dblSellLoadInvoiceAmount < (dblCostLoadInvoiceAmount + dblMarkupMinimum) Then
                        rowFreightCharge("ChargeAmount") += (dblCostLoadInvoiceAmount + dblMarkupMinimum) - dblSellLoadInvoiceAmount
                        ' The adjusted freight becomes a flat charge whose unit charge equals its
                        ' amount and whose quantity is 0.
                        rowFreightCharge("UnitCharge") = rowFreightCharge("ChargeAmount")
                        rowFreightCharge("ChargeUnits") = "Flat Charge"
                        rowFreightCharge("ChargeUnitQuantity") = 0
                    End If
                End If

                'Enforce maximum markup
                If dblMarkupMaximum > 0 Then
                    ' Example: cost 1000, maximum markup 200, sell 1300. Since 1300 > 1200, the
                    ' freight charge drops by 100. Both checks compare against the sell total read
                    ' before either adjustment was made.
                    If dblSellLoadInvoiceAmount > (dblCostLoadInvoiceAmount + dblMarkupMaximum) Then
                        rowFreightCharge("ChargeAmount") -= (dblSellLoadInvoiceAmount - (dblCostLoadInvoiceAmount + dblMarkupMaximum))
                        rowFreightCharge("UnitCharge") = rowFreightCharge("ChargeAmount")
                        rowFreightCharge("ChargeUnits") = "Flat Charge"
                        rowFreightCharge("ChargeUnitQuantity") = 0
                    End If
                End If

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                ' This cleanup runs on success and on failure alike. Charge rows already added to
                ' mobjDSLoad before an exception stay there, since nothing here removes them.
                drExistingCharges = Nothing
                If Not dstRatingParameters Is Nothing Then
                    dstRatingParameters.Dispose()
                End If
                objRateProfile = Nothing
                If Not dstProfilePricing Is Nothing Then
                    dstProfilePricing.Dispose()
                End If
                If Not dtbProfilePricing Is Nothing Then dtbProfilePricing.Dispose()
                If Not dstRating Is Nothing Then dstRating.Dispose()
                If Not dtbCostRateProfileAccessorials Is Nothing Then dtbCostRateProfileAccessorials.Dispose()
                rowExistingCharge = Nothing
                rowLoadInvoice = Nothing
                If Not dtbAppliedRating Is Nothing Then dtbAppliedRating.Dispose()
            End Try
        End Function

    End Class
End Namespace
