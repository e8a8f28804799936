' Stand-in for the product's business-object server: what it works out for a load. A load's status
' follows what it holds (a carrier on its stops and a carrier freight bill, a dispatch, pickup and
' proof-of-delivery times), and the summary columns its lists show come from its stops, orders and
' freight bills; both are worked out whenever the load is saved or dispatched.
Imports System.Reflection

Partial Public Class clsAnswers

    ''' <summary>ILoads.SaveLoad: saves the load generically, then works out its status and summary.</summary>
    Private Function SaveLoadRule(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objID As Object = Save(objMethod, PlanOf(objMethod), objArgs)
        Dim objLoad As DataRow = mobjStore.Data.Tables("Loads").Rows.Find(objID)
        If objLoad IsNot Nothing Then
            If IsDBNull(objLoad("CreatedUserName")) Then
                objLoad("CreatedUserName") = Arg(objArgs, "UserName")
                objLoad("CreatedDate") = Now
            End If
            objLoad("LastEditUserName") = Arg(objArgs, "UserName")
            TakeQuotesAndBids(objID)
            RefreshLoad(objLoad)
        End If
        Return objID
    End Function

    ''' <summary>ILoads.DispatchLoadStop / UndispatchLoadStop: records the (un)dispatch event of the
    ''' stop's load, which makes it Dispatched or Assigned again; ILoads.UpdateLoadStatus works the
    ''' status out again (after a dispatch event was deleted).</summary>
    Private Function LoadStatusRule(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objLoadID As Object = Arg(objArgs, "LoadID")
        If objMethod.Name <> "UpdateLoadStatus" Then
            Dim objStop As DataRow = mobjStore.Data.Tables("LoadStops").Rows.Find(Arg(objArgs, "LoadStopID"))
            If objStop Is Nothing Then Throw New Exception("Stop not found.")
            objLoadID = objStop("LoadID")
            Dim objEvents As DataTable = mobjStore.Data.Tables("LoadEvents")
            Dim objEvent As DataRow = objEvents.NewRow
            objEvent("LoadEventID") = mobjStore.NextID(objEvents)
            objEvent("LoadID") = objLoadID
            objEvent("LoadStopID") = objStop("LoadStopID")
            objEvent("EventTypeID") = If(objMethod.Name = "DispatchLoadStop", BridaLin.clsTFEnums.EventTypeID.Dispatched, BridaLin.clsTFEnums.EventTypeID.DispatchCanceled)
            objEvent("EventDateInt") = Arg(objArgs, "EventDate")
            objEvent("EventDateTime") = Arg(objArgs, "EventTime")
            objEvent("Comments") = Arg(objArgs, "Comments")
            objEvent("CreatedUserName") = Arg(objArgs, "UserName")
            objEvent("CreatedDate") = Now
            objEvents.Rows.Add(objEvent)
        End If
        Dim objLoad As DataRow = mobjStore.Data.Tables("Loads").Rows.Find(objLoadID)
        If objLoad Is Nothing Then Throw New Exception("Load not found.")
        RefreshLoad(objLoad)
        Return True
    End Function

    ''' <summary>
    ''' A load's status and summary from what it holds. Status (Canceled and Lost/Returned stay):
    ''' Delivered when every drop-off order has its proof of delivery, In Transit once an order is
    ''' picked up, else with a carrier on a stop and a carrier freight bill Dispatched when its last
    ''' (un)dispatch event is a dispatch, else Assigned, else Available. Summary (the columns the
    ''' load search and the Track lists show): first/last stop, origin (first pickup) and destination
    ''' (last drop-off) with their dates, stops, weight, the first order, item, customer, carrier and
    ''' PRO numbers.
    ''' </summary>
    Private Sub RefreshLoad(ByVal objLoad As DataRow)
        Dim objData As DataSet = mobjStore.Data
        Dim objLoadID As Object = objLoad("LoadID")
        Dim Rows = Function(strTable As String, strSort As String) objData.Tables(strTable).Select("LoadID = " & CLng(objLoadID), strSort)
        Dim objStops As DataRow() = Rows("LoadStops", "StopSequence")
        Dim objPicks As DataRow() = objStops.Where(Function(r) r("PickupOrDropoff").ToString = "P").ToArray
        Dim objDrops As DataRow() = objStops.Where(Function(r) r("PickupOrDropoff").ToString = "D").ToArray
        Dim objOrders As DataRow() = Rows("LoadOrders", "OrderSequence")
        Dim objBills As DataRow() = Rows("LoadInvoices", "LoadInvoiceID")
        Dim objCharge As DataRow = objBills.FirstOrDefault(Function(r) r("LoadInvoiceType").ToString = "Charge")
        Dim objCost As DataRow = objBills.FirstOrDefault(Function(r) r("LoadInvoiceType").ToString = "Cost")
        Dim StopOrders = Function(objOn As DataRow()) objData.Tables("LoadStopOrders").Rows.Cast(Of DataRow).Where(Function(r) objOn.Any(Function(s) s("LoadStopID").Equals(r("LoadStopID")))).ToArray
        Dim HasPOD = Function(r As DataRow) CompareCell(r("PODDateTimeInt"), 0, GetType(Integer)) > 0

        Dim intStatus As Integer = CInt(If(IsDBNull(objLoad("LoadStatusID")), BridaLin.clsTFEnums.LoadStatusID.Available, objLoad("LoadStatusID")))
        If intStatus <> BridaLin.clsTFEnums.LoadStatusID.Canceled AndAlso intStatus <> BridaLin.clsTFEnums.LoadStatusID.LostOrReturned Then
            Dim objDropOrders As DataRow() = StopOrders(objDrops)
            Dim objDispatches As DataRow() = Rows("LoadEvents", "LoadEventID").Where(Function(r) {"9", "20"}.Contains(r("EventTypeID").ToString)).ToArray
            If objDropOrders.Length > 0 AndAlso objDropOrders.All(HasPOD) Then
                intStatus = BridaLin.clsTFEnums.LoadStatusID.Delivered
            ElseIf StopOrders(objStops).Any(HasPOD) Then
                intStatus = BridaLin.clsTFEnums.LoadStatusID.InTransit
            ElseIf objStops.Any(Function(r) CompareCell(r("AgentContactID"), 0, GetType(Integer)) > 0) AndAlso objBills.Any(Function(r) r("LoadInvoiceType").ToString = "Cost" AndAlso CompareCell(r("AgentContactID"), 0, GetType(Integer)) > 0) Then
                intStatus = If(objDispatches.Length > 0 AndAlso objDispatches.Last()("EventTypeID").ToString = "9", BridaLin.clsTFEnums.LoadStatusID.Dispatched, BridaLin.clsTFEnums.LoadStatusID.Assigned)
            Else
                intStatus = BridaLin.clsTFEnums.LoadStatusID.Available
            End If
        End If
        objLoad("LoadStatusID") = intStatus
        objLoad("LoadStatusDescription") = Lookup("LoadStatuses", intStatus, "LoadStatusDescription")
        objLoad("WorkflowStatusDescription") = Lookup("WorkflowStatuses", objLoad("WorkflowStatusID"), "WorkflowStatusDescription")

        Dim Location = Function(r As DataRow) If(r Is Nothing, DBNull.Value, CObj(If(r("StopCity").ToString = "", r("StopState").ToString, r("StopCity").ToString & If(r("StopState").ToString = "", "", ", " & r("StopState").ToString))))
        Dim Cell = Function(r As DataRow, strColumn As String) If(r Is Nothing, DBNull.Value, r(strColumn))
        Dim objFirstPick As DataRow = If(objPicks.FirstOrDefault, objStops.FirstOrDefault)
        Dim objLastDrop As DataRow = If(objDrops.LastOrDefault, objStops.LastOrDefault)
        Dim objOrder As DataRow = objOrders.FirstOrDefault
        Dim objItem As DataRow = If(objOrder Is Nothing, Nothing, FirstItemOf(objOrder("LoadOrderID")))
        Dim objPODs As DataRow() = StopOrders(If(objLastDrop Is Nothing, New DataRow() {}, {objLastDrop})).Where(HasPOD).ToArray
        Dim objValues As New Dictionary(Of String, Object) From {
            {"FirstStop", Location(objStops.FirstOrDefault)}, {"LastStop", Location(objStops.LastOrDefault)}, {"NumberOfStops", objStops.Length},
            {"Origin", Location(objFirstPick)}, {"OriginName", Cell(objFirstPick, "StopName")}, {"FirstPickupDateInt", Cell(objFirstPick, "PickupOrDropoffDateTimeBeginInt")},
            {"ScheduledPickupDateTimeBeginInt", Cell(objFirstPick, "PickupOrDropoffDateTimeBeginInt")}, {"PickupIsScheduled", Cell(objFirstPick, "PickupOrDropoffIsScheduled")},
            {"PickupBOLOrNotificationSent", Cell(objFirstPick, "BOLOrNotificationSent")},
            {"Destination", Location(objLastDrop)}, {"DestinationName", Cell(objLastDrop, "StopName")}, {"ScheduledDropoffDateTimeBeginInt", Cell(objLastDrop, "PickupOrDropoffDateTimeBeginInt")},
            {"DropoffPODDateTimeInt", If(objPODs.Length = 0, DBNull.Value, objPODs.Max(Function(r) CInt(r("PODDateTimeInt"))))},
            {"TotalActualWeight", objOrders.Sum(Function(r) If(IsDBNull(r("TotalActualWeight")), 0D, CDec(r("TotalActualWeight"))))},
            {"FirstOrderNumber", Cell(objOrder, "OrderNumber")}, {"FirstOrderNumberWithStatus", Cell(objOrder, "OrderNumberWithStatus")},
            {"FirstOrderContactCode", Cell(objOrder, "OrderContactCode")}, {"FirstOrderContactPersonName", Cell(objOrder, "OrderContactPersonName")},
            {"FirstItem", Cell(objItem, "ItemDescription")},
            {"FirstBillToContactName", If(objCharge Is Nothing, Cell(objOrder, "BillToContactName"), objCharge("BillToContactName"))},
            {"FirstPRONumber", Cell(objCharge, "PRONumber")}, {"BillableMileage", Cell(If(objCharge, objCost), "BillableMileage")},
            {"FirstCarrierDriverContact", If(objCost Is Nothing, Cell(objStops.FirstOrDefault(Function(r) r("AgentContactName").ToString <> ""), "AgentContactName"), If(objCost("CarrierName").ToString = "", objCost("AgentContactName"), objCost("CarrierName")))},
            {"FirstCostPRONumberDisplay", If(objCost Is Nothing, DBNull.Value, If(objCost("CarrierTrackingNumber").ToString = "", objCost("PRONumber"), objCost("CarrierTrackingNumber")))},
            {"ServiceGuideTransitDays", Cell(objCost, "ServiceGuideTransitDays")}}
        For Each objPair As KeyValuePair(Of String, Object) In objValues
            SetValue(objLoad, objPair.Key, objPair.Value)
        Next
        mobjStore.Persist()
    End Sub

End Class
