Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class InvoiceTests

    ''' <summary>
    ''' Puts a row into what the stand-in server holds, as its own business logic (which the
    ''' stand-in doesn't have: freight bills from loads, invoices from close-out) would have stored it.
    ''' </summary>
    Friend Shared Function AddServerRow(ByVal strTable As String, ByVal ParamArray objPairs() As Object) As DataRow
        ClientSession.Start()
        Dim objAnswers As Object = GetType(BOServer.BOServer).GetField("Answers", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim objStore As BOServer.clsStore = CType(objAnswers.GetType.GetField("mobjStore", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objAnswers), BOServer.clsStore)
        SyncLock objStore
            Dim objRow As DataRow = objStore.Data.Tables(strTable).NewRow
            objRow("CompanyID") = basMain.pobjUser.CompanyID
            If objRow.Table.Columns.Contains("SubscriberID") Then objRow("SubscriberID") = basMain.pobjUser.SubscriberID
            For intPair As Integer = 0 To objPairs.Length - 1 Step 2
                objRow(CStr(objPairs(intPair))) = objPairs(intPair + 1)
            Next
            objStore.Data.Tables(strTable).Rows.Add(objRow)
            objStore.Persist()
            Return objRow
        End SyncLock
    End Function

    <Theory>
    <InlineData("Manage.Payables.CloseOut", "Cost", "A/P Invoice")>
    <InlineData("Manage.Receivables.CloseOut", "Charge", "A/R Invoice")>
    Public Sub CloseOutListsTheOpenFreightBillsAndCreatesAnInvoiceBatchFromTheCheckedOnes(ByVal strFunction As String, ByVal strType As String, ByVal strTypeDescription As String)
        Dim strPRO As String = "CO-" & strType
        AddServerRow("LoadInvoices", "LoadInvoiceID", 90000 + strType.Length, "LoadInvoiceType", strType, "PRONumber", strPRO, "PRODateInt", basMain.ConvertDateToInteger(Today),
                     "LoadInvoiceAmount", 640D, "AdjustmentAmount", -40D, "InvoiceStatus", "Open", "BillToContactCode", "ACME", "BillToContactName", "Acme Manufacturing")

        Dim f As frmCreateInvoices = CType(ClientSession.RunFunction(strFunction), frmCreateInvoices)
        ClientSession.OnUI(Sub()
                               f.chkApprovedOnly.Checked = False
                               f.chkDeliveredOnly.Checked = False
                               ClaimTests.ClickLink(f.lnkGetLoadInvoices)
                           End Sub)
        Dim strRow As String = ClientSession.OnUI(Function()
                                                      Dim objItem As ListViewItem = f.tflvwResults.Items.Cast(Of ListViewItem).First(Function(i) i.Text = strPRO)
                                                      objItem.Checked = True
                                                      Return objItem.SubItems(5).Text & "|" & objItem.SubItems(11).Text
                                                  End Function)
        Dim strTotal As String = ClientSession.OnUI(Function() f.txtTotalAmount.Text)
        Dim g As frmInvoiceBatch = ClientSession.OnUI(Function()
                                                           f.txtFirstInvoiceNumber.Text = "INV-" & strType
                                                           ClaimTests.ClickLink(f.lnkCreateInvoices)
                                                           Return Application.OpenForms.OfType(Of frmInvoiceBatch).Single
                                                       End Function)
        Dim strBatch As String = ClientSession.OnUI(Function() g.txtInvoiceBatchID.Text & "|" & g.txtInvoiceType.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal("ACME - Acme Manufacturing|" & Format(600D, "Currency"), strRow)
        Assert.Equal(Format(600D, "Currency"), strTotal)
        Assert.Matches("^[1-9][0-9]*\|" & strTypeDescription & "$", strBatch)
    End Sub

End Class
