' Assigns a carrier to the current load invoice by building a one-row carrier service description
' and a charges table inside a new DataSet, then passing both to the AssignCarrier overload that
' takes a service row and that DataSet. The first overload reads the carrier, service, rate and
' charges from a stored bid fetched through IBids. The second takes the carrier and service from
' its arguments and uses the caller's charges table, or an empty one. Both first set the current
' load invoice when none is set and build the same service-table columns, so the shared consumer
' sees one schema from either path.
Imports TORNENOR.Data
Imports TORNENOR.Data.Enums
Imports BridaLin.ClientObjects.Carriers
Imports BridaLin.Enums

Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject

#Region "Member Variables"

#End Region

        ''' <summary>
        ''' Assigns the carrier from bid intBidID and returns the result of the row-and-dataset
        ''' overload; strWarnings is passed through by reference for that overload to fill.
        ''' </summary>
        Public Function AssignCarrier(ByVal intBidID As Integer, ByVal intLoadInvoiceScreenID As Integer, ByVal intExistingCustomerLoadInvoiceScreenID As Integer, ByVal intExistingClientLoadInvoiceScreenID As Integer, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
            Dim objBids As IBids
            Dim dsBids As DataSet
            Dim dr As DataRow
            Dim dsShipmentContactServices As DataSet
            Dim objDTShipmentContactServices As DataTable
            Dim drNewServiceMode As DataRow
            Dim objDTShipmentContactServiceCharges As DataTable
            Dim objDR As DataRow

            Try
                ' The invoice is only set when none is current, so an already current invoice is
                ' kept even if intLoadInvoiceScreenID names a different one.
                If mobjCurrentLoadInvoice Is Nothing Then
                    Me.SetCurrentLoadInvoice(intLoadInvoiceScreenID)
                End If

                ' The bids object is created by the activator from an assembly-qualified type name
                ' resolved at run time, not by a direct reference.
                objBids = DirectCast(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids)
                ' The returned DataSet is expected to hold a "Bids" table, of which only the first
                ' row is used, and a "BidCharges" table copied below.
                dsBids = objBids.GetBid(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intBidID)
                With dsBids.Tables("Bids")
                    If .Rows.Count = 0 Then
                        Throw New Exception("Could not find specified bid in database.")
                    End If
                    dr = .Rows(0)
                End With

                ' A bid without a carrier contact or without a service fails here, before any
                ' invoice data is changed.
                If dr("AgentContactID") = 0 Then
                    Throw New Exception("No carrier specified on the selected bid.")
                ElseIf dr("AgentContactServiceID") = 0 Then
                    Throw New Exception("No carrier service type specified on the selected bid.")
                Else
                    ' Nz turns a null Mileage into 0, so only a real nonzero value is written: a
                    ' bid Mileage of 412 sets BillableMileage to 412, while null or 0 leaves the
                    ' invoice's existing BillableMileage as it was.
                    If clsStringFunctions.Nz(dr("Mileage"), 0) <> 0 Then
                        'When the tariff value is calculated, it is stored in the invoice BillableMileage field. In using this table as a container for the billableMileage value to be written to the shipment field ProposedOriginalCarrierMilesDriven, I load the column, which in this case is storing the bid from system equipment mileage, in that field.
                        mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)("BillableMileage") = dr("Mileage")
                    End If
                End If

                'Create a shipment contact services dataset for use in the AssignCarrier routine
                dsShipmentContactServices = New DataSet("ShipmentContactServicesSet")

                ' These columns are the same names and types as the service table built in the
                ' other overload; change both lists together so the consumer gets one schema.
                dsShipmentContactServices.Tables.Add(New DataTable("ShipmentContactServices"))
                objDTShipmentContactServices = dsShipmentContactServices.Tables("ShipmentContactServices")
                objDTShipmentContactServices.Columns.Add(New DataColumn("CustomerRateProfileID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ClientRateProfileID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ContactID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ContactServiceID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ServiceDescription", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("BidID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("BidStatus", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ServiceModeID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ServiceGuideTransitDays", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ServiceGuideOriginIsDirect", Type.GetType("System.Boolean")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("ServiceGuideDestinationIsDirect", Type.GetType("System.Boolean")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierNetRate", Type.GetType("System.Decimal")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateBaseDescription", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateBaseUserName", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateBasePassword", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateBaseAccountNumber", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateBaseAccessKey", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("RateReferenceNumber", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierSCAC", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierName", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierServiceDescription", Type.GetType("System.String")))

                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateProfilePricingID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("SCACCode", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierURL", Type.GetType("System.String")))

                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateProfileBillToContactID", Type.GetType("System.Int32")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierRateProfileMethodOfPayment", Type.GetType("System.String")))
                objDTShipmentContactServices.Columns.Add(New DataColumn("CarrierContactAgentAccountID", Type.GetType("System.Int32")))

                ' The row takes the table's schema from NewRow but is not added to the table; it
                ' is handed over as its own argument.
                drNewServiceMode = dsShipmentContactServices.Tables("ShipmentContactServices").NewRow
                drNewServiceMode("CustomerRateProfileID") = 0
                drNewServiceMode("ClientRateProfileID") = 0
                ' Nz with a default of 0 turns a null field into 0 instead of DBNull, which the
                ' Int32 column would otherwise hold.
                drNewServiceMode("ContactID") = clsStringFunctions.Nz(dr("AgentContactID"), 0)
                drNewServiceMode("ContactServiceID") = clsStringFunctions.Nz(dr("AgentContactServiceID"), 0)
                drNewServiceMode("ServiceDescription") = clsStringFunctions.Nz(dr("AgentContactServiceDescription"))
                drNewServiceMode("BidID") = intBidID
                ' BidStatus is a String column, so the integer 0 is stored as the text "0".
                drNewServiceMode("BidStatus") = 0
                drNewServiceMode("ServiceModeID") = clsStringFunctions.Nz(dr("AgentContactServiceModeID"), 0)
                ' Both service-guide direct flags are set True for every bid, and
                ' ServiceGuideTransitDays is left unset.
                drNewServiceMode("ServiceGuideOriginIsDirect") = True
                drNewServiceMode("ServiceGuideDestinationIsDirect") = True
                ' The carrier's net rate is the bid amount, or 0 when the bid has none.
                drNewServiceMode("CarrierNetRate") = clsStringFunctions.Nz(dr("BidAmount"), 0)
                drNewServiceMode("CarrierSCAC") = clsStringFunctions.Nz(dr("CarrierSCAC"))
                drNewServiceMode("CarrierName") = clsStringFunctions.Nz(dr("CarrierName"))
                drNewServiceMode("CarrierServiceDescription") = clsStringFunctions.Nz(dr("CarrierServiceDescription"))
                ' ToString is used so a null SCAC code becomes text, while RateReferenceNumber on
                ' the next line is copied as is and may stay DBNull.
                drNewServiceMode("SCACCode") = dr("AgentContactSCACCode").ToString
                drNewServiceMode("RateReferenceNumber") = dr("RateReferenceNumber")

                ' Copy brings over the BidCharges schema, rows and row states, so the rename and
                ' extra columns below change only this copy and leave dsBids untouched.
                dsShipmentContactServices.Tables.Add(dsBids.Tables("BidCharges").Copy)
                ' The charges table is renamed to the name the second overload also gives its
                ' charges table before the DataSet is passed on.
                dsShipmentContactServices.Tables("BidCharges").TableName = "ShipmentContactServiceCharges"
                objDTShipmentContactServiceCharges = dsShipmentContactServices.Tables("ShipmentContactServiceCharges")
                ' Columns.Add throws if BidCharges already has a column of the same name, so the
                ' bid data must not carry AgentContactID, AgentContactServiceID or ChargeOrCost.
                objDTShipmentContactServiceCharges.Columns.Add(New DataColumn("AgentContactID", Type.GetType("System.Int32")))
                objDTShipmentContactServiceCharges.Columns.Add(New DataColumn("AgentContactServiceID", Type.GetType("System.Int32")))
                objDTShipmentContactServiceCharges.Columns.Add(New DataColumn("ChargeOrCost", Type.GetType("System.String")))

                ' Every copied bid charge is tagged as a cost; the new AgentContactID and
                ' AgentContactServiceID columns stay null here.
                For Each objDR In objDTShipmentContactServiceCharges.Rows
                    ' Deleted rows are skipped because reading or writing a field of a deleted
                    ' DataRow throws.
                    If objDR.RowState <> DataRowState.Deleted Then
                        objDR("ChargeOrCost") = "Cost"
                    End If
                Next objDR

                ' Both overloads pass the same 0 and Nothing for the third and fourth arguments,
                ' and forward the three screen IDs and the insurance flag unchanged.
                AssignCarrier = Me.AssignCarrier(drNewServiceMode, dsShipmentContactServices, 0, Nothing, intLoadInvoiceScreenID, intExistingCustomerLoadInvoiceScreenID, intExistingClientLoadInvoiceScreenID, bOverrideInsuranceWarning, strWarnings)
            Catch Ex As Exception
                Throw Ex
            Finally

                ' Clearing the locals in Finally runs on success and on failure alike.
                objDR = Nothing
                dsBids = Nothing
                dsShipmentContactServices = Nothing
                objDTShipmentContactServices = Nothing
                drNewServiceMode = Nothing
                dr = Nothing
            End Try
        End Function

        ''' <summary>
        ''' Assigns the given carrier contact and service without a bid; objDTContactServiceCharges
        ''' may be Nothing, otherwise the caller's table itself is renamed, gets new columns and
        ''' joins the new DataSet.
        ''' </summary>
        Public Function AssignCarrier(ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer, ByVal intAgentContactServiceModeID As Integer, ByVal strAgentContactServiceDescription As String, ByVal strAgentContactSCACCode As String, ByVal objDTContactServiceCharges As DataTable, ByVal intLoadInvoiceScreenID As Integer, ByVal intExistingCustomerLoadInvoiceScreenID As Integer, ByVal intExistingClientLoadInvoiceScreenID As Integer, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
            Dim dsShipmentContactServices As DataSet
            Dim objDTShipmentContactServices As DataTable
            Dim drNewServiceMode As DataRow

            Try
                ' As in the bid overload, an invoice that is already current is kept and
                ' intLoadInvoiceScreenID is only used when none is set.
                If mobjCurrentLoadInvoice Is Nothing Then
                    Me.SetCurrentLoadInvoice(intLoadInvoiceScreenID)
                End If

                'Create a shipment contact services dataset for use in the AssignCarrier routine
                dsShipmentContactServices = New DataSet("ShipmentContactServicesSet")

                ' The table is built standalone and added to the DataSet only after the charges
                ' table is ready.
                objDTShipmentContactServices = New DataTable("ShipmentContactServices")
                With objDTShipmentContactServices
                    .Columns.Add(New DataColumn("CustomerRateProfileID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ClientRateProfileID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ContactID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ContactServiceID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ServiceDescription", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("BidID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("BidStatus", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("ServiceModeID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ServiceGuideTransitDays", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ServiceGuideOriginIsDirect", Type.GetType("System.Boolean")))
                    .Columns.Add(New DataColumn("ServiceGuideDestinationIsDirect", Type.GetType("System.Boolean")))
                    .Columns.Add(New DataColumn("CarrierNetRate", Type.GetType("System.Decimal")))
                    .Columns.Add(New DataColumn("CarrierRateBaseDescription", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierRateBaseUserName", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierRateBasePassword", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierRateBaseAccountNumber", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierRateBaseAccessKey", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("RateReferenceNumber", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierSCAC", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierName", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierServiceDescription", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierRateProfilePricingID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("SCACCode", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierURL", Type.GetType("System.String")))

                    .Columns.Add(New DataColumn("CarrierRateProfileBillToContactID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("CarrierRateProfileMethodOfPayment", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("CarrierContactAgentAccountID", Type.GetType("System.Int32")))
                End With

                ' With no table given, an empty charges table is created, so the assignment
                ' carries no charges at all, only the four columns added below.
                If objDTContactServiceCharges Is Nothing Then
                    objDTContactServiceCharges = New DataTable("ShipmentContactServiceCharges")
                Else
                    ' A supplied table is renamed in place, so the caller sees the new name
                    ' afterwards.
                    objDTContactServiceCharges.TableName = "ShipmentContactServiceCharges"
                End If
                ' Unlike the bid overload this adds BidID too; a supplied table must not already
                ' have any of these four column names, or Columns.Add throws.
                With objDTContactServiceCharges
                    .Columns.Add(New DataColumn("AgentContactID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("AgentContactServiceID", Type.GetType("System.Int32")))
                    .Columns.Add(New DataColumn("ChargeOrCost", Type.GetType("System.String")))
                    .Columns.Add(New DataColumn("BidID", Type.GetType("System.Int32")))
                End With


                dsShipmentContactServices.Tables.Add(objDTShipmentContactServices)
                ' DataTableCollection.Add throws if the table already belongs to another DataSet,
                ' so a supplied charges table must be free of one; its rows keep their
                ' ChargeOrCost unset, since nothing here fills it.
                dsShipmentContactServices.Tables.Add(objDTContactServiceCharges)

                ' As in the bid overload, the row uses the table's schema but is passed on
                ' separately rather than added.
                drNewServiceMode = objDTShipmentContactServices.NewRow
                drNewServiceMode("CustomerRateProfileID") = 0
                drNewServiceMode("ClientRateProfileID") = 0
                drNewServiceMode("ContactID") = intAgentContactID
                drNewServiceMode("ContactServiceID") = intAgentContactServiceID
                drNewServiceMode("ServiceDescription") = strAgentContactServiceDescription
                ' With no bid there is no bid ID or bid amount, so BidID and CarrierNetRate are 0;
                ' carrier name, SCAC and service description columns stay null.
                drNewServiceMode("BidID") = 0
                drNewServiceMode("BidStatus") = 0
                drNewServiceMode("ServiceModeID") = intAgentContactServiceModeID
                drNewServiceMode("ServiceGuideOriginIsDirect") = True
                drNewServiceMode("ServiceGuideDestinationIsDirect") = True
                drNewServiceMode("CarrierNetRate") = 0
                ' The SCAC code is written as given, so a Nothing argument leaves the column null.
                drNewServiceMode("SCACCode") = strAgentContactSCACCode

                ' The result, warnings included, comes from the same row-and-dataset overload the
                ' bid path uses, so both paths reach the same assignment logic.
                AssignCarrier = Me.AssignCarrier(drNewServiceMode, dsShipmentContactServices, 0, Nothing, intLoadInvoiceScreenID, intExistingCustomerLoadInvoiceScreenID, intExistingClientLoadInvoiceScreenID, bOverrideInsuranceWarning, strWarnings)
            Catch Ex As Exception
                Throw Ex
            End Try
        End Function

    End Class
End Namespace
