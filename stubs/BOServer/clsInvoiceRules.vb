' Stand-in for the product's business-object server: the invoice rules the generic answers can't
' give (see README.md): the side of the invoices a list shows, close-out making invoices from
' freight bills, checks made from carrier invoices, and the print batches of invoices and checks.

Partial Public Class clsAnswers

    ''' <summary>
    ''' IInvoices.GetLoadInvoicesToCloseout, GetInvoices, GetInvoiceBatches: the rows their map line
    ''' or name selects, of the sides asked for (bCharges/bReturnCharges: the customers',
    ''' bCosts/bReturnCosts: the carriers'), and the criteria no column of the row holds, tested on
    ''' what it holds: GetInvoices' intIsPrinted -1 keeps the printed invoices, 0 the ones not printed,
    ''' bBalanceDueOnly those with a balance (else their amount) left, intLoadID/strPRONumber those
    ''' with a line of that load or PRO number; a batch is found by one of its invoices (intInvoiceID,
    ''' intBillToContactID, strInvoiceNumber); a freight
    ''' bill by its load being in the load group or on the invoice it is closed out from.
    ''' </summary>
    Private Function OfSides(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim objPlan As clsPlan = PlanOf(objMethod)
        For Each objArg As clsArg In objArgs
            If objPlan.Renames.ContainsKey(objArg.Name) Then objArg.Name = objPlan.Renames(objArg.Name)
        Next
        Dim strTypes As New List(Of String)
        If CBool(If(Arg(objArgs, "Charges"), Arg(objArgs, "ReturnCharges"))) Then strTypes.Add("Charge")
        If CBool(If(Arg(objArgs, "Costs"), Arg(objArgs, "ReturnCosts"))) Then strTypes.Add("Cost")
        objArgs.Add(New clsArg With {.Name = If(objPlan.Tables(0).Columns.Contains("LoadInvoiceType"), "LoadInvoiceTypes", "InvoiceTypes"), .Value = If(strTypes.Count = 0, {""}, strTypes.ToArray)})
        Dim objDS As DataSet = Query(objPlan, objArgs, False)
        Dim objTests As New List(Of Func(Of DataRow, Boolean))
        Dim objPrinted As Object = Arg(objArgs, "IsPrinted")
        If objPrinted IsNot Nothing AndAlso CInt(objPrinted) <= 0 Then objTests.Add(Function(r) IsDBNull(r("InvoicePrintBatchDate")) <> (CInt(objPrinted) = -1))
        If CBool(If(Arg(objArgs, "BalanceDueOnly"), False)) Then objTests.Add(Function(r) Amount(If(IsDBNull(r("InvoiceBalance")), r("InvoiceAmount"), r("InvoiceBalance"))) <> 0)
        For Each strName As String In {"LoadID", "PRONumber", "InvoiceID", "BillToContactID", "InvoiceNumber", "LoadGroupID", "CloseoutFromInvoiceID"}
            Dim objValue As Object = Arg(objArgs, strName)
            If IsEmpty(objValue) Then Continue For
            Select Case objDS.Tables(0).TableName & "." & strName
                Case "Invoices.LoadID", "Invoices.PRONumber" : objTests.Add(Function(r) InvoiceLines(r("InvoiceID")).Any(Function(l) CompareCell(l(strName), objValue, GetType(String)) = 0))
                Case "InvoiceBatches.InvoiceID", "InvoiceBatches.BillToContactID", "InvoiceBatches.InvoiceNumber"
                    objTests.Add(Function(r) mobjStore.Data.Tables("Invoices").Select("InvoiceBatchID = " & CInt(r("InvoiceBatchID"))).Any(Function(i) CompareCell(i(strName), objValue, GetType(String)) = 0))
                Case "LoadInvoices.LoadGroupID" : objTests.Add(Function(r) mobjStore.Data.Tables("LoadGroupLoads").Select("LoadGroupID = " & CInt(objValue)).Any(Function(l) CompareCell(l("LoadID"), r("LoadID"), GetType(Integer)) = 0))
                Case "LoadInvoices.CloseoutFromInvoiceID" : objTests.Add(Function(r) InvoiceLines(objValue).Any(Function(l) CompareCell(l("LoadID"), r("LoadID"), GetType(Integer)) = 0))
            End Select
        Next
        For Each objRow As DataRow In objDS.Tables(0).Select()
            If Not objTests.All(Function(t) t(objRow)) Then objRow.Delete()
        Next
        objDS.AcceptChanges()
        Return Shape(objMethod, objPlan, objDS)
    End Function

    ''' <summary>
    ''' IInvoices.CreateInvoiceBatch: closes out the open freight bills of the type given: one invoice
    ''' per bill-to and carrier (bGroupByBillToAgent) or per bill, numbered on from the first number
    ''' (its last digits counted up; none given: the first bill's PRO number), with the bills'
    ''' charges and adjustments and their close-out amount; the bills are closed and carry the
    ''' invoice's ID, as their charges do. A bill that is not open is an error of the batch. The audit
    ''' batch groups of the bills keep the batch of their side, its date and its invoice count (closed
    ''' out). Answers the batch row with its counts and first invoice.
    ''' </summary>
    Private Function CreateInvoiceBatch(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim strType As String = CStr(Arg(objArgs, "InvoiceType"))
        Dim objBatch As DataRow = AddRow("InvoiceBatches", "CompanyID", Arg(objArgs, "CompanyID"), "SubscriberID", Arg(objArgs, "SubscriberID"), "InvoiceType", strType,
                                         "InvoiceDateInt", Arg(objArgs, "InvoiceDate"), "CreatedUserName", Arg(objArgs, "UserName"), "CreatedDate", Now)
        Dim objBills As New List(Of DataRow)
        For Each intID As Integer In If(CType(Arg(objArgs, "LoadInvoiceIDs"), Integer()), New Integer() {})
            Dim objBill As DataRow = mobjStore.Data.Tables("LoadInvoices").Rows.Find(intID)
            If objBill IsNot Nothing AndAlso objBill("LoadInvoiceType").ToString = strType AndAlso objBill("InvoiceStatus").ToString = "Open" Then
                objBills.Add(objBill)
            Else
                AddRow("InvoiceBatchErrors", "InvoiceBatchID", objBatch("InvoiceBatchID"), "ErrorDescription", "Freight bill " & intID & " is not an open " & strType & " freight bill.")
            End If
        Next
        Dim bGrouped As Boolean = CBool(Arg(objArgs, "GroupByBillToAgent"))
        Dim strFirst As String = CStr(If(Arg(objArgs, "FirstInvoiceNumber"), "")).Trim
        Dim objInvoices As New List(Of DataRow)
        For Each objGroup As IGrouping(Of String, DataRow) In objBills.GroupBy(Function(r) If(bGrouped, r("BillToContactID").ToString & "\" & r("AgentContactID").ToString, r("LoadInvoiceID").ToString))
            Dim objFirstBill As DataRow = objGroup.First
            Dim decAmount As Decimal = objGroup.Sum(Function(r) CDec(r("CloseoutAmount")))
            Dim objInvoice As DataRow = AddRow("Invoices", "CompanyID", objBatch("CompanyID"), "SubscriberID", objBatch("SubscriberID"), "InvoiceBatchID", objBatch("InvoiceBatchID"),
                                               "InvoiceType", strType, "InvoiceDateInt", objBatch("InvoiceDateInt"),
                                               "InvoiceNumber", If(strFirst = "", objFirstBill("PRONumber").ToString, NumberFrom(strFirst, objInvoices.Count)),
                                               "BillToContactID", objFirstBill("BillToContactID"), "BillAsContactID", objFirstBill("AgentContactID"),
                                               "FirstPRODateInt", objGroup.Min(Function(r) If(IsDBNull(r("PRODateInt")), Integer.MaxValue, CInt(r("PRODateInt")))),
                                               "InvoiceAmount", decAmount, "InvoiceBalance", decAmount, "PaymentTerms", CInt(Val(objFirstBill("PaymentTerms").ToString)), "CreatedDate", Now)
            objInvoices.Add(objInvoice)
            For Each objBill As DataRow In objGroup
                For Each objCharge As DataRow In mobjStore.Data.Tables("LoadInvoiceCharges").Rows.Cast(Of DataRow).Where(Function(r) r("LoadInvoiceID").Equals(objBill("LoadInvoiceID")))
                    AddRow("InvoiceCharges", "InvoiceID", objInvoice("InvoiceID"), "LoadInvoiceChargeID", objCharge("LoadInvoiceChargeID"), "LoadID", objBill("LoadID"), "PRONumber", objBill("PRONumber"),
                           "GLCode", objCharge("GLCode"), "ChargeCode", objCharge("ChargeCode"), "ChargeDescription", objCharge("ChargeDescription"), "ChargeAmount", objCharge("ChargeAmount"))
                    objCharge("InvoiceID") = objInvoice("InvoiceID")
                Next
                For Each objAdjustment As DataRow In mobjStore.Data.Tables("LoadInvoiceAdjustments").Rows.Cast(Of DataRow).Where(Function(r) r("LoadInvoiceID").Equals(objBill("LoadInvoiceID")))
                    AddRow("InvoiceAdjustments", "InvoiceID", objInvoice("InvoiceID"), "LoadInvoiceAdjustmentID", objAdjustment("LoadInvoiceAdjustmentID"), "LoadID", objBill("LoadID"), "PRONumber", objBill("PRONumber"),
                           "ChargeCode", objAdjustment("ChargeCode"), "ChargeDescription", objAdjustment("ChargeDescription"), "ChargeAmount", objAdjustment("AdjustmentAmount"))
                Next
                objBill("InvoiceStatus") = "Closed"
                objBill("InvoiceID") = objInvoice("InvoiceID")
            Next
        Next

        objBatch("BatchStatus") = "Created"
        objBatch("Invoices") = objInvoices.Count
        objBatch("NumberOfInvoices") = objInvoices.Count
        objBatch("NumberOfLoadInvoices") = objBills.Count
        objBatch("Errors") = mobjStore.Data.Tables("InvoiceBatchErrors").Rows.Cast(Of DataRow).Count(Function(r) r("InvoiceBatchID").Equals(objBatch("InvoiceBatchID")))
        If objInvoices.Count > 0 Then
            objBatch("FirstInvoiceID") = objInvoices.First()("InvoiceID")
            objBatch("LastInvoiceID") = objInvoices.Last()("InvoiceID")
            objBatch("FirstInvoiceNumber") = objInvoices.First()("InvoiceNumber")
            objBatch("LastInvoiceNumber") = objInvoices.Last()("InvoiceNumber")
            objBatch("FirstInvoiceType") = strType
            objBatch("FirstBillToContactName") = ContactName(objInvoices.First()("BillToContactID"))
        End If
        For Each objGroup As DataRow In objBills.Select(Function(b) RowOf("AuditBatches", b("AuditBatchID"))).Where(Function(b) b IsNot Nothing).Select(Function(b) RowOf("AuditBatchGroups", b("AuditBatchGroupID"))).Where(Function(g) g IsNot Nothing).Distinct
            objGroup(strType & "InvoiceBatchID") = objBatch("InvoiceBatchID")
            objGroup(strType & "InvoiceBatchCreatedDate") = objBatch("CreatedDate")
            objGroup(strType & "Invoices") = objInvoices.Count
        Next
        mobjStore.Persist()
        Return RowAnswer(objBatch)
    End Function

    ''' <summary>
    ''' IInvoices.CreateAPTransactionBatch: pays the carrier invoices chosen by checks of the bank
    ''' account, one per payee and bill-to, per payee or per invoice (strGroupBy), numbered on from the
    ''' first check number (the account's next check number follows the last): each check pays its
    ''' invoices' balances, which it lists with a detail each, and the invoices are paid up. An invoice
    ''' with nothing to pay is an error of the batch. Answers the batch row with its counts and first check.
    ''' </summary>
    Private Function CreateAPTransactionBatch(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objBatch As DataRow = AddRow("APTransactionBatches", "CompanyID", Arg(objArgs, "CompanyID"), "SubscriberID", Arg(objArgs, "SubscriberID"), "PaymentType", Arg(objArgs, "PaymentType"),
                                         "BeginningCheckNumber", Arg(objArgs, "BeginningCheckNumber"), "CheckDateInt", Arg(objArgs, "CheckDate"), "BankAccountID", Arg(objArgs, "BankAccountID"), "CreatedDate", Now)
        Dim objInvoices As New List(Of DataRow)
        For Each intID As Integer In If(CType(Arg(objArgs, "InvoiceIDs"), Integer()), New Integer() {})
            Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(intID)
            If objInvoice IsNot Nothing AndAlso objInvoice("InvoiceType").ToString = "Cost" AndAlso Not IsDBNull(objInvoice("InvoiceBalance")) AndAlso CDec(objInvoice("InvoiceBalance")) > 0 Then
                objInvoices.Add(objInvoice)
            Else
                AddRow("APTransactionBatchErrors", "APTransactionBatchID", objBatch("APTransactionBatchID"), "ErrorDescription", "Invoice " & intID & " is no carrier invoice with a balance to pay.")
            End If
        Next
        Dim strGroupBy As String = CStr(If(Arg(objArgs, "GroupBy"), ""))
        Dim objChecks As New List(Of DataRow)
        For Each objGroup As IGrouping(Of String, DataRow) In objInvoices.GroupBy(Function(r) If(strGroupBy = "One Per Invoice", r("InvoiceID").ToString, r("BillAsContactID").ToString & If(strGroupBy = "One Per Payee", "", "\" & r("BillToContactID").ToString)))
            Dim decAmount As Decimal = objGroup.Sum(Function(r) CDec(r("InvoiceBalance")))
            Dim objCheck As DataRow = AddRow("APTransactions", "CompanyID", objBatch("CompanyID"), "SubscriberID", objBatch("SubscriberID"), "APTransactionBatchID", objBatch("APTransactionBatchID"),
                                             "PaymentType", objBatch("PaymentType"), "BankAccountID", objBatch("BankAccountID"), "AgentContactID", objGroup.First()("BillAsContactID"),
                                             "PaymentNumber", (CInt(objBatch("BeginningCheckNumber")) + objChecks.Count).ToString, "TransactionDateInt", objBatch("CheckDateInt"),
                                             "PaymentDateInt", objBatch("CheckDateInt"), "PaymentAmount", decAmount, "AppliedAmount", decAmount, "RemainingBalance", 0D, "CreatedDate", Now)
            objChecks.Add(objCheck)
            For Each objInvoice As DataRow In objGroup
                Dim strBillTo As String = ContactName(objInvoice("BillToContactID"))
                Dim strBillAs As String = ContactName(objInvoice("BillAsContactID"))
                AddRow("APTransactionDetails", "APTransactionID", objCheck("APTransactionID"), "CompanyID", objCheck("CompanyID"), "SubscriberID", objCheck("SubscriberID"), "InvoiceID", objInvoice("InvoiceID"),
                       "InvoiceNumber", objInvoice("InvoiceNumber"), "PaymentAmount", objInvoice("InvoiceBalance"), "PostDateInt", objCheck("PaymentDateInt"),
                       "BillToContactName", strBillTo, "AgentContactName", strBillAs, "CreatedDate", Now)
                AddRow("APTransactionInvoices", "APTransactionID", objCheck("APTransactionID"), "InvoiceID", objInvoice("InvoiceID"), "InvoiceNumber", objInvoice("InvoiceNumber"),
                       "InvoiceDateInt", objInvoice("InvoiceDateInt"), "BillToContactName", strBillTo, "BillAsContactName", strBillAs, "TotalPaymentAmount", objInvoice("InvoiceBalance"))
                objInvoice("InvoiceBalance") = 0D
            Next
        Next

        objBatch("BatchStatus") = "Created"
        objBatch("APTransactions") = objChecks.Count
        objBatch("Errors") = mobjStore.Data.Tables("APTransactionBatchErrors").Rows.Cast(Of DataRow).Count(Function(r) r("APTransactionBatchID").Equals(objBatch("APTransactionBatchID")))
        If objChecks.Count > 0 Then
            objBatch("FirstAPTransactionID") = objChecks.First()("APTransactionID")
            objBatch("FirstPaymentNumber") = objChecks.First()("PaymentNumber")
            objBatch("LastPaymentNumber") = objChecks.Last()("PaymentNumber")
            Dim objAccount As DataRow = mobjStore.Data.Tables("BankAccounts").Rows.Find(objBatch("BankAccountID"))
            If objAccount IsNot Nothing Then objAccount("NextCheckNumber") = CInt(objBatch("BeginningCheckNumber")) + objChecks.Count
        End If
        mobjStore.Persist()
        Return RowAnswer(objBatch)
    End Function

    ''' <summary>IInvoices.GetInvoicePrintBatch: the batch and its invoices, the batch with InvoicesCount
    ''' and InvoicesPrintedCount (of its invoices, those printed before).</summary>
    Private Function InvoicePrintBatch(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = Query(PlanOf(objMethod), objArgs, False)
        For Each objBatch As DataRow In objDS.Tables("InvoicePrintBatch").Rows
            Dim objInvoices As DataRow() = PrintBatchRows("InvoicePrintBatchInvoices", "InvoicePrintBatchID", objBatch("InvoicePrintBatchID"), "Invoices")
            objBatch("InvoicesCount") = objInvoices.Length
            objBatch("InvoicesPrintedCount") = objInvoices.Count(Function(r) Not IsDBNull(r("InvoicePrintBatchDate")))
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>IInvoices.UpdateInvoicePrintBatch: the batch is printed now, and so are its invoices.</summary>
    Private Function UpdateInvoicePrintBatch(ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objBatch As DataRow = mobjStore.Data.Tables("InvoicePrintBatch").Rows.Find(Arg(objArgs, "InvoicePrintBatchID"))
        If objBatch Is Nothing Then Return False
        objBatch("PrintedDate") = Now
        objBatch("PrintedUserName") = Arg(objArgs, "UserName")
        For Each objInvoice As DataRow In PrintBatchRows("InvoicePrintBatchInvoices", "InvoicePrintBatchID", objBatch("InvoicePrintBatchID"), "Invoices")
            objInvoice("InvoicePrintBatchID") = objBatch("InvoicePrintBatchID")
            objInvoice("InvoicePrintBatchDate") = objBatch("PrintedDate")
        Next
        mobjStore.Persist()
        Return True
    End Function

    ''' <summary>IInvoices.GetAPTransactionPrintBatch: the batch and its checks, the batch with the checks'
    ''' bank account (BankAccountID), APTransactionsCount and HaveCheckNumberCount (those with a number).</summary>
    Private Function APTransactionPrintBatch(ByVal objMethod As Reflection.MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = Query(PlanOf(objMethod), objArgs, False)
        For Each objBatch As DataRow In objDS.Tables("APTransactionPrintBatches").Rows
            Dim objChecks As DataRow() = PrintBatchRows("APTransactionPrintBatchAPTransactions", "APTransactionPrintBatchID", objBatch("APTransactionPrintBatchID"), "APTransactions")
            objBatch("APTransactionsCount") = objChecks.Length
            objBatch("HaveCheckNumberCount") = objChecks.Count(Function(r) r("PaymentNumber").ToString.Trim <> "")
            If objChecks.Length > 0 Then objBatch("BankAccountID") = objChecks(0)("BankAccountID")
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>IInvoices.UpdateAPTransactionPrintBatch: bMarkAsPrinted, the batch and its checks are
    ''' printed now; else its checks are numbered from intBeginningCheckNumber (the bank account's next
    ''' check number follows the last).</summary>
    Private Function UpdateAPTransactionPrintBatch(ByVal objArgs As List(Of clsArg)) As Boolean
        Dim objBatch As DataRow = mobjStore.Data.Tables("APTransactionPrintBatches").Rows.Find(Arg(objArgs, "APTransactionPrintBatchID"))
        If objBatch Is Nothing Then Return False
        Dim objChecks As DataRow() = PrintBatchRows("APTransactionPrintBatchAPTransactions", "APTransactionPrintBatchID", objBatch("APTransactionPrintBatchID"), "APTransactions")
        If CBool(Arg(objArgs, "MarkAsPrinted")) Then
            objBatch("PrintedDate") = Now
            objBatch("PrintedUserName") = Arg(objArgs, "UserName")
            For Each objCheck As DataRow In objChecks
                objCheck("PrintedDate") = objBatch("PrintedDate")
                objCheck("APTransactionPrintBatchDate") = objBatch("PrintedDate")
            Next
        Else
            Dim intNumber As Integer = CInt(Arg(objArgs, "BeginningCheckNumber"))
            For Each objCheck As DataRow In objChecks
                objCheck("PaymentNumber") = intNumber.ToString
                intNumber += 1
            Next
            Dim objAccount As DataRow = If(objChecks.Length = 0, Nothing, mobjStore.Data.Tables("BankAccounts").Rows.Find(objChecks(0)("BankAccountID")))
            If objAccount IsNot Nothing Then objAccount("NextCheckNumber") = intNumber
        End If
        mobjStore.Persist()
        Return True
    End Function

#Region "Helpers"

    ''' <summary>Adds a row to a table of the store, with the table's next ID and the columns given as name, value pairs.</summary>
    Private Function AddRow(ByVal strTable As String, ByVal ParamArray objPairs() As Object) As DataRow
        Dim objRow As DataRow = mobjStore.Data.Tables(strTable).NewRow
        Dim objID As DataColumn = clsStore.IDColumn(objRow.Table)
        If objID IsNot Nothing Then objRow(objID) = mobjStore.NextID(objRow.Table)
        For intPair As Integer = 0 To objPairs.Length - 1 Step 2
            SetValue(objRow, CStr(objPairs(intPair)), objPairs(intPair + 1))
        Next
        objRow.Table.Rows.Add(objRow)
        Return objRow
    End Function

    ''' <summary>A stored row as a Get of its table by its ID answers it.</summary>
    Private Function RowAnswer(ByVal objRow As DataRow) As DataSet
        Dim objID As DataColumn = clsStore.IDColumn(objRow.Table)
        Return Query(New clsPlan With {.Tables = {objRow.Table}.ToList}, New List(Of clsArg) From {New clsArg With {.Name = objID.ColumnName, .Value = objRow(objID)}}, False)
    End Function

    ''' <summary>The rows of strTable listed in a print batch (strListTable's rows of that batch ID).</summary>
    Private Function PrintBatchRows(ByVal strListTable As String, ByVal strBatchColumn As String, ByVal objBatchID As Object, ByVal strTable As String) As DataRow()
        Dim objTable As DataTable = mobjStore.Data.Tables(strTable)
        Dim strKey As String = clsStore.IDColumn(objTable).ColumnName
        Return mobjStore.Data.Tables(strListTable).Rows.Cast(Of DataRow).Where(Function(r) r(strBatchColumn).Equals(objBatchID)).Select(Function(r) objTable.Rows.Find(r(strKey))).Where(Function(r) r IsNot Nothing).ToArray
    End Function

    ''' <summary>The charge and adjustment lines of the invoice of that ID.</summary>
    Private Function InvoiceLines(ByVal objInvoiceID As Object) As DataRow()
        Return mobjStore.Data.Tables("InvoiceCharges").Select("InvoiceID = " & CInt(objInvoiceID)).Concat(mobjStore.Data.Tables("InvoiceAdjustments").Select("InvoiceID = " & CInt(objInvoiceID))).ToArray
    End Function

    ''' <summary>The name of the contact of that ID, else "".</summary>
    Private Function ContactName(ByVal objContactID As Object) As String
        Return Lookup("Contacts", objContactID, "ContactName").ToString
    End Function

    ''' <summary>The number intOffset places after strFirst: its last digits counted up, as wide as
    ''' they were (R-0099, R-0100); without digits, strFirst-2, strFirst-3...</summary>
    Private Shared Function NumberFrom(ByVal strFirst As String, ByVal intOffset As Integer) As String
        If intOffset = 0 Then Return strFirst
        Dim objDigits As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strFirst, "^(.*?)([0-9]+)$")
        If Not objDigits.Success Then Return strFirst & "-" & (intOffset + 1)
        Return objDigits.Groups(1).Value & (Decimal.Parse(objDigits.Groups(2).Value) + intOffset).ToString.PadLeft(objDigits.Groups(2).Length, "0"c)
    End Function

#End Region

End Class
