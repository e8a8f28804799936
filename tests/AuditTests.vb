Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class AuditTests

    ''' <summary>Types a contact code into a box and leaves it.</summary>
    Friend Shared Sub LeaveWithCode(ByVal txt As Control, ByVal strCode As String)
        ' The text is set first and the protected Control.OnLeave is then called through
        ' reflection, so every handler of the box's Leave event runs as if focus had left, even
        ' though the box never had focus. MethodInfo.Invoke on this virtual method dispatches to
        ' the box's own override, if it has one.
        txt.Text = strCode
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {EventArgs.Empty})
    End Sub

    ''' <summary>Enters a new audit of a carrier freight bill (ACME billed, FASTCAR hauling) and saves it through File.Save.</summary>
    Friend Shared Sub SaveNewAudit(ByVal strPRO As String, ByVal strOrderNumber As String)
        ' CType throws InvalidCastException if the function opens anything other than an audit
        ' window. The steps run in the order a user would take: order contact, method of payment,
        ' bill-to, agent, PRO and order number. The first test pins the exact messages this
        ' sequence produces, so reordering or adding steps here changes that expectation.
        Dim f As frmAuditInvoice = CType(ClientSession.RunFunction("Manage.Audits.New"), frmAuditInvoice)
        ClientSession.OnUI(Sub()
                               LeaveWithCode(f.txtOrderContactCode, "ACME")
                               f.cboMethodOfPayment.Text = "3P"
                               LeaveWithCode(f.txtBillToContactCode, "ACME")
                               LeaveWithCode(f.txtAgentContactCode, "FASTCAR")
                               f.txtPRONumber.Text = strPRO
                               f.txtOrderNumber.Text = strOrderNumber
                               basMain.pfrmMDIMain.RunApplicationFunction("File.Save")
                               ' Closing the form here leaves no audit window open, which lets
                               ' callers later find the reopened audit with OfType(...).Single.
                               f.Close()
                           End Sub)
    End Sub

    ''' <summary>Searches the audits by PRO number on the audit search's results tab; the search window and its rows.</summary>
    Friend Shared Function SearchAudits(ByVal strPRO As String) As frmLoadInvoiceSearch
        Dim f As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Audits.Search"), frmLoadInvoiceSearch)
        ' The option and PRO filters are set before the tab changes to the results tab. Callers
        ' read f.tflvwInvoices only after this returns.
        ClientSession.OnUI(Sub()
                               f.optAuditedAP.Checked = True
                               f.txtPRONumber.Text = strPRO
                               f.tabMain.SelectedTab = f.pagResults
                           End Sub)
        Return f
    End Function

    <Fact>
    Public Sub AnAuditOfANewCarrierFreightBillIsSavedThroughFileSaveAndComesBackOnReopeningWithTheAdjustmentReasonsInItsDetails()
        SaveNewAudit("AUD-PRO-1", "ORD-AUD-1")
        ' The messages are copied at once because the list is cleared further down, before the
        ' details link is clicked.
        Dim strMessages As String() = ClientSession.Messages.ToArray

        Dim f As frmLoadInvoiceSearch = SearchAudits("AUD-PRO-1")
        Dim g As frmAuditInvoice = ClientSession.OnUI(Function()
                                                           InvoiceTests.OpenFirstRow(f.tflvwInvoices)
                                                           ' Single throws when no audit window is open or when
                                                           ' more than one is open. It succeeds only because
                                                           ' SaveNewAudit closed its own window.
                                                           Return Application.OpenForms.OfType(Of frmAuditInvoice).Single
                                                       End Function)
        ' The fields are joined with "|" into one string so that one assertion checks them all.
        ' g.Text is the window caption, expected to be "Audit - Carrier Freight Bill".
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtPRONumber.Text & "|" & g.txtOrderNumber.Text & "|" & g.txtBillToContactCode.Text & "|" & g.txtAgentContactCode.Text & "|" & g.cboMethodOfPayment.Text & "|" & g.Text)
        ' Clearing the messages here makes the later snapshot hold only what opening the details
        ' produced.
        ClientSession.Messages.Clear()
        Dim strReasons As String = Nothing
        ' The handler returns False for any dialog that is not frmAuditDetails. For the details
        ' dialog, it reads the reason list of the first adjustment control, then cancels the
        ' dialog.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmDetails As frmAuditDetails = TryCast(dlg, frmAuditDetails)
                                     If frmDetails Is Nothing Then Return False
                                     ' First throws if the details panel holds no
                                     ' ctlTFInvoiceAdjustment.
                                     Dim cboReason As ComboBox = frmDetails.panAdjustments.Controls.OfType(Of ctlTFInvoiceAdjustment).First.cboAdjustmentReason
                                     ' GetItemText gives each item's shown text. The expected
                                     ' result begins with a comma because the first item's text is
                                     ' empty: "", "Negotiated Pricing", ... joins to ",Negotiated
                                     ' Pricing,...".
                                     strReasons = String.Join(",", cboReason.Items.Cast(Of Object).Select(Function(i) cboReason.GetItemText(i)))
                                     ClaimTests.ClickLink(frmDetails.lnkCancel)
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(g.lnkViewAuditDetails))
        Dim strDetailsMessages As String() = ClientSession.Messages.ToArray
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        ' The order is exact. Two prompts come from SaveNewAudit's entries and save, and the last
        ' two are recorded before the snapshot, which is taken after that helper closes its
        ' window.
        Assert.Equal({"Update origin to requested by contact?", "Audit saved. Would you like to create another?", "Update origin to requested by contact?", "Abandon changes?"}, strMessages)
        Assert.Equal("AUD-PRO-1|ORD-AUD-1|ACME|FASTCAR|3P|Audit - Carrier Freight Bill", strOpened)
        Assert.Empty(strDetailsMessages)
        Assert.Equal(",Negotiated Pricing,Rate Discrepancy,Duplicate Billing,Accessorial Not Authorized", strReasons)
    End Sub

    <Fact>
    Public Sub TheFreightBillSearchFindsAFreightBillByItsPRONumberAndOpensIt()
        ' An audit's freight bill is of no subscriber load: the loads' freight bill search leaves it out.
        SaveNewAudit("FB-PRO-7", "ORD-FB-7")
        ' The content load is expected to have exactly one charge. Single throws otherwise, and
        ' its PRO is used as the second search term.
        Dim frmLoad As frmLoad = LoadTests.OpenLoad(LoadTests.ContentLoad("Bryan"))
        Dim strPRO As String = LoadTests.Column(frmLoad.tflvwCharges, "PRONumber").Single
        ClientSession.OnUI(Sub() frmLoad.Close())

        Dim f As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Loads.SearchLoadInvoices"), frmLoadInvoiceSearch)
        Dim strRows As New List(Of String)
        ' The same window runs two searches. The audit's PRO uses the unaudited brokerage AP
        ' option, and the load's PRO uses the AR option. In VB, strSearch = strPRO here is a
        ' comparison giving a Boolean, not an assignment.
        For Each strSearch As String In {"FB-PRO-7", strPRO}
            ClientSession.OnUI(Sub()
                                   ' Going back to the filters tab before changing them, then to
                                   ' the results tab, repeats the switch for the second search.
                                   f.tabMain.SelectedTab = f.pagFilters
                                   f.optUnauditedBrokerageAR.Checked = strSearch = strPRO
                                   f.optUnauditedBrokerageAP.Checked = strSearch <> strPRO
                                   f.txtPRONumber.Text = strSearch
                                   f.tabMain.SelectedTab = f.pagResults
                               End Sub)
            ' Each row is recorded as its text and sub-item 4. The rows of both searches are
            ' gathered into one list.
            strRows.AddRange(ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(4).Text).ToArray))
        Next
        Dim g As frmLoadInvoice = ClientSession.OnUI(Function()
                                                          ' After the loop the list shows the second search,
                                                          ' so the first row opened is the load's customer
                                                          ' freight bill.
                                                          InvoiceTests.OpenFirstRow(f.tflvwInvoices)
                                                          Return Application.OpenForms.OfType(Of frmLoadInvoice).Single
                                                      End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtPRONumber.Text & "|" & g.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        ' Exactly one row in total is expected: the audit's freight bill yields none, and the
        ' load's bill yields one, with "Acme Manufacturing" in column 4.
        Assert.Equal({strPRO & "|Acme Manufacturing"}, strRows)
        Assert.Equal(strPRO & "|Customer Freight Bill - Open", strOpened)
    End Sub

    ''' <summary>Puts an audit of a FASTCAR freight bill billed to ACME into the server, priced as the audit engine leaves it (pay amount = carrier amount).</summary>
    Private Shared Sub AddPricedAudit(ByVal intID As Integer, ByVal strPRO As String, ByVal decPayAmount As Decimal)
        ' AddServerRow takes a table name followed by alternating column names and values. The
        ' invoice is a Cost bill of FASTCAR (contact 2) billed to ACME (contact 1), with invoice
        ' and closeout amounts both equal to the pay amount.
        InvoiceTests.AddServerRow("LoadInvoices", "LoadInvoiceID", intID, "LoadInvoiceType", "Cost", "PRONumber", strPRO, "BillToContactID", 1, "BillToContactCode", "ACME", "AgentContactID", 2, "AgentContactCode", "FASTCAR", "LoadInvoiceAmount", decPayAmount, "CloseoutAmount", decPayAmount, "InvoiceStatus", "Open")
        ' One ID keys both the audit and its invoice, so each caller passes an ID no other test
        ' uses.
        InvoiceTests.AddServerRow("Audits", "AuditID", intID, "LoadInvoiceID", intID, "PayAmount", decPayAmount, "CarrierAmount", decPayAmount)
    End Sub

    ''' <summary>The rows of a list, the given columns of each joined by "|".</summary>
    Private Shared Function Rows(ByVal lvw As ListView, ByVal ParamArray intColumns() As Integer) As String()
        ' Runs on the UI thread. For each row, the sub-items at the given indexes are joined, and
        ' index 0 is the row's own text. For example, columns 0 and 3 of a row "A","x","y","z"
        ' give "A|z". An index past the row's sub-items throws ArgumentOutOfRangeException.
        Return ClientSession.OnUI(Function() lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", intColumns.Select(Function(c) i.SubItems(c).Text))).ToArray)
    End Function

    <Fact>
    Public Sub CreateBatchesMakesAPaymentBatchOfTheCheckedAuditsOfACarrierAndOpensIt()
        ' One audit is saved through the window and one is priced at 400. The saved one shows a
        ' pay amount of 0, as the assertions expect.
        SaveNewAudit("BAT-PRO-1", "ORD-BAT-1")
        AddPricedAudit(97001, "BAT-PRO-2", 400D)

        Dim f As frmCreateAuditBatches = CType(ClientSession.RunFunction("Manage.Audits.Batches.CreateBatches"), frmCreateAuditBatches)
        ClientSession.OnUI(Sub()
                               LeaveWithCode(f.txtBillToCode, "ACME")
                               ClaimTests.ClickLink(f.lnkGetAudits)
                               For Each objItem As ListViewItem In f.tflvwResults.Items
                                   ' Other ACME audits may be listed too. Only this test's
                                   ' BAT-PRO- rows are checked, so only they are batched.
                                   objItem.Checked = objItem.Text.StartsWith("BAT-PRO-")
                               Next
                           End Sub)
        Dim strChecked As String() = ClientSession.OnUI(Function() f.tflvwResults.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text).ToArray)
        ' The expected totals are 2 audits in 1 batch, both with ACME and FASTCAR, and a pay total
        ' of 0 + 400 = 400.
        Dim strTotals As String = ClientSession.OnUI(Function() f.tfdecTotalAudits.Value & "|" & f.tfdecTotalBatches.Value & "|" & f.txtTotalPayAmount.Text)
        Dim g As frmAuditBatch = ClientSession.Opened(Of frmAuditBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateBatches)))
        ' The batch and group IDs come from the server, so they are checked only as positive
        ' integers.
        Dim strBatch As String = ClientSession.OnUI(Function() g.tfdecAuditBatchID.Value & "|" & g.tfdecAuditBatchGroupID.Value & "|" & g.txtBillToName.Text & "|" & g.txtAgentName.Text & "|" & g.tfdecTotalAudits.Value & "|" & g.txtTotalPayAmount.Text)
        Dim strAudits As String() = Rows(g.tflvwResults, 0, 3, 4, 5)
        ' Getting the audits again after the batch is created shows that batched audits are no
        ' longer offered.
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkGetAudits))
        Dim strLeft As String() = Rows(f.tflvwResults, 0)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        ' Format(..., "Currency") follows the current culture, so the expectations match whatever
        ' culture the run uses. OrderBy removes any dependence on row order.
        Assert.Equal({"BAT-PRO-1|ACME|FASTCAR|" & Format(0D, "Currency"), "BAT-PRO-2|ACME|FASTCAR|" & Format(400D, "Currency")}, strChecked.OrderBy(Function(r) r))
        Assert.Equal("2|1|" & Format(400D, "Currency"), strTotals)
        ' Regex.Escape keeps the currency symbol and separators of the formatted amount from
        ' acting as pattern characters.
        Assert.Matches("^[1-9][0-9]*\|[1-9][0-9]*\|Acme Manufacturing\|Fast Carriers Inc\.\|2\|" & Text.RegularExpressions.Regex.Escape(Format(400D, "Currency")) & "$", strBatch)
        Assert.Equal({"BAT-PRO-1|FASTCAR|" & Format(0D, "Currency") & "|" & Format(0D, "Currency"), "BAT-PRO-2|FASTCAR|" & Format(400D, "Currency") & "|" & Format(400D, "Currency")}, strAudits.OrderBy(Function(r) r))
        Assert.DoesNotContain(strLeft, Function(r) r.StartsWith("BAT-PRO-"))
    End Sub

    <Fact>
    Public Sub CreateBatchesBatchesTheFoundAuditsUnderTheBillToTheyWereFoundForAfterTheCodeIsChanged()
        AddPricedAudit(97031, "CBT-PRO-1", 300D)

        Dim f As frmCreateAuditBatches = CType(ClientSession.RunFunction("Manage.Audits.Batches.CreateBatches"), frmCreateAuditBatches)
        ClientSession.OnUI(Sub()
                               LeaveWithCode(f.txtBillToCode, "ACME")
                               ClaimTests.ClickLink(f.lnkGetAudits)
                               For Each objItem As ListViewItem In f.tflvwResults.Items
                                   ' The rows are checked under ACME, then the code is changed to
                                   ' BREWCO before the batch is created. The batch is still
                                   ' expected to carry the bill-to the audits were found for.
                                   objItem.Checked = objItem.Text = "CBT-PRO-1"
                               Next
                               LeaveWithCode(f.txtBillToCode, "BREWCO")
                           End Sub)
        Dim g As frmAuditBatch = ClientSession.Opened(Of frmAuditBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateBatches)))
        Dim strBillTo As String = ClientSession.OnUI(Function() g.txtBillToName.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal("Acme Manufacturing", strBillTo)
    End Sub

    <Fact>
    Public Sub TheBatchGroupSearchShowsAGroupsAmountsAndCountsOpensItAndItsBatchAndPrintsIt()
        AddPricedAudit(97011, "SBG-PRO-1", 1000D)
        AddPricedAudit(97012, "SBG-PRO-2", 500D)
        ' The group is made directly through the server's IAudits service from the two audit IDs,
        ' without using a window, and the call returns its ID.
        Dim intGroupID As Integer = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IAudits)), BridaLin.IAudits).CreateAuditBatchGroup(basMain.pRequestSettings, 1, 1, 1, {97011, 97012}, "admin")

        Dim f As frmSearchAuditBatchGroups = CType(ClientSession.RunFunction("Manage.Audits.Batches.SearchBatchGroups"), frmSearchAuditBatchGroups)
        ClientSession.OnUI(Sub()
                               f.tfdecAuditBatchGroupID.Value = intGroupID
                               ClaimTests.ClickLink(f.lnkSearch)
                           End Sub)
        ' The one expected row holds the group ID, the bill-to, both totals of 1000 + 500 = 1500,
        ' then 1 batch and 2 audits.
        Dim strRows As String() = Rows(f.tflvwResults, 0, 1, 2, 3, 4, 5)
        ' Not Closed Out Only: listed until its bills are closed out, then left out.
        Dim Unclosed = Function() ClientSession.OnUI(Function()
                                                          f.chkNotClosedOutOnly.Checked = True
                                                          ClaimTests.ClickLink(f.lnkSearch)
                                                          f.chkNotClosedOutOnly.Checked = False
                                                          Return f.tflvwResults.Items.Count
                                                      End Function)
        Dim intBeforeCloseOut As Integer = Unclosed()
        ' Closing out both invoices through the IInvoices service turns the unclosed count from 1
        ' to 0.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices).CreateInvoiceBatch(basMain.pRequestSettings, 1, 1, "Cost", 20240501, {97011, 97012}, True, "SBG-1", "admin")
        Dim intAfterCloseOut As Integer = Unclosed()
        ' Searching again without the filter lists the now closed-out group, so its first row can
        ' be opened.
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkSearch))
        Dim g As frmAuditBatchGroup = ClientSession.Opened(Of frmAuditBatchGroup)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(f.tflvwResults)))
        ' The closed-out box is checked only for being non-empty, which gives "True" after the
        ' close-out.
        Dim strGroup As String = ClientSession.OnUI(Function() g.tfdecAuditBatchGroupID.Value & "|" & g.txtBillToName.Text & "|" & g.tfdecTotalAuditBatches.Value & "|" & g.txtTotalPayAmount.Text & "|" & (g.txtClosedOut.Text <> ""))
        Dim strBatches As String() = Rows(g.tflvwResults, 1, 2, 3, 4, 5)
        Dim h As frmAuditBatch = ClientSession.Opened(Of frmAuditBatch)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(g.tflvwResults)))
        Dim strAudits As String() = Rows(h.tflvwResults, 0, 5)
        ClientSession.OnUI(Sub()
                               h.Close()
                               ' The group window is activated before File.Print, and the printed
                               ' page is expected to start with "Payment Batch Group".
                               g.Activate()
                           End Sub)
        Dim r As frmRptBase = CType(ClientSession.RunFunction("File.Print"), frmRptBase)
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(r.lnkPrint))
        ' Single throws unless exactly one report viewer is open.
        Dim strPages As String() = ReportTests.Pages(ReportTests.Viewers.Single.ctlViewer)
        ReportTests.CloseAll()

        Assert.Empty(ClientSession.Messages)
        Dim strTotal As String = Format(1500D, "Currency")
        Assert.Equal({intGroupID & "|Acme Manufacturing|" & strTotal & "|" & strTotal & "|1|2"}, strRows)
        Assert.Equal({1, 0}, {intBeforeCloseOut, intAfterCloseOut})
        Assert.Equal(intGroupID & "|Acme Manufacturing|1|" & strTotal & "|True", strGroup)
        Assert.Equal({"ACME|FASTCAR|" & strTotal & "|" & strTotal & "|2"}, strBatches)
        Assert.Equal({"SBG-PRO-1|" & Format(1000D, "Currency"), "SBG-PRO-2|" & Format(500D, "Currency")}, strAudits.OrderBy(Function(a) a))
        Assert.StartsWith("Payment Batch Group", Assert.Single(strPages))
        Assert.Contains("AuditBatches: AuditBatchID: ", strPages(0))
        Assert.Contains("TotalPayAmount: 1500", strPages(0))
    End Sub

    <Fact>
    Public Sub TheTotalPayOfABatchGroupAndOfItsBatchAddsUpThePayAmountsNotTheCollectAmounts()
        ' Collected from the bill-to: 450.00; paid to the carrier: 400.00.
        InvoiceTests.AddServerRow("LoadInvoices", "LoadInvoiceID", 97021, "LoadInvoiceType", "Cost", "PRONumber", "TPA-PRO-1", "BillToContactID", 1, "BillToContactCode", "ACME", "AgentContactID", 2, "AgentContactCode", "FASTCAR", "LoadInvoiceAmount", 400D, "CloseoutAmount", 400D, "InvoiceStatus", "Open")
        ' DisplayPayAmount is 450 and PayAmount is 400. Both totals are expected to be 400, so
        ' they must sum PayAmount.
        InvoiceTests.AddServerRow("Audits", "AuditID", 97021, "LoadInvoiceID", 97021, "PayAmount", 400D, "CarrierAmount", 400D, "DisplayPayAmount", 450D)
        Dim intGroupID As Integer = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IAudits)), BridaLin.IAudits).CreateAuditBatchGroup(basMain.pRequestSettings, 1, 1, 1, {97021}, "admin")

        Dim f As frmSearchAuditBatchGroups = CType(ClientSession.RunFunction("Manage.Audits.Batches.SearchBatchGroups"), frmSearchAuditBatchGroups)
        ClientSession.OnUI(Sub()
                               f.tfdecAuditBatchGroupID.Value = intGroupID
                               ClaimTests.ClickLink(f.lnkSearch)
                           End Sub)
        Dim g As frmAuditBatchGroup = ClientSession.Opened(Of frmAuditBatchGroup)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(f.tflvwResults)))
        ' The batch is opened from the group window, and both windows stay open so their totals
        ' are read in one call.
        Dim h As frmAuditBatch = ClientSession.Opened(Of frmAuditBatch)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(g.tflvwResults)))
        Dim strTotals As String = ClientSession.OnUI(Function() g.txtTotalPayAmount.Text & "|" & h.txtTotalPayAmount.Text)
        ClientSession.OnUI(Sub()
                               h.Close()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Equal(Format(400D, "Currency") & "|" & Format(400D, "Currency"), strTotals)
    End Sub

    <Fact>
    Public Sub ReconcileAuditsOpensWithItsResultColumnsAndSaysItsSearchIsToCome()
        Dim f As frmReconcileAudits = CType(ClientSession.RunFunction("Manage.Audits.Reconcile"), frmReconcileAudits)
        ClientSession.OnUI(Sub()
                               ' The group ID is filled in before the tab changes. The results
                               ' list is expected to have 12 columns, and exactly one message,
                               ' "Feature Coming Soon!", is expected.
                               f.tfdecAuditBatchGroupID.Value = 5
                               f.tabMain.SelectedTab = f.pagResults
                           End Sub)
        Dim intColumns As Integer = ClientSession.OnUI(Function() f.tflvwResults.Columns.Count)
        ClientSession.OnUI(Sub() f.Close())

        Assert.Equal(12, intColumns)
        Assert.Equal({"Feature Coming Soon!"}, ClientSession.Messages)
    End Sub

    <Theory>
    <InlineData("lnkAllocateCosts")>
    <InlineData("lnkViewAuditDetails")>
    <InlineData("lnkOtherFreightBills")>
    <InlineData("File.Save")>
    Public Sub AnsweringNoToTheServiceModeQuestionStopsTheStepAndLosesNoEditOfTheAudit(ByVal strStep As String)
        ' The step name's length keeps each case's data apart: lengths 16, 19, 20 and 9 give PROs
        ' SVM-PRO-16, -19, -20 and -9. They give row IDs 98640, 98940, 99040 and 97940.
        Dim strPRO As String = "SVM-PRO-" & strStep.Length
        SaveNewAudit(strPRO, "ORD-" & strPRO)
        Dim f As frmLoadInvoiceSearch = SearchAudits(strPRO)
        ' The audit's load also has a customer freight bill.
        InvoiceTests.AddServerRow("LoadInvoices", "LoadInvoiceID", 97040 + strStep.Length * 100, "LoadID", ClientSession.OnUI(Function() f.tflvwInvoices.GetItem(CStr(f.tflvwInvoices.Items(0).Tag))("LoadID")), "LoadInvoiceType", "Charge", "PRONumber", strPRO & "R", "BillToContactID", 1, "InvoiceStatus", "Open")
        Dim g As frmAuditInvoice = ClientSession.Opened(Of frmAuditInvoice)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(f.tflvwInvoices)))
        ' A dialog that opens all the same is cancelled.
        ClientSession.OnDialog = Function(dlg)
                                     ClaimTests.ClickLink(CType(dlg.Controls.Find("lnkCancel", True)(0), LinkLabel))
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub()
                               LeaveWithCode(g.txtOrderContactCode, "BREWCO")
                               g.tfdecBillableMileage.Value = 321D
                               ' The service mode always changes: index 1 becomes 2, and any other
                               ' index becomes 1.
                               g.cboServiceMode.SelectedIndex = If(g.cboServiceMode.SelectedIndex = 1, 2, 1)
                               ' The No answer is queued before the step runs, so it answers the
                               ' first question the step asks.
                               ClientSession.Answers.Enqueue(DialogResult.No)
                               If strStep = "File.Save" Then
                                   basMain.pfrmMDIMain.RunApplicationFunction(strStep)
                               ElseIf strStep = "lnkOtherFreightBills" Then
                                   ' This link's step is reached through the first item of its
                                   ' context menu, not by clicking the link.
                                   g.lnkOtherFreightBills.ContextMenu.MenuItems(0).PerformClick()
                               Else
                                   ClaimTests.ClickLink(CType(g.Controls.Find(strStep, True)(0), LinkLabel))
                               End If
                               ' With the dialog handler removed and Yes queued, the save answers
                               ' the question positively. Reopening then shows whether the earlier
                               ' edits survived the No.
                               ClientSession.OnDialog = Nothing
                               ClientSession.Answers.Enqueue(DialogResult.Yes)
                               basMain.pfrmMDIMain.RunApplicationFunction("File.Save")
                               g.Close()
                           End Sub)
        Dim h As frmAuditInvoice = ClientSession.Opened(Of frmAuditInvoice)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(f.tflvwInvoices)))
        ' The mileage is formatted with "0", so 321D reads "321".
        Dim strSaved As String = ClientSession.OnUI(Function() h.txtOrderContactCode.Text & "|" & h.tfdecBillableMileage.Value.ToString("0"))
        ClientSession.OnUI(Sub()
                               h.Close()
                               f.Close()
                           End Sub)

        Assert.Equal("BREWCO|321", strSaved)
    End Sub

End Class
