' Stand-in for the product's business-object server: the rules of payments the server computes
' (sales reps' commissions and their payments).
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
                                                             Return Math.Round((CDec(If(IsDBNull(objBill("LoadInvoiceAmount")), 0D, objBill("LoadInvoiceAmount"))) - CDec(If(IsDBNull(objBill("AllocatedCostAmount")), 0D, objBill("AllocatedCostAmount")))) * CDec(If(IsDBNull(r("CommissionPercentage")), 0D, r("CommissionPercentage"))), 2)
                                                         End Function
        For Each objRow As DataRow In objDS.Tables(0).Rows.Cast(Of DataRow).ToArray
            Dim objBill As DataRow = If(IsDBNull(objRow("LoadInvoiceID")), Nothing, objBills.Rows.Find(objRow("LoadInvoiceID")))
            If objBill Is Nothing OrElse Not IsEmpty(objRow("SalesRepPaymentID")) OrElse objBill("LoadInvoiceType").ToString <> "Charge" OrElse
               (intCutoff > 0 AndAlso CompareCell(objBill("PRODateInt"), intCutoff, GetType(Integer)) > 0) Then
                objDS.Tables(0).Rows.Remove(objRow)
                Continue For
            End If
            objRow("PayableProfit") = CDec(If(IsDBNull(objRow("LoadInvoiceAmount")), 0D, objRow("LoadInvoiceAmount"))) - CDec(If(IsDBNull(objRow("AllocatedCostAmount")), 0D, objRow("AllocatedCostAmount")))
            objRow("CommissionRate") = CDec(If(IsDBNull(objRow("CommissionPercentage")), 0D, objRow("CommissionPercentage"))) * 100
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
        Return Query(New clsPlan With {.Tables = {objPayments}.ToList}, New List(Of clsArg) From {New clsArg With {.Name = "SalesRepPaymentID", .Value = lngID}}, False)
    End Function

End Class
