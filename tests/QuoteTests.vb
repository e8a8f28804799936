Imports System.Windows.Forms
Imports PRILAVEX
Imports BridaLin.ClientObjects

''' <summary>
''' Quotes as the main window opens them: a new quote with items and a charge saved through File.Save,
''' made into a load (Create New Load) that Cancel This Load cancels, the quote search,
''' the current quotes, File.Delete of a quote; the totals and rules of clsQuote it saves through.
''' </summary>
<Collection("Client")>
Public Class QuoteTests

    ''' <summary>A new quote requested by, shipped from and billed to the seed contact ACME, billed as STANDIN, with two items and a
    ''' flat freight charge of 850 entered in its grids, saved through File.Save; its ID.</summary>
    Friend Shared Function NewQuote(ByVal strOrderNumber As String) As Integer
        ' RunFunction returns the window the menu function opened; the CType fails unless it is a
        ' frmQuote.
        Dim frm As frmQuote = CType(ClientSession.RunFunction("Manage.Quotes.New"), frmQuote)
        ' The window is closed in Finally, even when the save fails, so no unsaved quote stays
        ' open for the next test.
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderContactCode.Text = "ACME"
                                   ' After each typed code, LoadTests.Leave acts out the focus
                                   ' leaving the box, so the form handles the code as it does when
                                   ' the user tabs out.
                                   LoadTests.Leave(frm.txtOrderContactCode)
                                   frm.txtShipperContactCode.Text = "ACME"
                                   LoadTests.Leave(frm.txtShipperContactCode)
                                   frm.txtBillToContactCode.Text = "ACME"
                                   LoadTests.Leave(frm.txtBillToContactCode)
                                   ' The bill-as carrier is picked through its link and the
                                   ' contact search, not typed.
                                   DirectoryTests.PickContact(frm.lnkGetBillAsCarrierContactCode, "STANDIN")
                                   frm.txtSpecialInstructions.Text = "Liftgate at delivery"
                                   ' The items and the charge as rows typed into their grids.
                                   OrderTests.AddItems(frm.dgvItems)
                                   ' The charges grid is bound to a DataView; the flat freight row
                                   ' goes into the table under it, so the grid lists it.
                                   LoadTests.AddFlatFreight(CType(frm.grdCharges.DataSource, DataView).Table)
                                   frm.txtOrderNumber.Text = strOrderNumber
                                   ' Focus is left on the order number box, outside both grids,
                                   ' before File.Save runs.
                                   frm.ActiveControl = frm.txtOrderNumber
                               End Sub)
            ' File.Save runs through the session as the menu command would, after the block above
            ' has filled the form.
            ClientSession.RunFunction("File.Save")
            ' QuoteID is read after the save; a saved quote has an ID above 0, as the first test
            ' checks.
            Return ClientSession.OnUI(Function() frm.QuoteID)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>Opens a quote the way the quote search does.</summary>
    Private Shared Function OpenQuote(ByVal intQuoteID As Integer) As frmQuote
        ' Builds the form itself instead of going through a menu function; SetQuoteID loads the
        ' saved quote, and MdiParent opens the window inside the main window.
        Return ClientSession.OnUI(Function()
                                      Dim frm As New frmQuote
                                      frm.MdiParent = basMain.pfrmMDIMain
                                      frm.SetQuoteID(intQuoteID, False)
                                      frm.Show()
                                      frm.ActiveControl = frm.txtOrderNumber
                                      Return frm
                                  End Function)
    End Function

    Private Shared Function NewQuoteObject() As clsQuote
        ' The session is started before anything in basMain is read.
        ClientSession.Start()
        Return ClientSession.OnUI(Function()
                                      Dim objQuote As New clsQuote(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, True)
                                      ' Setting QuoteID to 0 gives an unsaved quote; the tests
                                      ' then fill its QuoteDataRow and tables directly, with no
                                      ' window involved.
                                      objQuote.QuoteID = 0
                                      Return objQuote
                                  End Function)
    End Function

    ''' <summary>A new quote (NewQuote) made into a load through its Create New Load link; the load's ID.</summary>
    Private Shared Function LoadFromQuote(ByVal strOrderNumber As String) As Integer
        ' NewQuote saves and closes its window, so the quote is reopened by ID before its Create
        ' New Load link can be clicked.
        Dim frmQuote As frmQuote = OpenQuote(NewQuote(strOrderNumber))
        ' Opened runs the click and returns the frmLoad it brought up; the ID is read and the
        ' window closed, so callers open the load again by that ID.
        Dim frm As frmLoad = ClientSession.Opened(Of frmLoad)(Sub() ClientSession.OnUI(Sub() LoadTests.Click(frmQuote.lnkCreateNewLoad)))
        Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
        ClientSession.OnUI(Sub() frm.Close())
        Return intLoadID
    End Function

    ''' <summary>Clicks the button strButton of the message box strText that frm's next action shows, as the user
    ''' answers it (the session closes other message boxes unanswered). Call on the UI thread before that action.</summary>
    <Fact>
    Public Sub ManageQuotesNewSavesTheQuoteWithItsItemsAndChargeThroughFileSaveAndItComesBackOnReopening()
        Dim intQuoteID As Integer = NewQuote("Q-NEW")
        ' The messages are copied right after the save, so what reopening adds later is not
        ' counted against the save.
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        Dim frm As frmQuote = OpenQuote(intQuoteID)
        Try
            Assert.True(intQuoteID > 0)
            Assert.Empty(strSaveMessages)
            ' The reopened window is titled with the quote's ID.
            Assert.Equal("Quote " & intQuoteID, ClientSession.OnUI(Function() frm.Text))
            Assert.Equal({"Q-NEW", "ACME", "ACME", "Liftgate at delivery"}, ClientSession.OnUI(Function() {frm.txtOrderNumber.Text, frm.txtOrderContactCode.Text, frm.txtShipperContactCode.Text, frm.txtSpecialInstructions.Text}))
            ' Both items that OrderTests.AddItems typed come back in the grid, in the same order.
            Assert.Equal({"Steel coils|2|1500|No", "Paint drums|3|600|Yes"}, ClientSession.OnUI(Function() OrderTests.ItemText(CType(frm.dgvItems.DataSource, DataView))))
            ' Each charge row is joined as code, description, units and amount; the amount goes
            ' through CDec, so it is compared as decimal text: 850 for the flat freight.
            Assert.Equal({"FRT|Freight|Flat Charge|850"}, ClientSession.OnUI(Function() CType(frm.grdCharges.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("ChargeCode").ToString & "|" & r("ChargeDescription").ToString & "|" & r("ChargeUnits").ToString & "|" & CDec(r("ChargeAmount")).ToString).ToArray))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub CreateNewLoadMakesTheQuoteALoadWhoseOrderHoldsItsItemsAndCharge()
        Dim intLoadID As Integer = LoadFromQuote("Q-LOAD")
        ' Messages from creating the load are captured before the load is reopened.
        Dim strMessages As String() = ClientSession.Messages.ToArray
        Dim frm As frmLoad = LoadTests.OpenLoad(intLoadID)
        Dim strPickups As String() = Nothing
        ' Handles only the POD dialog: it reads four columns of the pickups list and then cancels;
        ' any other window gets False.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmPODs As frmLoadPODs = TryCast(dlg, frmLoadPODs)
                                     If frmPODs Is Nothing Then Return False
                                     ' Each column's values are joined with commas; with the
                                     ' single pickup, each string holds one value, as the assert
                                     ' after the POD click expects.
                                     strPickups = {"StopSequence", "StopName", "StopCity", "OrderNumber"}.Select(Function(c) String.Join(",", LoadTests.Column(frmPODs.tflvwPickups, c))).ToArray
                                     LoadTests.Click(frmPODs.lnkCancel)
                                     Return True
                                 End Function
        Try
            Assert.Empty(strMessages)
            Assert.Equal({"Q-LOAD"}, LoadTests.Column(frm.tflvwOrders, "OrderNumber"))
            ' The items are read from the load's LoadOrderItems table, sorted by ItemSequence, so
            ' they compare in the quote's order.
            Assert.Equal({"Steel coils|2|1500|No", "Paint drums|3|600|Yes"}, ClientSession.OnUI(Function() OrderTests.ItemText(frm.LoadObject.LoadDataSet.Tables("LoadOrderItems").Select("", "ItemSequence"))))
            ' Only rows of type Charge are taken; a single amount of 850 shows that the quote's
            ' flat freight became the load's charge.
            Assert.Equal({850D}, ClientSession.OnUI(Function() frm.LoadObject.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType = 'Charge'").Select(Function(r) CDec(r("LoadInvoiceAmount"))).ToArray))
            ' Pickup/POD Info lists the pickup with its stop and order.
            ClientSession.OnUI(Sub() LoadTests.Click(frm.lnkPOD))
            Assert.Equal({"1", "Acme Manufacturing", "Chicago", "Q-LOAD"}, strPickups)
            Assert.Empty(ClientSession.Messages)
        Finally
            ' OnDialog is reset in Finally, so this handler does not catch dialogs of later tests.
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub CancelThisLoadCancelsALoadMadeFromAQuoteAndItsOpenFreightBill()
        Dim intLoadID As Integer = LoadFromQuote("Q-CANCEL")
        Dim frm As frmLoad = LoadTests.OpenLoad(intLoadID)
        ' The Yes is queued before the click, so the message box that the click shows is answered
        ' Yes.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnUI(Sub() LoadTests.Click(frm.lnkToggleLoadCanceled))
        Try
            ' Once the load is canceled, the same link offers to re-open it.
            Assert.Equal("Re-open This Load", ClientSession.OnUI(Function() frm.lnkToggleLoadCanceled.Text))
            Assert.Equal(CInt(BridaLin.clsTFEnums.LoadStatusID.Canceled), ClientSession.OnUI(Function() CInt(frm.LoadObject.LoadDataRow("LoadStatusID"))))
            ' The invoices are sorted by type, so Charge comes before Cost, and both must show
            ' Canceled.
            Assert.Equal({"Charge|Canceled", "Cost|Canceled"}, ClientSession.OnUI(Function() frm.LoadObject.LoadDataSet.Tables("LoadInvoices").Select("", "LoadInvoiceType").Select(Function(r) r("LoadInvoiceType").ToString & "|" & r("InvoiceStatus").ToString).ToArray))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageQuotesSearchFindsAQuoteByItsNumber()
        Dim intQuoteID As Integer = NewQuote("Q-SEARCH")
        Dim frm As frmQuoteSearch = CType(ClientSession.RunFunction("Manage.Quotes.Search"), frmQuoteSearch)
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderNumber.Text = "Q-SEARCH"
                                   ' The order number is typed first; the asserts then read the
                                   ' results list after tabMain moves to its second tab.
                                   frm.tabMain.SelectedIndex = 1
                               End Sub)
            ' The search lists the quote under CustomerOrderID, so that column holds the quote's
            ' ID.
            Assert.Equal({CStr(intQuoteID)}, LoadTests.Column(frm.tflvwOrders, "CustomerOrderID"))
            Assert.Equal({"Acme Manufacturing"}, LoadTests.Column(frm.tflvwOrders, "OrderContactName"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageQuotesCurrentListsOpenQuotesButNotCanceledOnes()
        Dim intOpen As Integer = NewQuote("Q-CURRENT")
        Dim intCanceled As Integer = NewQuote("Q-CANCELED")
        ' The second quote is canceled through clsQuote directly, by setting the status on its row
        ' and saving, not through a window.
        ClientSession.OnUI(Sub()
                               Dim objQuote As New clsQuote(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, True)
                               objQuote.QuoteID = intCanceled
                               objQuote.QuoteDataRow("CustomerOrderStatusID") = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled
                               objQuote.SaveQuote(True, "", "", True, False)
                           End Sub)
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction("Manage.Quotes.Current"), frmLoadTracking)
        Try
            Dim strQuotes As String() = LoadTests.Column(frm.tflvwLoads, "CustomerOrderID")
            Assert.Equal("Current Quotes", ClientSession.OnUI(Function() frm.Text))
            Assert.Contains(CStr(intOpen), strQuotes)
            ' Both quotes were made the same way and only their status differs, so the open one
            ' must be listed and the canceled one not.
            Assert.DoesNotContain(CStr(intCanceled), strQuotes)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub FileDeleteRemovesAQuote()
        Dim intQuoteID As Integer = NewQuote("Q-DELETE")
        Dim frm As frmQuote = OpenQuote(intQuoteID)
        ' File.Delete acts on the open quote window; the confirmation text lands in Messages, and
        ' the window ends up disposed.
        ClientSession.RunFunction("File.Delete")
        Assert.Contains("Are you sure you want to delete this quote?", ClientSession.Messages)
        Assert.True(ClientSession.OnUI(Function() frm.IsDisposed))
        Dim frmSearch As frmQuoteSearch = CType(ClientSession.RunFunction("Manage.Quotes.Search"), frmQuoteSearch)
        ClientSession.OnUI(Sub()
                               frmSearch.txtOrderNumber.Text = "Q-DELETE"
                               frmSearch.tabMain.SelectedIndex = 1
                           End Sub)
        ' A new search for the deleted order number finds no quote.
        Assert.Empty(LoadTests.Column(frmSearch.tflvwOrders, "CustomerOrderID"))
        ClientSession.OnUI(Sub() frmSearch.Close())
    End Sub

    <Fact>
    Public Sub SyncQuoteTotalsAddsUpTheItemsAndTheCharges()
        Dim objQuote As clsQuote = NewQuoteObject()
        ' Each array holds pallets, actual weight, dim weight and cube for one item; the expected
        ' totals are 2+3=5, 400+250.5=650.5, 10+20=30 and 1.5+2.25=3.75.
        For Each decItem As Decimal() In {New Decimal() {2, 400, 10, 1.5D}, New Decimal() {3, 250.5D, 20, 2.25D}}
            Dim drItem As DataRow = objQuote.QuoteDataSet.Tables("CustomerOrderItems").NewRow
            ' Each row gets the quote's ID, here 0, so it belongs to the unsaved quote.
            drItem("CustomerOrderID") = objQuote.QuoteID
            drItem("Pallets") = decItem(0)
            drItem("ActualWeight") = decItem(1)
            drItem("DimWeight") = decItem(2)
            drItem("Cube") = decItem(3)
            objQuote.QuoteDataSet.Tables("CustomerOrderItems").Rows.Add(drItem)
        Next
        ' The charges add up to 120.5+35=155.5, the last expected total.
        For Each decCharge As Decimal In {120.5D, 35D}
            Dim drCharge As DataRow = objQuote.QuoteDataSet.Tables("CustomerOrderCharges").NewRow
            drCharge("CustomerOrderID") = objQuote.QuoteID
            drCharge("ChargeAmount") = decCharge
            objQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Add(drCharge)
        Next

        ' SyncQuoteTotals returns True here, and the sums are then read from QuoteDataRow.
        Assert.True(objQuote.SyncQuoteTotals())

        With objQuote.QuoteDataRow
            Assert.Equal({5D, 650.5D, 30D, 3.75D, 155.5D}, {CDec(.Item("TotalPallets")), CDec(.Item("TotalActualWeight")), CDec(.Item("TotalDimWeight")), CDec(.Item("TotalCube")), CDec(.Item("TotalChargeAmount"))})
        End With
    End Sub

    <Fact>
    Public Sub SaveRefusesAQuoteWithoutItsRequestedByContactOrWithAChargeWithoutACode()
        Dim frm As frmQuote = CType(ClientSession.RunFunction("Manage.Quotes.New"), frmQuote)
        Try
            ' Only the order number is set, so the save stops at the missing Requested By contact
            ' with exactly one message.
            ClientSession.OnUI(Sub() frm.txtOrderNumber.Text = "Q-NOBODY")
            ClientSession.RunFunction("File.Save")
            Assert.Equal({"Please specify the 'Requested By' contact."}, ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub()
                                   ' Modified is cleared before Close, so the unsaved quote closes
                                   ' as unchanged.
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try

        Dim objQuote As clsQuote = NewQuoteObject()
        ' OrderContactID is set so the contact check passes and the save reaches the charge check.
        objQuote.QuoteDataRow("OrderContactID") = 1
        Dim drCharge As DataRow = objQuote.QuoteDataSet.Tables("CustomerOrderCharges").NewRow
        drCharge("CustomerOrderID") = objQuote.QuoteID
        drCharge("ChargeAmount") = 10D
        objQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Add(drCharge)
        ' Record.Exception captures what SaveQuote throws instead of failing the test, so its
        ' message can be compared; a charge with an amount but no code is refused.
        Dim objError As Exception = Record.Exception(Sub() objQuote.SaveQuote(True, "", "", True, False))
        Assert.Equal("All charges must have a charge code specified before you can save this quote.", objError.Message)
    End Sub

    <Fact>
    Public Sub ChangingTheRequestedByContactAfterDeletingASavedItemKeepsEveryColumnOfTheItemsGrid()
        Dim frm As frmQuote = OpenQuote(NewQuote("Q-DELITEM"))
        Try
            Dim intColumns As Integer = ClientSession.OnUI(Function() frm.dgvItems.Columns.Count)
            ClientSession.OnUI(Sub()
                                   ' Deletes the first item row through the grid's DataView, then
                                   ' changes the Requested By contact and leaves the box.
                                   CType(frm.dgvItems.DataSource, DataView)(0).Delete()
                                   frm.txtOrderContactCode.Text = "STANDIN"
                                   LoadTests.Leave(frm.txtOrderContactCode)
                               End Sub)
            ' The column count taken before the delete must be unchanged, and only the second item
            ' remains.
            Assert.Equal(intColumns, ClientSession.OnUI(Function() frm.dgvItems.Columns.Count))
            Assert.Equal({"Paint drums|3|600|Yes"}, ClientSession.OnUI(Function() OrderTests.ItemText(CType(frm.dgvItems.DataSource, DataView))))
        Finally
            ClientSession.OnUI(Sub()
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub ManageQuotesSearchByOneStatusFindsAQuoteOfThatStatus()
        Dim intQuoteID As Integer = NewQuote("Q-STATUS")
        ClientSession.OnUI(Sub()
                               Dim objQuote As New clsQuote(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, True)
                               objQuote.QuoteID = intQuoteID
                               ' The quote is canceled first, so only a search by the Canceled
                               ' status can find it.
                               objQuote.QuoteDataRow("CustomerOrderStatusID") = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled
                               objQuote.SaveQuote(True, "", "", True, False)
                           End Sub)
        Dim frm As frmQuoteSearch = CType(ClientSession.RunFunction("Manage.Quotes.Search"), frmQuoteSearch)
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderNumber.Text = "Q-STATUS"
                                   ' Single picks the one ComboItem whose ID is Canceled and
                                   ' throws if there is none or more than one.
                                   frm.cboCustomerOrderStatus.SelectedItem = frm.cboCustomerOrderStatus.Items.Cast(Of ComboItem).Single(Function(c) c.ID = BridaLin.clsTFEnums.CustomerOrderStatusID.Canceled)
                                   frm.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Equal({CStr(intQuoteID)}, LoadTests.Column(frm.tflvwOrders, "CustomerOrderID"))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub AddBidToQuoteAddsTheBidsWeightsToTheQuoteTotals()
        Dim objQuote As clsQuote = NewQuoteObject()
        ' GetBid returns a DataSet whose Bids table takes the one row added below.
        Dim objBid As DataSet = ClientSession.OnUI(Function() CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IBids)), BridaLin.IBids).GetBid(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, -1))
        Dim drBid As DataRow = objBid.Tables("Bids").NewRow
        drBid("Pallets") = 4
        drBid("ActualWeight") = 900D
        drBid("DimWeight") = 0D
        drBid("Cube") = 0D
        objBid.Tables("Bids").Rows.Add(drBid)
        ' The quote started with no items, so its totals after AddBidToQuote are just the bid's 4
        ' pallets and 900 actual weight.
        Assert.True(objQuote.AddBidToQuote(objBid))
        Assert.Equal({4D, 900D}, {CDec(objQuote.QuoteDataRow("TotalPallets")), CDec(objQuote.QuoteDataRow("TotalActualWeight"))})
    End Sub

    <Fact>
    Public Sub ForAUserWithoutADefaultLoadTypeManageQuotesNewOpensANewQuote()
        ClientSession.Start()
        ' The user's DefaultLoadTypeID is kept so that Finally can restore it after the test sets
        ' it to 0.
        Dim intDefault As Integer = ClientSession.OnUI(Function() basMain.pobjUser.DefaultLoadTypeID)
        ClientSession.OnUI(Sub() basMain.pobjUser.DefaultLoadTypeID = 0)
        Dim frm As frmQuote = Nothing
        Try
            ' Opening a new quote without a default load type must show no message.
            frm = CType(ClientSession.RunFunction("Manage.Quotes.New"), frmQuote)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub()
                                   basMain.pobjUser.DefaultLoadTypeID = intDefault
                                   ' The single-line If covers both statements after Then, so
                                   ' Modified and Close run only when the window was opened.
                                   If frm IsNot Nothing Then frm.Modified = False : frm.Close()
                               End Sub)
        End Try
    End Sub

End Class
