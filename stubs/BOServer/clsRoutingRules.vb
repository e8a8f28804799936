' Stand-in for the product's business-object server: the shipment router's rating of carriers from
' what the store holds (see README.md).

Partial Public Class clsAnswers

    ''' <summary>
    ''' IShipmentRouting.RouteLoadInvoice: the routing recommendation (the freight bill's method of
    ''' payment, the customer pricing profile asked for) and, when bGetShipmentContactServices, each
    ''' service of the carriers (agents) of the company that passes the ServiceModeID and ContactCode
    ''' filters, rated from its carrier's rate bases: a rate whose lane runs from the bill's origin zip
    ''' to its destination zip, flat, per mile (the bill's billable mileage), per pound or per CWT (the
    ''' load's weight), as a freight cost line (ShipmentContactServiceCharges).
    ''' </summary>
    Private Function RouteLoadInvoice(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objLoad As DataSet = CType(Arg(objArgs, "DSLoad"), DataSet)
        Dim objBill As DataRow = objLoad.Tables("LoadInvoices").Rows.Find(Arg(objArgs, "LoadInvoiceScreenID"))
        Dim objStops As DataTable = objLoad.Tables("LoadStops")
        Dim objOrigin As DataRow = objStops.Rows.Find(objBill("FirstPickupLoadStopScreenID"))
        Dim objDestination As DataRow = objStops.Rows.Find(objBill("LastDropoffLoadStopScreenID"))
        Dim objFilters As New Dictionary(Of String, String)
        For Each strFilter As String In If(CType(Arg(objArgs, "Filters"), String()), New String() {})
            Dim objFilter As BridaLin.clsQueryFilter = BridaLin.clsQueryFilter.CreateFromXML(strFilter)
            objFilters(objFilter.ColumnName) = If(objFilter.Value Is Nothing OrElse objFilter.Value.Length = 0, "", Convert.ToString(objFilter.Value(0)))
        Next

        Dim objDS As New DataSet
        Dim objRecommended As DataTable = objDS.Tables.Add("RoutingRecommendations")
        For Each strColumn As String In {"RecommendedServiceModeID:Int32", "RecommendedServiceModeDescription", "RecommendedServiceModeReason", "RecommendedEquipmentTypeID:Int32", "RecommendedEquipmentTypeDescription", "RecommendedEquipmentTypeReason", "MethodOfPayment", "HasProfileOnly:Boolean", "CustomerRateProfileID:Int32"}
            objRecommended.Columns.Add(strColumn.Split(":"c)(0), Type.GetType("System." & If(strColumn.Contains(":"), strColumn.Split(":"c)(1), "String")))
        Next
        objRecommended.Rows.Add(0, "", "", 0, "", "", objBill("MethodOfPayment"), False, Arg(objArgs, "CustomerRateProfileID"))

        Dim objServices As DataTable = objDS.Tables.Add("ShipmentContactServices")
        For Each strColumn As String In {"ContactID:Int32", "ContactServiceID:Int32", "ContactCode", "ContactName", "ServiceDescription", "ServiceModeID:Int32", "SCACCode", "BidID:Int32", "BidStatus", "CarrierSCAC", "CarrierName", "CarrierServiceDescription", "CarrierRateBaseID:Int32", "CarrierRateBaseType", "CarrierRateBaseDescription", "CarrierRateBaseUserName", "CarrierRateBasePassword", "CarrierRateBaseAccountNumber", "CarrierRateBaseAccessKey", "CarrierRateProfileID:Int32", "CarrierRateProfilePricingID:Int32", "CarrierContactAgentAccountID:Int32", "CarrierNetRate:Decimal", "CustomerNetRate:Decimal", "CustomerRateProfileID:Int32", "ClientRateProfileID:Int32", "Profit:Decimal", "RateReferenceNumber", "RateNotes", "RatingErrorDescription", "ServiceGuideResult:Int32", "ServiceGuideTransitDays:Int32", "ServiceGuideDirectOrIndirect", "ServiceGuideErrorMessage", "ServiceGuideOriginIsDirect:Boolean", "ServiceGuideDestinationIsDirect:Boolean", "OnTimePercentage:Decimal", "ClaimPercentage:Decimal"}
            objServices.Columns.Add(strColumn.Split(":"c)(0), Type.GetType("System." & If(strColumn.Contains(":"), strColumn.Split(":"c)(1), "String")))
        Next
        Dim objCharges As DataTable = objDS.Tables.Add("ShipmentContactServiceCharges")
        For Each strColumn As String In {"AgentContactID:Int32", "AgentContactServiceID:Int32", "BidID:Int32", "ChargeOrCost", "ChargeID:Int32", "ChargeCode", "ChargeDescription", "ChargeType", "ChargeUnits", "ChargeUnitQuantity:Decimal", "UnitCharge:Decimal", "ChargeAmount:Decimal", "ChargeComments"}
            objCharges.Columns.Add(strColumn.Split(":"c)(0), Type.GetType("System." & If(strColumn.Contains(":"), strColumn.Split(":"c)(1), "String")))
        Next
        If Not CBool(Arg(objArgs, "GetShipmentContactServices")) Then Return objDS

        Dim decWeight As Decimal = objLoad.Tables("LoadOrderItems").Select("", "", DataViewRowState.CurrentRows).Sum(Function(r) If(IsDBNull(r("ActualWeight")), 0D, CDec(r("ActualWeight"))))
        Dim objFreight As DataRow = mobjStore.Data.Tables("Charges").Select("ChargeCode = 'FRT'").FirstOrDefault
        For Each objService As DataRow In mobjStore.Data.Tables("ContactServices").Rows
            Dim objCarrier As DataRow = RowOf("Contacts", objService("ContactID"))
            If objCarrier Is Nothing OrElse Not CBool(If(IsDBNull(objCarrier("IsAgent")), False, objCarrier("IsAgent"))) OrElse CompareCell(objCarrier("CompanyID"), Arg(objArgs, "CompanyID"), GetType(Integer)) <> 0 Then Continue For
            If objFilters.ContainsKey("ServiceModeID") AndAlso Val(objFilters("ServiceModeID")) > 0 AndAlso CompareCell(objService("ServiceModeID"), Val(objFilters("ServiceModeID")), GetType(Integer)) <> 0 Then Continue For
            If objFilters.ContainsKey("ContactCode") AndAlso objFilters("ContactCode") <> "" AndAlso Not String.Equals(objCarrier("ContactCode").ToString, objFilters("ContactCode"), StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim objRow As DataRow = objServices.Rows.Add(objCarrier("ContactID"), objService("ContactServiceID"), objCarrier("ContactCode"), objCarrier("ContactName"), objService("ServiceDescription"), objService("ServiceModeID"), objCarrier("SCACCode"), 0, "")
            For Each objBase As DataRow In mobjStore.Data.Tables("RateBases").Select("AgentContactID = " & CInt(objCarrier("ContactID")))
                For Each objRate As DataRow In mobjStore.Data.Tables("RateBaseRates").Select("RateBaseID = " & CInt(objBase("RateBaseID")))
                    If objRate("OriginPoint").ToString <> objOrigin("StopZip").ToString.Trim OrElse objRate("DestinationPoint").ToString <> objDestination("StopZip").ToString.Trim Then Continue For
                    Dim intType As Integer = CInt(objRate("RateTypeID"))
                    Dim decUnits As Decimal
                    Select Case intType
                        Case BridaLin.clsTFEnums.RateTypeID.FlatCharge : decUnits = 1
                        Case BridaLin.clsTFEnums.RateTypeID.PerMile : decUnits = CDec(If(IsDBNull(objBill("BillableMileage")), 0D, objBill("BillableMileage")))
                        Case BridaLin.clsTFEnums.RateTypeID.PerPound : decUnits = decWeight
                        Case BridaLin.clsTFEnums.RateTypeID.PerCWT : decUnits = decWeight / 100
                        Case Else : Continue For
                    End Select
                    Dim decAmount As Decimal = Math.Round(CDec(objRate("Rate")) * decUnits, 2)
                    objRow("CarrierRateBaseID") = objBase("RateBaseID")
                    objRow("CarrierRateBaseType") = objBase("RateBaseType")
                    objRow("CarrierRateBaseDescription") = objBase("RateBaseDescription")
                    objRow("CarrierNetRate") = decAmount
                    objCharges.Rows.Add(objCarrier("ContactID"), objService("ContactServiceID"), 0, "Cost", If(objFreight Is Nothing, Nothing, objFreight("ChargeID")), "FRT", If(objFreight Is Nothing, "Freight", objFreight("ChargeDescription")), If(objFreight Is Nothing, "Freight", objFreight("ChargeType")), {"Flat Charge", "Per Pound", "Per CWT", "Per Mile"}(intType - 1), decUnits, objRate("Rate"), decAmount, "")
                    Exit For
                Next
                If Not IsDBNull(objRow("CarrierNetRate")) Then Exit For
            Next
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

End Class
