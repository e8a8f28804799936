' Stand-in for the product's business-object server: the invoice rules the generic answers can't
' give (see README.md): close-out makes invoices from freight bills.

Partial Public Class clsAnswers

    ''' <summary>
    ''' IInvoices.GetLoadInvoicesToCloseout: the open freight bills its map line selects, of the kinds
    ''' asked for (bCharges: the customers', bCosts: the carriers').
    ''' </summary>
    Private Function LoadInvoicesToCloseout(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        For Each objArg As clsArg In objArgs
            If objPlan.Renames.ContainsKey(objArg.Name) Then objArg.Name = objPlan.Renames(objArg.Name)
        Next
        Dim strTypes As New List(Of String)
        If CBool(Arg(objArgs, "Charges")) Then strTypes.Add("Charge")
        If CBool(Arg(objArgs, "Costs")) Then strTypes.Add("Cost")
        objArgs.Add(New clsArg With {.Name = "LoadInvoiceTypes", .Value = If(strTypes.Count = 0, {""}, strTypes.ToArray)})
        Return Shape(objMethod, objPlan, Query(objPlan, objArgs, False))
    End Function

    ''' <summary>
    ''' IInvoices.CreateInvoiceBatch: closes out the open freight bills of the type given: one invoice
    ''' per bill-to and carrier (bGroupByBillToAgent) or per bill, numbered on from the first number
    ''' (its last digits counted up; none given: the first bill's PRO number), with the bills'
    ''' charges and adjustments and their close-out amount; the bills are closed and carry the
    ''' invoice's ID, as their charges do. A bill that is not open is an error of the batch. Answers
    ''' the batch row with its counts and first invoice.
    ''' </summary>
    Private Function CreateInvoiceBatch(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objData As DataSet = mobjStore.Data
        Dim strType As String = CStr(Arg(objArgs, "InvoiceType"))
        Dim objBatches As DataTable = objData.Tables("InvoiceBatches")
        Dim objBatch As DataRow = objBatches.NewRow
        objBatch("InvoiceBatchID") = mobjStore.NextID(objBatches)
        For Each strColumn As String In {"CompanyID", "SubscriberID", "InvoiceType"}
            SetValue(objBatch, strColumn, Arg(objArgs, strColumn))
        Next
        objBatch("InvoiceDateInt") = Arg(objArgs, "InvoiceDate")
        objBatch("CreatedUserName") = Arg(objArgs, "UserName")
        objBatch("CreatedDate") = Now
        objBatches.Rows.Add(objBatch)

        Dim objBills As New List(Of DataRow)
        For Each intID As Integer In If(CType(Arg(objArgs, "LoadInvoiceIDs"), Integer()), New Integer() {})
            Dim objBill As DataRow = objData.Tables("LoadInvoices").Rows.Find(intID)
            If objBill IsNot Nothing AndAlso objBill("LoadInvoiceType").ToString = strType AndAlso objBill("InvoiceStatus").ToString = "Open" Then
                objBills.Add(objBill)
            Else
                objData.Tables("InvoiceBatchErrors").Rows.Add(mobjStore.NextID(objData.Tables("InvoiceBatchErrors")), objBatch("InvoiceBatchID"), "Freight bill " & intID & " is not an open " & strType & " freight bill.")
            End If
        Next
        Dim bGrouped As Boolean = CBool(Arg(objArgs, "GroupByBillToAgent"))
        Dim strFirst As String = CStr(If(Arg(objArgs, "FirstInvoiceNumber"), "")).Trim
        Dim objInvoices As New List(Of DataRow)
        For Each objGroup As IGrouping(Of String, DataRow) In objBills.GroupBy(Function(r) If(bGrouped, r("BillToContactID").ToString & "\" & r("AgentContactID").ToString, r("LoadInvoiceID").ToString))
            Dim objFirstBill As DataRow = objGroup.First
            Dim objInvoice As DataRow = objData.Tables("Invoices").NewRow
            objInvoice("InvoiceID") = mobjStore.NextID(objInvoice.Table)
            For Each strColumn As String In {"CompanyID", "SubscriberID", "InvoiceBatchID", "InvoiceType", "InvoiceDateInt"}
                objInvoice(strColumn) = objBatch(strColumn)
            Next
            objInvoice("InvoiceNumber") = If(strFirst = "", objFirstBill("PRONumber").ToString, NumberFrom(strFirst, objInvoices.Count))
            objInvoice("BillToContactID") = objFirstBill("BillToContactID")
            objInvoice("BillAsContactID") = objFirstBill("AgentContactID")
            objInvoice("FirstPRODateInt") = objGroup.Min(Function(r) If(IsDBNull(r("PRODateInt")), Integer.MaxValue, CInt(r("PRODateInt"))))
            objInvoice("InvoiceAmount") = objGroup.Sum(Function(r) CDec(r("CloseoutAmount")))
            objInvoice("InvoiceBalance") = objInvoice("InvoiceAmount")
            objInvoice("PaymentTerms") = CInt(Val(objFirstBill("PaymentTerms").ToString))
            objInvoice("CreatedDate") = Now
            objInvoice.Table.Rows.Add(objInvoice)
            objInvoices.Add(objInvoice)
            For Each objBill As DataRow In objGroup
                For Each objCharge As DataRow In objData.Tables("LoadInvoiceCharges").Rows.Cast(Of DataRow).Where(Function(r) r("LoadInvoiceID").Equals(objBill("LoadInvoiceID")))
                    objData.Tables("InvoiceCharges").Rows.Add(objInvoice("InvoiceID"), objCharge("LoadInvoiceChargeID"), objBill("LoadID"), objBill("PRONumber"), objCharge("GLCode"), objCharge("ChargeCode"), objCharge("ChargeDescription"), objCharge("ChargeAmount"))
                    objCharge("InvoiceID") = objInvoice("InvoiceID")
                Next
                For Each objAdjustment As DataRow In objData.Tables("LoadInvoiceAdjustments").Rows.Cast(Of DataRow).Where(Function(r) r("LoadInvoiceID").Equals(objBill("LoadInvoiceID")))
                    objData.Tables("InvoiceAdjustments").Rows.Add(objInvoice("InvoiceID"), objAdjustment("LoadInvoiceAdjustmentID"), objBill("LoadID"), objBill("PRONumber"), objAdjustment("ChargeCode"), objAdjustment("ChargeDescription"), objAdjustment("AdjustmentAmount"))
                Next
                objBill("InvoiceStatus") = "Closed"
                objBill("InvoiceID") = objInvoice("InvoiceID")
            Next
        Next

        objBatch("BatchStatus") = "Created"
        objBatch("Invoices") = objInvoices.Count
        objBatch("NumberOfInvoices") = objInvoices.Count
        objBatch("NumberOfLoadInvoices") = objBills.Count
        objBatch("Errors") = objData.Tables("InvoiceBatchErrors").Rows.Cast(Of DataRow).Count(Function(r) r("InvoiceBatchID").Equals(objBatch("InvoiceBatchID")))
        If objInvoices.Count > 0 Then
            objBatch("FirstInvoiceID") = objInvoices.First()("InvoiceID")
            objBatch("LastInvoiceID") = objInvoices.Last()("InvoiceID")
            objBatch("FirstInvoiceNumber") = objInvoices.First()("InvoiceNumber")
            objBatch("LastInvoiceNumber") = objInvoices.Last()("InvoiceNumber")
            objBatch("FirstInvoiceType") = strType
        End If
        mobjStore.Persist()
        Return Query(New clsPlan With {.Tables = {objBatches}.ToList}, New List(Of clsArg) From {New clsArg With {.Name = "InvoiceBatchID", .Value = objBatch("InvoiceBatchID")}}, False)
    End Function

    ''' <summary>The number intOffset places after strFirst: its last digits counted up, as wide as
    ''' they were (R-0099, R-0100); without digits, strFirst-2, strFirst-3...</summary>
    Private Shared Function NumberFrom(ByVal strFirst As String, ByVal intOffset As Integer) As String
        If intOffset = 0 Then Return strFirst
        Dim objDigits As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strFirst, "^(.*?)([0-9]+)$")
        If Not objDigits.Success Then Return strFirst & "-" & (intOffset + 1)
        Return objDigits.Groups(1).Value & (Decimal.Parse(objDigits.Groups(2).Value) + intOffset).ToString.PadLeft(objDigits.Groups(2).Length, "0"c)
    End Function

End Class
