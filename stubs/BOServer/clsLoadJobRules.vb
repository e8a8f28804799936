' Stand-in for the product's business-object server: the rules of the load jobs that the generic
' answers of clsAnswers.vb do not give: drivers and equipment on a load's stops, open loads and
' load groups with their freight bills, the loads and quotes the consolidation screen lists, copies of a
' recurring load's template, bids and load board postings, the freight bill search, the dispatch
' board's quick-find period.
Imports System.Reflection
Imports System.Text.RegularExpressions

Partial Public Class clsAnswers

#Region "Drivers and equipment on a load's stops"

    ''' <summary>
    ''' ILoads.AddDriverToLoadStops / AddEquipmentToLoadStops: puts the driver (named as its employee
    ''' where the driver has no name of its own; the equipment, with
    ''' its default driver and linked equipment when asked) on each stop of intLoadStopIDs, each with
    ''' an "Assigned" load event of the date, time and comments given.
    ''' </summary>
    Private Function AssignToLoadStops(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objStopIDs() As Integer = If(CType(Arg(objArgs, "LoadStopIDs"), Integer()), New Integer() {})
        Dim objDrivers As New List(Of Object)
        Dim objEquipment As New List(Of Object)
        If objMethod.Name = "AddDriverToLoadStops" Then
            objDrivers.Add(Arg(objArgs, "DriverID"))
        Else
            objEquipment.Add(Arg(objArgs, "EquipmentID"))
            Dim objUnit As DataRow = mobjStore.Data.Tables("Equipment").Rows.Find(Arg(objArgs, "EquipmentID"))
            If objUnit IsNot Nothing AndAlso CBool(If(Arg(objArgs, "AddDefaultDriver"), False)) AndAlso Not IsEmpty(objUnit("DefaultDriverID")) Then objDrivers.Add(objUnit("DefaultDriverID"))
            If objUnit IsNot Nothing AndAlso CBool(If(Arg(objArgs, "AddLinkedEquipment"), False)) AndAlso Not IsEmpty(objUnit("LinkedEquipmentID")) Then objEquipment.Add(objUnit("LinkedEquipmentID"))
        End If
        For Each intStopID As Integer In objStopIDs
            Dim objStop As DataRow = mobjStore.Data.Tables("LoadStops").Rows.Find(intStopID)
            If objStop Is Nothing Then Throw New Exception("Load stop " & intStopID & " not found.")
            For Each objID As Object In objDrivers
                Dim objDriver As DataRow = mobjStore.Data.Tables("Drivers").Rows.Find(objID)
                If objDriver Is Nothing Then Throw New Exception("Driver not found.")
                Dim strName As String = If(objDriver("DriverName").ToString.Trim <> "", objDriver("DriverName").ToString, (Lookup("Employees", objDriver("EmployeeID"), "FirstName").ToString & " " & Lookup("Employees", objDriver("EmployeeID"), "LastName").ToString).Trim)
                AddStopAssignment("LoadStopDrivers", objStop, objArgs, "Driver " & objDriver("DriverNumber").ToString & " assigned",
                                  {"DriverID", objDriver("DriverID")}, {"DriverNumber", objDriver("DriverNumber")}, {"DriverName", strName})
            Next
            For Each objID As Object In objEquipment
                Dim objUnit As DataRow = mobjStore.Data.Tables("Equipment").Rows.Find(objID)
                If objUnit Is Nothing Then Throw New Exception("Equipment not found.")
                AddStopAssignment("LoadStopEquipment", objStop, objArgs, "Equipment " & objUnit("EquipmentNumber").ToString & " assigned",
                                  {"EquipmentID", objUnit("EquipmentID")}, {"EquipmentNumber", objUnit("EquipmentNumber")}, {"EquipmentDescription", objUnit("EquipmentDescription")},
                                  {"Category1Name", Lookup("EquipmentCategories", objUnit("EquipmentCategoryID1"), "CategoryName")}, {"Category2Name", Lookup("EquipmentCategories", objUnit("EquipmentCategoryID2"), "CategoryName")})
            Next
        Next
        mobjStore.Persist()
        Return True
    End Function

    ''' <summary>One assignment row of strTable on the stop (with the values given as {column, value})
    ''' and its "Assigned" load event.</summary>
    Private Sub AddStopAssignment(ByVal strTable As String, ByVal objStop As DataRow, ByVal objArgs As List(Of clsArg), ByVal strEvent As String, ByVal ParamArray objValues()() As Object)
        Dim objEvents As DataTable = mobjStore.Data.Tables("LoadEvents")
        Dim objEvent As DataRow = objEvents.NewRow
        objEvent("LoadEventID") = mobjStore.NextID(objEvents)
        objEvent("LoadID") = objStop("LoadID")
        objEvent("LoadStopID") = objStop("LoadStopID")
        objEvent("EventTypeID") = BridaLin.clsTFEnums.EventTypeID.Assigned
        SetValue(objEvent, "EventDateInt", If(IsEmpty(Arg(objArgs, "EventDate")), CInt(Today.ToString("yyyyMMdd")), Arg(objArgs, "EventDate")))
        SetValue(objEvent, "EventDateTime", Arg(objArgs, "EventTime"))
        objEvent("EventDescription") = strEvent
        SetValue(objEvent, "Comments", Arg(objArgs, "Comments"))
        SetValue(objEvent, "CreatedUserName", Arg(objArgs, "UserName"))
        objEvent("CreatedDate") = Now
        objEvents.Rows.Add(objEvent)
        Dim objTable As DataTable = mobjStore.Data.Tables(strTable)
        Dim objRow As DataRow = objTable.NewRow
        objRow(clsStore.IDColumn(objTable)) = mobjStore.NextID(objTable)
        For Each strColumn As String In {"LoadID", "LoadStopID", "StopSequence"}
            objRow(strColumn) = objStop(strColumn)
        Next
        objRow("LoadEventID") = objEvent("LoadEventID")
        For Each objValue As Object() In objValues
            SetValue(objRow, CStr(objValue(0)), objValue(1))
        Next
        SetValue(objRow, "AssignedBy", Arg(objArgs, "UserName"))
        objRow("AssignedDate") = Now
        objTable.Rows.Add(objRow)
    End Sub

    ''' <summary>ILoads.GetLoadDriversAndEquipment: the load's stops, each with its NumberOfDrivers and
    ''' NumberOfEquipment, and their drivers and equipment.</summary>
    Private Function LoadDriversAndEquipment(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = Query(PlanOf(objMethod), objArgs, False)
        Dim objStops As DataTable = objDS.Tables("LoadStops")
        For Each strCount As String In {"NumberOfDrivers", "NumberOfEquipment"}
            If Not objStops.Columns.Contains(strCount) Then objStops.Columns.Add(strCount, GetType(Integer))
        Next
        For Each objStop As DataRow In objStops.Rows
            objStop("NumberOfDrivers") = objDS.Tables("LoadStopDrivers").Select("LoadStopID = " & CInt(objStop("LoadStopID"))).Length
            objStop("NumberOfEquipment") = objDS.Tables("LoadStopEquipment").Select("LoadStopID = " & CInt(objStop("LoadStopID"))).Length
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

#End Region

#Region "Open loads, load groups and the consolidation's loads"

    ''' <summary>
    ''' The rows a Get of the method's tables answers for its arguments less those named (they are
    ''' no columns of the first table; the caller tests them), with the map line's renames.
    ''' </summary>
    Private Function QueryWithout(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg), ByVal ParamArray strNames() As String) As DataSet
        Dim objPlan As clsPlan = PlanOf(objMethod)
        Dim objKept As New List(Of clsArg)
        For Each objArg As clsArg In objArgs
            Dim strName As String = If(objPlan.Renames.ContainsKey(objArg.Name), objPlan.Renames(objArg.Name), objArg.Name)
            If Not strNames.Contains(strName, StringComparer.OrdinalIgnoreCase) Then objKept.Add(New clsArg With {.ParamName = objArg.ParamName, .Name = strName, .Value = objArg.Value})
        Next
        Return Query(objPlan, objKept, False)
    End Function

    ''' <summary>The freight bills of a load, of one type ("Charge", "Cost") or of both.</summary>
    Private Function LoadBills(ByVal objLoadID As Object, Optional ByVal strType As String = "") As DataRow()
        Return mobjStore.Data.Tables("LoadInvoices").Select("LoadID = " & CLng(objLoadID) & If(strType = "", "", " AND LoadInvoiceType = '" & strType & "'"), "LoadInvoiceID")
    End Function

    ''' <summary>Whether a load has a freight bill of that type whose column holds the value (text:
    ''' from its start).</summary>
    Private Function HasBill(ByVal objLoadID As Object, ByVal strType As String, ByVal strColumn As String, ByVal objValue As Object) As Boolean
        Return LoadBills(objLoadID, strType).Any(Function(r) If(TypeOf objValue Is String, TextMatches(r(strColumn), CStr(objValue)), CompareCell(r(strColumn), objValue, r.Table.Columns(strColumn).DataType) = 0))
    End Function

    ''' <summary>
    ''' A row about a load (open loads, a group's loads) takes the load's columns it lacks and what
    ''' its freight bills, orders and stops give: the first customer and carrier bill (bill-to,
    ''' carrier, PRO number, payment status, weight), the open A/R and A/P (the amounts of the bills
    ''' not closed), the first order, its first item's class, and the first pickup and last drop-off.
    ''' </summary>
    Private Sub FillLoadRow(ByVal objRow As DataRow)
        Dim objLoad As DataRow = mobjStore.Data.Tables("Loads").Rows.Find(objRow("LoadID"))
        If objLoad Is Nothing Then Exit Sub
        Dim objData As DataSet = mobjStore.Data
        Dim objCharge As DataRow = LoadBills(objLoad("LoadID"), "Charge").FirstOrDefault
        Dim objCost As DataRow = LoadBills(objLoad("LoadID"), "Cost").FirstOrDefault
        Dim objOrder As DataRow = objData.Tables("LoadOrders").Select("LoadID = " & CLng(objLoad("LoadID")), "OrderSequence").FirstOrDefault
        Dim objItem As DataRow = If(objOrder Is Nothing, Nothing, objData.Tables("LoadOrderItems").Select("LoadOrderID = " & CLng(objOrder("LoadOrderID")), "LoadOrderItemID").FirstOrDefault)
        Dim objStops As DataRow() = objData.Tables("LoadStops").Select("LoadID = " & CLng(objLoad("LoadID")), "StopSequence")
        Dim objPick As DataRow = objStops.FirstOrDefault(Function(r) r("PickupOrDropoff").ToString = "P")
        Dim objDrop As DataRow = objStops.LastOrDefault(Function(r) r("PickupOrDropoff").ToString = "D")
        Dim Cell = Function(r As DataRow, strColumn As String) If(r Is Nothing, DBNull.Value, r(strColumn))
        Dim Location = Function(r As DataRow) If(r Is Nothing, DBNull.Value, CObj(String.Join(", ", {r("StopCity").ToString, r("StopState").ToString}.Where(Function(v) v <> ""))))
        Dim OpenTotal = Function(strType As String) LoadBills(objLoad("LoadID"), strType).Where(Function(r) r("InvoiceStatus").ToString <> "Closed").Sum(Function(r) If(IsDBNull(r("LoadInvoiceAmount")), 0D, CDec(r("LoadInvoiceAmount"))))
        Dim objValues As New Dictionary(Of String, Object) From {
            {"FirstChargeBillToContactCode", Cell(objCharge, "BillToContactCode")}, {"FirstCostAgentContactCode", Cell(objCost, "AgentContactCode")},
            {"FirstCostPRONumber", Cell(objCost, "PRONumber")}, {"FirstCostPaymentStatus", Cell(objCost, "PaymentStatus")},
            {"FirstCostTotalActualWeight", Cell(objCost, "TotalActualWeight")}, {"FirstCostBillableMileage", Cell(objCost, "BillableMileage")},
            {"ChargeOpenTotalAmount", OpenTotal("Charge")}, {"CostOpenTotalAmount", OpenTotal("Cost")},
            {"FirstOrderNumber", Cell(objOrder, "OrderNumber")}, {"FirstOrderContactPersonName", Cell(objOrder, "OrderContactPersonName")},
            {"FirstFreightClass", Cell(objItem, "FreightClass")},
            {"FirstPickupLocation", Location(objPick)}, {"FirstPickupDateInt", Cell(objPick, "PickupOrDropoffDateTimeBeginInt")},
            {"FirstPickupDateTimeInt", Cell(objPick, "PickupOrDropoffDateTimeBeginInt")}, {"LastDropoffLocation", Location(objDrop)}}
        For Each objColumn As DataColumn In objRow.Table.Columns
            If objValues.ContainsKey(objColumn.ColumnName) Then
                SetValue(objRow, objColumn.ColumnName, objValues(objColumn.ColumnName))
            ElseIf IsDBNull(objRow(objColumn)) AndAlso objLoad.Table.Columns.Contains(objColumn.ColumnName) Then
                SetValue(objRow, objColumn.ColumnName, objLoad(objColumn.ColumnName))
            End If
        Next
    End Sub

    ''' <summary>
    ''' ILoads.GetOpenLoads: the loads not canceled with a freight bill not closed (or none yet) that
    ''' match the load ID and assigned user given, a customer bill to intBillToContactID, a carrier
    ''' bill of intAgentContactID and of intPaymentStatusID, a bill of strPRONumber, delivered ones
    ''' only when asked; each with its customer, carrier, PRO number and open A/R and A/P.
    ''' </summary>
    Private Function OpenLoads(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs, "BillToContactID", "AgentContactID", "PRONumber", "PaymentStatusID", "ServiceModeID", "DeliveredOnly", "ApprovedOnly")
        Dim objTests As New List(Of Func(Of DataRow, Boolean)) From {
            Function(r) CompareCell(r("LoadStatusID"), BridaLin.clsTFEnums.LoadStatusID.Canceled, GetType(Integer)) <> 0,
            Function(r) LoadBills(r("LoadID")).Length = 0 OrElse LoadBills(r("LoadID")).Any(Function(b) b("InvoiceStatus").ToString <> "Closed")}
        Dim objBillTo As Object = Arg(objArgs, "BillToContactID")
        If Not IsEmpty(objBillTo) Then objTests.Add(Function(r) HasBill(r("LoadID"), "Charge", "BillToContactID", objBillTo))
        Dim objAgent As Object = Arg(objArgs, "AgentContactID")
        If Not IsEmpty(objAgent) Then objTests.Add(Function(r) HasBill(r("LoadID"), "Cost", "AgentContactID", objAgent))
        Dim objPRO As Object = Arg(objArgs, "PRONumber")
        If Not IsEmpty(objPRO) Then objTests.Add(Function(r) HasBill(r("LoadID"), "", "PRONumber", objPRO))
        Dim objPayment As Object = Arg(objArgs, "PaymentStatusID")
        If Not IsEmpty(objPayment) Then objTests.Add(Function(r) HasBill(r("LoadID"), "Cost", "PaymentStatusID", objPayment))
        If CBool(If(Arg(objArgs, "DeliveredOnly"), False)) Then objTests.Add(Function(r) CompareCell(r("LoadStatusID"), BridaLin.clsTFEnums.LoadStatusID.Delivered, GetType(Integer)) = 0)
        Dim objLoads As DataTable = objDS.Tables(0)
        For Each objRow As DataRow In objLoads.Rows.Cast(Of DataRow).ToArray
            If objTests.All(Function(f) f(objRow)) Then FillLoadRow(objRow) Else objLoads.Rows.Remove(objRow)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>ILoads.GetLoadGroup / GetLoadGroupLoads: the group's loads, each with its customer,
    ''' carrier, PRO number and open A/R and A/P.</summary>
    Private Function LoadGroupLoads(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = Query(PlanOf(objMethod), objArgs, False)
        For Each objRow As DataRow In objDS.Tables("LoadGroupLoads").Rows
            FillLoadRow(objRow)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>
    ''' ILoads.GetLoadGroups: the groups that match the description, status and created dates given
    ''' and hold a load of intLoadID, one with a customer bill to intBillToContactID, a carrier bill
    ''' of intAgentContactID or a bill of strPRONumber; each with its NumberOfLoads.
    ''' </summary>
    Private Function LoadGroups(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs, "LoadID", "BillToContactID", "AgentContactID", "PRONumber", "CreatedDateFrom", "CreatedDateTo")
        Dim objGroupLoads As DataTable = mobjStore.Data.Tables("LoadGroupLoads")
        Dim objLoadTests As New List(Of Func(Of DataRow, Boolean))
        Dim objLoadID As Object = Arg(objArgs, "LoadID")
        If Not IsEmpty(objLoadID) Then objLoadTests.Add(Function(r) CompareCell(r("LoadID"), objLoadID, GetType(Integer)) = 0)
        Dim objBillTo As Object = Arg(objArgs, "BillToContactID")
        If Not IsEmpty(objBillTo) Then objLoadTests.Add(Function(r) HasBill(r("LoadID"), "Charge", "BillToContactID", objBillTo))
        Dim objAgent As Object = Arg(objArgs, "AgentContactID")
        If Not IsEmpty(objAgent) Then objLoadTests.Add(Function(r) HasBill(r("LoadID"), "Cost", "AgentContactID", objAgent))
        Dim objPRO As Object = Arg(objArgs, "PRONumber")
        If Not IsEmpty(objPRO) Then objLoadTests.Add(Function(r) HasBill(r("LoadID"), "", "PRONumber", objPRO))
        Dim objFrom As Object = Arg(objArgs, "CreatedDateFrom")
        Dim objTo As Object = Arg(objArgs, "CreatedDateTo")
        Dim objGroups As DataTable = objDS.Tables("LoadGroups")
        For Each objGroup As DataRow In objGroups.Rows.Cast(Of DataRow).ToArray
            Dim objLoads As DataRow() = objGroupLoads.Select("LoadGroupID = " & CLng(objGroup("LoadGroupID")))
            Dim intCreated As Integer = If(IsDBNull(objGroup("CreatedDate")), 0, CInt(CDate(objGroup("CreatedDate")).ToString("yyyyMMdd")))
            If (objLoadTests.Count > 0 AndAlso Not objLoads.Any(Function(l) objLoadTests.All(Function(f) f(l)))) OrElse
               (Not IsEmpty(objFrom) AndAlso intCreated < CInt(objFrom)) OrElse (Not IsEmpty(objTo) AndAlso intCreated > CInt(objTo)) Then
                objGroups.Rows.Remove(objGroup)
            Else
                objGroup("NumberOfLoads") = objLoads.Length
            End If
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>ILoads.CreateLoadGroup: stores the group and its loads, created now by the user.</summary>
    Private Function CreateLoadGroup(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Integer
        Dim intID As Integer = CInt(Save(objMethod, PlanOf(objMethod), objArgs))
        Dim objGroup As DataRow = mobjStore.Data.Tables("LoadGroups").Rows.Find(intID)
        objGroup("CreatedUserName") = Arg(objArgs, "UserName")
        objGroup("CreatedDate") = Now
        If IsDBNull(objGroup("LoadGroupStatus")) Then objGroup("LoadGroupStatus") = "Open"
        mobjStore.Persist()
        Return intID
    End Function

    ''' <summary>ILoads.GetDispatchBoardLoads (the consolidation's loads): the loads that match the
    ''' arguments, of an order of intOrderContactID when given, with no carrier (on the load or a
    ''' carrier bill) when bOnlyUnassigned.</summary>
    Private Function DispatchBoardLoads(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs, "OrderContactID", "OnlyUnassigned")
        Dim objContactID As Object = Arg(objArgs, "OrderContactID")
        Dim bUnassigned As Boolean = CBool(If(Arg(objArgs, "OnlyUnassigned"), False))
        For Each objRow As DataRow In objDS.Tables(0).Rows.Cast(Of DataRow).ToArray
            If (Not IsEmpty(objContactID) AndAlso mobjStore.Data.Tables("LoadOrders").Select("LoadID = " & CLng(objRow("LoadID")) & " AND OrderContactID = " & CLng(objContactID)).Length = 0) OrElse
               (bUnassigned AndAlso (Not IsEmpty(objRow("DefaultAgentContactID")) OrElse LoadBills(objRow("LoadID"), "Cost").Any(Function(b) Not IsEmpty(b("AgentContactID"))))) Then objDS.Tables(0).Rows.Remove(objRow)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>ICustomerOrders.GetDispatchBoardOrders (the consolidation's quotes): the quotes that
    ''' match the other arguments, on a load when bOnALoad, else not on one.</summary>
    Private Function DispatchBoardOrders(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs, "OnALoad")
        For Each objRow As DataRow In objDS.Tables(0).Select("OnALoad <> '" & CStr(CBool(If(Arg(objArgs, "OnALoad"), False))) & "'")
            objDS.Tables(0).Rows.Remove(objRow)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>ILoads.SaveLoad, once saved: each quote an order of the load was made from
    ''' (its CustomerOrderID) is on the load (LoadID, status Load), and each bid a freight bill of
    ''' the load carries is accepted (BidState).</summary>
    Private Sub TakeQuotesAndBids(ByVal objLoadID As Object)
        For Each objQuote As DataRow In mobjStore.Data.Tables("LoadOrders").Select("LoadID = " & CLng(objLoadID)).Select(Function(o) RowOf("CustomerOrders", o("CustomerOrderID"))).Where(Function(q) q IsNot Nothing)
            objQuote("LoadID") = objLoadID
            objQuote("CustomerOrderStatusID") = BridaLin.clsTFEnums.CustomerOrderStatusID.Load
            objQuote("CustomerOrderStatusDescription") = Lookup("CustomerOrderStatuses", objQuote("CustomerOrderStatusID"), "CustomerOrderStatusDescription")
        Next
        For Each objBid As DataRow In LoadBills(objLoadID).Select(Function(b) RowOf("Bids", b("BidID"))).Where(Function(b) b IsNot Nothing)
            objBid("BidState") = "Accepted"
        Next
    End Sub

#End Region

#Region "Recurring loads"

    ''' <summary>
    ''' ILoads.CopyLoad: copies the template load intNumberOfCopies times with its stops, orders,
    ''' items and freight bills (Copy...). Each copy is new: created now by the user, no follow-up
    ''' status; without bCopyCarrier it has no carrier (on the load, its stops or a carrier bill) and
    ''' is Available; without bCopyDates its stops and orders have no dates; its customer bills get
    ''' new PRO numbers and its bills are open; strOrderNumber, when given, numbers its orders.
    ''' Answers the copies' IDs.
    ''' </summary>
    Private Function CopyLoad(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Integer()
        Dim intNewIDs() As Integer = Copy(PlanOf(objMethod), objArgs.Where(Function(a) Not {"OrderNumber", "RecurringLoadID", "PRONumberType"}.Contains(a.Name)).ToList)
        Dim objData As DataSet = mobjStore.Data
        Dim bCarrier As Boolean = CBool(If(Arg(objArgs, "CopyCarrier"), False))
        Dim bDates As Boolean = CBool(If(Arg(objArgs, "CopyDates"), False))
        Dim strOrderNumber As String = CStr(If(Arg(objArgs, "OrderNumber"), ""))
        For Each intLoadID As Integer In intNewIDs
            Dim objLoad As DataRow = objData.Tables("Loads").Rows.Find(intLoadID)
            objLoad("CreatedUserName") = Arg(objArgs, "UserName")
            objLoad("CreatedDate") = Now
            For Each strColumn As String In {"WorkflowStatusID", "WorkflowStatusDescription", "WorkflowStatusNotes"}
                objLoad(strColumn) = DBNull.Value
            Next
            Dim objStops As DataRow() = objData.Tables("LoadStops").Select("LoadID = " & intLoadID)
            Dim objOrders As DataRow() = objData.Tables("LoadOrders").Select("LoadID = " & intLoadID)
            If Not bCarrier Then
                For Each objRow As DataRow In {objLoad}.Concat(objStops)
                    For Each objColumn As DataColumn In objRow.Table.Columns
                        If Regex.IsMatch(objColumn.ColumnName, "^(Default)?AgentContact|^ParentAgentContactID$") Then objRow(objColumn) = DBNull.Value
                    Next
                Next
                For Each objBill As DataRow In LoadBills(intLoadID, "Cost")
                    For Each strTable As String In {"LoadInvoiceCharges", "LoadInvoiceOrders", "LoadInvoiceStops"}
                        For Each objRow As DataRow In objData.Tables(strTable).Select("LoadInvoiceID = " & CLng(objBill("LoadInvoiceID")))
                            objRow.Delete()
                        Next
                    Next
                    objBill.Delete()
                Next
                objLoad("LoadStatusID") = BridaLin.clsTFEnums.LoadStatusID.Available
                objLoad("LoadStatusDescription") = objData.Tables("LoadStatuses").Rows.Find(BridaLin.clsTFEnums.LoadStatusID.Available)("LoadStatusDescription")
            End If
            If Not bDates Then
                For Each objRow As DataRow In objStops.Concat(objOrders)
                    For Each objColumn As DataColumn In objRow.Table.Columns
                        If Regex.IsMatch(objColumn.ColumnName, "^(PickupOrDropoff|PickupRequested|DropoffRequested)DateTime(Begin|End)(Int|Time)?$") Then objRow(objColumn) = DBNull.Value
                    Next
                Next
            End If
            For Each objBill As DataRow In LoadBills(intLoadID, "Charge")
                Dim objPRO As DataRow = NewPRONumber().Tables(0).Rows(0)
                For Each strColumn As String In {"PRONumber", "PRODate", "PRODateInt"}
                    objBill(strColumn) = objPRO(strColumn)
                Next
            Next
            For Each objBill As DataRow In LoadBills(intLoadID)
                objBill("InvoiceStatus") = "Open"
            Next
            If strOrderNumber <> "" Then
                For Each objOrder As DataRow In objOrders
                    objOrder("OrderNumber") = strOrderNumber
                Next
            End If
        Next
        mobjStore.Persist()
        Return intNewIDs
    End Function

#End Region

#Region "Bids and postings"

    ''' <summary>IBids.SaveBid: saves the bid and its charges, created now by the user when new.</summary>
    Private Function SaveBidRule(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Integer
        Dim intID As Integer = CInt(Save(objMethod, PlanOf(objMethod), objArgs))
        Dim objBid As DataRow = mobjStore.Data.Tables("Bids").Rows.Find(intID)
        If objBid IsNot Nothing AndAlso IsDBNull(objBid("CreatedDate")) Then
            objBid("CreatedUserName") = Arg(objArgs, "UserName")
            objBid("CreatedDate") = Now
            mobjStore.Persist()
        End If
        Return intID
    End Function

    ''' <summary>IBids.GetActivePostings: the posts (of strCreatedUserName when given) not canceled
    ''' and not taken off their load board.</summary>
    Private Function ActivePostings(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs)
        For Each objPost As DataRow In objDS.Tables(0).Rows.Cast(Of DataRow).ToArray
            Dim objBoard As DataRow = RowOf("LoadBoardPostings", objPost("LoadBoardPostingID"))
            If objPost("BidStatus").ToString = "Canceled" OrElse (objBoard IsNot Nothing AndAlso CompareCell(objBoard("IsActive"), False, GetType(Boolean)) = 0) Then objDS.Tables(0).Rows.Remove(objPost)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

#End Region

#Region "Freight bill search"

    ''' <summary>
    ''' ILoadInvoices.GetFilteredLoadInvoices: the freight bills (of a load) of the filter session's kind
    ''' ("Customer Invoice": customer bills, "Carrier Invoice": carrier bills) that pass its filters.
    ''' Each bill shows its load's first order number and its origin and destination.
    ''' </summary>
    Private Function FilteredLoadInvoices(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objData As DataSet = mobjStore.Data
        Dim objSession As DataRow = objData.Tables("FilterSessions").Rows.Find(If(Arg(objArgs, "FilterSessionID"), 0L))
        Dim objDS As DataSet = QueryWithout(objMethod, objArgs)
        Dim objBills As DataTable = objDS.Tables(0)
        For Each strColumn As String In {"OriginLocation", "DestinationLocation"}
            If Not objBills.Columns.Contains(strColumn) Then objBills.Columns.Add(strColumn, GetType(String))
        Next
        Dim objTests As New List(Of Func(Of DataRow, Boolean)) From {Function(r) Not IsDBNull(r("LoadID")) AndAlso objData.Tables("Loads").Rows.Find(r("LoadID")) IsNot Nothing}
        If objSession IsNot Nothing Then
            Dim strType As String = If(objSession("QueryFilterContext").ToString = "Customer Invoice", "Charge", If(objSession("QueryFilterContext").ToString = "Carrier Invoice", "Cost", ""))
            If strType <> "" Then objTests.Add(Function(r) r("LoadInvoiceType").ToString = strType)
        End If
        For Each objBill As DataRow In objBills.Rows.Cast(Of DataRow).ToArray
            If Not objTests.All(Function(f) f(objBill)) Then
                objBills.Rows.Remove(objBill)
                Continue For
            End If
            If IsDBNull(objBill("LoadID")) Then Continue For
            Dim objOrder As DataRow = objData.Tables("LoadOrders").Select("LoadID = " & CLng(objBill("LoadID")), "OrderSequence").FirstOrDefault
            If objOrder IsNot Nothing AndAlso IsDBNull(objBill("OrderNumber")) Then objBill("OrderNumber") = objOrder("OrderNumber")
            Dim objStops As DataRow() = objData.Tables("LoadStops").Select("LoadID = " & CLng(objBill("LoadID")), "StopSequence")
            Dim Location = Function(r As DataRow) If(r Is Nothing, DBNull.Value, CObj(String.Join(", ", {r("StopCity").ToString, r("StopState").ToString}.Where(Function(v) v <> ""))))
            objBill("OriginLocation") = Location(objStops.FirstOrDefault(Function(s) s("PickupOrDropoff").ToString = "P"))
            objBill("DestinationLocation") = Location(objStops.LastOrDefault(Function(s) s("PickupOrDropoff").ToString = "D"))
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

#End Region

#Region "Dispatch board"

    ''' <summary>
    ''' ILoads.GetFollowupLoads: the loads the arguments (their tracking type, load ID, the
    ''' clsQueryFilters of strFilters) choose; the tracking type "Last 30 Days", the quick find's,
    ''' is a period: the loads created in the last 30 days.
    ''' </summary>
    Private Function FollowupLoads(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        If CStr(Arg(objArgs, "TrackingType")) = "Last 30 Days" Then
            objArgs = objArgs.Where(Function(a) a.Name <> "TrackingType").ToList
            objArgs.Add(New clsArg With {.Name = "CreatedDateFrom", .Value = Now.AddDays(-30)})
        End If
        Return QueryWithout(objMethod, objArgs)
    End Function

#End Region

End Class
