' Audits a load invoice against rate profiles, using the load DataSet held in mobjDSLoad as shared
' state. AuditLoadInvoice_ApplyCustomerPricing picks one customer rate profile for the invoice's
' bill-to contact and prices the shipment through an IRateProfiles object from the activator. It
' does this by a direct or an indirect path and writes the amount, tariff and description into the
' caller's audit row. AuditLoadInvoice_ApplyProfile merges profiled charges into the
' LoadInvoiceCharges and AuditCharges tables, matching rows by charge and screen IDs. Two lookup
' helpers map a charge invoice to the load's cost invoice and a load order to its charge invoice,
' throwing when the row count is not what they expect.
Imports PRILAVEXControlData.Components
Imports PRILAVEXFramework
Imports PRILAVEXFramework.Utilities.ExceptionHandler
Imports System.Data
Imports BridaLin.Utilities.Scalar
Imports BridaLin.Utilities.Strings
Imports BridaLin.LMI.Utilities.Scalar
Imports BridaLin.LMI.Utilities.Strings
Imports PRILAVEX.Exceptions
Imports BridaLin.TransportationDistanceCalculator
Imports BridaLin.LMI
Imports DS = PRILAVEXDataSourceInterfaces
Imports BridaLin.Utilities.ObjectActivator

Namespace ClientObjects
Partial Public Class clsLoad
    Inherits clsClientObject
    Implements ICloneable

#Region "Member Variables"

#End Region
#Region " Methods "

#Region "Audit Automation"

    ''' <summary>
    ''' Returns True on success and raises on every failure. The LoadInvoices row for
    ''' intLoadInvoiceScreenID must exist, or drLoadInvoice is Nothing and the first column read
    ''' throws. objDRAudit is updated in place with CustomerRateProfileID, CustomerAmount,
    ''' CustomerTariff and CustomerRateProfileDescription.
    ''' </summary>
    Public Function AuditLoadInvoice_ApplyCustomerPricing(intLoadInvoiceScreenID As Integer, ByRef objDRAudit As DataRow) As Boolean
        Dim intMasterCustomerContactID As Integer = 0
        Dim dsRateProfiles As DataSet
        Dim intDirectRateProfileCount As Integer = 0
        Dim intGlobalRateProfileCount As Integer = 0
        Dim intGlobalRateProfileID As Integer = 0
        Dim intDirectRateProfileID As Integer = 0
        Dim dsShipmentParameters As DataSet
        Dim dcShipmentPricingOutput As Decimal = 0
        Dim strCustomerRateProfileDescription As String = ""
        Dim drLoadInvoice As DataRow
        Dim objRateProfiles As IRateProfiles
        Dim drRateProfile As DataRow
        Dim drRateShipmentParameters As DataRow
        Dim dsGetRatingDataSet As DataSet
        Dim blnIsDirect As Boolean = Nothing
        Dim drAdditionalRateProfilesToCheck As DataRow
        Dim blnFoundMatchingProfileForContract As Boolean = False
        Try
            ' The profile search uses the user's default bill-to contact as the master contact and
            ' passes the invoice's own BillToContactID separately.
            intMasterCustomerContactID = mobjUserInfo.DefaultBillToContactID

            ' Built first because the direct branch later appends a ShipmentProfilePricing table
            ' to this dataset before rating.
            dsGetRatingDataSet = GetRatingDataSet(intLoadInvoiceScreenID)
            objRateProfiles = DirectCast(
            mobjObjectActivator.GetObject(
            Type.GetType("BridaLin.IRateProfiles,BridaLin")
            ), BridaLin.IRateProfiles)

            drLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            dsRateProfiles = objRateProfiles.FindRateProfiles(mRequestSettings,
                mobjUserInfo.CompanyID, 0, "Customer", intMasterCustomerContactID, Convert.ToInt32(drLoadInvoice("BillToContactID")), "", Convert.ToInt32(drLoadInvoice("PRODateInt")))

            intGlobalRateProfileCount = 0
            intDirectRateProfileCount = 0
            intGlobalRateProfileID = 0

            ' Counts global and non-global profiles. When several share a kind, the ID kept is
            ' that of the last such row in the table.
            For Each drRateProfile In dsRateProfiles.Tables(0).Rows
                If clsStringFunctions.Nz(drRateProfile.Item("IsGlobal"), False) Then
                    intGlobalRateProfileID = clsStringFunctions.Nz(drRateProfile.Item("RateProfileID"), 0)
                    intGlobalRateProfileCount += 1
                Else
                    intDirectRateProfileID = clsStringFunctions.Nz(drRateProfile.Item("RateProfileID"), 0)
                    intDirectRateProfileCount += 1
                End If
            Next
            ' With no profiles, both IDs stay 0 and the check below throws. Exactly one direct
            ' profile is used as is. Otherwise a single global profile wins. For example, 2 direct
            ' and 1 global selects the global one. All remaining mixes, such as 0 direct with 2
            ' global, go to contract matching.
            If intDirectRateProfileCount = 0 And intGlobalRateProfileCount = 0 Then

            ElseIf intDirectRateProfileCount = 1 Then

            ElseIf intGlobalRateProfileCount = 1 Then
                intDirectRateProfileID = intGlobalRateProfileID
            Else
                blnFoundMatchingProfileForContract = False
                ' Runs only when the audit row has a positive ContractRateProfileID. Every
                ' returned profile, global or not, is tested in table order, and the first one the
                ' service links to the contract profile is chosen.
                If clsStringFunctions.Nz(objDRAudit("ContractRateProfileID"), 0) > 0 Then
                    For Each drAdditionalRateProfilesToCheck In dsRateProfiles.Tables(0).Rows
                        If objRateProfiles.CheckCustomerRateProfileForCarrierRateProfile(mRequestSettings,
                        mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, CType(drAdditionalRateProfilesToCheck.Item("RateProfileID"), Integer), CType(objDRAudit("ContractRateProfileID"), Integer)) = True Then
                            intDirectRateProfileID = CType(drAdditionalRateProfilesToCheck.Item("RateProfileID"), Integer)
                            blnFoundMatchingProfileForContract = True
                            Exit For
                        End If
                    Next
                End If
                If blnFoundMatchingProfileForContract = False Then
                    Throw New Exception("Multiple matching customer rate profiles were found. This logic is a work in progress, and this is a known issue. Please contact system administrator.")
                End If
            End If

            ' Catches both the no-profile case and a chosen row whose RateProfileID was null and
            ' so became 0.
            If intDirectRateProfileID = 0 Then
                Throw New Exception("Could Not find customer pricing profile.")
            End If

            objDRAudit("CustomerRateProfileID") = intDirectRateProfileID

            ' Rows.Find needs the returned profile table to have a primary key. The ID always
            ' comes from one of its own rows.
            drRateProfile = dsRateProfiles.Tables(0).Rows.Find(intDirectRateProfileID)
            strCustomerRateProfileDescription = drRateProfile.Item("RateProfileDescription")

            blnIsDirect = clsStringFunctions.Nz(drRateProfile.Item("IsDirect"), False)

            Dim drLoadInvoiceCharges As DataRow() =
                mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & drLoadInvoice("LoadInvoiceScreenID"))

            ' Clone copies only the schema, so the two agent columns added below go into this
            ' private copy and leave mobjDSLoad's LoadInvoiceCharges unchanged. Every copied row
            ' gets the invoice's agent contact and service. These parameters are used only by the
            ' indirect branch.
            dsShipmentParameters = New DataSet("LoadInvoiceChargesSet")
            dsShipmentParameters.Tables.Add(mobjDSLoad.Tables("LoadInvoiceCharges").Clone)
            For Each drRateProfile In drLoadInvoiceCharges
                drRateShipmentParameters = dsShipmentParameters.Tables(0).NewRow
                drRateShipmentParameters.ItemArray = drRateProfile.ItemArray
                dsShipmentParameters.Tables(0).Rows.Add(drRateShipmentParameters)
            Next
            dsShipmentParameters.Tables(0).Columns.Add(New DataColumn("AgentContactID", Type.GetType("System.Int32")))
            dsShipmentParameters.Tables(0).Columns.Add(New DataColumn("AgentContactServiceID", Type.GetType("System.Int32")))
            For Each drRateProfile In dsShipmentParameters.Tables(0).Rows
                drRateProfile("AgentContactID") = drLoadInvoice("AgentContactID")
                drRateProfile("AgentContactServiceID") = drLoadInvoice("AgentContactServiceID")
            Next

            ' The direct path needs exactly one pricing record for the chosen profile. Zero or
            ' several records raise distinct errors.
            If blnIsDirect = True Then
                Dim dsShipmentProfilePricing As DataSet
                Dim dtProfile As DataTable
                dsShipmentProfilePricing = objRateProfiles.GetShipmentRateProfilePricing(mRequestSettings,
                mobjUserInfo.CompanyID, mintSubscriberID, dsGetRatingDataSet, intDirectRateProfileID, 0, "", "", False)
                If dsShipmentProfilePricing.Tables("RateProfilePricing").Rows.Count > 1 Then
                    Throw New Exception("Customer rate failed because multiple rate profile pricing records were found.")
                End If
                If dsShipmentProfilePricing.Tables("RateProfilePricing").Rows.Count = 0 Then
                    Throw New Exception("Customer rate failed because no rate profile pricing record could be found.")
                End If
                ' A DataTable can belong to only one DataSet, so separate copies are added to the
                ' rating input here and to the rated result below.
                dtProfile = dsShipmentProfilePricing.Tables("RateProfilePricing").Copy
                dtProfile.TableName = "ShipmentProfilePricing"
                dsGetRatingDataSet.Tables.Add(dtProfile)

                dsRateProfiles = objRateProfiles.RateShipment(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, dsGetRatingDataSet, mobjUserInfo.UserName)
                dtProfile = dsShipmentProfilePricing.Tables("RateProfilePricing").Copy
                dtProfile.TableName = "ShipmentProfilePricing"
                dsRateProfiles.Tables.Add(dtProfile)
                dsRateProfiles = objRateProfiles.ApplyShipmentProfile(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, dsRateProfiles)
                ' CustomerAmount is the plain sum of ChargeAmount over ShipmentCharges. For
                ' example, rows of 100.00 and 25.50 give 125.50. The tariff comes from the single
                ' pricing row.
                For Each drRateProfile In dsRateProfiles.Tables("ShipmentCharges").Rows
                    dcShipmentPricingOutput += Convert.ToDecimal(drRateProfile("ChargeAmount"))
                Next
                objDRAudit("CustomerAmount") = dcShipmentPricingOutput
                objDRAudit("CustomerTariff") = dtProfile.Rows(0).Item("RateBaseTariff")
                objDRAudit("CustomerRateProfileDescription") = strCustomerRateProfileDescription
            Else
                ' Passes the chosen profile, the contract profile (0 when null), the
                ' agent-augmented charge parameters and the rating dataset. The sum is taken over
                ' the first returned table, and the tariff is set to the literal Indirect.
                dsRateProfiles = objRateProfiles.RateShipmentIndirect(
                    mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, intDirectRateProfileID, Convert.ToInt32(clsStringFunctions.Nz(objDRAudit("ContractRateProfileID"), 0)),
                    dsShipmentParameters, dsGetRatingDataSet, mobjUserInfo.UserName
                    )
                For Each drRateProfile In dsRateProfiles.Tables(0).Rows
                    dcShipmentPricingOutput += Convert.ToDecimal(drRateProfile("ChargeAmount"))
                Next
                objDRAudit("CustomerAmount") = dcShipmentPricingOutput
                objDRAudit("CustomerTariff") = "Indirect"
                objDRAudit("CustomerRateProfileDescription") = strCustomerRateProfileDescription
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns False and changes nothing when AuditCharges has no rows at all, for any audit.
    ''' Otherwise every non-deleted profiled charge is merged into both charge tables. The overwrite
    ''' flags only govern whether invoice charge amounts are replaced in the Contract step.
    ''' </summary>
    Private Function AuditLoadInvoice_ApplyProfile(ByRef objDSShipmentParameters As DataSet, ByRef objDRLoadInvoice As DataRow, ByRef objDRAudit As DataRow _
                                                    , strPricingStep As String, bOverwriteIfExistingSavedCharges As Boolean, bOverwriteIfExistingUnsavedCharges As Boolean) As Boolean
        Dim objRateProfiles As IRateProfiles
        Dim dt As DataTable
        Dim drLoadInvoiceCharge As DataRow
        Dim drAuditCharge As DataRow
        Dim drLoadInvoiceCharges() As DataRow
        Dim drRateProfiledCharge As DataRow
        Dim blnIsNewLoadInvoiceCharge As Boolean
        Dim blnOverwrite As Boolean
        Try
            If mobjDSLoad.Tables("AuditCharges").Rows.Count = 0 Then Return False
            objRateProfiles = DirectCast(
            mobjObjectActivator.GetObject(
            Type.GetType("BridaLin.IRateProfiles, BridaLin")
            ), BridaLin.IRateProfiles)
            ' The saved flag always overwrites. The unsaved flag overwrites only when none of the
            ' invoice's charges has a positive LoadInvoiceChargeID; rows created below get 0. With
            ' neither flag, overwriting happens only if the invoice has no charges. For example,
            ' one charge with ID 0 and only the unsaved flag gives overwrite True, while neither
            ' flag gives False.
            If bOverwriteIfExistingSavedCharges = True Then
                blnOverwrite = True
            ElseIf bOverwriteIfExistingUnsavedCharges = True Then
                drLoadInvoiceCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID") & " And LoadInvoiceChargeID > 0")
                If drLoadInvoiceCharges.Length > 0 Then
                    blnOverwrite = False
                Else
                    blnOverwrite = True
                End If
            Else
                drLoadInvoiceCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID"))
                If drLoadInvoiceCharges.Length > 0 Then
                    blnOverwrite = False
                Else
                    blnOverwrite = True
                End If
            End If

            ' Only the first table of the profile result is read. Rows marked Deleted are skipped
            ' below.
            dt = objRateProfiles.ApplyShipmentProfile(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, objDSShipmentParameters).Tables(0)
            If dt Is Nothing Then Throw New Exception("An error occured setting the value objDTProfiledCharges.")
            For Each drRateProfiledCharge In dt.Rows
                If drRateProfiledCharge.RowState <> DataRowState.Deleted Then

                    ' An existing invoice charge is matched by ChargeID within this invoice, and
                    ' the first match is used if several exist.
                    drLoadInvoiceCharges = mobjDSLoad.Tables("LoadInvoiceCharges").Select("LoadInvoiceScreenID=" & objDRLoadInvoice("LoadInvoiceScreenID") & " And ChargeID=" & drRateProfiledCharge.Item("ChargeID").ToString)
                    If drLoadInvoiceCharges.Count > 0 Then
                        drLoadInvoiceCharge = drLoadInvoiceCharges(0)
                        blnIsNewLoadInvoiceCharge = False
                    Else
                        blnIsNewLoadInvoiceCharge = True
                    End If

                    If blnIsNewLoadInvoiceCharge Then
                        ' A new charge starts with ID 0, amounts of 0, and the LoadID of the first
                        ' Loads row. Without an overwrite in the Contract step, its amount stays
                        ' 0.
                        drLoadInvoiceCharge = mobjDSLoad.Tables("LoadInvoiceCharges").NewRow
                        drLoadInvoiceCharge("LoadInvoiceChargeID") = 0
                        drLoadInvoiceCharge("LoadInvoiceID") = objDRLoadInvoice("LoadInvoiceID")
                        drLoadInvoiceCharge("LoadID") = mobjDSLoad.Tables("Loads").Rows(0).Item("LoadID")
                        drLoadInvoiceCharge("LoadInvoiceScreenID") = objDRLoadInvoice("LoadInvoiceScreenID")
                        drLoadInvoiceCharge("ChargeID") = drRateProfiledCharge("ChargeID")
                        drLoadInvoiceCharge("ChargeCode") = drRateProfiledCharge("ChargeCode")
                        drLoadInvoiceCharge("UnitCharge") = 0
                        drLoadInvoiceCharge("ChargeAmount") = 0
                        mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(drLoadInvoiceCharge)
                    End If
                    ' Charge type, units and quantity are refreshed on every call, whatever the
                    ' pricing step or overwrite setting.
                    With drLoadInvoiceCharge
                        .Item("ChargeType") = drRateProfiledCharge("ChargeType")
                        .Item("ChargeUnits") = drRateProfiledCharge("ChargeUnits")
                        .Item("ChargeUnitQuantity") = drRateProfiledCharge("ChargeUnitQuantity")

                        If strPricingStep = "Contract" Then
                            If blnOverwrite = True Then
                                .Item("UnitCharge") = drRateProfiledCharge("UnitCharge")
                                .Item("ChargeAmount") = drRateProfiledCharge("ChargeAmount")
                            End If
                        End If
                    End With

                    ' The array variable is reused to find this audit's row for the invoice
                    ' charge. A missing row is created with zero amounts and ID 0.
                    drLoadInvoiceCharges = mobjDSLoad.Tables("AuditCharges").Select("LoadInvoiceChargeScreenID=" & drLoadInvoiceCharge("LoadInvoiceChargeScreenID") & " And AuditScreenID=" & objDRAudit("AuditScreenID").ToString)
                    If drLoadInvoiceCharges.Length > 0 Then
                        drAuditCharge = drLoadInvoiceCharges(0)
                    Else
                        drAuditCharge = mobjDSLoad.Tables("AuditCharges").NewRow
                        drAuditCharge("AuditID") = objDRAudit("AuditID")
                        drAuditCharge("AuditScreenID") = objDRAudit("AuditScreenID")
                        drAuditCharge("LoadInvoiceID") = objDRLoadInvoice("LoadInvoiceID")
                        drAuditCharge("LoadInvoiceScreenID") = objDRLoadInvoice("LoadInvoiceScreenID")
                        drAuditCharge("LoadInvoiceChargeID") = drLoadInvoiceCharge("LoadInvoiceChargeID")
                        drAuditCharge("LoadInvoiceChargeScreenID") = drLoadInvoiceCharge("LoadInvoiceChargeScreenID")
                        drAuditCharge("AuditChargeID") = 0
                        drAuditCharge("UnitCharge") = 0
                        drAuditCharge("ChargeAmount") = 0
                        drAuditCharge("CarrierChargeAmount") = 0
                        mobjDSLoad.Tables("AuditCharges").Rows.Add(drAuditCharge)
                    End If
                    With drAuditCharge
                        .Item("ChargeID") = drRateProfiledCharge("ChargeID")
                        .Item("ChargeCode") = drRateProfiledCharge("ChargeCode")
                        .Item("ChargeDescription") = drRateProfiledCharge("ChargeDescription")
                        .Item("ChargeType") = drRateProfiledCharge("ChargeType")
                        .Item("ChargeUnits") = drRateProfiledCharge("ChargeUnits")
                        .Item("ChargeUnitQuantity") = drRateProfiledCharge("ChargeUnitQuantity")

                        ' In the Contract step, PayChargeAmount and CarrierChargeAmount take the
                        ' invoice charge amount as it stands after any overwrite above, so with
                        ' overwrite they equal the contract amount. In the Benchmark step only
                        ' BenchmarkChargeAmount is set. Any other step value updates only the
                        ' descriptive fields.
                        If strPricingStep = "Contract" Then
                            .Item("UnitCharge") = drRateProfiledCharge("UnitCharge")
                            .Item("ChargeAmount") = drRateProfiledCharge("ChargeAmount")
                            .Item("ContractChargeAmount") = drRateProfiledCharge("ChargeAmount")
                            .Item("PayChargeAmount") = drLoadInvoiceCharge("ChargeAmount")
                            .Item("CarrierChargeAmount") = drLoadInvoiceCharge("ChargeAmount")
                        ElseIf strPricingStep = "Benchmark" Then
                            .Item("BenchmarkChargeAmount") = drRateProfiledCharge("ChargeAmount")
                        End If
                    End With
                End If
            Next

            Return True
        Catch ex As Exception
            ' The original message is kept behind a prefix, but the original exception is not
            ' attached as the inner exception.
            Throw New Exception("Audit failed applying profile:   " & ex.Message)
        Finally
            ' The profile table is disposed whether the merge succeeded or failed.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
            drAuditCharge = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Valid only for invoices whose LoadInvoiceType is Charge. The Cost search covers every
    ''' LoadInvoices row in mobjDSLoad, not rows tied to the given invoice. It returns that row's
    ''' screen ID, 0 when there is none, and throws when there are several.
    ''' </summary>
    Private Function GetCostLoadInvoiceForChargeLoadInvoice(
        intLoadInvoiceScreenID As Integer
        ) As Integer
        Dim drCostLoadInvoice() As DataRow

        Try
            ' Find returns Nothing for an unknown screen ID, so reading LoadInvoiceType then
            ' throws a NullReferenceException.
            If mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)("LoadInvoiceType") <> "Charge" Then
                Throw New Exception("GetCostChargesForChargeLoadInvoice valid only for charge load invoices.")
            End If

            drCostLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'")
            ' Assigning to the function name and leaving the Try returns 0 to the caller.
            If drCostLoadInvoice.Length = 0 Then GetCostLoadInvoiceForChargeLoadInvoice = 0 : Exit Try
            If drCostLoadInvoice.Length > 1 Then Throw New Exception("Multiple carrier invoices found for customer invoice.")

            GetCostLoadInvoiceForChargeLoadInvoice = drCostLoadInvoice(0)("LoadInvoiceScreenID")

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Follows the LoadOrdersToLoadInvoiceOrders relation from the load order and requires exactly
    ''' one child row, returning its LoadInvoiceScreenID. An unknown load order screen ID makes Find
    ''' return Nothing and the relation call throw.
    ''' </summary>
    Public Function GetChargeLoadInvoiceForLoadOrder(intLoadOrderScreenID As Integer) As Integer

        Dim drChildren() As DataRow
        Try

            drChildren = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID).GetChildRows("LoadOrdersToLoadInvoiceOrders")
            If drChildren.Count = 0 Then
                Throw New Exception("Charge load invoice not found for specified load order.")
            End If
            If drChildren.Count > 1 Then
                Throw New Exception("Multiple charge load invoices found for specified load order."
                    )
            End If
            Return drChildren(0)("LoadInvoiceScreenID")
        Catch ex As Exception
            Throw ex
        End Try

    End Function


#End Region

#End Region

End Class
End Namespace
