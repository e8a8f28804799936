' Audits a carrier freight bill held in the load's dataset against the contract rate profile and,
' when the audit profile's billing method is "Benchmark", a second time against the benchmark rate
' profile. The method first validates the bill and load, creates or reuses the audit row, and
' takes the billing method, benchmark and invoice codes from the audit profile. The shipment is
' then rated once per profile, and the results are written into the LoadInvoiceCharges and
' AuditCharges tables of mobjDSLoad, matched by screen IDs, before AuditLoadInvoice_ApplyProfile
' runs for that profile. SetCurrentLoadInvoice must run before the rating steps, because
' CurrentLoadInvoice supplies the stops and customer values they read. Afterwards each invoice
' charge without an audit charge gets one, load totals are synced, and customer pricing may be
' applied.
Namespace ClientObjects
Partial Public Class clsLoad
    Inherits clsClientObject
    Implements ICloneable

    ''' <summary>
    ''' Returns True whenever it returns, because every failure throws and the Catch rethrows.
    ''' objDRAudit is ByRef: if the caller passes Nothing, a new Audits row is created and handed
    ''' back. The two overwrite flags decide whether contract-rated amounts replace the amounts
    ''' already on the bill's charges.
    ''' </summary>
    Public Function AuditLoadInvoice(ByVal intLoadInvoiceScreenID As Integer, ByRef objDRAudit As DataRow, _
                                     ByVal bOverwriteIfExistingSavedCharges As Boolean, _
                                     ByVal bOverwriteIfExistingUnsavedCharges As Boolean) As Boolean

        Dim objDRLoadInvoice As DataRow
        Dim objDRLoadInvoiceCharge As DataRow = Nothing
        Dim objDataSetShipment As DataSet
        Dim objDRShipment As DataRow
        Dim objTableAuditProfiles As DataTable
        Dim objTableBenchmarkRateProfilePricing As DataTable
        Dim objTableContractRateProfilePricing As DataTable
        ' Stays Nothing when the audit has no benchmark profile or no benchmark pricing row is
        ' found, and the benchmark pass then skips rating.
        Dim objDRBenchmark As DataRow = Nothing
        Dim objDRContract As DataRow
        Dim objTableShipmentProfilePricing As DataTable
        Dim objDataSetRatingResults As DataSet
        Dim objDRLoadStopOrigin As DataRow
        Dim objDRLoadStopDestination As DataRow
        Dim objDRLoadOrderItem As DataRow
        Dim objTableAuditInvoiceCodes As DataTable
        Dim objDRAuditInvoiceCode As DataRow
        Dim bAuditInvoiceCodeFound As Boolean
        Dim objDRLoadInvoiceCode As DataRow
        Dim strRateProfileToUseForRating As String
        Dim drArray As DataRow()
        Dim bNewCharge As Boolean
        Dim objRateProfiles As IRateProfiles
        Dim objAudits As IAudits
        Dim objDRAuditCharge As DataRow
        Dim bResult As Boolean
        Dim objDRShipmentProfilePricing As DataRow
        ' Controls whether contract-rated UnitCharge and ChargeAmount are written over the freight
        ' bill's charge rows.
        Dim bOverwriteCharges As Boolean = False
        Dim objLookups As ILookups
        Try
            ' A screen ID of 0 means no freight bill was chosen.
            If intLoadInvoiceScreenID = 0 Then Throw New Exception("No freight bill specified for audit.")
            ' Rows.Find matches on the LoadInvoices primary key, so the screen ID passed in must
            ' be that key value.
            objDRLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            If objDRLoadInvoice Is Nothing Then Throw New Exception("Could not find freight bill in underlying data table.")
            ' Adjustment bills are rejected, so the audit is only run on the original bill.
            If clsStringFunctions.Nz(objDRLoadInvoice("AdjustmentToLoadInvoiceID"), 0) <> 0 _
                Then Throw New Exception("The specified freight bill is an adjustment to another freight bill." & vbCrLf & "You must create an adjustment for the original freight bill.")

            ' A non-empty read-only status blocks the audit; the load, taken as the first Loads
            ' row, is checked before the bill itself.
            If clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, mobjDSLoad.Tables("Loads").Rows(0).Item("LoadID"), _
                        "Load", mobjUserInfo) <> "" Then Throw New Exception("Audit failed because the load is read-only.")
            If clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, objDRLoadInvoice("LoadInvoiceScreenID"), _
                        "LoadInvoice", mobjUserInfo) <> "" Then Throw New Exception("Audit failed because the freight bill is read-only.")

            ' Both services are resolved by type name through the activator, and their methods are
            ' called later for pricing lookup and rating.
            objRateProfiles = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
            objAudits = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IAudits,BridaLin"))

            ' The new audit gets AuditID 0, and AuditScreenID is not set here, so the Audits table
            ' must supply it when the row is added, because it is read right after.
            If objDRAudit Is Nothing Then
                objDRAudit = mobjDSLoad.Tables("Audits").NewRow()
                objDRAudit("AuditID") = 0
                objDRAudit("LoadInvoiceID") = objDRLoadInvoice.Item("LoadInvoiceID")
                objDRAudit("LoadInvoiceScreenID") = objDRLoadInvoice.Item("LoadInvoiceScreenID")
                ' One specific jobs user name marks the audit as Auto; every other user produces a
                ' Manual audit.
                If mobjUserInfo.UserName = "PRILAVEXJobs" Then objDRAudit("AuditSource") = "Auto" Else objDRAudit("AuditSource") = "Manual"
                mobjDSLoad.Tables("Audits").Rows.Add(objDRAudit)
            End If
            ' Kept in a field so other members of the class know which audit is current.
            mintCurrentAuditScreenID = objDRAudit.Item("AuditScreenID")

            'move existing charges over to audit charges
            For Each objDRAuditCharge In mobjDSLoad.Tables("AuditCharges").Rows
                ' Only audit charges with no AuditID (null or 0) that belong to this bill are
                ' attached to this audit; charges already tied to an audit are left as they are.
                If clsStringFunctions.Nz(objDRAuditCharge("AuditID"), 0) = 0 Then
                    If clsStringFunctions.Nz(objDRAuditCharge("LoadInvoiceScreenID"), 0) _
                    = clsStringFunctions.Nz(objDRLoadInvoice("LoadInvoiceScreenID"), 0) Then
                        objDRAuditCharge("AuditID") = objDRAudit("AuditID")
                        objDRAuditCharge("AuditScreenID") = objDRAudit("AuditScreenID")
                    End If
                End If
            Next

            ' An empty method of payment defaults to PPD before rating.
            If clsStringFunctions.Nz(objDRLoadInvoice("MethodOfPayment")) = "" _
                Then objDRLoadInvoice("MethodOfPayment") = "PPD"

            ' An empty direct/indirect value defaults to Direct before rating.
            If clsStringFunctions.Nz(objDRLoadInvoice("DirectOrIndirect")) = "" _
                Then objDRLoadInvoice("DirectOrIndirect") = "Direct"

            ' The stop lookups and the pricing lookup below read from CurrentLoadInvoice, so this
            ' call must come before them.
            SetCurrentLoadInvoice(intLoadInvoiceScreenID)  'so we don't need to pass in origin/dest/billto/agent, etc. to object rating

            ' Both stops are looked up by the screen IDs held on the current load invoice; a
            ' missing stop aborts the audit.
            objDRLoadStopOrigin = mobjDSLoad.Tables("LoadStops").Rows.Find(CurrentLoadInvoice.OriginLoadStopScreenID)
            objDRLoadStopDestination = mobjDSLoad.Tables("LoadStops").Rows.Find(CurrentLoadInvoice.DestinationLoadStopScreenID)
            If objDRLoadStopOrigin Is Nothing Then Throw New Exception("Process load import failed: origin stop could not be found.")
            If objDRLoadStopDestination Is Nothing Then Throw New Exception("Process load import failed: destination stop could not be found.")
            ' Bills of type "Charge" are rejected; only carrier bills are audited.
            If objDRLoadInvoice("LoadInvoiceType").ToString = "Charge" Then Throw New Exception("Audit not supported for customer invoices.")

            ' Bill-to, agent and PRO date are the keys passed to GetAuditProfile, so a null or 0
            ' in any of them stops the audit before the lookup.
            If clsStringFunctions.Nz(objDRLoadInvoice("BillToContactID"), 0) = 0 _
            Or clsStringFunctions.Nz(objDRLoadInvoice("AgentContactID"), 0) = 0 _
            Or clsStringFunctions.Nz(objDRLoadInvoice("PRODateInt"), 0) = 0 Then _
                Throw New Exception("Audit failed because the audit profile could not be determined.")

            ' The returned DataSet is read for three tables: AuditProfiles, AuditBenchmarks and
            ' AuditInvoiceCodes.
            Dim objDs As DataSet = objAudits.GetAuditProfile(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, _
                                                              objDRLoadInvoice.Item("BillToContactID"), _
                                                              objDRLoadInvoice.Item("AgentContactID"), _
                                                              objDRLoadInvoice.Item("PRODateInt"))

            ' Set only when a profile row exists, otherwise the next block throws; later it
            ' decides whether a benchmark pass runs and whether customer pricing is applied.
            Dim strBillingMethod As String

            objTableAuditProfiles = objDs.Tables("AuditProfiles")
            ' Only the first profile row is used, even if several are returned.
            If objTableAuditProfiles.Rows.Count > 0 Then
                objDRAudit("AuditProfileID") = objTableAuditProfiles.Rows(0).Item("AuditProfileID")
                strBillingMethod = objTableAuditProfiles.Rows(0).Item("BillingMethod").ToString
                objDRAudit("AuditProfileBillingMethod") = strBillingMethod
            Else
                Throw New Exception("Could not find audit profile.")
            End If
            objTableAuditProfiles = Nothing

            Dim objTableAuditBenchmarks As DataTable = objDs.Tables("AuditBenchmarks")
            ' A benchmark is optional; with no row, the audit's BenchmarkRateProfileID keeps
            ' whatever value it already had, which is null on a new audit.
            If objTableAuditBenchmarks.Rows.Count > 0 Then
                objDRAudit("BenchmarkRateProfileID") = objTableAuditBenchmarks.Rows(0).Item("BenchmarkRateProfileID")
            End If
            objTableAuditBenchmarks = Nothing

            objTableAuditInvoiceCodes = objDs.Tables("AuditInvoiceCodes")
            ' Merges the profile's invoice codes into the bill's codes by name. For example, if
            ' the profile lists PO and BOL and the bill already has PO, PO only gets the new
            ' validation rule and details, while BOL is added with an empty value and the
            ' profile's IsRequired flag.
            For Each objDRAuditInvoiceCode In objTableAuditInvoiceCodes.Rows
                bAuditInvoiceCodeFound = False
                ' Child rows come through the LoadInvoicesToLoadInvoiceCodes relation, so only
                ' this bill's codes are compared.
                For Each objDRExistingCode As DataRow In objDRLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCodes")
                    If clsStringFunctions.Nz(objDRExistingCode("CodeName")) _
                    = clsStringFunctions.Nz(objDRAuditInvoiceCode("InvoiceCodeName")) Then
                        objDRExistingCode("ValidationRule") = objDRAuditInvoiceCode("ValidationRule")
                        objDRExistingCode("ValidationDetails") = objDRAuditInvoiceCode("ValidationDetails")
                        bAuditInvoiceCodeFound = True
                        Exit For
                    End If
                Next
                If Not bAuditInvoiceCodeFound Then
                    ' New code rows get ID 0 and are linked to the bill by both its ID and its
                    ' screen ID.
                    objDRLoadInvoiceCode = mobjDSLoad.Tables("LoadInvoiceCodes").NewRow
                    objDRLoadInvoiceCode("LoadInvoiceCodeID") = 0
                    objDRLoadInvoiceCode("LoadInvoiceScreenID") = objDRLoadInvoice.Item("LoadInvoiceScreenID")
                    objDRLoadInvoiceCode("LoadInvoiceID") = objDRLoadInvoice.Item("LoadInvoiceID")
                    objDRLoadInvoiceCode("CodeName") = objDRAuditInvoiceCode.Item("InvoiceCodeName")
                    objDRLoadInvoiceCode("CodeValue") = ""
                    objDRLoadInvoiceCode("IsRequired") = objDRAuditInvoiceCode.Item("IsRequired")
                    objDRLoadInvoiceCode("ValidationRule") = objDRAuditInvoiceCode.Item("ValidationRule")
                    objDRLoadInvoiceCode("ValidationDetails") = objDRAuditInvoiceCode.Item("ValidationDetails")
                    mobjDSLoad.Tables("LoadInvoiceCodes").Rows.Add(objDRLoadInvoiceCode)
                End If
            Next
            objTableAuditInvoiceCodes = Nothing

            ' These checks gate rating: the service and both zip/post codes must be present, and a
            ' null or 0 or an empty value fails with its own message.
            If clsStringFunctions.Nz(objDRAudit("AuditProfileID"), 0) = 0 _
            Then Throw New Exception("Audit failed because the audit profile could not be determined.")
            If clsStringFunctions.Nz(objDRLoadInvoice("BillToContactID"), 0) = 0 _
            Then Throw New Exception("Audit failed because the bill to contact could not be determined.")
            If clsStringFunctions.Nz(objDRLoadInvoice("AgentContactID"), 0) = 0 _
            Then Throw New Exception("Audit failed because the carrier contact could not determined.")
            If clsStringFunctions.Nz(objDRLoadInvoice("AgentContactServiceID"), 0) = 0 _
            Then Throw New Exception("Please select a service.")
            If clsStringFunctions.Nz(objDRLoadStopOrigin("StopZip")) = "" _
            Then Throw New Exception("Audit failed because the origin zip/post code could not be determined.")
            If clsStringFunctions.Nz(objDRLoadStopDestination("StopZip")) = "" _
            Then Throw New Exception("Audit failed because the destination zip/post code could not be determined.")

            'Rate the load invoice
            objDataSetShipment = GetRatingDataSet(objDRLoadInvoice.Item("LoadInvoiceScreenID"))

            ' The first table of the rating DataSet must hold exactly one shipment row. The
            ' audit's benchmark ID is copied onto it so the pricing lookup can also return
            ' benchmark pricing.
            If objDataSetShipment.Tables(0).Rows.Count <> 1 Then Throw New Exception("An error occurred setting rating parameters.")
            objDRShipment = objDataSetShipment.Tables(0).Rows(0)
            objDRShipment("BenchmarkRateProfileID") = objDRAudit("BenchmarkRateProfileID")

            ' Pricing is looked up with the customer bill-to and method of payment taken from
            ' CurrentLoadInvoice, and returns separate contract and benchmark pricing tables.
            Dim objRatingDsAuditPrecheck As DataSet = objRateProfiles.GetAuditRateProfilePricing(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, _
                                                                        objDataSetShipment, _
                                                                        CurrentLoadInvoice.CustomerBillToContactID, _
                                                                        CurrentLoadInvoice.CustomerMethodOfPayment)
            objTableContractRateProfilePricing = objRatingDsAuditPrecheck.Tables("ContractRateProfilePricing") 'fails if multiple rows
            objTableBenchmarkRateProfilePricing = objRatingDsAuditPrecheck.Tables("BenchmarkRateProfilePricing")

            ' Exactly one contract pricing row is required, so objDRContract is always set once
            ' this block finishes.
            If objTableContractRateProfilePricing.Rows.Count > 1 Then
                Throw New Exception("Audit failed because multiple rate profile pricing records were found.")
            ElseIf objTableContractRateProfilePricing.Rows.Count = 0 Then
                Throw New Exception("Audit failed because no rate profile pricing record could be found.")
            Else
                ' The contract pricing values are copied onto the audit row for reference.
                objDRContract = objTableContractRateProfilePricing.Rows(0)
                With objDRAudit
                    .Item("ContractRateProfileID") = objDRContract("RateProfileID")
                    .Item("ContractTariff") = objDRContract("RateBaseTariff")
                    .Item("ContractDiscount") = objDRContract("Discount")
                    .Item("ContractRebate") = objDRContract("Rebate")
                    .Item("ContractMinimumCharge") = objDRContract("MinimumCharge")
                End With
                ' Benchmark pricing is only considered when the audit has a benchmark profile. If
                ' no pricing row comes back, the benchmark fields are cleared to DBNull and
                ' objDRBenchmark stays Nothing.
                If clsStringFunctions.Nz(objDRAudit("BenchmarkRateProfileID"), 0) <> 0 Then
                    If objTableBenchmarkRateProfilePricing.Rows.Count = 0 Then
                        objDRBenchmark = Nothing
                        With objDRAudit
                            .Item("BenchmarkRateProfileID") = System.DBNull.Value
                            .Item("BenchmarkTariff") = System.DBNull.Value
                            .Item("BenchmarkDiscount") = System.DBNull.Value
                            .Item("BenchmarkRebate") = System.DBNull.Value
                            .Item("BenchmarkMinimumCharge") = System.DBNull.Value
                        End With
                    Else
                        objDRBenchmark = objTableBenchmarkRateProfilePricing.Rows(0)
                        With objDRAudit
                            .Item("BenchmarkRateProfileID") = objDRBenchmark("RateProfileID")
                            .Item("BenchmarkTariff") = objDRBenchmark("RateBaseTariff")
                            .Item("BenchmarkDiscount") = objDRBenchmark("Discount")
                            .Item("BenchmarkRebate") = objDRBenchmark("Rebate")
                            .Item("BenchmarkMinimumCharge") = objDRBenchmark("MinimumCharge")
                        End With
                    End If
                End If

                ' Clone copies only the columns of the contract pricing table, so the new
                ' ShipmentProfilePricing table starts empty and each rating pass fills it with one
                ' row.
                objTableShipmentProfilePricing = objTableContractRateProfilePricing.Clone
                objTableShipmentProfilePricing.TableName = "ShipmentProfilePricing"
                objDataSetShipment.Tables.Add(objTableShipmentProfilePricing)
            End If 'one and only one contract rate profile pricing record

            ' Saved charges have LoadInvoiceChargeID > 0. For example, with only the unsaved flag
            ' set and one charge saved with ID 12, the Select finds one row and contract amounts
            ' will not overwrite the charges.
            If bOverwriteIfExistingSavedCharges Then
                bOverwriteCharges = True
            ElseIf bOverwriteIfExistingUnsavedCharges Then
                'overwrite unsaved charges only if we have no saved charges
                drArray = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID") _
                            & " AND LoadInvoiceChargeID > 0")
                bOverwriteCharges = (drArray.Length <= 0)
            Else
                ' With neither flag set, amounts are overwritten only when the bill has no charges
                ' at all.
                drArray = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID"))
                bOverwriteCharges = (drArray.Length <= 0)
            End If

            ' The loop runs at most twice, first Contract and then Benchmark, and the Benchmark
            ' pass only happens when the billing method is "Benchmark".
            strRateProfileToUseForRating = "Contract"
            Do While strRateProfileToUseForRating <> ""
                ' Clearing first leaves exactly one pricing row, the one for the profile being
                ' rated.
                objTableShipmentProfilePricing.Rows.Clear()
                objDRShipmentProfilePricing = objTableShipmentProfilePricing.NewRow
                If strRateProfileToUseForRating = "Contract" Then
                    ' Jumping to the label skips rating but still runs the benchmark fill-in step
                    ' and the step that picks the next profile.
                    If objDRContract Is Nothing Then GoTo NextProfileToRate
                    ' Copying ItemArray works by column position, so the benchmark pricing row
                    ' must have the same column order as the cloned contract table.
                    objDRShipmentProfilePricing.ItemArray = objDRContract.ItemArray
                ElseIf strRateProfileToUseForRating = "Benchmark" Then
                    If objDRBenchmark Is Nothing Then GoTo NextProfileToRate
                    objDRShipmentProfilePricing.ItemArray = objDRBenchmark.ItemArray
                End If
                objTableShipmentProfilePricing.Rows.Add(objDRShipmentProfilePricing)

                ' objDRShipment is reused as the loop variable for item and charge rows. FAK is
                ' cleared on each non-deleted item so no FAK value goes into RateShipment on
                ' either pass.
                For Each objDRShipment In objDataSetShipment.Tables("ShipmentItems").Rows
                    If objDRShipment.RowState <> DataRowState.Deleted Then objDRShipment.Item("FAK") = System.DBNull.Value
                Next

                objDataSetRatingResults = objRateProfiles.RateShipment(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, _
                                            objDataSetShipment, mobjUserInfo.UserName)

                ' A table can belong to only one DataSet, so a copy replaces any accessorials left
                ' in the shipment DataSet by the previous pass.
                If Not objDataSetRatingResults.Tables("RateProfileAccessorials") Is Nothing Then
                    If Not objDataSetShipment.Tables("RateProfileAccessorials") Is Nothing _
                    Then objDataSetShipment.Tables.Remove(objDataSetShipment.Tables("RateProfileAccessorials"))
                    objDataSetShipment.Tables.Add(objDataSetRatingResults.Tables("RateProfileAccessorials").Copy)
                End If

                ' Default charge codes are added only on the contract pass, so the table goes into
                ' the shipment DataSet once. They come from the rating results when present,
                ' otherwise from the lookups service's default charges per type.
                If strRateProfileToUseForRating = "Contract" Then
                    If Not objDataSetRatingResults.Tables("DefaultChargeCodes") Is Nothing Then
                        objDataSetShipment.Tables.Add(objDataSetRatingResults.Tables("DefaultChargeCodes").Copy())
                    Else
                        objLookups = mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
                        objDataSetShipment.Tables.Add(objLookups.GetDefaultChargesPerType(mRequestSettings, _
                            mobjUserInfo.CompanyID, mintSubscriberID).Tables(0).Copy())
                    End If
                End If

                ' Any RatingErrors table aborts the audit, and the message shows only the first
                ' error's description.
                If Not objDataSetRatingResults.Tables("RatingErrors") Is Nothing Then Throw New Exception _
                    ("Audit failed because the shipment could not be rated: " & objDataSetRatingResults.Tables("RatingErrors").Rows(0)("RatingErrorDescription").ToString())

                'update contract or benchmark FAK here
                For Each objDRShipment In objDataSetRatingResults.Tables("ShipmentItems").Rows
                    ' Rated items are matched to LoadOrderItems by ScreenID, and the FAK is stored
                    ' in the column for the pass being rated.
                    If objDRShipment.RowState <> DataRowState.Deleted Then
                        objDRLoadOrderItem = mobjDSLoad.Tables("LoadOrderItems").Rows.Find(objDRShipment.Item("ScreenID"))
                        If objDRLoadOrderItem Is Nothing Then Throw New Exception _
                            ("Unable to find order item in the underlying data table.")
                        If strRateProfileToUseForRating = "Contract" Then
                            objDRLoadOrderItem("ContractFAK") = objDRShipment("FAK")
                        ElseIf strRateProfileToUseForRating = "Benchmark" Then
                            objDRLoadOrderItem("BenchmarkFAK") = objDRShipment("FAK")
                        End If
                    End If
                Next

                ' With no ShipmentCharges in the results, charges, the fuel surcharge and
                ' ApplyProfile are all skipped for this pass.
                If Not objDataSetRatingResults.Tables("ShipmentCharges") Is Nothing Then

                    'move contract and benchmark charge amounts to load and audit charges
                    For Each objDRShipment In objDataSetRatingResults.Tables("ShipmentCharges").Rows
                        If objDRShipment.RowState <> DataRowState.Deleted Then
                            ' The bill's charge with the same ChargeID is reused, the first match
                            ' if there are several. Otherwise a new charge row with ID 0 and zero
                            ' amounts is added, and it is the only way rated charges reach the
                            ' bill.
                            drArray = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" _
                                & objDRLoadInvoice("LoadInvoiceScreenID") & " AND ChargeID=" _
                                & objDRShipment("ChargeID").ToString())
                            If drArray.Count > 0 Then
                                objDRLoadInvoiceCharge = drArray(0)
                                bNewCharge = False
                            Else
                                bNewCharge = True
                            End If
                            If bNewCharge Then
                                objDRLoadInvoiceCharge = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow
                                objDRLoadInvoiceCharge("LoadInvoiceChargeID") = 0
                                objDRLoadInvoiceCharge("LoadInvoiceID") = objDRLoadInvoice("LoadInvoiceID")
                                objDRLoadInvoiceCharge("LoadID") = mobjDSLoad.Tables("Loads").Rows(0).Item("LoadID")
                                objDRLoadInvoiceCharge("LoadInvoiceScreenID") = objDRLoadInvoice.Item("LoadInvoiceScreenID")
                                objDRLoadInvoiceCharge("ChargeID") = objDRShipment("ChargeID")
                                objDRLoadInvoiceCharge("ChargeCode") = objDRShipment("ChargeCode")
                                objDRLoadInvoiceCharge("UnitCharge") = 0
                                objDRLoadInvoiceCharge("ChargeAmount") = 0
                                mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(objDRLoadInvoiceCharge)
                            End If
                            ' Type, units and quantity are refreshed on both passes, but amounts
                            ' change only on the contract pass with bOverwriteCharges. For
                            ' example, a bill line of 250 rated at 230 stays 250 when overwriting
                            ' is off.
                            With objDRLoadInvoiceCharge
                                .Item("ChargeType") = objDRShipment("ChargeType")
                                .Item("ChargeUnits") = objDRShipment("ChargeUnits")
                                .Item("ChargeUnitQuantity") = objDRShipment("ChargeUnitQuantity")
                                If strRateProfileToUseForRating = "Contract" Then
                                    'overwrite charge amounts if unsaved or unless we will overwrite saved amounts
                                    If bOverwriteCharges Then
                                        .Item("UnitCharge") = objDRShipment("UnitCharge")
                                        .Item("ChargeAmount") = objDRShipment("ChargeAmount")
                                    End If
                                End If
                            End With

                            ' The audit charge is found by the invoice charge's screen ID plus
                            ' this audit's screen ID, so a new invoice charge must already have
                            ' its screen ID from the table when it is added.
                            drArray = mobjDSLoad.Tables("AuditCharges").Select("LoadInvoiceChargeScreenID=" _
                                    & objDRLoadInvoiceCharge("LoadInvoiceChargeScreenID") _
                                    & " AND AuditScreenID=" & objDRAudit("AuditScreenID").ToString)
                            If drArray.Length > 0 Then
                                objDRAuditCharge = drArray(0)
                            Else
                                objDRAuditCharge = mobjDSLoad.Tables("AuditCharges").NewRow
                                objDRAuditCharge("AuditID") = objDRAudit("AuditID")
                                objDRAuditCharge("AuditScreenID") = objDRAudit("AuditScreenID")
                                objDRAuditCharge("LoadInvoiceID") = objDRLoadInvoice("LoadInvoiceID")
                                objDRAuditCharge("LoadInvoiceScreenID") = objDRLoadInvoice("LoadInvoiceScreenID")
                                objDRAuditCharge("LoadInvoiceChargeID") = objDRLoadInvoiceCharge("LoadInvoiceChargeID")
                                objDRAuditCharge("LoadInvoiceChargeScreenID") = objDRLoadInvoiceCharge("LoadInvoiceChargeScreenID")
                                objDRAuditCharge("AuditChargeID") = 0
                                objDRAuditCharge("UnitCharge") = 0
                                objDRAuditCharge("ChargeAmount") = 0
                                objDRAuditCharge("CarrierChargeAmount") = 0
                                mobjDSLoad.Tables("AuditCharges").Rows.Add(objDRAuditCharge)
                            End If
                            ' On the contract pass ChargeAmount and ContractChargeAmount take the
                            ' rated amount, and Pay and Carrier amounts take the invoice charge
                            ' amount, which is also the rated amount if it was just overwritten.
                            ' The benchmark pass only fills BenchmarkChargeAmount.
                            With objDRAuditCharge
                                .Item("ChargeID") = objDRShipment("ChargeID")
                                .Item("ChargeCode") = objDRShipment("ChargeCode")
                                .Item("ChargeDescription") = objDRShipment("ChargeDescription")
                                .Item("ChargeType") = objDRShipment("ChargeType")
                                .Item("ChargeUnits") = objDRShipment("ChargeUnits")
                                .Item("ChargeUnitQuantity") = objDRShipment("ChargeUnitQuantity")
                                If strRateProfileToUseForRating = "Contract" Then
                                    .Item("UnitCharge") = objDRShipment("UnitCharge")
                                    .Item("ChargeAmount") = objDRShipment("ChargeAmount")
                                    .Item("ContractChargeAmount") = objDRShipment("ChargeAmount")
                                    .Item("PayChargeAmount") = objDRLoadInvoiceCharge("ChargeAmount")
                                    .Item("CarrierChargeAmount") = objDRLoadInvoiceCharge("ChargeAmount")
                                ElseIf strRateProfileToUseForRating = "Benchmark" Then
                                    .Item("BenchmarkChargeAmount") = objDRShipment("ChargeAmount")
                                End If
                            End With
                        End If
                    Next 'charges

                    ' A nonzero audit fuel percentage turns into a "% of Net" factor, for example
                    ' 18.5 becomes 0.185. It is set after rating, so it only affects what
                    ' AuditLoadInvoice_ApplyProfile sees for this pass.
                    If clsStringFunctions.Nz(objDRAudit("FuelSurchargePercentage"), 0) <> 0 Then
                        objTableShipmentProfilePricing.Rows(0).Item("FuelSurchargePricingMethod") = "% of Net"
                        objTableShipmentProfilePricing.Rows(0).Item("FuelSurchargePricingMethodFactor") = _
                            Convert.ToDouble(CDec(objDRAudit("FuelSurchargePercentage"))) / 100
                    End If

                    ' ApplyProfile works on the shipment DataSet, so the charges just rated
                    ' replace the previous pass's copy there.
                    If Not objDataSetShipment.Tables("ShipmentCharges") Is Nothing _
                    Then objDataSetShipment.Tables.Remove(objDataSetShipment.Tables("ShipmentCharges"))
                    objDataSetShipment.Tables.Add(objDataSetRatingResults.Tables("ShipmentCharges").Copy())

                    ' The final argument is True when saved charges are being overwritten, or when
                    ' neither flag was set and the bill had no charges. Otherwise both flags are
                    ' passed through unchanged.
                    If bOverwriteCharges And Not bOverwriteIfExistingUnsavedCharges Then
                        'If overwriting load invoice charges, apply profile after saving contract pricing charges to the load charges.
                        'If overwriting only unsaved charges, the load charges will already exist so it won't matter since we
                        'only created fake empty rows in the load table.
                        AuditLoadInvoice_ApplyProfile(objDataSetShipment, objDRLoadInvoice, objDRAudit, _
                            strRateProfileToUseForRating, bOverwriteIfExistingSavedCharges, True)
                    Else
                        AuditLoadInvoice_ApplyProfile(objDataSetShipment, objDRLoadInvoice, objDRAudit, _
                            strRateProfileToUseForRating, bOverwriteIfExistingSavedCharges, bOverwriteIfExistingUnsavedCharges)
                    End If
                End If

' Passes that were rated and passes that were skipped both reach this point.
NextProfileToRate:
                ' After the benchmark pass, accessorial audit charges not yet saved (AuditChargeID
                ' 0) with a positive contract amount and a zero benchmark amount take the contract
                ' amount, for example 45 and 0 become 45 and 45. This also happens when benchmark
                ' rating was skipped.
                If strRateProfileToUseForRating = "Benchmark" Then

                    For Each objDRAuditCharge In mobjDSLoad.Tables("AuditCharges").Rows
                        'replace benchmark empty charge amounts with contract amounts (contract amounts now include added charges)
                        If objDRAuditCharge("ChargeType").ToString = "Accessorial" _
                        AndAlso clsStringFunctions.Nz(objDRAuditCharge("AuditChargeID"), 0) = 0 _
                        AndAlso (clsStringFunctions.Nz(objDRAuditCharge("ContractChargeAmount"), 0) > 0 _
                        And clsStringFunctions.Nz(objDRAuditCharge("BenchmarkChargeAmount"), 0) = 0) _
                        Then objDRAuditCharge("BenchmarkChargeAmount") = objDRAuditCharge("ContractChargeAmount")
                    Next

                End If

                'next shipment profile to rate
                If strRateProfileToUseForRating = "Contract" _
                        And strBillingMethod = "Benchmark" _
                Then strRateProfileToUseForRating = "Benchmark" _
                        Else strRateProfileToUseForRating = ""
            Loop

            'create audit charges for load invoice charges not in the profile
            drArray = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID"))
            ' Any bill charge with no audit charge for this audit gets one. Contract, benchmark
            ' and pay amounts are 0, while the carrier amount and unit charge come from the bill.
            For Each objDRLoadInvoiceCharge In drArray
                If mobjDSLoad.Tables("AuditCharges").Select("AuditScreenID=" & objDRAudit("AuditScreenID").ToString _
                        & " AND LoadInvoiceChargeScreenID=" & objDRLoadInvoiceCharge("LoadInvoiceChargeScreenID").ToString).Length = 0 Then
                    objDRAuditCharge = mobjDSLoad.Tables("AuditCharges").NewRow
                    objDRAuditCharge("AuditChargeID") = 0
                    objDRAuditCharge("UnitCharge") = 0
                    objDRAuditCharge("ChargeAmount") = 0
                    objDRAuditCharge("CarrierChargeAmount") = 0
                    objDRAuditCharge("AuditID") = objDRAudit("AuditID")
                    objDRAuditCharge("AuditScreenID") = objDRAudit("AuditScreenID")
                    objDRAuditCharge("LoadInvoiceID") = objDRLoadInvoiceCharge("LoadInvoiceID")
                    objDRAuditCharge("LoadInvoiceScreenID") = objDRLoadInvoiceCharge("LoadInvoiceScreenID")
                    objDRAuditCharge("LoadInvoiceChargeID") = objDRLoadInvoiceCharge("LoadInvoiceChargeID")
                    objDRAuditCharge("LoadInvoiceChargeScreenID") = objDRLoadInvoiceCharge("LoadInvoiceChargeScreenID")
                    objDRAuditCharge("ChargeID") = objDRLoadInvoiceCharge("ChargeID")
                    objDRAuditCharge("ChargeCode") = objDRLoadInvoiceCharge("ChargeCode")
                    objDRAuditCharge("ChargeDescription") = objDRLoadInvoiceCharge("ChargeDescription")
                    objDRAuditCharge("ChargeType") = objDRLoadInvoiceCharge("ChargeType")
                    objDRAuditCharge("ChargeUnits") = objDRLoadInvoiceCharge("ChargeUnits")
                    objDRAuditCharge("ChargeUnitQuantity") = objDRLoadInvoiceCharge("ChargeUnitQuantity")
                    objDRAuditCharge("UnitCharge") = objDRLoadInvoiceCharge("UnitCharge")
                    objDRAuditCharge("ChargeAmount") = 0
                    objDRAuditCharge("ContractChargeAmount") = 0
                    objDRAuditCharge("PayChargeAmount") = 0
                    objDRAuditCharge("CarrierChargeAmount") = objDRLoadInvoiceCharge("ChargeAmount")
                    objDRAuditCharge("BenchmarkChargeAmount") = 0
                    mobjDSLoad.Tables("AuditCharges").Rows.Add(objDRAuditCharge)
                End If
            Next

            ' The contract pricing ID is only stored on the bill when it has none yet;
            ' objDRContract is set here because exactly one contract row was required.
            If clsStringFunctions.Nz(objDRLoadInvoice("RateProfilePricingID"), 0) = 0 _
            Then objDRLoadInvoice("RateProfilePricingID") = objDRContract("RateProfilePricingID")

            ' Runs after all invoice and audit charge rows are in place.
            SyncLoadTotals(True)

            'rate based on customer profile if needed
            If strBillingMethod = "Customer Pricing" _
            AndAlso clsStringFunctions.Nz(objDRAudit("CustomerAmount"), 0) = 0 Then AuditLoadInvoice_ApplyCustomerPricing(intLoadInvoiceScreenID, objDRAudit)

            ' Reached only when every step above succeeded.
            bResult = True
        Catch ex As Exception
            ' Every error goes back to the caller, so the method never returns False.
            Throw ex
        Finally
            ' Runs on both success and failure, releasing the lookups object that may have been
            ' fetched during the contract pass.
            objLookups = Nothing
        End Try
        ' Returns True here, because a failure always leaves the method through the rethrown
        ' exception.
        Return bResult
    End Function

End Class
End Namespace
