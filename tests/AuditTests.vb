Imports System.Windows.Forms
Imports PRILAVEX

<Collection("Client")>
Public Class AuditTests

    ''' <summary>Types a contact code into a box and leaves it.</summary>
    Friend Shared Sub LeaveWithCode(ByVal txt As Control, ByVal strCode As String)
        txt.Text = strCode
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {EventArgs.Empty})
    End Sub

    ''' <summary>Enters a new audit of a carrier freight bill (ACME billed, FASTCAR hauling) and saves it through File.Save.</summary>
    Friend Shared Sub SaveNewAudit(ByVal strPRO As String, ByVal strOrderNumber As String)
        Dim f As frmAuditInvoice = CType(ClientSession.RunFunction("Manage.Audits.New"), frmAuditInvoice)
        ClientSession.OnUI(Sub()
                               LeaveWithCode(f.txtOrderContactCode, "ACME")
                               f.cboMethodOfPayment.Text = "3P"
                               LeaveWithCode(f.txtBillToContactCode, "ACME")
                               LeaveWithCode(f.txtAgentContactCode, "FASTCAR")
                               f.txtPRONumber.Text = strPRO
                               f.txtOrderNumber.Text = strOrderNumber
                               basMain.pfrmMDIMain.RunApplicationFunction("File.Save")
                               f.Close()
                           End Sub)
    End Sub

    ''' <summary>Searches the audits by PRO number on the audit search's results tab; the search window and its rows.</summary>
    Friend Shared Function SearchAudits(ByVal strPRO As String) As frmLoadInvoiceSearch
        Dim f As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Audits.Search"), frmLoadInvoiceSearch)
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
        Dim strMessages As String() = ClientSession.Messages.ToArray

        Dim f As frmLoadInvoiceSearch = SearchAudits("AUD-PRO-1")
        Dim g As frmAuditInvoice = ClientSession.OnUI(Function()
                                                           InvoiceTests.OpenFirstRow(f.tflvwInvoices)
                                                           Return Application.OpenForms.OfType(Of frmAuditInvoice).Single
                                                       End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtPRONumber.Text & "|" & g.txtOrderNumber.Text & "|" & g.txtBillToContactCode.Text & "|" & g.txtAgentContactCode.Text & "|" & g.cboMethodOfPayment.Text & "|" & g.Text)
        ClientSession.Messages.Clear()
        Dim strReasons As String = Nothing
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmDetails As frmAuditDetails = TryCast(dlg, frmAuditDetails)
                                     If frmDetails Is Nothing Then Return False
                                     Dim cboReason As ComboBox = frmDetails.panAdjustments.Controls.OfType(Of ctlTFInvoiceAdjustment).First.cboAdjustmentReason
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

        Assert.Equal({"Update origin to requested by contact?", "Audit saved. Would you like to create another?", "Update origin to requested by contact?", "Abandon changes?"}, strMessages)
        Assert.Equal("AUD-PRO-1|ORD-AUD-1|ACME|FASTCAR|3P|Audit - Carrier Freight Bill", strOpened)
        Assert.Empty(strDetailsMessages)
        Assert.Equal(",Negotiated Pricing,Rate Discrepancy,Duplicate Billing,Accessorial Not Authorized", strReasons)
    End Sub

    <Fact>
    Public Sub TheFreightBillSearchFindsAFreightBillByItsPRONumberAndOpensIt()
        SaveNewAudit("FB-PRO-7", "ORD-FB-7")

        Dim f As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Loads.SearchLoadInvoices"), frmLoadInvoiceSearch)
        ClientSession.OnUI(Sub()
                               f.optUnauditedBrokerageAP.Checked = True
                               f.txtPRONumber.Text = "FB-PRO-7"
                               f.tabMain.SelectedTab = f.pagResults
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(4).Text).ToArray)
        Dim g As frmLoadInvoice = ClientSession.OnUI(Function()
                                                          InvoiceTests.OpenFirstRow(f.tflvwInvoices)
                                                          Return Application.OpenForms.OfType(Of frmLoadInvoice).Single
                                                      End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtPRONumber.Text & "|" & g.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"FB-PRO-7|Acme Manufacturing"}, strRows)
        Assert.Equal("FB-PRO-7|Carrier Freight Bill - Open", strOpened)
    End Sub

    <Fact>
    Public Sub CreateBatchesListsTheCustomersAuditsAndCreatesAPaymentBatchGroupFromTheCheckedOnes()
        SaveNewAudit("BAT-PRO-1", "ORD-BAT-1")

        Dim f As frmCreateAuditBatches = CType(ClientSession.RunFunction("Manage.Audits.Batches.CreateBatches"), frmCreateAuditBatches)
        ClientSession.OnUI(Sub()
                               LeaveWithCode(f.txtBillToCode, "ACME")
                               ClaimTests.ClickLink(f.lnkGetAudits)
                           End Sub)
        Dim strRow As String = ClientSession.OnUI(Function()
                                                      Dim objItem As ListViewItem = f.tflvwResults.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "BAT-PRO-1")
                                                      objItem.Checked = True
                                                      Return objItem.SubItems(2).Text & "|" & objItem.SubItems(3).Text
                                                  End Function)
        Dim g As frmAuditBatchGroup = ClientSession.OnUI(Function()
                                                              ClaimTests.ClickLink(f.lnkCreateBatches)
                                                              Return Application.OpenForms.OfType(Of frmAuditBatchGroup).Single
                                                          End Function)
        Dim strGroup As String = ClientSession.OnUI(Function() g.tfdecAuditBatchGroupID.Value & "|" & g.txtBillToName.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal("ACME|FASTCAR", strRow)
        Assert.Matches("^[1-9][0-9]*\|Acme Manufacturing$", strGroup)
    End Sub

    <Fact>
    Public Sub TheBatchGroupSearchFindsAGroupByItsIDAndOpensIt()
        InvoiceTests.AddServerRow("AuditBatchGroups", "AuditBatchGroupID", 98001, "BillToContactID", 1, "NumberOfAudits", 4, "TotalPayAmount", 1500D, "CreatedDate", Now)

        Dim f As frmSearchAuditBatchGroups = CType(ClientSession.RunFunction("Manage.Audits.Batches.SearchBatchGroups"), frmSearchAuditBatchGroups)
        ClientSession.OnUI(Sub()
                               f.tfdecAuditBatchGroupID.Value = 98001
                               ClaimTests.ClickLink(f.lnkSearch)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(5).Text).ToArray)
        Dim g As frmAuditBatchGroup = ClientSession.OnUI(Function()
                                                              InvoiceTests.OpenFirstRow(f.tflvwResults)
                                                              Return Application.OpenForms.OfType(Of frmAuditBatchGroup).Single
                                                          End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.tfdecAuditBatchGroupID.Value & "|" & g.txtBillToName.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"98001|Acme Manufacturing|" & Format(1500D, "Currency") & "|4"}, strRows)
        Assert.Equal("98001|Acme Manufacturing", strOpened)
    End Sub

    <Fact>
    Public Sub ReconcileAuditsOpensWithItsResultColumnsAndSaysItsSearchIsToCome()
        Dim f As frmReconcileAudits = CType(ClientSession.RunFunction("Manage.Audits.Reconcile"), frmReconcileAudits)
        ClientSession.OnUI(Sub()
                               f.tfdecAuditBatchGroupID.Value = 5
                               f.tabMain.SelectedTab = f.pagResults
                           End Sub)
        Dim intColumns As Integer = ClientSession.OnUI(Function() f.tflvwResults.Columns.Count)
        ClientSession.OnUI(Sub() f.Close())

        Assert.Equal(12, intColumns)
        Assert.Equal({"Feature Coming Soon!"}, ClientSession.Messages)
    End Sub

End Class
