Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class ReceivableTests

    <Fact>
    Public Sub AReceiptEnteredForACustomerIsSavedAndListedOnReopening()
        PayableTests.NewContact("CUSTREC", "Receipt Customer")
        PayableTests.NewBankAccount("Deposits")

        Dim f As frmARTransactions = CType(ClientSession.RunFunction("Manage.Receivables.EnterReceipts"), frmARTransactions)
        ClientSession.OnUI(Sub()
                               PayableTests.EnterCode(f.txtBillToCode, "CUSTREC")
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                               f.cboReceiptType.Text = "Check"
                               f.txtReceiptNumber.Text = "CHK-778"
                               f.datReceiptDate.Value = #5/6/2024#
                               f.tfdecReceiptAmount.Value = 480.25D
                               f.cboBankAccount.SelectedIndex = f.cboBankAccount.FindStringExact("Deposits")
                               ClaimTests.ClickLink(f.lnkAddTransaction)
                               f.Close()
                           End Sub)

        Dim g As frmARTransactions = CType(ClientSession.RunFunction("Manage.Receivables.EnterReceipts"), frmARTransactions)
        ClientSession.OnUI(Sub() PayableTests.EnterCode(g.txtBillToCode, "CUSTREC"))
        Dim strRows As String() = ClientSession.OnUI(Function() g.tflvwTransactions.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(2).Text & "/" & i.SubItems(4).Text).ToArray)
        Dim strAccount As String = ClientSession.OnUI(Function() g.cboBankAccount.Text)
        ClientSession.OnUI(Sub() g.Close())

        Assert.Empty(ClientSession.Messages)
        Assert.Equal(1, strRows.Length)
        Assert.StartsWith("Check/CHK-778/", strRows(0))
        Assert.Contains("480.25", strRows(0))
        Assert.Equal("Deposits", strAccount)
    End Sub

    <Fact>
    Public Sub TheReceiptSearchFindsTheReceiptsOfACustomerAndOpensOne()
        Dim intContactID As Integer = PayableTests.NewContact("CUSTSRCH", "Search Customer")
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        objInvoices.SaveARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, 0, "Wire Transfer", "W-55", "", basMain.ConvertDateToInteger(Today), 99.5D, 0, 0, 1, "admin")

        Dim f As frmARTransactionSearch = CType(ClientSession.RunFunction("Manage.Receivables.SearchReceipts"), frmARTransactionSearch)
        ClientSession.OnUI(Sub()
                               f.txtBillToCode.Text = "CUSTSRCH"
                               GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txtBillToCode, {EventArgs.Empty})
                               ClaimTests.ClickLink(f.lnkSearch)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(3).Text).ToArray)
        Dim g As frmARTransaction = ClientSession.OnUI(Function()
                                                            GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.tflvwResults, {EventArgs.Empty})
                                                            Return Application.OpenForms.OfType(Of frmARTransaction).Single
                                                        End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtReceiptNumber.Text & "/" & g.txtReceiptType.Text & "/" & g.txtBillToName.Text & "/" & g.txtReceiptAmount.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"W-55/Search Customer"}, strRows)
        Assert.StartsWith("W-55/Wire Transfer/Search Customer/", strOpened)
        Assert.Contains("99.50", strOpened)
    End Sub

    <Fact>
    Public Sub FileDeleteAsksAndRemovesAnOpenReceipt()
        Dim intContactID As Integer = PayableTests.NewContact("CUSTDEL", "Delete Customer")
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        Dim intReceiptID As Integer = objInvoices.SaveARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, 0, "Check", "D-1", "", 20240101, 10D, 0, 0, 1, "admin")
        ClientSession.Messages.Clear()

        Dim bOpen As Boolean = ClientSession.OnUI(Function()
                                                      Dim frmReceipt As New frmARTransaction With {.MdiParent = basMain.pfrmMDIMain}
                                                      frmReceipt.ARTransactionID = intReceiptID
                                                      frmReceipt.Show()
                                                      frmReceipt.Activate()
                                                      basMain.pfrmMDIMain.RunApplicationFunction("File.Delete")
                                                      Return Application.OpenForms.OfType(Of frmARTransaction).Any
                                                  End Function)

        Assert.Equal({"Are you sure you want to delete this check?"}, ClientSession.Messages)
        Assert.False(bOpen)
        Assert.Equal(0, objInvoices.GetARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intReceiptID, True, "admin").Tables("ARTransactions").Rows.Count)
    End Sub

End Class
