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
            If objRow.Table.Columns.Contains("CompanyID") Then objRow("CompanyID") = basMain.pobjUser.CompanyID
            If objRow.Table.Columns.Contains("SubscriberID") Then objRow("SubscriberID") = basMain.pobjUser.SubscriberID
            For intPair As Integer = 0 To objPairs.Length - 1 Step 2
                objRow(CStr(objPairs(intPair))) = objPairs(intPair + 1)
            Next
            objStore.Data.Tables(strTable).Rows.Add(objRow)
            objStore.Persist()
            Return objRow
        End SyncLock
    End Function

    ''' <summary>
    ''' A load saved through the load object (as the load screen saves one) with a customer freight
    ''' bill strPRO billed to intCustomerID with a linehaul and a fuel charge, and a carrier freight
    ''' bill strPRO & "C" of intCarrierID billed to the company (contact 4) with one linehaul cost.
    ''' </summary>
    Friend Shared Function SaveLoadWithBills(ByVal strPRO As String, ByVal intCustomerID As Integer, ByVal decLinehaul As Decimal, ByVal intCarrierID As Integer, ByVal decCost As Decimal) As Integer
        ClientSession.Start()
        Return ClientSession.OnUI(Function()
                                      Dim objLoad As New BridaLin.ClientObjects.clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False, False)
                                      objLoad.LoadID = 0
                                      objLoad.LoadDataRow("LoadTypeID") = 1
                                      For Each objBill As Object() In {New Object() {"Charge", strPRO, intCustomerID, 0, New Object() {"LH", decLinehaul, "FSC", 50D}}, New Object() {"Cost", strPRO & "C", 4, intCarrierID, New Object() {"LH", decCost}}}
                                          Dim drBill As DataRow = objLoad.LoadDataSet.Tables("LoadInvoices").NewRow
                                          drBill("LoadInvoiceType") = objBill(0) : drBill("InvoiceStatus") = "Open" : drBill("PRONumber") = objBill(1) : drBill("PRODateInt") = 20240501
                                          drBill("BillToContactID") = objBill(2) : drBill("AgentContactID") = objBill(3) : drBill("PaymentTerms") = "30"
                                          objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(drBill)
                                          Dim objCharges As Object() = CType(objBill(4), Object())
                                          For intCharge As Integer = 0 To objCharges.Length - 1 Step 2
                                              Dim drCharge As DataRow = objLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
                                              drCharge("LoadInvoiceScreenID") = drBill("LoadInvoiceScreenID") : drCharge("ChargeCode") = objCharges(intCharge) : drCharge("ChargeAmount") = objCharges(intCharge + 1)
                                              objLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(drCharge)
                                          Next
                                      Next
                                      Assert.True(objLoad.SaveLoad(True, True, True, "", "", True))
                                      Return CInt(objLoad.LoadID)
                                  End Function)
    End Function

    ''' <summary>Gets a close-out window's open freight bills and gives the PRO numbers of those starting with strPRO.</summary>
    Private Shared Function CloseOutList(ByVal f As frmCreateInvoices, ByVal strPRO As String) As String()
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkGetLoadInvoices))
        Return LoadTests.Column(f.tflvwResults, "PRONumber").Where(Function(s) s.StartsWith(strPRO)).ToArray
    End Function

    <Theory>
    <InlineData("Manage.Payables.CloseOut", "Cost", "C", "P-0099|Stand-in Freight Co.|Fast Carriers Inc.|$300.00", "P-0100|Stand-in Freight Co.|Close Out Carrier|$350.00", "LH|$300.00")>
    <InlineData("Manage.Receivables.CloseOut", "Charge", "", "R-0099|Acme Manufacturing||$450.00", "R-0100|Brew Co. Warehouse||$550.00", "LH|$400.00,FSC|$50.00")>
    Public Sub CloseOutOfTwoLoadsFreightBillsMakesABatchOfTwoInvoicesWithTheirCharges(ByVal strFunction As String, ByVal strType As String, ByVal strSuffix As String, ByVal strFirst As String, ByVal strSecond As String, ByVal strCharges As String)
        Dim strPRO As String = "CO" & strType.ToUpper & Process.GetCurrentProcess.Id & "-"
        SaveLoadWithBills(strPRO & "1", 1, 400D, 2, 300D)
        SaveLoadWithBills(strPRO & "2", 3, 500D, PayableTests.NewContact("COCAR", "Close Out Carrier"), 350D)

        Dim f As frmCreateInvoices = CType(ClientSession.RunFunction(strFunction), frmCreateInvoices)
        ClientSession.OnUI(Sub()
                               f.chkApprovedOnly.Checked = False
                               f.chkDeliveredOnly.Checked = False
                           End Sub)
        Dim strListed As String() = CloseOutList(f, strPRO)
        Dim strTotal As String = ClientSession.OnUI(Function()
                                                        For Each objItem As ListViewItem In f.tflvwResults.Items
                                                            objItem.Checked = strListed.Contains(CStr(f.tflvwResults.GetItem(CStr(objItem.Tag))("PRONumber")))
                                                        Next
                                                        f.txtFirstInvoiceNumber.Text = If(strType = "Cost", "P-0099", "R-0099")
                                                        Return f.txtTotalAmount.Text
                                                    End Function)
        Dim g As frmInvoiceBatch = ClientSession.Opened(Of frmInvoiceBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateInvoices)))
        Dim strInvoices As String() = ClientSession.OnUI(Function() g.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", {1, 4, 5, 6}.Select(Function(c) i.SubItems(c).Text))).ToArray)
        Dim h As frmInvoice = ClientSession.Opened(Of frmInvoice)(Sub() ClientSession.OnUI(Sub() OpenFirstRow(g.tflvwInvoices)))
        Dim strInvoiceCharges As String = ClientSession.OnUI(Function() String.Join(",", h.tflvwCharges.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text & "|" & i.SubItems(5).Text)))
        Dim strLeft As String() = CloseOutList(f, strPRO)
        Dim strMessages As String() = ClientSession.Messages.ToArray
        Dim k As frmInvoiceBatchSearch = CType(ClientSession.RunFunction(strFunction.Replace("CloseOut", "SearchInvoiceBatches")), frmInvoiceBatchSearch)
        Dim strBatch As String = ClientSession.OnUI(Function()
                                                        k.tfdecInvoiceBatchID.Value = CDec(g.txtInvoiceBatchID.Text)
                                                        ClaimTests.ClickLink(k.lnkSearch)
                                                        Return String.Join("|", {3, 4, 5, 6}.Select(Function(c) k.tflvwResults.Items(0).SubItems(c).Text)) & "|" & g.txtFirstInvoiceNumber.Text & "|" & g.txtLastInvoiceNumber.Text
                                                    End Function)
        ClientSession.OnUI(Sub()
                               k.Close()
                               h.Close()
                               g.Close()
                               f.Close()
                           End Sub)

        Dim strMoney As Func(Of String, String) = Function(t) t.Replace("$", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol)
        Assert.Empty(strMessages)
        Assert.Equal("2|2|" & strFirst.Split("|"c)(1) & "|admin|" & strFirst.Split("|"c)(0) & "|" & strSecond.Split("|"c)(0), strBatch)
        Assert.Equal({strPRO & "1" & strSuffix, strPRO & "2" & strSuffix}, strListed)
        Assert.Equal(Format(If(strType = "Cost", 650D, 1000D), "Currency"), strTotal)
        Assert.Equal({strMoney(strFirst), strMoney(strSecond)}, strInvoices)
        Assert.Equal(strMoney(strCharges), strInvoiceCharges)
        Assert.Empty(strLeft)
    End Sub

    ''' <summary>Activates (double-clicks) the first row of a list.</summary>
    Friend Shared Sub OpenFirstRow(ByVal lvw As ListView)
        lvw.Items(0).Selected = True
        GetType(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lvw, {EventArgs.Empty})
    End Sub

    <Theory>
    <InlineData("Manage.Payables.SearchInvoices", "Cost")>
    <InlineData("Manage.Receivables.SearchInvoices", "Charge")>
    Public Sub TheInvoiceSearchFindsAnInvoiceOfItsSideByItsNumberAndOpensIt(ByVal strFunction As String, ByVal strType As String)
        AddServerRow("Invoices", "InvoiceID", 91000 + strType.Length, "InvoiceType", strType, "InvoiceNumber", "SI-" & strType, "InvoiceDateInt", 20240301,
                     "BillToContactID", 1, "InvoiceAmount", 812.4D, "InvoiceBalance", 812.4D)
        AddServerRow("Invoices", "InvoiceID", 91100 + strType.Length, "InvoiceType", If(strType = "Cost", "Charge", "Cost"), "InvoiceNumber", "SI-" & strType, "InvoiceDateInt", 20240301,
                     "BillToContactID", 3, "InvoiceAmount", 5D, "InvoiceBalance", 5D)

        Dim f As frmInvoiceSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceSearch)
        ClientSession.OnUI(Sub()
                               f.txtInvoiceNumber.Text = "SI-" & strType
                               ClaimTests.ClickLink(f.lnkFind)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text).ToArray)
        Dim g As frmInvoice = ClientSession.OnUI(Function()
                                                      OpenFirstRow(f.tflvwResults)
                                                      Return Application.OpenForms.OfType(Of frmInvoice).Single
                                                  End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtInvoiceNumber.Text & "|" & g.txtBillTo.Text & "|" & g.txtInvoiceAmount.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"SI-" & strType & "|" & If(strType = "Cost", "A/P Invoice", "A/R Invoice") & "|Acme Manufacturing"}, strRows)
        Assert.Equal("SI-" & strType & "|ACME - Acme Manufacturing|" & Format(812.4D, "Currency"), strOpened)
    End Sub

    <Theory>
    <InlineData("Manage.Payables.SearchInvoiceBatches", "Cost")>
    <InlineData("Manage.Receivables.SearchInvoiceBatches", "Charge")>
    Public Sub TheInvoiceBatchSearchListsTheBatchesOfItsSideAndOpensOne(ByVal strFunction As String, ByVal strType As String)
        Dim intBatchID As Integer = 92000 + strType.Length
        AddServerRow("InvoiceBatches", "InvoiceBatchID", intBatchID, "InvoiceType", strType, "FirstInvoiceNumber", "B-" & strType, "NumberOfInvoices", 3)
        AddServerRow("InvoiceBatches", "InvoiceBatchID", intBatchID + 100, "InvoiceType", If(strType = "Cost", "Charge", "Cost"), "FirstInvoiceNumber", "B-" & strType, "NumberOfInvoices", 1)

        Dim f As frmInvoiceBatchSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceBatchSearch)
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkSearch))
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(3).Text).ToArray)
        Dim g As frmInvoiceBatch = ClientSession.Opened(Of frmInvoiceBatch)(Sub() ClientSession.OnUI(Sub() LoadTests.Activate(f.tflvwResults, CStr(intBatchID))))
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtInvoiceBatchID.Text & "|" & g.txtInvoiceType.Text & "|" & g.txtFirstInvoiceNumber.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Contains(intBatchID & "|3", strRows)
        Assert.DoesNotContain(strRows, Function(r) r.StartsWith(intBatchID + 100 & "|"))
        Assert.Equal(intBatchID & "|" & If(strType = "Cost", "A/P Invoice", "A/R Invoice") & "|B-" & strType, strOpened)
    End Sub

    <Fact>
    Public Sub PrintInvoicesListsTheCustomerInvoicesNotPrintedAndPrintsTheCheckedOnes()
        For Each objInvoice As Object() In {New Object() {93001, "Charge", "PI-1", DBNull.Value}, New Object() {93002, "Cost", "PI-2", DBNull.Value}, New Object() {93003, "Charge", "PI-3", Now}, New Object() {93004, "Charge", "PI-4", DBNull.Value}}
            AddServerRow("Invoices", "InvoiceID", objInvoice(0), "InvoiceType", objInvoice(1), "InvoiceNumber", objInvoice(2), "InvoiceDateInt", 20240401, "BillToContactID", 1, "InvoiceAmount", 55D, "InvoicePrintBatchDate", objInvoice(3))
        Next

        Dim f As frmInvoiceFollowUp = CType(ClientSession.RunFunction("Manage.Receivables.PrintInvoices"), frmInvoiceFollowUp)
        Dim strPrintable As Func(Of String()) = Function() ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.StartsWith("PI-")).Select(Function(i) i.Text & "|" & i.SubItems(3).Text).ToArray)
        Dim strRows As String() = strPrintable()
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnDialog = Function(dlg)
                                     If TypeOf dlg IsNot frmPrintInvoice Then Return False
                                     ClaimTests.ClickLink(CType(dlg, frmPrintInvoice).lnkPrint)
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub()
                               For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                   objItem.Checked = objItem.Text.StartsWith("PI-")
                               Next
                               ClaimTests.ClickLink(f.lnkPrintSelected)
                           End Sub)
        Dim strPages As String() = ReportTests.Pages(ReportTests.Viewers.Single.ctlViewer)
        Dim strLeft As String() = strPrintable()
        ReportTests.CloseAll()

        Assert.Equal({"PI-1|Acme Manufacturing", "PI-4|Acme Manufacturing"}, strRows)
        Assert.Equal({"Would you like to update the print date on each of these invoices?"}, ClientSession.Messages)
        Assert.Equal(2, strPages.Length)
        Assert.Contains("InvoiceNumber: PI-1", strPages(0))
        Assert.Contains("InvoiceNumber: PI-4", strPages(1))
        Assert.Empty(strLeft)
    End Sub

    <Fact>
    Public Sub CreateChecksMakesNumberedChecksForTheCheckedInvoicesThatPrintChecksListsAndPrints()
        Dim intCarrierID As Integer = PayableTests.NewContact("CARCHK", "Check Run Carrier")
        PayableTests.NewBankAccount("Checks " & intCarrierID)
        AddServerRow("Invoices", "InvoiceID", 94001, "InvoiceType", "Cost", "InvoiceNumber", "CC-1", "InvoiceDateInt", 20240105, "BillAsContactID", intCarrierID,
                     "BillToContactID", 4, "InvoiceAmount", 300D, "InvoiceBalance", 300D)
        AddServerRow("Invoices", "InvoiceID", 94002, "InvoiceType", "Cost", "InvoiceNumber", "CC-2", "InvoiceDateInt", 20240106, "BillAsContactID", intCarrierID,
                     "BillToContactID", 4, "InvoiceAmount", 200D, "InvoiceBalance", 150D)

        Dim f As frmAPCreateTransactions = CType(ClientSession.RunFunction("Manage.Payables.CreateChecks"), frmAPCreateTransactions)
        ClientSession.OnUI(Sub()
                               f.AgentContactID = intCarrierID
                               f.optGroupByOnePerInvoice.Checked = True
                               ClaimTests.ClickLink(f.lnkGetInvoices)
                               For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                   objItem.Checked = True
                               Next
                               f.cboBankAccount.SelectedIndex = f.cboBankAccount.FindStringExact("Checks " & intCarrierID)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray)
        Dim decCheckNumber As Decimal = ClientSession.OnUI(Function() f.tfdecBeginningCheckNumber.Value)
        Dim g As frmAPTransactionBatch = ClientSession.Opened(Of frmAPTransactionBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateChecks)))
        Dim strChecks As String() = ClientSession.OnUI(Function() g.tflvwAPTransactions.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text).ToArray)
        Dim strCreateMessages As String() = ClientSession.Messages.ToArray
        ClientSession.OnUI(Sub() g.Close())

        Dim p As frmAPTransactionFollowUp = CType(ClientSession.RunFunction("Manage.Payables.PrintChecks"), frmAPTransactionFollowUp)
        Dim strListed As Func(Of String()) = Function() ClientSession.OnUI(Function() p.tflvwAPTransactions.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(4).Text = "Check Run Carrier").Select(Function(i) i.SubItems(1).Text & "|" & (i.SubItems(7).Text <> "")).ToArray)
        Dim strToPrint As String() = strListed()
        For Each objAnswer As DialogResult In {DialogResult.Yes, DialogResult.No, DialogResult.Yes}
            ClientSession.Answers.Enqueue(objAnswer)
        Next
        ClientSession.OnUI(Sub()
                               For Each objItem As ListViewItem In p.tflvwAPTransactions.Items
                                   objItem.Checked = objItem.SubItems(4).Text = "Check Run Carrier"
                               Next
                               ClaimTests.ClickLink(p.lnkPrintSelected)
                           End Sub)
        Dim strPages As String() = ReportTests.Pages(ReportTests.Viewers.Single.ctlViewer)
        Dim strPrinted As String() = strListed()
        ReportTests.CloseAll()

        Assert.Equal({"CC-1|Check Run Carrier", "CC-2|Check Run Carrier"}, strRows)
        Assert.Equal(1001D, decCheckNumber)
        Assert.Equal({"You are about to create 2 checks for " & Format(450D, "Currency") & ". Are you sure you want to continue?"}, strCreateMessages)
        Assert.Equal({"1001|Check Run Carrier|" & Format(300D, "Currency"), "1002|Check Run Carrier|" & Format(150D, "Currency")}, strChecks)
        Assert.Equal({"1001|False", "1002|False"}, strToPrint)
        Assert.Equal({"Preview first?", "The checks in this batch already have check numbers.  Would you like to update the check numbers?", "Would you like to update the print date for these checks?"}, ClientSession.Messages)
        Assert.Equal(2, strPages.Length)
        Assert.Contains("PaymentNumber: 1001", strPages(0))
        Assert.Contains("PaymentNumber: 1002", strPages(1))
        Assert.Equal({"1001|True", "1002|True"}, strPrinted)
    End Sub

    ''' <summary>An A/R invoice export of one invoice line as the server holds it, with the accounts, customer and invoice its file is made from.</summary>
    Private Shared Sub AddARInvoiceExport(ByVal intExportID As Integer, ByVal strExportType As String)
        AddServerRow("InvoiceExports", "InvoiceExportID", intExportID, "InvoiceExportBatchID", intExportID, "ContentType", "AR Invoices", "ExportType", strExportType,
                     "ExportStatus", "File Not Created", "CreatedDate", Now)
        AddServerRow("InvoiceExportDetails", "InvoiceExportDetailID", intExportID, "InvoiceExportID", intExportID, "InvoiceID", intExportID, "InvoiceType", "Charge",
                     "InvoiceNumber", "EX-" & intExportID, "DebitAccount", "Accounts Receivable", "CreditAccount", "Freight Income", "Amount", 410.5D, "MemoText", "Linehaul")
        AddServerRow("InvoiceExportCreditAccounts", "InvoiceExportCreditAccountID", intExportID, "InvoiceExportID", intExportID, "CreditAccount", "Freight Income")
        AddServerRow("InvoiceExportDebitAccounts", "InvoiceExportDebitAccountID", intExportID, "InvoiceExportID", intExportID, "DebitAccount", "Accounts Receivable")
        AddServerRow("InvoiceExportCreditDebits", "InvoiceExportCreditDebitID", intExportID, "InvoiceExportID", intExportID, "InvoiceID", intExportID, "DebitAccount", "Accounts Receivable")
        AddServerRow("InvoiceExportContacts", "InvoiceExportContactID", intExportID, "InvoiceExportID", intExportID, "ContactID", 1, "ContactCode", "ACME", "ContactName", "Acme Manufacturing",
                     "BillingAddressIsPhysical", True, "ContactStreet", "100 Main St", "ContactCity", "Chicago", "ContactState", "IL", "ContactZip", "60601", "ContactCountry", "US",
                     "ContactPhone", "312-555-0110", "ContactFax", "", "PaymentTerms", 30)
        AddServerRow("InvoiceExportInvoices", "InvoiceExportInvoiceID", intExportID, "InvoiceExportID", intExportID, "InvoiceID", intExportID, "InvoiceType", "Charge",
                     "InvoiceNumber", "EX-" & intExportID, "InvoiceDate", #2/3/2024#, "BillToContactID", 1, "PaymentTerms", 30)
    End Sub

    <Theory>
    <InlineData("Manage.Payables.Exports.Search", 96001)>
    <InlineData("Manage.Receivables.Exports.Search", 96002)>
    Public Sub TheExportSearchFindsAnExportByItsIDAndOpensIt(ByVal strFunction As String, ByVal intExportID As Integer)
        AddARInvoiceExport(intExportID, "Quickbooks IIF")

        Dim f As frmInvoiceExportSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceExportSearch)
        ClientSession.OnUI(Sub()
                               f.tfdecInvoiceExportID.Value = intExportID
                               ClaimTests.ClickLink(f.lnkFind)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text).ToArray)
        Dim g As frmInvoiceExport = ClientSession.OnUI(Function()
                                                            OpenFirstRow(f.tflvwResults)
                                                            Return Application.OpenForms.OfType(Of frmInvoiceExport).Single
                                                        End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtInvoiceExportID.Text & "|" & g.txtContentType.Text & "|" & g.tflvwDetails.Items(0).Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({intExportID & "|AR Invoices|File Not Created"}, strRows)
        Assert.Equal(intExportID & "|AR Invoices|EX-" & intExportID, strOpened)
    End Sub

    <Fact>
    Public Sub AnInvoiceExportToQuickBooksSendsItsAccountsCustomerAndInvoiceThroughTheRequestProcessorAndMarksItsLinesExported()
        AddARInvoiceExport(96010, "Quickbooks XML")
        Dim strFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "PRILAVEX.Tests.Export." & Process.GetCurrentProcess.Id)
        IO.Directory.CreateDirectory(strFolder)
        ClientSession.Messages.Clear()

        Dim f As frmInvoiceExport = ClientSession.OnUI(Function()
                                                            Dim frmExport As New frmInvoiceExport With {.MdiParent = basMain.pfrmMDIMain}
                                                            frmExport.Show()
                                                            Return frmExport
                                                        End Function)
        Dim strFiles As String() = ClientSession.OnUI(Function() f.CreateFile(96010, strFolder, True))
        Dim strStatus As String = ClientSession.OnUI(Function()
                                                         f.InvoiceExportID = 96010
                                                         Return f.txtExportStatus.Text & "|" & f.tflvwDetails.Items(0).SubItems(7).Text
                                                     End Function)
        ClientSession.OnUI(Sub() f.Close())
        Dim strLog As String = IO.File.ReadAllText(strFiles(0))
        IO.Directory.Delete(strFolder, True)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal("File Created|Successful", strStatus)
        Assert.Contains("<AccountAddRq><AccountAdd><Name>Accounts Receivable</Name>", strLog)
        Assert.Contains("<CustomerAddRs statusCode=""0""", strLog)
        Assert.Contains("<InvoiceAddRs statusCode=""0""", strLog)
        Assert.Contains("<TxnDate>2024-02-03</TxnDate><RefNumber>EX-96010</RefNumber><DueDate>2024-03-04</DueDate>", strLog)
    End Sub

    <Theory>
    <InlineData("Manage.Payables.Exports.Create", "Cost")>
    <InlineData("Manage.Receivables.Exports.Create", "Charge")>
    Public Sub CreateExportsListsTheInvoicesToExportAndTotalsTheCheckedOnes(ByVal strFunction As String, ByVal strType As String)
        AddServerRow("Invoices", "InvoiceID", 97000 + strType.Length, "InvoiceType", strType, "InvoiceNumber", "XP-" & strType, "InvoiceDateInt", 20240210, "BillToContactID", 1, "InvoiceAmount", 123.45D)

        Dim f As frmExportInvoices = CType(ClientSession.RunFunction(strFunction), frmExportInvoices)
        Dim lvw As ctlTFListview = If(strType = "Cost", f.tflvwAPInvoices, f.tflvwARInvoices)
        Dim strTotal As String = ClientSession.OnUI(Function()
                                                        If strType = "Cost" Then f.chkAPInvoices.Checked = True Else f.chkARInvoices.Checked = True
                                                        lvw.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "XP-" & strType).Checked = True
                                                        Return If(strType = "Cost", f.lblSelectedTotalAPInvoices, f.lblSelectedTotalARInvoices).Text
                                                    End Function)
        ClientSession.OnUI(Sub() f.Close())

        Assert.Empty(ClientSession.Messages)
        Assert.Equal(Format(123.45D, "Currency"), strTotal)
    End Sub

    ''' <summary>
    ''' A new load (as the load and audit windows start one) with a pickup at ACME and a dropoff at
    ''' BREWCO, orders A (length 20) and B (length 28, a HAZ accessorial; billed to BREWCO) both
    ''' picked up at the first stop, A also dropped at the second, and one freight bill of the type.
    ''' </summary>
    Private Shared Function LoadWithFreightBill(ByVal strType As String) As BridaLin.ClientObjects.clsLoad
        Dim objLoad As New BridaLin.ClientObjects.clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False)
        objLoad.LoadID = 0
        objLoad.LoadDataRow("LoadTypeID") = 1
        With objLoad.LoadDataSet
            Dim objPickup As DataRow = .Tables("LoadStops").NewRow
            objPickup("LoadStopScreenID") = 1 : objPickup("PickupOrDropoff") = "P" : objPickup("StopContactID") = 1 : objPickup("PickupOrDropoffDateTimeBeginInt") = 20240115
            .Tables("LoadStops").Rows.Add(objPickup)
            Dim objDropoff As DataRow = .Tables("LoadStops").NewRow
            objDropoff("LoadStopScreenID") = 2 : objDropoff("PickupOrDropoff") = "D" : objDropoff("StopContactID") = 3
            .Tables("LoadStops").Rows.Add(objDropoff)
            For Each objOrder As Object() In {New Object() {1, 20D, 0, "PPD"}, New Object() {2, 28D, 3, "COL"}}
                Dim objRow As DataRow = .Tables("LoadOrders").NewRow
                objRow("LoadOrderScreenID") = objOrder(0) : objRow("TotalLength") = objOrder(1) : objRow("OrderContactID") = 1 : objRow("BillToContactID") = objOrder(2) : objRow("MethodOfPayment") = objOrder(3) : objRow("IsHazMat") = False
                .Tables("LoadOrders").Rows.Add(objRow)
            Next
            Dim objHaz As DataRow = .Tables("LoadOrderAccessorials").NewRow
            objHaz("LoadOrderScreenID") = 2 : objHaz("ChargeCode") = "HAZ"
            .Tables("LoadOrderAccessorials").Rows.Add(objHaz)
            For Each objStopOrder As Integer() In {New Integer() {1, 1, 1}, New Integer() {2, 1, 2}, New Integer() {3, 2, 1}}
                Dim objRow As DataRow = .Tables("LoadStopOrders").NewRow
                objRow("LoadStopOrderScreenID") = objStopOrder(0) : objRow("LoadStopScreenID") = objStopOrder(1) : objRow("LoadOrderScreenID") = objStopOrder(2)
                .Tables("LoadStopOrders").Rows.Add(objRow)
            Next
            Dim objInvoice As DataRow = .Tables("LoadInvoices").NewRow
            objInvoice("LoadInvoiceType") = strType : objInvoice("FirstPickupLoadStopScreenID") = 1 : objInvoice("LastDropoffLoadStopScreenID") = 2 : objInvoice("MethodOfPayment") = "PPD"
            .Tables("LoadInvoices").Rows.Add(objInvoice)
            If strType = "Cost" Then
                For Each intStop As Integer In {1, 2}
                    Dim objRow As DataRow = .Tables("LoadInvoiceStops").NewRow
                    objRow("LoadInvoiceScreenID") = objInvoice("LoadInvoiceScreenID") : objRow("LoadStopScreenID") = intStop
                    .Tables("LoadInvoiceStops").Rows.Add(objRow)
                Next
            Else
                For Each intOrder As Integer In {2, 1}
                    Dim objRow As DataRow = .Tables("LoadInvoiceOrders").NewRow
                    objRow("LoadInvoiceScreenID") = objInvoice("LoadInvoiceScreenID") : objRow("LoadOrderScreenID") = intOrder
                    .Tables("LoadInvoiceOrders").Rows.Add(objRow)
                Next
            End If
            objLoad.SetCurrentLoadInvoice(CInt(objInvoice("LoadInvoiceScreenID")))
        End With
        Return objLoad
    End Function

    <Fact>
    Public Sub ACarrierFreightBillTakesItsLongestStopItsOrdersHazardAndTheBillToContactsOfItsFirstOrderAndStops()
        ClientSession.Start()
        Dim objBill As BridaLin.ClientObjects.clsLoadInvoice = LoadWithFreightBill("Cost").CurrentLoadInvoice

        Assert.Equal(48D, objBill.MaxStopLength)
        Assert.Equal({1, 2}, objBill.LoadOrderScreenIDs.Cast(Of Integer).ToArray)
        Assert.True(objBill.IsHazMat)
        Assert.Equal({"HAZ"}, objBill.Accessorials)
        Assert.Equal(1, objBill.OriginLoadStopScreenID)
        Assert.Equal(2, objBill.DestinationLoadStopScreenID)
        Assert.Equal(20240115, objBill.PickupRequestedDateInt)
        Assert.Equal("1|ACME|PPD", objBill.CustomerBillToContactID & "|" & objBill.CustomerBillToContactCode & "|" & objBill.CustomerMethodOfPayment)
        Assert.Equal("1|ACME|3|BREWCO", objBill.PPDBillToContactID & "|" & objBill.PPDBillToContactCode & "|" & objBill.COLBillToContactID & "|" & objBill.COLBillToContactCode)
    End Sub

    <Fact>
    Public Sub ACustomerFreightBillAddsUpItsOrdersLengthsAndBillsTheFirstOrdersBillToContact()
        ClientSession.Start()
        Dim objBill As BridaLin.ClientObjects.clsLoadInvoice = LoadWithFreightBill("Charge").CurrentLoadInvoice

        Assert.Equal(48D, objBill.MaxStopLength)
        Assert.Equal({2, 1}, objBill.LoadOrderScreenIDs.Cast(Of Integer).ToArray)
        Assert.True(objBill.IsHazMat)
        Assert.Equal("3|BREWCO|COL", objBill.CustomerBillToContactID & "|" & objBill.CustomerBillToContactCode & "|" & objBill.CustomerMethodOfPayment)
    End Sub

End Class
