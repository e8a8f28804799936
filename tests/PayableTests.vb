Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Same collection as the other client tests, so these tests never run alongside them on the shared
''' session.
''' </summary>
<Collection("Client")>
Public Class PayableTests

    ''' <summary>Stores a contact on the server (as the contact screen's save does) and gives its ID.</summary>
    Friend Shared Function NewContact(ByVal strCode As String, ByVal strName As String) As Integer
        ' The session must be started first, because the server call below reads the logged-in
        ' user and request settings from basMain.
        ClientSession.Start()
        Dim objDS As New DataSet
        ' A Contacts table shaped as SaveContact reads it: integer IDs, text address fields, keyed
        ' on ContactID.
        Dim objDT As DataTable = objDS.Tables.Add("Contacts")
        For Each strColumn As String In {"ContactID", "CompanyID", "SubscriberID"}
            objDT.Columns.Add(strColumn, GetType(Integer))
        Next
        For Each strColumn As String In {"ContactCode", "ContactName", "ContactStreet", "ContactCity", "ContactState", "ContactZip", "ContactCountry"}
            objDT.Columns.Add(strColumn, GetType(String))
        Next
        objDT.PrimaryKey = {objDT.Columns("ContactID")}
        ' The row carries -1 as its ContactID. The ID that SaveContact returns is what callers
        ' use.
        objDT.Rows.Add(-1, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, strCode, strName, "1 Main St", "Springfield", "IL", "62701", "USA")
        Return CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IContacts)), BridaLin.IContacts).SaveContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, objDS, 0, 0, 0, New Integer() {}, New Integer() {}, New Integer() {}, New Integer() {}, New Integer() {}, New Integer() {}, "admin")
    End Function

    ''' <summary>Stores a bank account on the server (as the bank account screen does) and gives its ID.</summary>
    Friend Shared Function NewBankAccount(ByVal strAccountName As String) As Integer
        ClientSession.Start()
        ' The account name given here is what the payment screen later finds with FindStringExact.
        Return CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IGLCodes)), BridaLin.IGLCodes).SaveBankAccount(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, "First Bank", "071000013", strAccountName, "123456", 1001, False, 0, "admin")
    End Function

    ''' <summary>Types a code into a box and presses Enter.</summary>
    Friend Shared Sub EnterCode(ByVal txt As Control, ByVal strCode As String)
        txt.Text = strCode
        ' OnKeyDown is protected, so reflection raises an Enter key press on the box without
        ' keyboard focus or input.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub APaymentAppliedToTwoInvoicesOfTheCarrierLowersTheirBalancesAndItsRemainingAmount()
        ' The contact's ID is built into the invoice numbers below, so each run's invoices are
        ' distinct.
        Dim intCarrierID As Integer = NewContact("CARPAY", "Pay Me Trucking")
        NewBankAccount("Operating")
        ' Two Cost invoices for the carrier, whose amounts add up to the 500 asserted as the
        ' selected total.
        ReceivableTests.TwoInvoices("PAY" & intCarrierID & "-", "Cost", 1, intCarrierID)

        Dim f As frmAPTransactions = CType(ClientSession.RunFunction("Manage.Payables.EnterPayments"), frmAPTransactions)
        ClientSession.OnUI(Sub()
                               EnterCode(f.txtAgentCode, "CARPAY")
                               ' The add link is clicked once before the payment fields are filled
                               ' and once after.
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                               f.cboPaymentType.Text = "Check"
                               f.txtPaymentNumber.Text = "1001"
                               f.datPaymentDate.Value = #3/4/2024#
                               f.tfdecPaymentAmount.Value = 400
                               f.cboBankAccount.SelectedIndex = f.cboBankAccount.FindStringExact("Operating")
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                           End Sub)
        ' The dialog raised while applying funds is answered by the handler shared with the
        ' receivable tests.
        ClientSession.OnDialog = AddressOf ReceivableTests.SaveApplyDialog
        ' Every invoice is selected and the selected total is read before applying, so the
        ' returned text is the pre-apply total.
        Dim strTotal As String = ClientSession.OnUI(Function()
                                                        For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                                            objItem.Selected = True
                                                        Next
                                                        Dim strSelected As String = f.lblInvoicesTotalSelectedData.Text
                                                        ' Applying 350 of the 400 payment leaves 50
                                                        ' unapplied.
                                                        f.tfdecAmountToApply.Value = 350
                                                        ClaimTests.ClickLink(f.lnkApplyFunds)
                                                        f.Close()
                                                        Return strSelected
                                                    End Function)

        ' A fresh screen reloads the carrier's data from the server, so the assertions see what
        ' was stored, not the first form's state.
        Dim g As frmAPTransactions = CType(ClientSession.RunFunction("Manage.Payables.EnterPayments"), frmAPTransactions)
        ClientSession.OnUI(Sub() EnterCode(g.txtAgentCode, "CARPAY"))
        ' Columns 1, 2, 4, 5 and 6 give type, number, payment amount, applied amount and remaining
        ' amount, e.g. Check/1001/400/350/50 in currency form.
        Dim strRows As String() = ClientSession.OnUI(Function() g.tflvwTransactions.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("/", {1, 2, 4, 5, 6}.Select(Function(c) i.SubItems(c).Text))).ToArray)
        ' After applying, one invoice is still listed, 200 with 150 open. Of the 500 selected, the
        ' 350 applied paid the other 300 in full and 50 of this one.
        Dim strInvoices As String() = ClientSession.OnUI(Function() g.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text & "/" & i.SubItems(4).Text).ToArray)
        Dim strAccount As String = ClientSession.OnUI(Function() g.cboBankAccount.Text)
        ClientSession.OnUI(Sub() g.Close())

        Assert.Empty(ClientSession.Messages)
        ' Expected amounts go through the same Currency format as the screen, so the comparison
        ' holds under any culture.
        Assert.Equal(Format(500D, "Currency"), strTotal)
        Assert.Equal({"Check/1001/" & String.Join("/", {400D, 350D, 50D}.Select(Function(d) Format(d, "Currency")))}, strRows)
        Assert.Equal({Format(200D, "Currency") & "/" & Format(150D, "Currency")}, strInvoices)
        Assert.Equal("Operating", strAccount)
    End Sub

    <Fact>
    Public Sub PrintChecksListsTheChecksEnteredForCarriers()
        Dim intContactID As Integer = NewContact("CARPRT", "Print Check Lines")
        ' Stores a 75.25 check, number 5150, for the new contact directly on the server, with the
        ' payment date passed as an integer.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices).SaveAPTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, 0, "Check", "5150", "", 20240708, 75.25D, 0, 0, 1, "admin")

        Dim f As frmAPTransactionFollowUp = CType(ClientSession.RunFunction("Manage.Payables.PrintChecks"), frmAPTransactionFollowUp)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwAPTransactions.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(4).Text & "/" & i.SubItems(5).Text).ToArray)
        ClientSession.OnUI(Sub() f.Close())

        Assert.Empty(ClientSession.Messages)
        ' Contains is used because checks stored by other tests may also be listed, and 75.25 is
        ' matched as a substring so the currency symbol does not matter.
        Assert.Contains(strRows, Function(r) r.StartsWith("5150/Print Check Lines/") AndAlso r.Contains("75.25"))
    End Sub

    <Fact>
    Public Sub ASalesRepOnACustomerFreightBillIsPaidItsCommissionOnceBySalesRepPayments()
        ' The process ID makes the load's name unique for each run.
        Dim frm As frmLoad = LoadTests.OpenLoad(InvoiceTests.SaveLoadWithBills("SR" & Process.GetCurrentProcess.Id, 1, 950D, 2, 700D))
        ' The sales reps dialog's Add opens the rep dialog; both are answered as the user does, the outer one closed after the rep is added.
        ClientSession.OnDialog = Function(dlg)
                                     ' The Tag marks the sales reps dialog once its Add has been
                                     ' queued, so a later call for the same dialog does not queue
                                     ' it again.
                                     If TypeOf dlg Is frmLoadInvoiceSalesReps AndAlso dlg.Tag Is Nothing Then
                                         dlg.Tag = "adding"
                                         ' Queued so Add runs inside the modal dialog after this
                                         ' handler returns. The rep dialog it opens comes back
                                         ' here as frmContactSalesRep.
                                         dlg.BeginInvoke(Sub()
                                                             ClaimTests.ClickLink(CType(dlg, frmLoadInvoiceSalesReps).lnkAddSalesRep)
                                                             dlg.Close()
                                                         End Sub)
                                     ElseIf TypeOf dlg Is frmContactSalesRep Then
                                         Dim frmRep As frmContactSalesRep = CType(dlg, frmContactSalesRep)
                                         frmRep.cboSalesRep.SelectedIndex = frmRep.cboSalesRep.FindStringExact("Sally Seller")
                                         ' A 10 percent commission, which on the 300 shown as the
                                         ' bill's difference below gives the 30 paid.
                                         frmRep.tfdecCommissionPercentage.Value = 10
                                         ClaimTests.ClickLink(frmRep.lnkOk)
                                         Return True
                                     End If
                                     Return False
                                 End Function
        ClientSession.OnUI(Sub()
                               frm.tabMain.SelectedTab = frm.pagInvoices
                               frm.tflvwCharges.Items(0).Selected = True
                               ClaimTests.ClickLink(frm.lnkSalesReps)
                               ' Activating the load makes it the active child before File.Save is
                               ' run through the main window.
                               frm.Activate()
                               basMain.pfrmMDIMain.RunApplicationFunction("File.Save")
                               frm.Close()
                           End Sub)

        Dim f As frmSalesRepPaymentsCreate = CType(ClientSession.RunFunction("Tools.SalesRepPayments.CreatePayments"), frmSalesRepPaymentsCreate)
        ' Each call clicks Get Open Commissions again and reads columns 3, 5, 6, 7 and 9. The same
        ' reading can then be taken before and after payments are created.
        Dim GetCommissions As Func(Of String()) = Function() ClientSession.OnUI(Function()
                                                                                     ClaimTests.ClickLink(f.lnkGetOpenCommissions)
                                                                                     Return f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", {3, 5, 6, 7, 9}.Select(Function(c) i.SubItems(c).Text))).ToArray
                                                                                 End Function)
        ' The rep is chosen by setting the ID directly rather than through a control.
        ClientSession.OnUI(Sub() f.SalesRepID = 1)
        Dim strRows As String() = GetCommissions()
        ClientSession.OnUI(Sub()
                               f.txtFirstPaymentNumber.Text = "SRP-5001"
                               ClaimTests.ClickLink(f.lnkCreatePayments)
                           End Sub)
        Dim strAfter As String() = GetCommissions()
        ClientSession.OnUI(Sub() f.Close())

        ' Expected values: 1000 less 700 leaves 300, and 10 percent of that is 30.
        Assert.Equal({"Sally Seller|" & String.Join("|", {1000D, 700D, 300D, 30D}.Select(Function(d) Format(d, "Currency")))}, strRows)
        Assert.Single(ClientSession.Messages)
        ' Exactly one confirmation, with a positive payment ID without leading zeros and the 30.00
        ' amount.
        Assert.Matches("^Payment ID [1-9][0-9]*, Check SRP-5001 created for 30\.00$", ClientSession.Messages(0))
        ' An empty list after creating payments shows the commission is paid only once.
        Assert.Empty(strAfter)
    End Sub

    <Fact>
    Public Sub TheSalesRepPaymentSearchOpens()
        Dim f As Form = ClientSession.RunFunction("Tools.SalesRepPayments.Search")
        Dim strTitle As String = ClientSession.OnUI(Function() f.Text)
        ClientSession.OnUI(Sub() f.Close())

        ' IsType requires exactly frmSalesRepPaymentSearch, not a subclass.
        Assert.IsType(Of frmSalesRepPaymentSearch)(f)
        Assert.Equal("Search Sales Rep Payments", strTitle)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub DeletingAPrintedCheckOffersToVoidItRatherThanDeleteIt()
        ' A printed date on the check is the condition under which deletion turns into an offer to
        ' void it.
        InvoiceTests.AddServerRow("APTransactions", "APTransactionID", 96001, "PaymentType", "Check", "PaymentNumber", "10091", "PaymentDateInt", basMain.ConvertDateToInteger(Today), "PaymentAmount", 250D, "PrintedDate", Today)
        Dim s As frmAPTransactionSearch = CType(ClientSession.RunFunction("Manage.Payables.SearchPayments"), frmAPTransactionSearch)
        ClientSession.OnUI(Sub()
                               s.txtPaymentNumberFrom.Text = "10091"
                               s.txtPaymentNumberTo.Text = "10091"
                               ClaimTests.ClickLink(s.lnkSearch)
                           End Sub)
        ' Opened captures the payment form that opening the first result shows.
        Dim f As frmAPTransaction = ClientSession.Opened(Of frmAPTransaction)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(s.tflvwResults)))
        ' No is queued as the answer to the void question, so the check is neither voided nor
        ' deleted.
        ClientSession.Answers.Enqueue(DialogResult.No)
        ClientSession.OnUI(Sub() basMain.pfrmMDIMain.RunApplicationFunction("File.Delete"))
        ClientSession.OnUI(Sub()
                               f.Close()
                               s.Close()
                           End Sub)

        ' The only message is the void question; no delete confirmation is raised.
        Assert.Equal({"Are you sure you want to void this check?"}, ClientSession.Messages)
    End Sub

End Class
