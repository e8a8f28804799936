Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Tests in the xUnit collection "Client" run one after another rather than in parallel, which
''' keeps them from interfering through the shared static state of ClientSession and basMain.
''' </summary>
<Collection("Client")>
Public Class ReceivableTests

    ''' <summary>
    ''' Two invoices of the type (Charge: to the customer; Cost: from the carrier), numbered strPRO &amp; "1"
    ''' and strPRO &amp; "2", closed out (as frmCreateInvoices does) of one freight bill each of two loads
    ''' (charges strPRO &amp; "1" and "2" of 250.00 + 50.00 fuel and 150.00 + 50.00, costs strPRO &amp; "1C"
    ''' and "2C" of 300.00 and 200.00); their IDs.
    ''' </summary>
    Friend Shared Function TwoInvoices(ByVal strPRO As String, ByVal strType As String, ByVal intCustomerID As Integer, ByVal intCarrierID As Integer) As Integer()
        ' Holds one freight-bill ID per load, in load order, so the batch below covers exactly the
        ' two bills of the requested type.
        Dim intBillIDs As New List(Of Integer)
        For Each intLoad As Integer In {1, 2}
            ' SaveLoadWithBills returns the load's ID, not a bill ID, so the bills are looked up
            ' by re-reading the load.
            Dim intLoadID As Integer = InvoiceTests.SaveLoadWithBills(strPRO & intLoad, intCustomerID, If(intLoad = 1, 250D, 150D), intCarrierID, If(intLoad = 1, 300D, 200D))
            ' Reading the load back from the server gives its LoadInvoices table, which lists the
            ' bills that were just saved.
            Dim objLoad As DataSet = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ILoads)), BridaLin.ILoads).GetLoad(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intLoadID, False)
            ' Select returns every bill whose LoadInvoiceType equals strType, and (0) takes the
            ' first; if a load has no bill of that type, the array is empty and the index throws.
            intBillIDs.Add(CInt(objLoad.Tables("LoadInvoices").Select("LoadInvoiceType = '" & strType & "'")(0)("LoadInvoiceID")))
        Next
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        ' One batch is created for both bills, and its ID is taken from the first row of the first
        ' table in the returned DataSet.
        Dim intBatchID As Integer = CInt(objInvoices.CreateInvoiceBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, strType, basMain.ConvertDateToInteger(Today), intBillIDs.ToArray, False, strPRO & "1", "admin").Tables(0).Rows(0)("InvoiceBatchID"))
        ' Reading the batch back lists the invoices it produced; sorting the IDs in ascending
        ' order gives callers a fixed order, whatever order the server returns the rows in.
        Return objInvoices.GetInvoiceBatch(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intBatchID, True, "admin").Tables("Invoices").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("InvoiceID"))).OrderBy(Function(i) i).ToArray
    End Function

    ''' <summary>Answers the apply dialog (frmInvoiceTransactionDetail) with the shares it proposes, as the user saves it.</summary>
    Friend Shared Function SaveApplyDialog(ByVal dlg As Form) As Boolean
        ' Any other dialog is left untouched, and False reports that this handler did not answer
        ' it.
        If Not TypeOf dlg Is frmInvoiceTransactionDetail Then Return False
        ' Saving without editing keeps the shares the dialog proposed.
        ClaimTests.ClickLink(CType(dlg, frmInvoiceTransactionDetail).lnkSave)
        Return True
    End Function

    ''' <summary>
    ''' Worked numbers: the two charge invoices total 300 (250 + 50 fuel) and 200 (150 + 50).
    ''' Applying 450 of a 600 receipt pays the first invoice in full and 150 of the second. The
    ''' receipt then shows 450 applied and 150 remaining, and only the second invoice stays listed,
    ''' with a total of 200 and a balance of 50.
    ''' </summary>
    <Fact>
    Public Sub AReceiptAppliedToTwoInvoicesLowersTheirBalancesAndItsRemainingAmount()
        Dim intCustomerID As Integer = PayableTests.NewContact("CUSTREC", "Receipt Customer")
        PayableTests.NewBankAccount("Deposits")
        ' Carrier ID 2 feeds only the cost side of the loads, which this test does not examine.
        TwoInvoices("RCA" & intCustomerID & "-", "Charge", intCustomerID, 2)

        Dim f As frmARTransactions = CType(ClientSession.RunFunction("Manage.Receivables.EnterReceipts"), frmARTransactions)
        ' Every control access runs through ClientSession.OnUI so that it happens on the UI
        ' thread.
        ClientSession.OnUI(Sub()
                               PayableTests.EnterCode(f.txtBillToCode, "CUSTREC")
                               ' lnkAddTransaction is clicked once before the receipt fields are
                               ' filled and once after; the test then expects exactly one receipt
                               ' row for the customer.
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                               f.cboReceiptType.Text = "Check"
                               f.txtReceiptNumber.Text = "CHK-778"
                               f.datReceiptDate.Value = #5/6/2024#
                               f.tfdecReceiptAmount.Value = 600D
                               ' FindStringExact returns -1 when no item matches, which leaves no
                               ' account selected; the final assert on strAccount would catch
                               ' that.
                               f.cboBankAccount.SelectedIndex = f.cboBankAccount.FindStringExact("Deposits")
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                           End Sub)
        ' The handler is set before lnkApplyFunds is clicked, so the apply dialog that click opens
        ' is saved with its proposed shares.
        ClientSession.OnDialog = AddressOf SaveApplyDialog
        ClientSession.OnUI(Sub()
                               ' Selecting every listed invoice lets the 450 be spread over both
                               ' of them.
                               For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                   objItem.Selected = True
                               Next
                               f.tfdecAmountToApply.Value = 450D
                               ClaimTests.ClickLink(f.lnkApplyFunds)
                               ' Closing the form and opening a new one makes the checks below
                               ' read the saved state rather than the first form's in-memory
                               ' state.
                               f.Close()
                           End Sub)

        Dim g As frmARTransactions = CType(ClientSession.RunFunction("Manage.Receivables.EnterReceipts"), frmARTransactions)
        ClientSession.OnUI(Sub() PayableTests.EnterCode(g.txtBillToCode, "CUSTREC"))
        ' Columns 1, 2, 4, 5 and 6 are joined with "/", which gives "Check/CHK-778/600/450/150"
        ' (amounts in currency format) for the one receipt.
        Dim strRows As String() = ClientSession.OnUI(Function() g.tflvwTransactions.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("/", {1, 2, 4, 5, 6}.Select(Function(c) i.SubItems(c).Text))).ToArray)
        ' Subitems 3 and 4 of each invoice still open are its total and its balance.
        Dim strInvoices As String() = ClientSession.OnUI(Function() g.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text & "/" & i.SubItems(4).Text).ToArray)
        Dim strAccount As String = ClientSession.OnUI(Function() g.cboBankAccount.Text)
        ClientSession.OnUI(Sub() g.Close())

        ' Messages stays empty only if no message was shown during the whole run.
        Assert.Empty(ClientSession.Messages)
        ' Format with "Currency" uses the current culture, matching the text the list displays.
        Assert.Equal({"Check/CHK-778/" & String.Join("/", {600D, 450D, 150D}.Select(Function(d) Format(d, "Currency")))}, strRows)
        Assert.Equal({Format(200D, "Currency") & "/" & Format(50D, "Currency")}, strInvoices)
        Assert.Equal("Deposits", strAccount)
    End Sub

    ''' <summary>Applies an amount of a receipt (strType Charge) or payment (Cost) to the freight bill of an invoice, as the apply dialog saves it.</summary>
    Friend Shared Sub Apply(ByVal strType As String, ByVal intTransactionID As Integer, ByVal intInvoiceID As Integer, ByVal decAmount As Decimal)
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        ' The first bill of the requested type on the invoice receives the amount.
        Dim intBillID As Integer = CInt(objInvoices.GetInvoiceLoadInvoices(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, strType, intInvoiceID, "admin").Tables(0).Rows(0)("LoadInvoiceID"))
        ' Only "Cost" goes to the payables call; every other strType, including "Charge", is saved
        ' as a receivables detail.
        If strType = "Cost" Then
            objInvoices.SaveAPTransactionDetail(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intTransactionID, intInvoiceID, intBillID, 0, decAmount, 20240506, "admin")
        Else
            objInvoices.SaveARTransactionDetail(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intTransactionID, intInvoiceID, intBillID, 0, decAmount, 20240506, "admin")
        End If
    End Sub

    ''' <summary>
    ''' The receipt of 99.50 is applied in full: 60 to one invoice and 39.50 to the other.
    ''' </summary>
    <Fact>
    Public Sub TheReceiptSearchFindsAReceiptOfACustomerAndOpensItWithTheInvoicesItPaid()
        Dim intContactID As Integer = PayableTests.NewContact("CUSTSRCH", "Search Customer")
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        ' SaveARTransaction returns the new receipt's ID, which Apply uses below.
        Dim intReceiptID As Integer = objInvoices.SaveARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, 0, "Wire Transfer", "W-55", "", basMain.ConvertDateToInteger(Today), 99.5D, 0, 0, 1, "admin")
        Dim intInvoiceIDs As Integer() = TwoInvoices("RCS" & intContactID & "-", "Charge", intContactID, 2)
        Apply("Charge", intReceiptID, intInvoiceIDs(0), 60D)
        Apply("Charge", intReceiptID, intInvoiceIDs(1), 39.5D)

        Dim f As frmARTransactionSearch = CType(ClientSession.RunFunction("Manage.Receivables.SearchReceipts"), frmARTransactionSearch)
        ClientSession.OnUI(Sub()
                               f.txtBillToCode.Text = "CUSTSRCH"
                               ' Setting Text raises no Leave event, so OnLeave is invoked through
                               ' reflection to run the code lookup that normally happens when
                               ' focus leaves the box.
                               GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtBillToCode, {EventArgs.Empty})
                               ClaimTests.ClickLink(f.lnkSearch)
                           End Sub)
        ' Subitems 1 and 3 of a result row are the receipt number and the customer name.
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(3).Text).ToArray)
        Dim g As frmARTransaction = ClientSession.OnUI(Function()
                                                            ' Raising OnItemActivate opens the receipt, as a
                                                            ' double-click would; Single then requires that
                                                            ' exactly one receipt form is open.
                                                            GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.tflvwResults, {EventArgs.Empty})
                                                            Return Application.OpenForms.OfType(Of frmARTransaction).Single
                                                        End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtReceiptNumber.Text & "/" & g.txtReceiptType.Text & "/" & g.txtBillToName.Text & "/" & g.txtReceiptAmount.Text)
        ' Each paid invoice appears once in tflvwInvoices and once in tflvwDetails, so four
        ' entries are expected: each invoice number with the amount applied to it.
        Dim strApplied As String() = ClientSession.OnUI(Function() g.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(5).Text).
                                                            Concat(g.tflvwDetails.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "/" & i.SubItems(5).Text)).ToArray)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"W-55/Search Customer"}, strRows)
        Assert.StartsWith("W-55/Wire Transfer/Search Customer/", strOpened)
        ' Only the digits are checked here, since the full text of the amount field depends on its
        ' formatting.
        Assert.Contains("99.50", strOpened)
        Assert.Equal({"RCS" & intContactID & "-1/" & Format(60D, "Currency"), "RCS" & intContactID & "-2/" & Format(39.5D, "Currency"),
                      "RCS" & intContactID & "-1/" & Format(60D, "Currency"), "RCS" & intContactID & "-2/" & Format(39.5D, "Currency")}, strApplied)
    End Sub

    <Fact>
    Public Sub FileDeleteAsksAndRemovesAnOpenReceiptAndGivesTheInvoiceBackWhatItPaid()
        Dim intContactID As Integer = PayableTests.NewContact("CUSTDEL", "Delete Customer")
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        Dim intReceiptID As Integer = objInvoices.SaveARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, 0, "Check", "D-1", "", 20240101, 10D, 0, 0, 1, "admin")
        ' Index 0 is the invoice of the first load, whose charge is 300.
        Dim intInvoiceID As Integer = TwoInvoices("RCD" & intContactID & "-", "Charge", intContactID, 2)(0)
        Apply("Charge", intReceiptID, intInvoiceID, 10D)
        ' Clearing the messages leaves only the delete confirmation to be checked.
        ClientSession.Messages.Clear()

        Dim bOpen As Boolean = ClientSession.OnUI(Function()
                                                      Dim frmReceipt As New frmARTransaction With {.MdiParent = basMain.pfrmMDIMain}
                                                      frmReceipt.ARTransactionID = intReceiptID
                                                      frmReceipt.Show()
                                                      ' The form is activated so that File.Delete acts on
                                                      ' it as the active MDI child.
                                                      frmReceipt.Activate()
                                                      basMain.pfrmMDIMain.RunApplicationFunction("File.Delete")
                                                      ' The receipt form must have closed after the
                                                      ' delete, so no frmARTransaction remains open.
                                                      Return Application.OpenForms.OfType(Of frmARTransaction).Any
                                                  End Function)

        Assert.Equal({"Are you sure you want to delete this check?"}, ClientSession.Messages)
        Assert.False(bOpen)
        ' Once deleted, the receipt is no longer returned by the server.
        Assert.Equal(0, objInvoices.GetARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intReceiptID, True, "admin").Tables("ARTransactions").Rows.Count)
        ' The balance is back to the full 300 (250 + 50 fuel), so the 10 the receipt paid has been
        ' returned to the invoice.
        Assert.Equal(300D, CDec(objInvoices.GetInvoice(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intInvoiceID, True, "admin").Tables("Invoices").Rows(0)("InvoiceBalance")))
    End Sub

End Class
