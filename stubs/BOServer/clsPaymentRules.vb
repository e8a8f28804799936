' Stand-in for the product's business-object server: the rules of payments the server computes
' (receipts and payments applied to invoices, sales reps' commissions and their payments, invoice
' exports).
Imports System.Reflection

Partial Public Class clsAnswers

    ''' <summary>
    ''' ISalesReps.GetSalesRepCommissionsToPay: the unpaid sales-rep lines of customer freight bills
    ''' (map line), of PRO dates up to the cutoff, each with its freight bill's payable profit
    ''' (charges less allocated cost), its rate in percent, its commission and the other reps'
    ''' commissions on the same freight bill.
    ''' </summary>
    Private Function SalesRepCommissions(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objPlan As clsPlan = PlanOf(GetType(BridaLin.ISalesReps).GetMethod("GetSalesRepCommissionsToPay"))
        Dim objDS As DataSet = Query(objPlan, objArgs, False)
        Dim objBills As DataTable = mobjStore.Data.Tables("LoadInvoices")
        Dim intCutoff As Integer = CInt(If(Arg(objArgs, "CutoffDate"), 0))
        Dim decCommission As Func(Of DataRow, Decimal) = Function(r)
                                                             Dim objBill As DataRow = objBills.Rows.Find(r("LoadInvoiceID"))
                                                             Return Math.Round((Amount(objBill("LoadInvoiceAmount")) - Amount(objBill("AllocatedCostAmount"))) * Amount(r("CommissionPercentage")), 2)
                                                         End Function
        For Each objRow As DataRow In objDS.Tables(0).Rows.Cast(Of DataRow).ToArray
            Dim objBill As DataRow = If(IsDBNull(objRow("LoadInvoiceID")), Nothing, objBills.Rows.Find(objRow("LoadInvoiceID")))
            If objBill Is Nothing OrElse Not IsEmpty(objRow("SalesRepPaymentID")) OrElse objBill("LoadInvoiceType").ToString <> "Charge" OrElse
               (intCutoff > 0 AndAlso CompareCell(objBill("PRODateInt"), intCutoff, GetType(Integer)) > 0) Then
                objDS.Tables(0).Rows.Remove(objRow)
                Continue For
            End If
            objRow("PayableProfit") = Amount(objRow("LoadInvoiceAmount")) - Amount(objRow("AllocatedCostAmount"))
            objRow("CommissionRate") = Amount(objRow("CommissionPercentage")) * 100
            objRow("CommissionAmount") = decCommission(objRow)
            objRow("TotalOtherCommission") = mobjStore.Data.Tables("LoadInvoiceSalesReps").Select("LoadInvoiceID = " & CInt(objRow("LoadInvoiceID")) & " AND LoadInvoiceSalesRepID <> " & CInt(objRow("LoadInvoiceSalesRepID"))).Sum(decCommission)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>
    ''' ISalesReps.CreateSalesRepPayments: one payment (SalesRepPayments, numbered strPaymentNumber)
    ''' of the commissions GetSalesRepCommissionsToPay lists for the same arguments, each of which
    ''' it marks paid by it; answers the payment's row, or no row when there is nothing to pay.
    ''' </summary>
    Private Function CreateSalesRepPayment(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim strListed() As String = GetType(BridaLin.ISalesReps).GetMethod("GetSalesRepCommissionsToPay").GetParameters.Select(Function(p) p.Name).ToArray
        Dim objDue As DataTable = SalesRepCommissions(objArgs.Where(Function(a) strListed.Contains(a.ParamName)).ToList).Tables(0)
        Dim objPayments As DataTable = mobjStore.Data.Tables("SalesRepPayments")
        If objDue.Rows.Count = 0 Then
            Dim objNone As New DataSet
            objNone.Tables.Add(objPayments.Clone)
            Return objNone
        End If
        Dim lngID As Long = SaveRow(objPayments, objArgs)
        Dim objPayment As DataRow = objPayments.Rows.Find(lngID)
        objPayment("CutoffDateInt") = Arg(objArgs, "CutoffDate")
        objPayment("PaymentDateInt") = Arg(objArgs, "PaymentDate")
        objPayment("PaymentAmount") = objDue.Rows.Cast(Of DataRow).Sum(Function(r) CDec(r("CommissionAmount")))
        For Each objRow As DataRow In objDue.Rows
            Dim objPaid As DataRow = mobjStore.Data.Tables("LoadInvoiceSalesReps").Rows.Find(objRow("LoadInvoiceSalesRepID"))
            objPaid("CommissionAmount") = objRow("CommissionAmount")
            objPaid("SalesRepPaymentID") = lngID
        Next
        mobjStore.Persist()
        Return RowAnswer(objPayment)
    End Function

    Private Shared Function Amount(ByVal objValue As Object) As Decimal
        Return If(objValue Is Nothing OrElse IsDBNull(objValue), 0D, CDec(objValue))
    End Function

    ''' <summary>
    ''' IInvoices.GetOpenARTransactions/GetOpenAPTransactions and GetOpenInvoices: the generic rows
    ''' less those with nothing left (a remaining balance or an invoice balance of 0).
    ''' </summary>
    Private Function OpenRows(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = CType(AnswerGenerically(objMethod, objArgs), DataSet)
        Dim strColumn As String = If(objDS.Tables(0).Columns.Contains("InvoiceBalance"), "InvoiceBalance", "RemainingBalance")
        For Each objRow As DataRow In objDS.Tables(0).Select(strColumn & " = 0")
            objDS.Tables(0).Rows.Remove(objRow)
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>
    ''' IInvoices.SaveARTransaction/SaveAPTransaction: saves the receipt or payment and sets its applied amount (0 when new) and
    ''' remaining balance, its amount less what has been applied of it (and, when new, its entry date).
    ''' </summary>
    Private Function SaveTransaction(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim strSide As String = objMethod.Name.Substring(4, 2)
        Dim objID As Object = AnswerGenerically(objMethod, objArgs)
        Dim objRow As DataRow = mobjStore.Data.Tables(strSide & "Transactions").Rows.Find(objID)
        objRow("AppliedAmount") = Amount(objRow("AppliedAmount"))
        objRow("RemainingBalance") = Amount(objRow(If(strSide = "AR", "ReceiptAmount", "PaymentAmount"))) - Amount(objRow("AppliedAmount"))
        If IsDBNull(objRow("CreatedDate")) Then objRow("CreatedDate") = Now
        mobjStore.Persist()
        Return objID
    End Function

    ''' <summary>
    ''' IInvoices.SaveARTransactionDetail/SaveAPTransactionDetail: stores the amount applied from a
    ''' receipt or payment to a freight bill of an invoice, with the invoice's number, the freight
    ''' bill's load, PRO number and date and the GL code, then applies it.
    ''' </summary>
    Private Function SaveTransactionDetail(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim strSide As String = objMethod.Name.Substring(4, 2)
        Dim objID As Object = AnswerGenerically(objMethod, objArgs)
        Dim objDetail As DataRow = mobjStore.Data.Tables(strSide & "TransactionDetails").Rows.Find(objID)
        Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(objDetail("InvoiceID"))
        Dim objBill As DataRow = RowOf("LoadInvoices", objDetail("LoadInvoiceID"))
        Dim objGLCode As DataRow = RowOf("GLCodes", objDetail("GLCodeID"))
        For Each objSource As DataRow In {objInvoice, objBill, objGLCode}.Where(Function(r) r IsNot Nothing)
            For Each strColumn As String In {"InvoiceNumber", "LoadID", "PRONumber", "PRODateInt", "GLCode"}
                If objSource.Table.Columns.Contains(strColumn) AndAlso IsDBNull(objDetail(strColumn)) Then objDetail(strColumn) = objSource(strColumn)
            Next
        Next
        If objInvoice IsNot Nothing Then objDetail("BillToContactName") = ContactName(objInvoice("BillToContactID"))
        If objBill IsNot Nothing Then objDetail("AgentContactName") = ContactName(objBill("AgentContactID"))
        objDetail("CreatedDate") = Now
        Apply(strSide, objDetail, 1)
        mobjStore.Persist()
        Return objID
    End Function

    ''' <summary>
    ''' Applies (intSign 1) or takes back (-1) a detail's amount: it adds to the applied amount of its
    ''' receipt or payment, whose remaining balance falls by it, and lowers the balances of its
    ''' invoice and freight bill.
    ''' </summary>
    Private Sub Apply(ByVal strSide As String, ByVal objDetail As DataRow, ByVal intSign As Integer)
        Dim decAmount As Decimal = intSign * Amount(objDetail("PaymentAmount"))
        Dim objTransaction As DataRow = mobjStore.Data.Tables(strSide & "Transactions").Rows.Find(objDetail(strSide & "TransactionID"))
        If objTransaction IsNot Nothing Then
            objTransaction("AppliedAmount") = Amount(objTransaction("AppliedAmount")) + decAmount
            objTransaction("RemainingBalance") = Amount(objTransaction(If(strSide = "AR", "ReceiptAmount", "PaymentAmount"))) - Amount(objTransaction("AppliedAmount"))
        End If
        Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(objDetail("InvoiceID"))
        If objInvoice IsNot Nothing Then objInvoice("InvoiceBalance") = If(IsDBNull(objInvoice("InvoiceBalance")), Amount(objInvoice("InvoiceAmount")), Amount(objInvoice("InvoiceBalance"))) - decAmount
        Dim objBill As DataRow = RowOf("LoadInvoices", objDetail("LoadInvoiceID"))
        If objBill IsNot Nothing Then objBill("LoadInvoiceBalance") = If(IsDBNull(objBill("LoadInvoiceBalance")), Amount(objBill("LoadInvoiceAmount")), Amount(objBill("LoadInvoiceBalance"))) - decAmount
    End Sub

    ''' <summary>
    ''' IInvoices.DeleteARTransaction(Detail)/DeleteAPTransaction(Detail): takes back what the
    ''' details removed had applied, then removes them (and the receipt or payment).
    ''' </summary>
    Private Function DeleteTransaction(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As Object
        Dim strSide As String = objMethod.Name.Substring(6, 2)
        Dim strKey As String = If(objMethod.Name.EndsWith("Detail"), strSide & "TransactionDetailID", strSide & "TransactionID")
        Dim objID As Object = Arg(objArgs, strKey)
        For Each objDetail As DataRow In mobjStore.Data.Tables(strSide & "TransactionDetails").Rows
            If Not IsEmpty(objID) AndAlso CompareCell(objDetail(strKey), objID, GetType(Integer)) = 0 Then Apply(strSide, objDetail, -1)
        Next
        Return AnswerGenerically(objMethod, objArgs)
    End Function

    ''' <summary>
    ''' IInvoices.GetARTransaction/GetAPTransaction: the receipt or payment and its details, and
    ''' (AR/APTransactionInvoices) each invoice it was applied to with the total applied to it.
    ''' </summary>
    Private Function GetTransaction(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim strSide As String = objMethod.Name.Substring(3, 2)
        Dim objDS As DataSet = CType(AnswerGenerically(objMethod, objArgs), DataSet)
        Dim objInvoices As DataTable = objDS.Tables(strSide & "TransactionInvoices")
        objInvoices.Clear()
        For Each objGroup In objDS.Tables(strSide & "TransactionDetails").Rows.Cast(Of DataRow).GroupBy(Function(r) r("InvoiceID").ToString)
            Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(objGroup.First()("InvoiceID"))
            If objInvoice Is Nothing Then Continue For
            objInvoices.Rows.Add(objGroup.First()(strSide & "TransactionID"), objInvoice("InvoiceID"), objInvoice("InvoiceNumber"), objInvoice("InvoiceDateInt"),
                                 ContactName(objInvoice("BillToContactID")), ContactName(objInvoice("BillAsContactID")), objGroup.Sum(Function(r) Amount(r("PaymentAmount"))))
        Next
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>
    ''' IInvoices.GetInvoiceLoadInvoices: the freight bills of an invoice (those of its charge lines,
    ''' InvoiceCharges), each with the amount it holds on the invoice, what receipts (a charge
    ''' invoice) or payments (a cost invoice) applied to it there, and its balance.
    ''' </summary>
    Private Function InvoiceLoadInvoices(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim strSide As String = If(CStr(Arg(objArgs, "InvoiceType")) = "Cost", "AP", "AR")
        Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(Arg(objArgs, "InvoiceID"))
        Dim objOut As New DataTable("InvoiceLoadInvoices")
        For Each strColumn As String In {"InvoiceID", "LoadInvoiceID", "GLCodeID"}
            objOut.Columns.Add(strColumn, GetType(Integer))
        Next
        For Each strColumn As String In {"InvoiceNumber", "PRONumber", "GLCode"}
            objOut.Columns.Add(strColumn, GetType(String))
        Next
        For Each strColumn As String In {"ChargeAmount", "AppliedAmount", "UnappliedAmount", "Balance"}
            objOut.Columns.Add(strColumn, GetType(Decimal))
        Next
        If objInvoice IsNot Nothing Then
            Dim objLines = mobjStore.Data.Tables("InvoiceCharges").Select("InvoiceID = " & CInt(objInvoice("InvoiceID"))).Select(Function(r) New With {.Line = r, .Charge = RowOf("LoadInvoiceCharges", r("LoadInvoiceChargeID"))})
            For Each objGroup In objLines.Where(Function(l) l.Charge IsNot Nothing).GroupBy(Function(l) CInt(l.Charge("LoadInvoiceID")))
                Dim decCharged As Decimal = objGroup.Sum(Function(l) Amount(l.Line("ChargeAmount")))
                Dim decApplied As Decimal = mobjStore.Data.Tables(strSide & "TransactionDetails").Select("InvoiceID = " & CInt(objInvoice("InvoiceID")) & " AND LoadInvoiceID = " & objGroup.Key).Sum(Function(r) Amount(r("PaymentAmount")))
                objOut.Rows.Add(objInvoice("InvoiceID"), objGroup.Key, objGroup.First().Charge("GLCodeID"), objInvoice("InvoiceNumber"), objGroup.First().Line("PRONumber"), objGroup.First().Line("GLCode"),
                                decCharged, decApplied, DBNull.Value, decCharged - decApplied)
            Next
        End If
        Dim objDS As New DataSet
        objDS.Tables.Add(objOut)
        Return objDS
    End Function

#Region "Invoice exports"

    ''' <summary>The debit and credit accounts of a line of the kind (Charge/Cost): its GL code's, else the usual ones.</summary>
    Private Function LineAccounts(ByVal objGLCode As Object, ByVal strType As String) As String()
        Dim objCode As DataRow = mobjStore.Data.Tables("GLCodes").Rows.Cast(Of DataRow).FirstOrDefault(Function(r) r("GLCode").ToString = objGLCode.ToString AndAlso r("DebitAccount").ToString <> "" AndAlso r("CreditAccount").ToString <> "")
        If objCode IsNot Nothing Then Return {objCode("DebitAccount").ToString, objCode("CreditAccount").ToString}
        Return If(strType = "Charge", {"Accounts Receivable", "Freight Income"}, {"Freight Expense", "Accounts Payable"})
    End Function

    ''' <summary>
    ''' IInvoices.GetInvoicesToExport, GetAP/ARTransactionDetailsToExport: the invoices of the type,
    ''' or the amounts applied from payments or receipts, that no export holds yet (of a check set,
    ''' intAPTransactionBatchID: the amounts its checks applied and the invoices they paid); the
    ''' amounts with their payment's or receipt's type, number, bank account, payer and post date.
    ''' </summary>
    Private Function ToExport(ByVal objMethod As MethodInfo, ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objDS As DataSet = CType(AnswerGenerically(objMethod, objArgs), DataSet)
        Dim objRows As DataTable = objDS.Tables(0)
        Dim strSide As String = If(objRows.TableName = "Invoices", "", objRows.TableName.Substring(0, 2))
        Dim strKey As String = If(strSide = "", "InvoiceID", strSide & "TransactionDetailID")
        Dim objExported As New HashSet(Of String)(mobjStore.Data.Tables("InvoiceExportDetails").Rows.Cast(Of DataRow).
            Where(Function(r) strSide <> "" OrElse (IsDBNull(r("APTransactionDetailID")) AndAlso IsDBNull(r("ARTransactionDetailID")))).Select(Function(r) r(strKey).ToString))
        Dim objSetID As Object = Arg(objArgs, "APTransactionBatchID")
        Dim objPaid As New HashSet(Of String)(mobjStore.Data.Tables("APTransactionDetails").Rows.Cast(Of DataRow).
            Where(Function(r) strSide <> "AR" AndAlso CompareCell(Lookup("APTransactions", r("APTransactionID"), "APTransactionBatchID"), objSetID, GetType(Integer)) = 0).Select(Function(r) r(If(strSide = "", "InvoiceID", "APTransactionDetailID")).ToString))
        For Each objRow As DataRow In objRows.Rows.Cast(Of DataRow).Where(Function(r) objExported.Contains(r(strKey).ToString) OrElse Not (IsEmpty(objSetID) OrElse objPaid.Contains(r(strKey).ToString))).ToArray
            objRows.Rows.Remove(objRow)
        Next
        If strSide <> "" Then
            For Each strColumn As String In {"BillAsContactName", "PaymentType", "PaymentNumber", "ReceiptType", "ReceiptNumber", "ARTxnBillToContactCode", "FundingAccountName", "CreditAccountName"}
                objRows.Columns.Add(strColumn, GetType(String))
            Next
            objRows.Columns.Add("PostDate", GetType(Date))
            For Each objRow As DataRow In objRows.Rows
                Dim objTransaction As DataRow = mobjStore.Data.Tables(strSide & "Transactions").Rows.Find(objRow(strSide & "TransactionID"))
                Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(objRow("InvoiceID"))
                If objInvoice IsNot Nothing Then objRow("BillAsContactName") = ContactName(objInvoice("BillAsContactID"))
                If Not IsDBNull(objRow("PostDateInt")) Then objRow("PostDate") = Date.ParseExact(objRow("PostDateInt").ToString, "yyyyMMdd", Nothing)
                If objTransaction Is Nothing Then Continue For
                For Each strColumn As String In {"PaymentType", "PaymentNumber", "ReceiptType", "ReceiptNumber"}
                    If objTransaction.Table.Columns.Contains(strColumn) Then objRow(strColumn) = objTransaction(strColumn)
                Next
                Dim objAccount As DataRow = RowOf("BankAccounts", objTransaction("BankAccountID"))
                objRow(If(strSide = "AP", "FundingAccountName", "CreditAccountName")) = If(objAccount Is Nothing, DBNull.Value, objAccount("AccountName"))
                If strSide = "AR" Then
                    Dim objPayer As DataRow = RowOf("Contacts", objTransaction("BillToContactID"))
                    If objPayer IsNot Nothing Then objRow("ARTxnBillToContactCode") = objPayer("ContactCode")
                End If
            Next
        End If
        objDS.AcceptChanges()
        Return objDS
    End Function

    ''' <summary>
    ''' IInvoices.CreateInvoiceExports: an export of the batch for each kind of content chosen (AP
    ''' Invoices, AP Payments, AR Invoices, AR Receipts), as the files are made from it: a line per
    ''' charge of each invoice (its PRO number, accounts of its GL code, amount, description), or per
    ''' amount applied from a payment or receipt (its check number, the bank and the payables or
    ''' receivables account, amount, the invoice paid); the export's credit and debit accounts, its
    ''' transactions (one per invoice, or per check, and pair of accounts), its customers or
    ''' carriers (blank texts as "") and its invoices. Answers the exports made and (none) their errors.
    ''' </summary>
    Private Function CreateInvoiceExports(ByVal objArgs As List(Of clsArg)) As DataSet
        Dim objExports As New List(Of DataRow)
        For Each strContent As String In {"AP Invoices", "AP Payments", "AR Invoices", "AR Receipts"}
            Dim strSide As String = strContent.Substring(0, 2)
            Dim bInvoices As Boolean = strContent.EndsWith("Invoices")
            Dim intIDs() As Integer = CType(Arg(objArgs, strSide & If(bInvoices, "InvoiceIDs", "TransactionDetailIDs")), Integer())
            If intIDs Is Nothing OrElse intIDs.Length = 0 Then Continue For
            Dim objExport As DataRow = AddRow("InvoiceExports", "InvoiceExportBatchID", Arg(objArgs, "InvoiceExportBatchID"), "CompanyID", Arg(objArgs, "CompanyID"), "SubscriberID", Arg(objArgs, "SubscriberID"),
                                              "ContentType", strContent, "ExportType", Arg(objArgs, "ExportType"), "ExportStatus", "File Not Created", "ExportDateInt", CInt(Today.ToString("yyyyMMdd")), "CreatedDate", Now)
            objExports.Add(objExport)
            Dim objLines As New List(Of DataRow)
            For Each intID As Integer In intIDs
                If bInvoices Then
                    Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(intID)
                    If objInvoice Is Nothing Then Continue For
                    For Each objCharge As DataRow In mobjStore.Data.Tables("InvoiceCharges").Select("InvoiceID = " & intID).Concat(mobjStore.Data.Tables("InvoiceAdjustments").Select("InvoiceID = " & intID))
                        Dim strAccounts() As String = LineAccounts(If(objCharge.Table.Columns.Contains("GLCode"), objCharge("GLCode"), ""), objInvoice("InvoiceType").ToString)
                        objLines.Add(AddRow("InvoiceExportDetails", "InvoiceExportID", objExport("InvoiceExportID"), "InvoiceID", intID, "InvoiceType", objInvoice("InvoiceType"), "InvoiceNumber", objInvoice("InvoiceNumber"),
                                            "GLCode", If(objCharge.Table.Columns.Contains("GLCode"), objCharge("GLCode"), DBNull.Value), "ReferenceNumber", objCharge("PRONumber"), "DebitAccount", strAccounts(0), "CreditAccount", strAccounts(1),
                                            "Amount", objCharge("ChargeAmount"), "MemoText", If(objCharge("ChargeDescription").ToString <> "", objCharge("ChargeDescription"), objCharge("ChargeCode")),
                                            "BillToContactID", objInvoice("BillToContactID"), "AgentContactID", If(strSide = "AP", objInvoice("BillAsContactID"), DBNull.Value)))
                    Next
                Else
                    Dim objDetail As DataRow = mobjStore.Data.Tables(strSide & "TransactionDetails").Rows.Find(intID)
                    Dim objTransaction As DataRow = If(objDetail Is Nothing, Nothing, mobjStore.Data.Tables(strSide & "Transactions").Rows.Find(objDetail(strSide & "TransactionID")))
                    Dim objInvoice As DataRow = If(objDetail Is Nothing, Nothing, mobjStore.Data.Tables("Invoices").Rows.Find(objDetail("InvoiceID")))
                    If objTransaction Is Nothing OrElse objInvoice Is Nothing Then Continue For
                    Dim objAccount As DataRow = RowOf("BankAccounts", objTransaction("BankAccountID"))
                    Dim strBank As String = If(objAccount Is Nothing, "Undeposited Funds", objAccount("AccountName").ToString)
                    objLines.Add(AddRow("InvoiceExportDetails", "InvoiceExportID", objExport("InvoiceExportID"), "InvoiceID", objInvoice("InvoiceID"), "InvoiceType", objInvoice("InvoiceType"), "InvoiceNumber", objInvoice("InvoiceNumber"),
                                        "GLCode", objDetail("GLCode"), "ReferenceNumber", objTransaction(If(strSide = "AP", "PaymentNumber", "ReceiptNumber")),
                                        "DebitAccount", If(strSide = "AP", strBank, "Accounts Receivable"), "CreditAccount", If(strSide = "AP", "Accounts Payable", strBank),
                                        "Amount", objDetail("PaymentAmount"), "MemoText", objInvoice("InvoiceNumber"), strSide & "TransactionDetailID", intID,
                                        "BillToContactID", If(strSide = "AP", objInvoice("BillToContactID"), objTransaction("BillToContactID")), "AgentContactID", If(strSide = "AP", objTransaction("AgentContactID"), DBNull.Value)))
                End If
            Next
            For Each strAccount As String In objLines.Select(Function(r) r("CreditAccount").ToString).Distinct
                AddRow("InvoiceExportCreditAccounts", "InvoiceExportID", objExport("InvoiceExportID"), "CreditAccount", strAccount)
            Next
            For Each strAccount As String In objLines.Select(Function(r) r("DebitAccount").ToString).Distinct
                AddRow("InvoiceExportDebitAccounts", "InvoiceExportID", objExport("InvoiceExportID"), "DebitAccount", strAccount)
            Next
            For Each objGroup In objLines.GroupBy(Function(r) String.Join(vbTab, If(bInvoices, r("InvoiceID").ToString, r("ReferenceNumber").ToString & vbTab & r(If(strSide = "AP", "AgentContactID", "BillToContactID")).ToString), r("DebitAccount").ToString, r("CreditAccount").ToString))
                Dim objFirst As DataRow = objGroup.First
                Dim objDate As Object = DBNull.Value
                If Not bInvoices Then
                    Dim objPaid As DataRow = mobjStore.Data.Tables(strSide & "TransactionDetails").Rows.Find(objFirst(strSide & "TransactionDetailID"))
                    objDate = Date.ParseExact(mobjStore.Data.Tables(strSide & "Transactions").Rows.Find(objPaid(strSide & "TransactionID"))(If(strSide = "AP", "PaymentDateInt", "ReceiptDateInt")).ToString, "yyyyMMdd", Nothing)
                End If
                AddRow("InvoiceExportCreditDebits", "InvoiceExportID", objExport("InvoiceExportID"), "InvoiceID", If(bInvoices, objFirst("InvoiceID"), DBNull.Value), "BillToContactID", objFirst("BillToContactID"),
                       "AgentContactID", objFirst("AgentContactID"), "ReferenceNumber", objFirst("ReferenceNumber"), "DebitAccount", objFirst("DebitAccount"), "CreditAccount", objFirst("CreditAccount"),
                       If(strSide = "AP", "PaymentDate", "ReceiptDate"), objDate, If(strSide = "AP", "PaymentAmount", "ReceiptAmount"), objGroup.Sum(Function(r) Amount(r("Amount"))))
            Next
            For Each objContactID As Object In objLines.Select(Function(r) r(If(strSide = "AP", "AgentContactID", "BillToContactID"))).Distinct
                Dim objContact As DataRow = RowOf("Contacts", objContactID)
                If objContact Is Nothing Then Continue For
                Dim objRow As DataRow = AddRow("InvoiceExportContacts", "InvoiceExportID", objExport("InvoiceExportID"), "NameOnCheck", objContact("ContactName"))
                For Each objColumn As DataColumn In objRow.Table.Columns
                    If IsDBNull(objRow(objColumn)) AndAlso objContact.Table.Columns.Contains(objColumn.ColumnName) Then SetValue(objRow, objColumn.ColumnName, objContact(objColumn.ColumnName))
                    If IsDBNull(objRow(objColumn)) AndAlso objColumn.DataType Is GetType(String) Then objRow(objColumn) = ""
                Next
            Next
            For Each objInvoiceID As Object In objLines.Select(Function(r) r("InvoiceID")).Distinct
                Dim objInvoice As DataRow = mobjStore.Data.Tables("Invoices").Rows.Find(objInvoiceID)
                AddRow("InvoiceExportInvoices", "InvoiceExportID", objExport("InvoiceExportID"), "InvoiceID", objInvoiceID, "InvoiceType", objInvoice("InvoiceType"), "InvoiceNumber", objInvoice("InvoiceNumber"),
                       "InvoiceDate", Date.ParseExact(objInvoice("InvoiceDateInt").ToString, "yyyyMMdd", Nothing), "BillToContactID", objInvoice("BillToContactID"), "BillAsContactID", objInvoice("BillAsContactID"),
                       "AgentContactID", objInvoice("BillAsContactID"), "PaymentTerms", objInvoice("PaymentTerms"))
            Next
        Next
        mobjStore.Persist()
        Dim objDS As New DataSet
        objDS.Tables.Add(mobjStore.Data.Tables("InvoiceExports").Clone)
        For Each objExport As DataRow In objExports
            objDS.Tables(0).ImportRow(objExport)
        Next
        objDS.Tables.Add(mobjStore.Data.Tables("InvoiceExportDetailErrors").Clone)
        Return objDS
    End Function

#End Region

End Class
