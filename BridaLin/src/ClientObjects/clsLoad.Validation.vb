' ValidateLoad checks the load held in mobjDSLoad before it is saved, and it changes rows as it
' goes. It first requires a load type and status and sets charge invoice statuses to Open or Quote
' to match the load type. It then totals the carrier cost and spreads it over the charge invoices'
' AllocatedCostAmount, retrying once under looser rules if the first split fails. Next it gathers
' pickup and dropoff warnings, enforces the per-type rules (some of them through the ILoads
' service) and checks bill-to data on open invoices. Hard rule breaks throw exceptions; billing
' failures and warnings that are not overridden return False.
Imports BridaLin.DataObjects

Namespace ClientObjects

    Partial Class clsLoad
        Inherits clsClientObject

        ''' <summary>
        ''' Returns True when the load passes. It returns False when bill-to validation fails for an
        ''' open invoice, or when warnings were gathered and bOverrideWarnings is False. strWarnings
        ''' is reset on entry, carries the warnings back to the caller, and is cleared again when
        ''' warnings are overridden.
        ''' </summary>
        Private Function ValidateLoad(ByVal bOverrideWarnings As Boolean, ByRef strWarnings As String, ByVal bIgnoreBillToErrors As Boolean) As Boolean
            Dim odrLoadInvoice As DataRow
            Dim odrLoadStop As DataRow
            Dim odrLoadOrderItem As DataRow
            Dim drLoadOrder As DataRow
            Dim drFirstPickupStop As DataRow
            Dim drLastDropoffStop As DataRow

            Dim objDSDriversAndEquipment As DataSet = Nothing
            Dim objDRFoundRows() As DataRow
            Dim intLoadType As Integer
            Dim intLoadStatus As Integer
            Dim intNumPickups As Integer
            Dim intNumDropoffs As Integer
            Dim intRowNumber As Integer
            Dim decReadOnlyChargeCosts As Decimal
            Dim decTotalChargeCosts As Decimal
            Dim decTotalCosts As Decimal
            Dim decAllocatedCost As Decimal
            Dim decCostsAllocatedSoFar As Decimal
            Dim bCostAllocationError As Boolean
            Dim bCostAllocationComplete As Boolean
            Dim decTotalChargeCostsAllocatedSoFar As Decimal
            Dim intNumUnallocatedCharges As Integer
            Dim decChargeInvoiceCount As Decimal

            Try
                strWarnings = ""
                ' A type or status that comes back as 0 is treated as not chosen and raises the
                ' exceptions just below, before any row is changed.
                intLoadType = CInt(clsStringFunctions.Nz(LoadDataRow("LoadTypeID"), 0))
                intLoadStatus = CInt(clsStringFunctions.Nz(LoadDataRow("LoadStatusID"), 0))

                If intLoadType = 0 Then
                    Throw New System.Exception("Please select a load type for this load.")
                End If

                If intLoadStatus = 0 Then
                    Throw New System.Exception("Please select a load status for this load.")
                End If

                ' Deleted rows are skipped because reading a field of a deleted DataRow throws. On
                ' a RouteAndPayQuote load an Open charge becomes Quote; on any other load type a
                ' Quote charge becomes Open. Every other status is left as it is.
                For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Rows
                    If odrLoadInvoice.RowState <> DataRowState.Deleted Then
                        If odrLoadInvoice("LoadInvoiceType") = "Charge" Then
                            If (clsStringFunctions.Nz(LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayQuote And clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")) = "Open") Then
                                odrLoadInvoice("InvoiceStatus") = "Quote"
                            ElseIf (clsStringFunctions.Nz(LoadDataRow("LoadTypeID"), 0) <> clsTFEnums.LoadTypeID.RouteAndPayQuote And clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")) = "Quote") Then
                                odrLoadInvoice("InvoiceStatus") = "Open"
                            End If
                        End If
                    End If
                Next

                ' The total counts only Cost invoices whose status is Open or Closed, and leaves
                ' out those whose payment status is EDIMatch. The empty branch below is what
                ' excludes them.
                decTotalCosts = 0

                For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'")
                    If odrLoadInvoice.RowState <> DataRowState.Deleted Then
                        If CInt(clsStringFunctions.Nz(odrLoadInvoice("PaymentStatusID"), 0)) = clsTFEnums.PaymentStatus.EDIMatch Then

                        ElseIf odrLoadInvoice("InvoiceStatus") = "Open" Or odrLoadInvoice("InvoiceStatus") = "Closed" Then
                            decTotalCosts += clsStringFunctions.Nz(odrLoadInvoice("LoadInvoiceAmount"), 0)
                        End If
                    End If
                Next

                'Allocate the cost across all the charges, based on first available, or if none available, cost amount divided by number of charges.
                bCostAllocationError = False
                bCostAllocationComplete = False

                ' On the first pass, Closed charges are read-only and keep their allocation. When
                ' read-only costs exceed the total, or the split cannot be placed,
                ' bCostAllocationError is set and the loop runs again. On that second pass, Closed
                ' charges may be reallocated too, and only charges with a TFCBillingID or
                ' BrokerAgentPaymentID above 0 keep their amounts. A second failure throws, so the
                ' loop ends after at most two passes.
                Do Until bCostAllocationComplete = True
                    decAllocatedCost = 0
                    decReadOnlyChargeCosts = 0
                    intNumUnallocatedCharges = 0
                    decTotalChargeCostsAllocatedSoFar = 0
                    decChargeInvoiceCount = 0

                    ' This counting pass must use the same filters as the writing pass below.
                    ' Otherwise intRowNumber would never reach intNumUnallocatedCharges and the
                    ' remainder would not be placed. Charges whose status contains "Client Quote"
                    ' are left out of every count.
                    For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Charge'")
                        If clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")).ToString.IndexOf("Client Quote") < 0 Then

                            decChargeInvoiceCount += 1

                            If bCostAllocationError = True Or
                            Not odrLoadInvoice("InvoiceStatus").ToString = "Closed" Then
                                If clsStringFunctions.Nz(odrLoadInvoice("TFCBillingID"), 0) <= 0 And clsStringFunctions.Nz(odrLoadInvoice("BrokerAgentPaymentID"), 0) <= 0 Then
                                    intNumUnallocatedCharges += 1
                                Else
                                    decReadOnlyChargeCosts += clsStringFunctions.Nz(odrLoadInvoice("AllocatedCostAmount"), 0)
                                End If
                            Else
                                decReadOnlyChargeCosts += clsStringFunctions.Nz(odrLoadInvoice("AllocatedCostAmount"), 0)
                            End If

                            ' This sums every counted charge's current allocation, editable or
                            ' not. The sum is compared with the cost total below to decide whether
                            ' any allocation needs rewriting.
                            decTotalChargeCostsAllocatedSoFar += clsStringFunctions.Nz(odrLoadInvoice("AllocatedCostAmount"), 0)
                        End If
                    Next

                    ' When read-only allocations already exceed the total cost, nothing can be
                    ' split. The first time this only sets the error flag, which leaves
                    ' bCostAllocationComplete False so the loop repeats with Closed charges opened
                    ' up. The second time it throws.
                    If decReadOnlyChargeCosts <> 0 And (decReadOnlyChargeCosts > decTotalCosts) Then
                        If bCostAllocationError = True Then
                            Throw New System.Exception("Error allocating costs: read-only costs are higher than total costs. Please allocate costs manually.")
                        Else
                            bCostAllocationError = True
                        End If
                    Else

                        ' When the current allocations already add up to the cost total, no row is
                        ' rewritten and the loop ends at the completion line below.
                        If decTotalChargeCostsAllocatedSoFar <> decTotalCosts Then
                            Dim decTotalCustomerBilling As Decimal = 0

                            ' Only the cost not held by read-only charges is spread over the
                            ' editable charges.
                            decTotalChargeCosts = decTotalCosts - decReadOnlyChargeCosts


                            ' With no editable charges, nothing is written below and
                            ' decTotalCustomerBilling stays 0. Any remaining cost then shows up as
                            ' a mismatch in the check that follows.
                            If intNumUnallocatedCharges = 0 Then
                                decAllocatedCost = 0
                            Else
                                ' Each editable charge gets an equal share rounded to cents. For
                                ' example, a remaining cost of 100 over 3 charges gives 33.33
                                ' each.
                                decAllocatedCost = Math.Round(decTotalChargeCosts / intNumUnallocatedCharges, 2)
                            End If

                            decCostsAllocatedSoFar = 0
                            intRowNumber = 0

                            For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Charge'")
                                If clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")).ToString.IndexOf("Client Quote") < 0 Then

                                    If bCostAllocationError = True Or
                                    Not odrLoadInvoice("InvoiceStatus").ToString = "Closed" Then
                                        If clsStringFunctions.Nz(odrLoadInvoice("TFCBillingID"), 0) <= 0 And clsStringFunctions.Nz(odrLoadInvoice("BrokerAgentPaymentID"), 0) <= 0 Then
                                            intRowNumber += 1

                                            ' The last editable charge takes whatever is left
                                            ' instead of the rounded share, so the written amounts
                                            ' add up exactly. In the example of 100 over 3
                                            ' charges, the third gets 100 - 66.66 = 33.34.
                                            If intRowNumber = intNumUnallocatedCharges Then
                                                odrLoadInvoice("AllocatedCostAmount") = decTotalChargeCosts - decCostsAllocatedSoFar
                                                decTotalCustomerBilling += (decTotalChargeCosts - decCostsAllocatedSoFar)
                                            Else
                                                odrLoadInvoice("AllocatedCostAmount") = decAllocatedCost
                                                decCostsAllocatedSoFar += decAllocatedCost
                                                decTotalCustomerBilling += decAllocatedCost
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            ' A mismatch is only possible when cost remains but no charge could
                            ' take it. For example, the total is 100, billed charges hold 80 and
                            ' no charge is editable, so 20 is left unplaced. The first time, the
                            ' loop is retried with Closed charges counted as editable.
                            If decChargeInvoiceCount > 0 And decTotalCustomerBilling <> decTotalChargeCosts Then
                                If bCostAllocationError = True Then
                                    ' On the retry, a load with exactly one counted charge falls
                                    ' back to giving that charge the whole cost. This happens only
                                    ' if the whole cost is larger than what the charge already
                                    ' holds; every other case throws.
                                    If decChargeInvoiceCount = 1 Then
                                        ' Clearing the variable first means that if the search
                                        ' below finds no matching charge, the Nothing check can
                                        ' detect it.
                                        odrLoadInvoice = Nothing

                                        For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Charge'")
                                            If clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")).ToString.IndexOf("Client Quote") < 0 Then Exit For
                                        Next

                                        If odrLoadInvoice Is Nothing Then
                                            Throw New System.Exception("Error allocating cost: could not find customer freight bill in underlying data set.")
                                        End If

                                        If decTotalCosts > clsStringFunctions.Nz(odrLoadInvoice("AllocatedCostAmount"), 0) Then
                                            odrLoadInvoice("AllocatedCostAmount") = decTotalCosts
                                            bCostAllocationComplete = True
                                        End If
                                    End If

                                    If bCostAllocationComplete = False Then
                                        Throw New System.Exception("Unable to allocate costs. Please allocate costs manually.")
                                    End If
                                Else
                                    bCostAllocationError = True
                                    Continue Do
                                End If
                            End If
                        End If

                        ' The loop ends here when the allocations already matched, when the split
                        ' was placed exactly, or when the single-charge fallback succeeded.
                        bCostAllocationComplete = True
                    End If
                Loop

                ' For each item on the load, the display counts of pickups and dropoffs are
                ' converted to integers and compared. Each unbalanced item appends its own line,
                ' so the same warning text can appear several times, joined by line breaks.
                For Each odrLoadOrderItem In mobjDSLoad.Tables("LoadOrderItems").Rows
                    If odrLoadOrderItem.RowState <> DataRowState.Deleted Then
                        intNumPickups = clsDataFunctions.ConvertDisplayCountToInteger(clsStringFunctions.Nz(odrLoadOrderItem("PickupCount")))
                        intNumDropoffs = clsDataFunctions.ConvertDisplayCountToInteger(clsStringFunctions.Nz(odrLoadOrderItem("DropoffCount")))

                        If intNumPickups < intNumDropoffs Then
                            If strWarnings <> "" Then strWarnings &= vbCrLf
                            strWarnings &= "WARNING! There are items on this load which have been dropped off more times than they have been picked up."
                        ElseIf intNumDropoffs < intNumPickups Then
                            If strWarnings <> "" Then strWarnings &= vbCrLf
                            strWarnings &= "WARNING! There are items on this load which have been picked up more times than they have been dropped off."
                        End If

                        If clsStringFunctions.Nz(odrLoadOrderItem("FirstPickupLoadStopScreenID"), 0) <> 0 And
                        clsStringFunctions.Nz(odrLoadOrderItem("LastDropoffLoadStopScreenID"), 0) <> 0 Then
                            ' Rows.Find looks up the stop by the LoadStops table's primary key,
                            ' using the screen IDs stored on the order item.
                            odrLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(odrLoadOrderItem("FirstPickupLoadStopScreenID"))
                            Dim intPickupStopSequence As Integer = CInt(odrLoadStop("StopSequence"))

                            odrLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(odrLoadOrderItem("LastDropoffLoadStopScreenID"))
                            Dim intDropoffStopSequence As Integer = CInt(odrLoadStop("StopSequence"))

                            ' Only a pickup stop whose sequence is strictly later than the dropoff
                            ' stop's sequence raises the warning; equal sequences pass.
                            If intPickupStopSequence > intDropoffStopSequence Then
                                If strWarnings <> "" Then strWarnings &= vbCrLf

                                strWarnings &= "WARNING! There are items on this load which are picked up after they are delivered."
                            End If
                        End If
                    End If
                Next

                ' This check runs only for loads that already exist and are neither Dedicated nor
                ' Mixed. The drivers and equipment already assigned are fetched through the ILoads
                ' object that mobjObjectActivator resolves, and the returned DataSet is disposed
                ' in the Finally block.
                If mbAddNew = False And (intLoadType <> CInt(clsTFEnums.LoadTypeID.Dedicated) And intLoadType <> CInt(clsTFEnums.LoadTypeID.Mixed)) Then
                    'Verify that no drivers or equipment have been assigned to this load
                    objDSDriversAndEquipment = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadDriversAndEquipment(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(LoadDataRow("LoadID")), mobjUserInfo.UserName)

                    If objDSDriversAndEquipment.Tables("LoadStopDrivers").Rows.Count > 0 Or objDSDriversAndEquipment.Tables("LoadStopEquipment").Rows.Count > 0 Then
                        Throw New System.Exception("Drivers and/or equipment have been assigned to this load." & vbCrLf & "Only loads of type 'Dedicated' or 'Mixed' may have drivers and/or equipment assigned.")
                    End If
                End If

                ' Dedicated loads are rejected if any Cost invoice row is present. Route Only
                ' loads are rejected when mdecTotalCharges is above 0. Other load types have no
                ' rule here.
                Select Case intLoadType
                    Case CInt(clsTFEnums.LoadTypeID.Dedicated)
                        objDRFoundRows = mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType = 'Cost'")

                        If objDRFoundRows.Length > 0 Then
                            Throw New System.Exception("Loads of type 'Dedicated' may not have carrier PROs.")
                        End If

                    Case CInt(clsTFEnums.LoadTypeID.RouteOnly)
                        If mdecTotalCharges > 0 Then
                            Throw New System.Exception("Loads of type 'Route Only' cannot have customer charges.")
                        End If

                End Select

                ' For every open invoice, this finds one order, the first pickup stop and the last
                ' dropoff stop, and passes their contact IDs to ValidateBillingInformation. The
                ' three row variables are reset for each invoice so that values from the previous
                ' invoice cannot carry over.
                If bIgnoreBillToErrors = False Then
                    For Each odrLoadInvoice In mobjDSLoad.Tables("LoadInvoices").Rows
                        If odrLoadInvoice.RowState <> DataRowState.Deleted Then
                            If clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")) = "Open" Then
                                drLoadOrder = Nothing
                                drFirstPickupStop = Nothing
                                drLastDropoffStop = Nothing

                                If odrLoadInvoice("LoadInvoiceType") = "Charge" Then
                                    ' For a charge, the order is the one linked to the invoice
                                    ' with the lowest OrderSequence. That order's stops are then
                                    ' read in OrderSequence order. The first P stop is kept, and
                                    ' each D stop overwrites the last one. For example, stops P1,
                                    ' P2, D1, D2 give pickup P1 and dropoff D2.
                                    objDRFoundRows = mobjDSLoad.Tables("LoadInvoiceOrders").Select("LoadInvoiceScreenID = " & odrLoadInvoice("LoadInvoiceScreenID"), "OrderSequence")

                                    If objDRFoundRows.Length > 0 Then
                                        drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(objDRFoundRows(0)("LoadOrderScreenID"))

                                        objDRFoundRows = mobjDSLoad.Tables("LoadStopOrders").Select("LoadOrderScreenID = " & drLoadOrder("LoadOrderScreenID"), "OrderSequence")

                                        For intRowNumber = 0 To objDRFoundRows.Length - 1
                                            odrLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(objDRFoundRows(intRowNumber)("LoadStopScreenID"))

                                            If odrLoadStop("PickupOrDropoff") = "P" Then
                                                If drFirstPickupStop Is Nothing Then
                                                    drFirstPickupStop = odrLoadStop
                                                End If
                                            ElseIf odrLoadStop("PickupOrDropoff") = "D" Then
                                                drLastDropoffStop = odrLoadStop
                                            End If
                                        Next
                                    End If
                                Else
                                    ' For a cost invoice, the stops are walked in StopSequence
                                    ' order and only those linked to this invoice through
                                    ' LoadInvoiceStops are used. The order is then taken from the
                                    ' first pickup stop's lowest-OrderSequence link.
                                    For Each odrLoadStop In mobjDSLoad.Tables("LoadStops").Select("", "StopSequence")
                                        If odrLoadStop.RowState <> DataRowState.Deleted Then
                                            objDRFoundRows = mobjDSLoad.Tables("LoadInvoiceStops").Select("LoadInvoiceScreenID = " & odrLoadInvoice("LoadInvoiceScreenID") & " AND LoadStopScreenID = " & odrLoadStop("LoadStopScreenID"))

                                            If objDRFoundRows.Length > 0 Then
                                                If odrLoadStop("PickupOrDropoff") = "P" Then
                                                    If drFirstPickupStop Is Nothing Then
                                                        drFirstPickupStop = odrLoadStop
                                                    End If
                                                ElseIf odrLoadStop("PickupOrDropoff") = "D" Then
                                                    drLastDropoffStop = odrLoadStop
                                                End If
                                            End If
                                        End If
                                    Next

                                    If Not (drFirstPickupStop Is Nothing) Then
                                        objDRFoundRows = mobjDSLoad.Tables("LoadStopOrders").Select("LoadStopScreenID = " & drFirstPickupStop("LoadStopScreenID"), "OrderSequence")

                                        If objDRFoundRows.Length > 0 Then
                                            drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(objDRFoundRows(0)("LoadOrderScreenID"))
                                        End If
                                    End If
                                End If

                                ' If the order, the pickup stop or the dropoff stop could not be
                                ' found, the bill-to check is skipped for this invoice instead of
                                ' failing.
                                If Not (drLoadOrder Is Nothing Or drFirstPickupStop Is Nothing Or drLastDropoffStop Is Nothing) Then
                                    If odrLoadInvoice("InvoiceStatus") <> "Closed" And clsStringFunctions.Nz(odrLoadInvoice("InvoiceStatus")) <> "Client Quote" Then
                                        ' The load type is read from the first Loads row. The
                                        ' first invoice that fails ends validation with False, and
                                        ' no later invoice is checked. Any warnings already
                                        ' gathered stay in strWarnings.
                                        If Not clsDataFunctions.ValidateBillingInformation(clsStringFunctions.Nz(odrLoadInvoice("LoadInvoiceType")),
                                                                                           CInt(clsStringFunctions.Nz(mobjDSLoad.Tables("Loads").Rows(0)("LoadTypeID"), 0)),
                                                                                           clsStringFunctions.Nz(odrLoadInvoice("MethodOfPayment")),
                                                                                           Trim(clsStringFunctions.Nz(odrLoadInvoice("PRONumber"))),
                                                                                           CInt(clsStringFunctions.Nz(drLoadOrder("OrderContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(drLoadOrder("ParentOrderContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(drFirstPickupStop("StopContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(drFirstPickupStop("ParentStopContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(drLastDropoffStop("StopContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(drLastDropoffStop("ParentStopContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(odrLoadInvoice("BillToContactID"), 0)),
                                                                                           CInt(clsStringFunctions.Nz(odrLoadInvoice("ParentBillToContactID"), 0))) Then
                                            Return False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                ' Warnings alone never throw. They give False so the caller can show them and call
                ' again with bOverrideWarnings set, and the override returns True with the
                ' warnings cleared.
                If strWarnings <> "" Then
                    If bOverrideWarnings = True Then
                        strWarnings = ""
                        Return True
                    Else
                        Return False
                    End If
                Else

                    Return True
                End If


            Catch Exc As Exception
                Throw Exc
            Finally
                ' The Finally block runs on success, on False and on exceptions, so the drivers
                ' and equipment DataSet is always disposed when it was fetched.
                objDRFoundRows = Nothing

                If objDSDriversAndEquipment IsNot Nothing Then
                    objDSDriversAndEquipment.Dispose()
                End If

                odrLoadInvoice = Nothing
                drLoadOrder = Nothing
                drFirstPickupStop = Nothing
                drLastDropoffStop = Nothing
                odrLoadStop = Nothing
                odrLoadOrderItem = Nothing
            End Try

        End Function
    End Class

End Namespace
