' Stand-in for the product's business-object server: the rules of orders, quotes and loads that
' no generic answer gives (see README.md).

Partial Public Class clsAnswers

    ''' <summary>
    ''' ILoadInvoices.GetNewPRONumber: gives out the next PRO number (one more than the last given,
    ''' kept in Counters under "PRONumber") dated today, as PRONumber, PRODate and PRODateInt.
    ''' </summary>
    Private Function NewPRONumber() As DataSet
        Dim objCounter As DataRow = mobjStore.Data.Tables("Counters").Rows.Find("PRONumber")
        If objCounter Is Nothing Then objCounter = mobjStore.Data.Tables("Counters").Rows.Add("PRONumber", 100000L)
        objCounter("LastID") = CLng(objCounter("LastID")) + 1
        mobjStore.Persist()
        Dim objDS As New DataSet
        Dim objPRO As DataTable = objDS.Tables.Add("PRONumbers")
        objPRO.Columns.Add("PRONumber", GetType(String))
        objPRO.Columns.Add("PRODate", GetType(Date))
        objPRO.Columns.Add("PRODateInt", GetType(Integer))
        objPRO.Rows.Add(CStr(objCounter("LastID")), Today, CInt(Today.ToString("yyyyMMdd")))
        Return objDS
    End Function

    ''' <summary>ILoadOrders.SaveLoadOrder: saves the order, then gives it its first item's description
    ''' (FirstItem, which the Unrouted Orders list shows).</summary>
    Private Function SaveLoadOrderRule(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objID As Object = Save(objMethod, PlanOf(objMethod), objArgs)
        Dim objOrder As DataRow = RowOf("LoadOrders", objID)
        If objOrder IsNot Nothing Then
            Dim objItem As DataRow = FirstItemOf(objID)
            objOrder("FirstItem") = If(objItem Is Nothing, DBNull.Value, objItem("ItemDescription"))
            mobjStore.Persist()
        End If
        Return objID
    End Function

    ''' <summary>The first item of the order of that ID (by ItemSequence), else Nothing.</summary>
    Private Function FirstItemOf(ByVal objOrderID As Object) As DataRow
        Return mobjStore.Data.Tables("LoadOrderItems").Select("LoadOrderID = " & CLng(objOrderID), "ItemSequence, LoadOrderItemID").FirstOrDefault
    End Function

    ''' <summary>
    ''' ILoads.GetLoad: the load as its map line gives it, each stop order with its stop's StopSequence,
    ''' StopName and StopCity and its order's OrderNumber (the Pickup/POD Info lists show them).
    ''' </summary>
    Private Function LoadWithStopOrders(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        Dim objDS As DataSet = Query(objPlan, objArgs, False)
        For Each objRow As DataRow In objDS.Tables("LoadStopOrders").Rows
            Dim objStop As DataRow = objDS.Tables("LoadStops").Select("LoadStopID = " & CInt(If(IsDBNull(objRow("LoadStopID")), 0, objRow("LoadStopID")))).FirstOrDefault
            Dim objOrder As DataRow = objDS.Tables("LoadOrders").Select("LoadOrderID = " & CInt(If(IsDBNull(objRow("LoadOrderID")), 0, objRow("LoadOrderID")))).FirstOrDefault
            If objStop IsNot Nothing Then
                For Each strColumn As String In {"StopSequence", "StopName", "StopCity"}
                    objRow(strColumn) = objStop(strColumn)
                Next
            End If
            If objOrder IsNot Nothing Then objRow("OrderNumber") = objOrder("OrderNumber")
        Next
        objDS.AcceptChanges()
        Return Shape(objMethod, objPlan, objDS)
    End Function

    ''' <summary>
    ''' ILoads.ToggleLoadCanceled: cancels the load (LoadStatusID Canceled), or re-opens a canceled one with
    ''' the status its content gives; with bToggleLoadInvoicesCanceled its open freight bills become
    ''' Canceled (re-opened: its canceled ones Open). True when the load was found.
    ''' </summary>
    Private Function ToggleLoadCanceled(ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objLoad As DataRow = mobjStore.Data.Tables("Loads").Rows.Find(Arg(objArgs, "LoadID"))
        If objLoad Is Nothing Then Return False
        Dim bCancel As Boolean = CompareCell(objLoad("LoadStatusID"), BridaLin.clsTFEnums.LoadStatusID.Canceled, GetType(Integer)) <> 0
        Dim intStatus As Integer = If(bCancel, BridaLin.clsTFEnums.LoadStatusID.Canceled, BridaLin.clsTFEnums.LoadStatusID.Available)
        SetValue(objLoad, "LoadStatusID", intStatus)
        SetValue(objLoad, "LoadStatusDescription", mobjStore.Data.Tables("LoadStatuses").Rows.Find(intStatus)("LoadStatusDescription"))
        If CBool(If(Arg(objArgs, "ToggleLoadInvoicesCanceled"), False)) Then
            For Each objBill As DataRow In mobjStore.Data.Tables("LoadInvoices").Select("LoadID = " & CInt(objLoad("LoadID")) & " AND InvoiceStatus = '" & If(bCancel, "Open", "Canceled") & "'")
                objBill("InvoiceStatus") = If(bCancel, "Canceled", "Open")
            Next
        End If
        If Not bCancel Then RefreshLoad(objLoad)
        mobjStore.Persist()
        Return True
    End Function

End Class
