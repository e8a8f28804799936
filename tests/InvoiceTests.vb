Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Drives the client's invoice, close-out, check and export windows end to end and checks what they
''' show, what they ask and what they write. Tests run their actions on the UI thread through
''' ClientSession.OnUI. Data comes from either of two places: rows put straight into the server's
''' data store (AddServerRow), or loads saved through the load object (SaveLoadWithBills, Export).
''' Each message-box answer is queued on ClientSession.Answers, each modal dialog is handled by
''' ClientSession.OnDialog, and texts shown are collected in ClientSession.Messages, so every test
''' sets these up before the click that needs them. PRO numbers, tags and folders carry the process
''' ID so runs don't pick up each other's rows, and the Collection attribute keeps these tests from
''' running in parallel with the others of the "Client" collection.
''' </summary>
<Collection("Client")>
Public Class InvoiceTests

    ''' <summary>What the stand-in server the session hosts holds.</summary>
    Friend Shared Function ServerStore() As BOServer.clsStore
        ' The session is started first, as every helper here does, so the server type's fields are
        ' read only once the session is up.
        ClientSession.Start()
        ' Reflection reads the non-public static field "Answers" of the server type; if the field
        ' is renamed, GetField returns Nothing and GetValue throws, so this helper depends on
        ' those exact private names.
        Dim objAnswers As Object = GetType(BOServer.BOServer).GetField("Answers", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        ' From that object the non-public instance field "mobjStore" is read by its runtime type
        ' and cast to the store, giving the same store object the server reads from.
        Return CType(objAnswers.GetType.GetField("mobjStore", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objAnswers), BOServer.clsStore)
    End Function

    ''' <summary>
    ''' Puts a row into what the stand-in server holds, as its own business logic (which the
    ''' stand-in doesn't have: freight bills from loads, invoices from close-out) would have stored it.
    ''' </summary>
    Friend Shared Function AddServerRow(ByVal strTable As String, ByVal ParamArray objPairs() As Object) As DataRow
        ' Every write to the store is made under a lock on the store object itself, so rows are
        ' added and persisted one caller at a time.
        Dim objStore As BOServer.clsStore = ServerStore()
        SyncLock objStore
            Dim objRow As DataRow = objStore.Data.Tables(strTable).NewRow
            ' Company and subscriber are filled from the logged-in user only when the table has
            ' those columns, so rows land where the user's searches look; a pair below naming the
            ' same column overrides them.
            If objRow.Table.Columns.Contains("CompanyID") Then objRow("CompanyID") = basMain.pobjUser.CompanyID
            If objRow.Table.Columns.Contains("SubscriberID") Then objRow("SubscriberID") = basMain.pobjUser.SubscriberID
            ' objPairs alternates column name and value: ("InvoiceID", 91004, "InvoiceType",
            ' "Cost") sets two columns. An odd count throws IndexOutOfRangeException on the last
            ' value.
            For intPair As Integer = 0 To objPairs.Length - 1 Step 2
                objRow(CStr(objPairs(intPair))) = objPairs(intPair + 1)
            Next
            ' The row is added before Persist so the saved store includes it.
            objStore.Data.Tables(strTable).Rows.Add(objRow)
            objStore.Persist()
            ' Returning inside SyncLock still releases the lock; the caller gets the live row that
            ' is now in the store's table.
            Return objRow
        End SyncLock
    End Function

    ''' <summary>
    ''' A load saved through the load object (as the load screen saves one) with a customer freight
    ''' bill strPRO billed to intCustomerID with a linehaul and a fuel charge, and a carrier freight
    ''' bill strPRO & "C" of intCarrierID billed to the company (contact 4) with one linehaul cost.
    ''' </summary>
    Friend Shared Function SaveLoadWithBills(ByVal strPRO As String, ByVal intCustomerID As Integer, ByVal decLinehaul As Decimal, ByVal intCarrierID As Integer, ByVal decCost As Decimal) As Integer
        ' Start is called here too, so this helper works as a test's first call.
        ClientSession.Start()
        ' The load object is built and saved on the UI thread; the lambda's Integer result is what
        ' OnUI hands back.
        Return ClientSession.OnUI(Function()
                                      Dim objLoad As New BridaLin.ClientObjects.clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False, False)
                                      ' LoadID 0 marks the load as new, so SaveLoad inserts it and
                                      ' then LoadID holds the saved ID returned below.
                                      objLoad.LoadID = 0
                                      objLoad.LoadDataRow("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Brokerage
                                      ' Each entry is {type, PRO, bill-to, agent, {code, amount,
                                      ' ...}}. The charge bill gets LH decLinehaul plus FSC 50 (so
                                      ' 400 becomes a 450 bill), and the cost bill gets PRO & "C"
                                      ' with one LH decCost.
                                      For Each objBill As Object() In {New Object() {"Charge", strPRO, intCustomerID, 0, New Object() {"LH", decLinehaul, "FSC", 50D}}, New Object() {"Cost", strPRO & "C", 4, intCarrierID, New Object() {"LH", decCost}}}
                                          Dim drBill As DataRow = objLoad.LoadDataSet.Tables("LoadInvoices").NewRow
                                          ' Every bill is saved Open with a fixed PRO date and
                                          ' 30-day terms, so close-out lists pick them up with no
                                          ' dependence on today's date.
                                          drBill("LoadInvoiceType") = objBill(0) : drBill("InvoiceStatus") = "Open" : drBill("PRONumber") = objBill(1) : drBill("PRODateInt") = 20240501
                                          drBill("BillToContactID") = objBill(2) : drBill("AgentContactID") = objBill(3) : drBill("PaymentTerms") = "30"
                                          objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(drBill)
                                          Dim objCharges As Object() = CType(objBill(4), Object())
                                          ' Charge pairs are read two at a time, code then amount,
                                          ' and each line is keyed to its bill through the bill's
                                          ' LoadInvoiceScreenID.
                                          For intCharge As Integer = 0 To objCharges.Length - 1 Step 2
                                              Dim drCharge As DataRow = objLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
                                              drCharge("LoadInvoiceScreenID") = drBill("LoadInvoiceScreenID") : drCharge("ChargeCode") = objCharges(intCharge) : drCharge("ChargeAmount") = objCharges(intCharge + 1)
                                              objLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(drCharge)
                                          Next
                                      Next
                                      ' The assert runs inside the UI lambda, so a failed save
                                      ' fails the test before any LoadID is returned.
                                      Assert.True(objLoad.SaveLoad(True, True, True, "", "", True))
                                      Return CInt(objLoad.LoadID)
                                  End Function)
    End Function

    ''' <summary>
    ''' Adds a freight bill through the load screen's Add Charge or Add Cost as a user does: in the
    ''' dialog picks the first bill-to offered (a charge's: the orders' customers), types each charge
    ''' line (code, flat units, amount) into the charges grid and OKs; gives the messages shown.
    ''' </summary>
    Private Shared Function AddFreightBill(ByVal frm As frmLoad, ByVal lnk As LinkLabel, ByVal ParamArray objLines() As Object) As String()
        ' Messages and answers are cleared so the returned array holds only what this bill's
        ' dialog and link showed.
        ClientSession.Messages.Clear()
        ClientSession.Answers.Clear()
        ' Three Yes answers are queued for the message boxes the Add Charge/Add Cost path may
        ' show; any left over are cleared by the next call.
        For intAnswer As Integer = 1 To 3
            ClientSession.Answers.Enqueue(DialogResult.Yes)
        Next
        ' The handler returns False for any dialog other than the freight-bill dialog, leaving
        ' those dialogs to the session, and True once it has taken the bill dialog.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmBill As frmLoadInvoice = TryCast(dlg, frmLoadInvoice)
                                     If frmBill Is Nothing Then Return False
                                     ' BeginInvoke defers the typing until the dialog's modal loop
                                     ' is running, so the combos and grid already hold their data
                                     ' when they are set.
                                     frmBill.BeginInvoke(New MethodInvoker(Sub()
                                                                               ' A charge bill needs a method of payment and a
                                                                               ' bill-to, and it takes the first bill-to offered; a
                                                                               ' cost bill takes the first agent (carrier) instead.
                                                                               If frmBill.LoadInvoiceType = "Charge" Then
                                                                                   frmBill.cboMethodOfPayment.SelectedItem = "3P"
                                                                                   frmBill.cboBillToCode.SelectedIndex = 0
                                                                               Else
                                                                                   frmBill.cboAgentCode.SelectedIndex = 0
                                                                               End If
                                                                               ' Lines go through the grid's DataView so they land
                                                                               ' in the same rows the dialog would save from a
                                                                               ' user's typing.
                                                                               Dim dvCharges As DataView = CType(frmBill.grdCharges.DataSource, DataView)
                                                                               ' objLines alternates charge code and amount; "FRT",
                                                                               ' 400D, "FSC", 50D adds two flat lines of 400 and
                                                                               ' 50.
                                                                               For intLine As Integer = 0 To objLines.Length - 1 Step 2
                                                                                   Dim drvLine As DataRowView = dvCharges.AddNew
                                                                                   drvLine("ChargeCode") = objLines(intLine)
                                                                                   drvLine("ChargeUnits") = "Flat Charge"
                                                                                   drvLine("UnitCharge") = objLines(intLine + 1)
                                                                                   ' EndEdit commits the new row; without it, AddNew
                                                                                   ' leaves a pending row that the view can drop when
                                                                                   ' the next AddNew is made.
                                                                                   drvLine.EndEdit()
                                                                               Next
                                                                               LoadTests.Click(frmBill.lnkOk)
                                                                               ' A bill the dialog refuses is cancelled (its message is kept), so that the test goes on.
                                                                               frmBill.BeginInvoke(New MethodInvoker(Sub()
                                                                                                                         If frmBill.DialogResult <> DialogResult.OK Then frmBill.Close()
                                                                                                                     End Sub))
                                                                           End Sub))
                                     ' Returning True tells the session this dialog was handled
                                     ' here.
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub()
                               ' The user opens the tab holding the link (its lists then exist to select in).
                               Dim ctl As Control = lnk
                               ' The loop walks up the parents from the link to its TabPage; a
                               ' link with no TabPage above it would reach Nothing and throw.
                               Do Until TypeOf ctl Is TabPage
                                   ctl = ctl.Parent
                               Loop
                               ' The TabPage's parent is its TabControl, and selecting the page is
                               ' what the user's tab click does.
                               CType(ctl.Parent, TabControl).SelectedTab = CType(ctl, TabPage)
                               LoadTests.Click(lnk)
                           End Sub)
        ' The messages are copied out before the next helper clears the live list.
        Return ClientSession.Messages.ToArray
    End Function

    ''' <summary>The freight bills of a load screen's list: PRO number, bill-to, carrier, amount and their lines.</summary>
    Private Shared Function Bills(ByVal frm As frmLoad, ByVal lvw As ctlTFListview) As String()
        ' The list is read on the UI thread, and each item's Tag is the bill's key in
        ' LoadInvoices.
        Return ClientSession.OnUI(Function() lvw.Items.Cast(Of ListViewItem).Select(Function(i) As String
                                                                                         Dim drBill As DataRow = frm.LoadObject.LoadDataSet.Tables("LoadInvoices").Rows.Find(i.Tag)
                                                                                         ' Each bill becomes "bill-to code|agent
                                                                                         ' code|amount|lines", for example "X|Y|450.00|FRT
                                                                                         ' 400.00,FSC 50.00". The lines come from the bill's
                                                                                         ' child rows through the invoice-to-charges
                                                                                         ' relation, in their row order, with amounts to two
                                                                                         ' decimals.
                                                                                         Return drBill("BillToContactCode") & "|" & drBill("AgentContactCode") & "|" & String.Format("{0:0.00}", drBill("LoadInvoiceAmount")) & "|" &
                                                                                             String.Join(",", drBill.GetChildRows("LoadInvoicesToLoadInvoiceCharges").Select(Function(r) CStr(r("ChargeCode")) & " " & String.Format("{0:0.00}", r("ChargeAmount"))))
                                                                                     End Function).ToArray)
    End Function

    <Fact>
    Public Sub ALoadWithAChargeAndACostAddedOnTheLoadScreenComesBackOnReopeningWithBothBillsAndTheirLines()
        ' A new load opened in the load window; the string passed to NewLoad is used as given.
        Dim frm As frmLoad = LoadTests.OpenLoad(LoadTests.NewLoad("Waco"))
        ' Answers and messages are cleared so the setup messages asserted below start empty.
        ClientSession.Answers.Clear()
        ClientSession.Messages.Clear()
        ' The carrier on every stop, then an order of ACME on both stops.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnUI(Sub()
                               frm.txtDefaultAgentCode.Text = "FASTCAR"
                               ' Leave runs the box's validation, as tabbing out does; setting
                               ' Text alone would not prompt.
                               LoadTests.Leave(frm.txtDefaultAgentCode)
                           End Sub)
        ' The order dialog is filled and OKed; only the OK click is deferred with BeginInvoke, so
        ' the fields are set before the dialog's loop handles it.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmOrder As frmLoadOrder = TryCast(dlg, frmLoadOrder)
                                     If frmOrder Is Nothing Then Return False
                                     frmOrder.txtOrderContactCode.Text = "ACME"
                                     LoadTests.Leave(frmOrder.txtOrderContactCode)
                                     frmOrder.txtOrderNumber.Text = "FB-1"
                                     frmOrder.cboEquipmentType.SelectedIndex = 0
                                     frmOrder.BeginInvoke(New MethodInvoker(Sub() LoadTests.Click(frmOrder.lnkOk)))
                                     Return True
                                 End Function
        ' A second Yes answers whether to add the new order to both stops.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnUI(Sub() LoadTests.Click(frm.lnkLoadOrdersAdd))
        ' The setup messages are taken before AddFreightBill clears the list.
        Dim strSetup As String() = ClientSession.Messages.ToArray
        ' The charge gets FRT 400 and FSC 50, so the saved bill totals 450.00.
        Dim strChargeMessages As String() = AddFreightBill(frm, frm.lnkAddCharge, "FRT", 400D, "FSC", 50D)
        Dim strCostMessages As String() = AddFreightBill(frm, frm.lnkAddCost, "FRT", 300D)
        ' The load window is activated so the File.Save menu function runs against it.
        ClientSession.OnUI(Sub() frm.Activate())
        ClientSession.RunFunction("File.Save")
        ' The save's messages are only what File.Save showed, because each AddFreightBill cleared
        ' the list before its own bill.
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        ' After the save the window holds the saved load's ID, which is then reopened in a fresh
        ' window so the check reads what was stored, not what the first window still held.
        Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
        ClientSession.OnUI(Sub() frm.Close())
        frm = LoadTests.OpenLoad(intLoadID)
        Dim strCharges As String() = Bills(frm, frm.tflvwCharges)
        Dim strCosts As String() = Bills(frm, frm.tflvwCosts)
        ClientSession.OnUI(Sub() frm.Close())

        Assert.Equal({"Update carrier on all stops?", "Would you like to add this order to the two stops on this load?"}, strSetup)
        Assert.Equal({"This load has 1 order with an order contact of ACME." & vbCrLf & "Would you like to add this order to this PRO?"}, strChargeMessages)
        Assert.Equal({"This load has 2 stops with Fast Carriers Inc. as the carrier." & vbCrLf & "Would you like to add these stops to this PRO?"}, strCostMessages)
        Assert.Empty(strSaveMessages)
        ' One charge bill billed to the order's customer with the company as agent; 400 + 50 =
        ' 450.00, lines in the order they were typed.
        Assert.Equal({"ACME|STANDIN|450.00|FRT 400.00,FSC 50.00"}, strCharges)
        ' One cost bill billed to the company with the default carrier as agent, for 300.00.
        Assert.Equal({"STANDIN|FASTCAR|300.00|FRT 300.00"}, strCosts)
    End Sub

    ''' <summary>Gets a close-out window's open freight bills and gives the PRO numbers of those starting with strPRO.</summary>
    Private Shared Function CloseOutList(ByVal f As frmCreateInvoices, ByVal strPRO As String) As String()
        ' Each call re-runs Get, so a second call shows what is still open after a close-out.
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkGetLoadInvoices))
        ' Only PROs starting with this run's prefix are kept, so bills from other tests in the
        ' same store don't count.
        Return LoadTests.Column(f.tflvwResults, "PRONumber").Where(Function(s) s.StartsWith(strPRO)).ToArray
    End Function

    <Theory>
    <InlineData("Manage.Payables.CloseOut", "Cost", "C", "P-0099|Stand-in Freight Co.|Fast Carriers Inc.|$300.00", "P-0100|Stand-in Freight Co.|Close Out Carrier|$350.00", "LH|$300.00")>
    <InlineData("Manage.Receivables.CloseOut", "Charge", "", "R-0099|Acme Manufacturing||$450.00", "R-0100|Brew Co. Warehouse||$550.00", "LH|$400.00,FSC|$50.00")>
    Public Sub CloseOutOfTwoLoadsFreightBillsMakesABatchOfTwoInvoicesWithTheirCharges(ByVal strFunction As String, ByVal strType As String, ByVal strSuffix As String, ByVal strFirst As String, ByVal strSecond As String, ByVal strCharges As String)
        ' The prefix holds the side and the process ID, for example "COCOST1234-", so the two
        ' theory cases and separate runs get distinct PRO numbers.
        Dim strPRO As String = "CO" & strType.ToUpper & Process.GetCurrentProcess.Id & "-"
        ' Load 1: charge to contact 1 of 400 + 50 FSC = 450, cost from contact 2 of 300.
        SaveLoadWithBills(strPRO & "1", 1, 400D, 2, 300D)
        ' Load 2: charge to contact 3 of 500 + 50 = 550, cost from a newly made carrier of 350.
        ' The cost side therefore totals 300 + 350 = 650 and the charge side 450 + 550 = 1000.
        SaveLoadWithBills(strPRO & "2", 3, 500D, PayableTests.NewContact("COCAR", "Close Out Carrier"), 350D)

        Dim f As frmCreateInvoices = CType(ClientSession.RunFunction(strFunction), frmCreateInvoices)
        ClientSession.OnUI(Sub()
                               ' Both filters are turned off because the loads saved above are
                               ' neither approved nor delivered.
                               f.chkApprovedOnly.Checked = False
                               f.chkDeliveredOnly.Checked = False
                           End Sub)
        Dim strListed As String() = CloseOutList(f, strPRO)
        Dim strTotal As String = ClientSession.OnUI(Function()
                                                        For Each objItem As ListViewItem In f.tflvwResults.Items
                                                            ' Only this run's two bills are checked and every
                                                            ' other listed bill is unchecked, so the batch holds
                                                            ' just these two; each row's PRO is read through
                                                            ' GetItem by the item's Tag.
                                                            objItem.Checked = strListed.Contains(CStr(f.tflvwResults.GetItem(CStr(objItem.Tag))("PRONumber")))
                                                        Next
                                                        ' With first number P-0099 or R-0099, the second
                                                        ' invoice gets ...-0100, as strSecond expects.
                                                        f.txtFirstInvoiceNumber.Text = If(strType = "Cost", "P-0099", "R-0099")
                                                        ' The total is read after the checks are set, so it
                                                        ' sums only the two checked bills.
                                                        Return f.txtTotalAmount.Text
                                                    End Function)
        ' Opened waits for the batch window that the Create click opens and returns it.
        Dim g As frmInvoiceBatch = ClientSession.Opened(Of frmInvoiceBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateInvoices)))
        ' Each invoice row becomes columns 1, 4, 5 and 6 joined by "|", matching the
        ' strFirst/strSecond layout of number|bill-to|agent|amount.
        Dim strInvoices As String() = ClientSession.OnUI(Function() g.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", {1, 4, 5, 6}.Select(Function(c) i.SubItems(c).Text))).ToArray)
        ' The first invoice is opened as a double-click would, to read its charge lines.
        Dim h As frmInvoice = ClientSession.Opened(Of frmInvoice)(Sub() ClientSession.OnUI(Sub() OpenFirstRow(g.tflvwInvoices)))
        Dim strInvoiceCharges As String = ClientSession.OnUI(Function() String.Join(",", h.tflvwCharges.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text & "|" & i.SubItems(5).Text)))
        ' After the close-out neither bill is open any more, so the re-run Get lists none of them.
        Dim strLeft As String() = CloseOutList(f, strPRO)
        Dim strMessages As String() = ClientSession.Messages.ToArray
        ' The batch search of the same side is reached by swapping the function name's last part,
        ' for example "Manage.Payables.CloseOut" to "Manage.Payables.SearchInvoiceBatches".
        Dim k As frmInvoiceBatchSearch = CType(ClientSession.RunFunction(strFunction.Replace("CloseOut", "SearchInvoiceBatches")), frmInvoiceBatchSearch)
        Dim strBatch As String = ClientSession.OnUI(Function()
                                                        ' The search is narrowed to the batch just made, so
                                                        ' row 0 is that batch.
                                                        k.tfdecInvoiceBatchID.Value = CDec(g.txtInvoiceBatchID.Text)
                                                        ClaimTests.ClickLink(k.lnkSearch)
                                                        ' Columns 3 to 6 of the found batch, plus the batch
                                                        ' window's first and last invoice numbers.
                                                        Return String.Join("|", {3, 4, 5, 6}.Select(Function(c) k.tflvwResults.Items(0).SubItems(c).Text)) & "|" & g.txtFirstInvoiceNumber.Text & "|" & g.txtLastInvoiceNumber.Text
                                                    End Function)
        ' The windows are closed last-opened first, after all reads are done.
        ClientSession.OnUI(Sub()
                               k.Close()
                               h.Close()
                               g.Close()
                               f.Close()
                           End Sub)

        ' Expected amounts are written with "$", and this swaps in the current culture's currency
        ' symbol so the test holds under any culture; Format(…, "Currency") below does the same
        ' for totals.
        Dim strMoney As Func(Of String, String) = Function(t) t.Replace("$", Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol)
        Assert.Empty(strMessages)
        ' The batch row reads 2 invoices, 2 again, the first invoice's bill-to, the user "admin",
        ' then the first and last invoice numbers taken from the expected rows.
        Assert.Equal("2|2|" & strFirst.Split("|"c)(1) & "|admin|" & strFirst.Split("|"c)(0) & "|" & strSecond.Split("|"c)(0), strBatch)
        ' Cost bills were saved as PRO & "C", so strSuffix is "C" for payables and empty for
        ' receivables.
        Assert.Equal({strPRO & "1" & strSuffix, strPRO & "2" & strSuffix}, strListed)
        Assert.Equal(Format(If(strType = "Cost", 650D, 1000D), "Currency"), strTotal)
        Assert.Equal({strMoney(strFirst), strMoney(strSecond)}, strInvoices)
        Assert.Equal(strMoney(strCharges), strInvoiceCharges)
        Assert.Empty(strLeft)
    End Sub

    <Fact>
    Public Sub ACloseOutOfALoadGroupStaysOnItsGroupAfterAddToAnExistingGroupIsPickedWithNoBillChecked()
        ' Two loads with the same customer and carrier, so both of their charge bills would be
        ' listed if the close-out weren't limited to the group.
        Dim strPRO As String = "LGC" & Process.GetCurrentProcess.Id & "-"
        Dim intLoadID As Integer = SaveLoadWithBills(strPRO & "1", 1, 400D, 2, 300D)
        SaveLoadWithBills(strPRO & "2", 1, 500D, 2, 350D)
        Dim strListed As String() = Nothing
        Dim strTitle As String = Nothing
        ' The close-out window opens as a dialog from the load-group window, so all of its steps
        ' run inside this handler and their results are kept in the captured variables.
        ClientSession.OnDialog = Function(dlg)
                                     Dim f As frmCreateInvoices = TryCast(dlg, frmCreateInvoices)
                                     If f Is Nothing Then Return False
                                     f.BeginInvoke(New MethodInvoker(Sub()
                                                                         ' Deselect All leaves no bill checked, which is the
                                                                         ' case this test covers.
                                                                         ClaimTests.ClickLink(f.lnkDeselectAll)
                                                                         ' The second item of the add-to-group menu is
                                                                         ' clicked, with no bill checked; the message it
                                                                         ' shows is asserted below.
                                                                         f.lnkAddToLoadGroup.ContextMenu.MenuItems(1).PerformClick()
                                                                         strListed = CloseOutList(f, strPRO)
                                                                         strTitle = f.Text
                                                                         ' Cancel closes the dialog, so control returns to
                                                                         ' the load-group click below.
                                                                         ClaimTests.ClickLink(f.lnkCancel)
                                                                     End Sub))
                                     Return True
                                 End Function
        Dim frm As frmLoadGroup = CType(ClientSession.RunFunction("Tools.OpenLoads"), frmLoadGroup)
        ClientSession.OnUI(Sub()
                               ' Filtering by the first load's ID lists just that load, so row 0
                               ' is it and the group holds only load 1.
                               frm.tfdecLoadID.Value = intLoadID
                               ClaimTests.ClickLink(frm.lnkGetOpenLoads)
                               frm.tflvwResults.Items(0).Checked = True
                               ' Only the receivables side is chosen, so the close-out lists
                               ' charge bills and the PRO carries no "C".
                               frm.chkAR.Checked = True
                               frm.chkAP.Checked = False
                               ClaimTests.ClickLink(frm.lnkCloseout)
                               frm.Close()
                           End Sub)

        ' The message is looked for among all the messages collected, not at a set position.
        Assert.Contains("Please select at least one load to add to a load group.", ClientSession.Messages)
        ' The title must end in " for Load Group " and a whole number with no leading zero,
        ' showing that the window kept its group.
        Assert.Matches(" for Load Group [1-9][0-9]*$", strTitle)
        ' Only load 1's bill is listed even after the menu pick, so load 2's bill with the same
        ' customer stays out.
        Assert.Equal({strPRO & "1"}, strListed)
    End Sub

    ''' <summary>Activates (double-clicks) the first row of a list.</summary>
    Friend Shared Sub OpenFirstRow(ByVal lvw As ListView)
        ' The row is selected first because the activate handler works on the selected item.
        lvw.Items(0).Selected = True
        ' OnItemActivate is protected, so it is invoked by reflection; it raises ItemActivate, the
        ' event a double-click or Enter fires.
        GetType(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lvw, {EventArgs.Empty})
    End Sub

    <Theory>
    <InlineData("Manage.Payables.SearchInvoices", "Cost")>
    <InlineData("Manage.Receivables.SearchInvoices", "Charge")>
    Public Sub TheInvoiceSearchFindsAnInvoiceOfItsSideByItsNumberAndOpensIt(ByVal strFunction As String, ByVal strType As String)
        ' InvoiceID 91000 + the side's name length gives 91004 for "Cost" and 91006 for "Charge",
        ' so the two theory cases add different rows to the same store.
        AddServerRow("Invoices", "InvoiceID", 91000 + strType.Length, "InvoiceType", strType, "InvoiceNumber", "SI-" & strType, "InvoiceDateInt", 20240301,
                     "BillToContactID", 1, "InvoiceAmount", 812.4D, "InvoiceBalance", 812.4D)
        ' Same number, but the other side: the search of this side must not list it.
        AddServerRow("Invoices", "InvoiceID", 91100 + strType.Length, "InvoiceType", If(strType = "Cost", "Charge", "Cost"), "InvoiceNumber", "SI-" & strType, "InvoiceDateInt", 20240301,
                     "BillToContactID", 3, "InvoiceAmount", 5D, "InvoiceBalance", 5D)
        ' Paid in full: Balance Due Only leaves it out.
        AddServerRow("Invoices", "InvoiceID", 91200 + strType.Length, "InvoiceType", strType, "InvoiceNumber", "SI-" & strType, "InvoiceDateInt", 20240302,
                     "BillToContactID", 3, "InvoiceAmount", 70D, "InvoiceBalance", 0D)

        ' The search window of the side given by the function name.
        Dim f As frmInvoiceSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceSearch)
        ClientSession.OnUI(Sub()
                               ' Searching by the shared number returns all three rows unless the
                               ' side and balance filters leave two of them out.
                               f.txtInvoiceNumber.Text = "SI-" & strType
                               f.chkBalanceDueOnly.Checked = True
                               ClaimTests.ClickLink(f.lnkFind)
                           End Sub)
        ' Each row becomes number|type text|bill-to name, from the item text and columns 1 and 3.
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text).ToArray)
        Dim g As frmInvoice = ClientSession.OnUI(Function()
                                                      OpenFirstRow(f.tflvwResults)
                                                      ' Single fails the test if opening the row made no
                                                      ' invoice window or more than one.
                                                      Return Application.OpenForms.OfType(Of frmInvoice).Single
                                                  End Function)
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtInvoiceNumber.Text & "|" & g.txtBillTo.Text & "|" & g.txtInvoiceAmount.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        ' Exactly one row: the unpaid invoice of this side, with the type text of its side.
        Assert.Equal({"SI-" & strType & "|" & If(strType = "Cost", "A/P Invoice", "A/R Invoice") & "|Acme Manufacturing"}, strRows)
        ' The opened invoice shows the bill-to as code and name, and the amount of 812.4 in the
        ' current culture's currency format.
        Assert.Equal("SI-" & strType & "|ACME - Acme Manufacturing|" & Format(812.4D, "Currency"), strOpened)
    End Sub

    <Theory>
    <InlineData("Manage.Payables.SearchInvoiceBatches", "Cost")>
    <InlineData("Manage.Receivables.SearchInvoiceBatches", "Charge")>
    Public Sub TheInvoiceBatchSearchListsTheBatchesOfItsSideAndOpensOne(ByVal strFunction As String, ByVal strType As String)
        ' 92000 + the length of "Cost" or "Charge" gives 92004 or 92006, and the other side's
        ' batch goes at +100 (92104 or 92106).
        Dim intBatchID As Integer = 92000 + strType.Length
        AddServerRow("InvoiceBatches", "InvoiceBatchID", intBatchID, "InvoiceType", strType, "FirstInvoiceNumber", "B-" & strType, "NumberOfInvoices", 3)
        AddServerRow("InvoiceBatches", "InvoiceBatchID", intBatchID + 100, "InvoiceType", If(strType = "Cost", "Charge", "Cost"), "FirstInvoiceNumber", "B-" & strType, "NumberOfInvoices", 1)

        Dim f As frmInvoiceBatchSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceBatchSearch)
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkSearch))
        ' Each row is the batch ID text and column 3, the number of invoices.
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(3).Text).ToArray)
        ' The batch's row is activated by its ID text, and Opened returns the batch window this
        ' opens.
        Dim g As frmInvoiceBatch = ClientSession.Opened(Of frmInvoiceBatch)(Sub() ClientSession.OnUI(Sub() LoadTests.Activate(f.tflvwResults, CStr(intBatchID))))
        Dim strOpened As String = ClientSession.OnUI(Function() g.txtInvoiceBatchID.Text & "|" & g.txtInvoiceType.Text & "|" & g.txtFirstInvoiceNumber.Text)
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        ' The batch of this side is listed with its 3 invoices.
        Assert.Contains(intBatchID & "|3", strRows)
        ' The other side's batch, at intBatchID + 100, must not be listed.
        Assert.DoesNotContain(strRows, Function(r) r.StartsWith(intBatchID + 100 & "|"))
        ' The window shows the side as "A/P Invoice" for costs and "A/R Invoice" for charges.
        Assert.Equal(intBatchID & "|" & If(strType = "Cost", "A/P Invoice", "A/R Invoice") & "|B-" & strType, strOpened)
    End Sub

    <Fact>
    Public Sub PrintInvoicesListsTheCustomerInvoicesNotPrintedAndPrintsTheCheckedOnes()
        ' Each entry is {ID, side, number, print date}: PI-2 is a cost and PI-3 already has a
        ' print date, so only PI-1 and PI-4 are customer invoices not yet printed.
        For Each objInvoice As Object() In {New Object() {93001, "Charge", "PI-1", DBNull.Value}, New Object() {93002, "Cost", "PI-2", DBNull.Value}, New Object() {93003, "Charge", "PI-3", Now}, New Object() {93004, "Charge", "PI-4", DBNull.Value}}
            AddServerRow("Invoices", "InvoiceID", objInvoice(0), "InvoiceType", objInvoice(1), "InvoiceNumber", objInvoice(2), "InvoiceDateInt", 20240401, "BillToContactID", 1, "InvoiceAmount", 55D, "InvoicePrintBatchDate", objInvoice(3))
        Next

        Dim f As frmInvoiceFollowUp = CType(ClientSession.RunFunction("Manage.Receivables.PrintInvoices"), frmInvoiceFollowUp)
        ' A Func rather than an array, so calling it again after printing reads the list anew.
        Dim strPrintable As Func(Of String()) = Function() ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Where(Function(i) i.Text.StartsWith("PI-")).Select(Function(i) i.Text & "|" & i.SubItems(3).Text).ToArray)
        Dim strRows As String() = strPrintable()
        ' This Yes answers the question about updating the print dates.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnDialog = Function(dlg)
                                     ' The print dialog is handled by clicking Print; any other
                                     ' dialog is left to the session.
                                     If TypeOf dlg IsNot frmPrintInvoice Then Return False
                                     ClaimTests.ClickLink(CType(dlg, frmPrintInvoice).lnkPrint)
                                     Return True
                                 End Function
        ClientSession.OnUI(Sub()
                               For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                   ' Only this test's PI- rows are checked, so other invoices in
                                   ' the store aren't printed.
                                   objItem.Checked = objItem.Text.StartsWith("PI-")
                               Next
                               ClaimTests.ClickLink(f.lnkPrintSelected)
                           End Sub)
        ' Single fails the test if printing opened no report viewer or more than one; each page is
        ' one invoice.
        Dim strPages As String() = ReportTests.Pages(ReportTests.Viewers.Single.ctlViewer)
        ' With print dates now set, the unprinted list no longer shows PI-1 or PI-4.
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
        ' A fresh carrier, so the check list filtered to it holds only this test's invoices.
        Dim intCarrierID As Integer = PayableTests.NewContact("CARCHK", "Check Run Carrier")
        ' The bank account name carries the carrier's ID so FindStringExact below picks this
        ' test's account.
        PayableTests.NewBankAccount("Checks " & intCarrierID)
        AddServerRow("Invoices", "InvoiceID", 94001, "InvoiceType", "Cost", "InvoiceNumber", "CC-1", "InvoiceDateInt", 20240105, "BillAsContactID", intCarrierID,
                     "BillToContactID", 4, "InvoiceAmount", 300D, "InvoiceBalance", 300D)
        ' Amount 200 but balance 150, so the check pays the balance: 300 + 150 = 450 across two
        ' checks.
        AddServerRow("Invoices", "InvoiceID", 94002, "InvoiceType", "Cost", "InvoiceNumber", "CC-2", "InvoiceDateInt", 20240106, "BillAsContactID", intCarrierID,
                     "BillToContactID", 4, "InvoiceAmount", 200D, "InvoiceBalance", 150D)

        Dim f As frmAPCreateTransactions = CType(ClientSession.RunFunction("Manage.Payables.CreateChecks"), frmAPCreateTransactions)
        ClientSession.OnUI(Sub()
                               ' Setting the carrier's ID narrows Get Invoices to that carrier's
                               ' cost invoices.
                               f.AgentContactID = intCarrierID
                               ' One check per invoice, so the two invoices make two checks.
                               f.optGroupByOnePerInvoice.Checked = True
                               ClaimTests.ClickLink(f.lnkGetInvoices)
                               For Each objItem As ListViewItem In f.tflvwInvoices.Items
                                   objItem.Checked = True
                               Next
                               f.cboBankAccount.SelectedIndex = f.cboBankAccount.FindStringExact("Checks " & intCarrierID)
                           End Sub)
        Dim strRows As String() = ClientSession.OnUI(Function() f.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray)
        ' The beginning check number is read before creating, and the checks are numbered from it:
        ' 1001, then 1002.
        Dim decCheckNumber As Decimal = ClientSession.OnUI(Function() f.tfdecBeginningCheckNumber.Value)
        ' Opened returns the batch window that Create Checks opens.
        Dim g As frmAPTransactionBatch = ClientSession.Opened(Of frmAPTransactionBatch)(Sub() ClientSession.OnUI(Sub() ClaimTests.ClickLink(f.lnkCreateChecks)))
        Dim strChecks As String() = ClientSession.OnUI(Function() g.tflvwAPTransactions.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text).ToArray)
        ' The create messages are copied while the list holds only the confirmation of count and
        ' total.
        Dim strCreateMessages As String() = ClientSession.Messages.ToArray
        ClientSession.OnUI(Sub() g.Close())
        Dim strLeft As String() = ClientSession.OnUI(Function()
                                                         ' Get Invoices is re-run after creating: the paid
                                                         ' invoices no longer appear.
                                                         ClaimTests.ClickLink(f.lnkGetInvoices)
                                                         Return f.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
                                                     End Function)

        Dim p As frmAPTransactionFollowUp = CType(ClientSession.RunFunction("Manage.Payables.PrintChecks"), frmAPTransactionFollowUp)
        ' Each check of this carrier becomes "number|printed", where printed is True once column 7
        ' has text.
        Dim strListed As Func(Of String()) = Function() ClientSession.OnUI(Function() p.tflvwAPTransactions.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(4).Text = "Check Run Carrier").Select(Function(i) i.SubItems(1).Text & "|" & (i.SubItems(7).Text <> "")).ToArray)
        Dim strToPrint As String() = strListed()
        ' The answers go in the order the messages come: Yes to preview, No to renumbering the
        ' checks, Yes to updating their print dates.
        For Each objAnswer As DialogResult In {DialogResult.Yes, DialogResult.No, DialogResult.Yes}
            ClientSession.Answers.Enqueue(objAnswer)
        Next
        ClientSession.OnUI(Sub()
                               For Each objItem As ListViewItem In p.tflvwAPTransactions.Items
                                   ' Only this carrier's checks are checked for printing.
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
        Assert.Empty(strLeft)
        ' Before printing, neither check has text in column 7.
        Assert.Equal({"1001|False", "1002|False"}, strToPrint)
        Assert.Equal({"Preview first?", "The checks in this batch already have check numbers.  Would you like to update the check numbers?", "Would you like to update the print date for these checks?"}, ClientSession.Messages)
        Assert.Equal(2, strPages.Length)
        Assert.Contains("PaymentNumber: 1001", strPages(0))
        Assert.Contains("PaymentNumber: 1002", strPages(1))
        ' After printing, both checks show text in column 7.
        Assert.Equal({"1001|True", "1002|True"}, strPrinted)
    End Sub

    ''' <summary>The folder a test's exports of strTag are written to.</summary>
    Private Shared Function ExportFolder(ByVal strTag As String) As String
        ' The temp folder name ends in the process ID and the tag, so each test case and each run
        ' writes to its own folder.
        Return IO.Path.Combine(IO.Path.GetTempPath(), "PRILAVEX.Tests.Export." & Process.GetCurrentProcess.Id & strTag)
    End Function

    ''' <summary>
    ''' Exports, as the user does in the Exports.Create window, to ExportFolder(strTag) as strKind:
    ''' two customer invoices XA{tag}-1/-2 (300.00, 200.00) of customer XC{tag} and two carrier
    ''' invoices XP{tag}-1/-2 (300.00, 200.00) of carrier XV{tag}, each closed out of a load's
    ''' freight bill; receipt R{tag} of 400.00 applied 300.00 and 100.00 to the customer invoices and
    ''' payment P{tag} of 500.00 paying the carrier invoices (Peachtree CSV takes no receipts).
    ''' Returns the batch window the export opens.
    ''' </summary>
    Private Shared Function Export(ByVal strFunction As String, ByVal strKind As String, ByVal strTag As String) As frmInvoiceExportBatch
        ' New contacts per tag, so the export lists can be filtered to this case's invoices by the
        ' XA/XP prefixes.
        Dim intCustomerID As Integer = PayableTests.NewContact("XC" & strTag, "Export Customer " & strTag)
        Dim intCarrierID As Integer = PayableTests.NewContact("XV" & strTag, "Export Carrier " & strTag)
        Dim intBankID As Integer = PayableTests.NewBankAccount("Bank " & strTag)
        ' The charge and cost invoice pairs whose amounts and numbers the summary gives; their IDs
        ' are used to apply the receipt and payment below.
        Dim intCharges As Integer() = ReceivableTests.TwoInvoices("XA" & strTag & "-", "Charge", intCustomerID, intCarrierID)
        Dim intCosts As Integer() = ReceivableTests.TwoInvoices("XP" & strTag & "-", "Cost", intCustomerID, intCarrierID)
        Dim objInvoices As BridaLin.IInvoices = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices)
        ' A receipt of 400 from the customer into this case's bank account; the 0 ID makes it a
        ' new one.
        Dim intReceiptID As Integer = objInvoices.SaveARTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intCustomerID, 0, "Check", "R" & strTag, "", 20240506, 400D, 0, 0, intBankID, "admin")
        ReceivableTests.Apply("Charge", intReceiptID, intCharges(0), 300D)
        ' 300 + 100 uses all of the 400 receipt on the two customer invoices.
        ReceivableTests.Apply("Charge", intReceiptID, intCharges(1), 100D)
        ' A payment of 500 to the carrier, applied below as 300 + 200 so it pays both carrier
        ' invoices in full.
        Dim intPaymentID As Integer = objInvoices.SaveAPTransaction(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intCarrierID, 0, "Check", "P" & strTag, "", 20240506, 500D, 0, 0, intBankID, "admin")
        ReceivableTests.Apply("Cost", intPaymentID, intCosts(0), 300D)
        ReceivableTests.Apply("Cost", intPaymentID, intCosts(1), 200D)
        Dim strFolder As String = ExportFolder(strTag)
        ' The folder is emptied and remade so the file count asserted later counts only this
        ' export.
        If IO.Directory.Exists(strFolder) Then IO.Directory.Delete(strFolder, True)
        IO.Directory.CreateDirectory(strFolder)

        Dim f As frmExportInvoices = CType(ClientSession.RunFunction(strFunction), frmExportInvoices)
        Return ClientSession.Opened(Of frmInvoiceExportBatch)(Sub() ClientSession.OnUI(Sub()
                                                                                           f.chkAPInvoices.Checked = True
                                                                                           f.chkAPPayments.Checked = True
                                                                                           f.chkARInvoices.Checked = True
                                                                                           ' The CSV kind gets no receipts, so its AR receipts
                                                                                           ' box stays unchecked.
                                                                                           f.chkARReceipts.Checked = strKind <> "Peachtree CSV"
                                                                                           For Each lvw As ctlTFListview In {f.tflvwAPInvoices, f.tflvwAPPayments, f.tflvwARInvoices, f.tflvwARReceipts}
                                                                                               For Each objItem As ListViewItem In lvw.Items
                                                                                                   ' In all four lists, only rows whose text starts
                                                                                                   ' with this tag's XA or XP prefix are checked, and
                                                                                                   ' every other row is unchecked.
                                                                                                   objItem.Checked = objItem.Text.StartsWith("XA" & strTag & "-") OrElse objItem.Text.StartsWith("XP" & strTag & "-")
                                                                                               Next
                                                                                           Next
                                                                                           f.txtSaveFolder.Text = strFolder
                                                                                           ' Each of the three file-type options is set from
                                                                                           ' the kind, so exactly one of them is on for any of
                                                                                           ' the three kinds used.
                                                                                           f.optFileTypeIIF.Checked = strKind = "Quickbooks IIF"
                                                                                           f.optFileTypePeachtreeCSV.Checked = strKind = "Peachtree CSV"
                                                                                           f.optFileTypeQBXML.Checked = strKind = "Quickbooks XML"
                                                                                           ClaimTests.ClickLink(f.lnkExport)
                                                                                           ' The export window is closed inside the same UI
                                                                                           ' call, after the Export click; Opened returns the
                                                                                           ' batch window that the export opened.
                                                                                           f.Close()
                                                                                       End Sub))
    End Function

    <Theory>
    <InlineData("Manage.Receivables.Exports.Create", "Quickbooks IIF", "I", 4, "AR-Invoices.iif>""Accounts Receivable"",""XCI"",""300"",""XAI-1""|AR-Receipts.iif>""Bank I"",""XCI"",""400"",""RI""|AP-Invoices.iif>""Accounts Payable"",""XVI"",""-200"",""XPI-2""|AP-Payments.iif>""Bank I"",""XVI"",""-500"",""PI""")>
    <InlineData("Manage.Payables.Exports.Create", "Peachtree CSV", "P", 5, "AP-Invoices_Vendors.csv>""XVP"",""Export Carrier P""|AP-Invoices_Transactions.csv>""XVP"",""XPP-2""|AP-Payments_Transactions.csv>""XPP-2"","""",""Accounts Payable"",""200"",""200""|AR-Invoices_Customers.csv>""XCP"",""Export Customer P""|AR-Invoices_Transactions.csv>""XCP"",""XAP-1""")>
    <InlineData("Manage.Payables.Exports.Create", "Quickbooks XML", "Q", 4, "AP-Invoices.xml><BillAddRs statusCode=""0""|AP-Payments.xml><BillPaymentCheckAddRs statusCode=""0""|AR-Invoices.xml><InvoiceAddRs statusCode=""0""|AR-Receipts.xml><ReceivePaymentAddRs statusCode=""0""")>
    Public Sub AnExportOfCheckedInvoicesPaymentsAndReceiptsWritesTheFilesOfItsKindAndShowsItsBatch(ByVal strFunction As String, ByVal strKind As String, ByVal strTag As String, ByVal intFiles As Integer, ByVal strExpected As String)
        ' The whole export is set up and run by Export; the batch window it returns lists one row
        ' per content type exported.
        Dim g As frmInvoiceExportBatch = Export(strFunction, strKind, strTag)
        ' Each batch row becomes content type|status.
        Dim strExports As String() = ClientSession.OnUI(Function() g.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray)
        ClientSession.OnUI(Sub() g.Close())
        ' The files are read before the folder is deleted, so the checks below don't touch disk.
        Dim strFiles As String() = IO.Directory.GetFiles(ExportFolder(strTag))
        Dim strTexts As String() = strFiles.Select(Function(s) IO.File.ReadAllText(s)).ToArray
        IO.Directory.Delete(ExportFolder(strTag), True)

        Assert.Empty(ClientSession.Messages)
        ' The CSV kind has no receipts, so only the first three of the four content types are
        ' expected.
        Assert.Equal({"AP Invoices", "AP Payments", "AR Invoices", "AR Receipts"}.Take(If(strKind = "Peachtree CSV", 3, 4)).Select(Function(s) s & "|File Created"), strExports)
        ' The file count differs by kind: the CSV kind writes 5 files for 3 content types, while
        ' the other two kinds write 4.
        Assert.Equal(intFiles, strFiles.Length)
        ' strExpected is a list split on "|" of "file name ending>text the file must contain".
        For Each strPair As String In strExpected.Split("|"c)
            ' The split is at the first ">", so the expected text may itself contain ">", as the
            ' XML tags do.
            Dim intAt As Integer = strPair.IndexOf(">"c)
            ' The file is found by the end of its path, and its contents must include the text
            ' after ">".
            Assert.Contains(strPair.Substring(intAt + 1), strTexts(Array.FindIndex(strFiles, Function(s) s.EndsWith(strPair.Substring(0, intAt)))))
        Next
    End Sub

    <Fact>
    Public Sub RecreatingAQuickbooksExportWhoseBillsTheUserDeclinesToSendAgainReportsNoFailure()
        Dim g As frmInvoiceExportBatch = Export("Manage.Payables.Exports.Create", "Quickbooks XML", "D")
        ' The export row of the AP invoices holds its export ID in its Tag.
        Dim intExportID As Integer = ClientSession.OnUI(Function() CInt(g.tflvwResults.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "AP Invoices").Tag))
        ' Messages are cleared so only the re-creation's messages are asserted.
        ClientSession.Messages.Clear()
        ' Yes to the first message, then No to each of the two "exported already" questions.
        For Each objAnswer As DialogResult In {DialogResult.Yes, DialogResult.No, DialogResult.No}
            ClientSession.Answers.Enqueue(objAnswer)
        Next
        ClientSession.OnUI(Sub()
                               g.Close()
                               Using h As New frmInvoiceExport
                                   ' CreateFile is called directly on a new export window; Using
                                   ' disposes it after the call.
                                   h.CreateFile(intExportID, ExportFolder("D"), False)
                               End Using
                           End Sub)
        ' The folder holding the first export's files is deleted.
        IO.Directory.Delete(ExportFolder("D"), True)

        ' Skip(1) drops the first message, answered Yes; both bills are declined, so the summary
        ' reports 0 bills exported and no errors.
        Assert.Equal({"Invoice XPD-1 appears to have been exported already. Do you want to export it again?",
                      "Invoice XPD-2 appears to have been exported already. Do you want to export it again?",
                      "0 bills were successfully exported.  There were no errors."}, ClientSession.Messages.Skip(1))
    End Sub

    <Theory>
    <InlineData("Manage.Payables.Exports.Search", "S")>
    <InlineData("Manage.Receivables.Exports.Search", "T")>
    Public Sub TheExportSearchFindsTheExportsOfABatchThatPrintsAndOpensOneWhichDeletesIt(ByVal strFunction As String, ByVal strTag As String)
        ' Both theory cases create a receivables IIF export and then search it from the payables
        ' or receivables side, so only the tag differs between the export data each case makes.
        Dim g As frmInvoiceExportBatch = Export("Manage.Receivables.Exports.Create", "Quickbooks IIF", strTag)
        Dim intBatchID As Integer = ClientSession.OnUI(Function() g.InvoiceExportBatchID)
        Dim frmReport As frmRptBase = ClientSession.Opened(Of frmRptBase)(Sub() ClientSession.OnUI(Sub()
                                                                                                   ' The batch window is activated so File.Print prints
                                                                                                   ' this batch; Opened returns the report window that
                                                                                                   ' printing opens.
                                                                                                   g.Activate()
                                                                                                   basMain.pfrmMDIMain.RunApplicationFunction("File.Print")
                                                                                               End Sub))
        ClientSession.OnUI(Sub() ClaimTests.ClickLink(frmReport.lnkPrint))
        ' Single fails the test unless exactly one viewer with exactly one page is open.
        Dim strPage As String = ReportTests.Pages(ReportTests.Viewers.Single.ctlViewer).Single
        ReportTests.CloseAll()
        ' The written files are not needed by the search, so the folder is removed at this point.
        IO.Directory.Delete(ExportFolder(strTag), True)

        Dim f As frmInvoiceExportSearch = CType(ClientSession.RunFunction(strFunction), frmInvoiceExportSearch)
        ' A Func so the same search can be run again after the delete.
        Dim Find As Func(Of String()) = Function() ClientSession.OnUI(Function()
                                                                          f.tfdecInvoiceExportBatchID.Value = intBatchID
                                                                          ClaimTests.ClickLink(f.lnkFind)
                                                                          Return f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text & "|" & i.SubItems(3).Text).ToArray
                                                                      End Function)
        Dim strFound As String() = Find()
        Dim h As frmInvoiceExport = ClientSession.Opened(Of frmInvoiceExport)(Sub() ClientSession.OnUI(Sub()
                                                                                                         ' The AR Invoices export is selected and activated
                                                                                                         ' through the protected OnItemActivate, as
                                                                                                         ' OpenFirstRow does for the first row.
                                                                                                         f.tflvwResults.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "AR Invoices").Selected = True
                                                                                                         GetType(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.tflvwResults, {EventArgs.Empty})
                                                                                                     End Sub))
        ' Each detail row becomes invoice number|amount|charge code.
        Dim strDetails As String() = ClientSession.OnUI(Function() h.tflvwDetails.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(5).Text & "|" & i.SubItems(6).Text).ToArray)
        ' This Yes answers the delete confirmation.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        Dim bOpen As Boolean = ClientSession.OnUI(Function()
                                                      h.Activate()
                                                      basMain.pfrmMDIMain.RunApplicationFunction("File.Delete")
                                                      ' The export window must have closed itself after
                                                      ' the delete.
                                                      Return Application.OpenForms.OfType(Of frmInvoiceExport).Any
                                                  End Function)
        Dim strLeft As String() = Find()
        ClientSession.OnUI(Sub() f.Close())
        ' The invoices waiting to be exported on the charge side are read straight from the
        ' server's IInvoices object, to see what the delete released.
        Dim strToExport As String() = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IInvoices)), BridaLin.IInvoices).GetInvoicesToExport(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "Charge", 0, "admin").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r("InvoiceNumber").ToString).ToArray

        Assert.Contains("ContentType: AR Receipts", strPage)
        Assert.Equal({"AP Invoices|File Created", "AP Payments|File Created", "AR Invoices|File Created", "AR Receipts|File Created"}, strFound)
        ' The detail lines add back up to each invoice's amount: 250 + 50 = 300 for -1 and 150 +
        ' 50 = 200 for -2.
        Assert.Equal({"XA" & strTag & "-1|" & Format(250D, "Currency") & "|LH", "XA" & strTag & "-1|" & Format(50D, "Currency") & "|FSC", "XA" & strTag & "-2|" & Format(150D, "Currency") & "|LH", "XA" & strTag & "-2|" & Format(50D, "Currency") & "|FSC"}, strDetails)
        Assert.Equal({"Are you sure you want to delete this export?"}, ClientSession.Messages)
        Assert.False(bOpen)
        ' Only the AR Invoices export is gone; the batch's other three remain.
        Assert.Equal({"AP Invoices|File Created", "AP Payments|File Created", "AR Receipts|File Created"}, strLeft)
        ' After the delete, the customer invoice XA{tag}-1 is again among the invoices to export.
        Assert.Contains("XA" & strTag & "-1", strToExport)
    End Sub

    ''' <summary>
    ''' A new load (as the load and audit windows start one) with a pickup at ACME and a dropoff at
    ''' BREWCO, orders A (length 20) and B (length 28, a HAZ accessorial; billed to BREWCO) both
    ''' picked up at the first stop, A also dropped at the second, and one freight bill of the type.
    ''' </summary>
    Private Shared Function LoadWithFreightBill(ByVal strType As String) As BridaLin.ClientObjects.clsLoad
        ' The load object is only built in memory and never saved, so no server row is written.
        Dim objLoad As New BridaLin.ClientObjects.clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False)
        objLoad.LoadID = 0
        objLoad.LoadDataRow("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Brokerage
        With objLoad.LoadDataSet
            Dim objPickup As DataRow = .Tables("LoadStops").NewRow
            ' Stop 1 is the pickup at contact 1 and carries the pickup date the cost bill reports;
            ' stop 2 is the dropoff at contact 3.
            objPickup("LoadStopScreenID") = 1 : objPickup("PickupOrDropoff") = "P" : objPickup("StopContactID") = 1 : objPickup("PickupOrDropoffDateTimeBeginInt") = 20240115
            .Tables("LoadStops").Rows.Add(objPickup)
            Dim objDropoff As DataRow = .Tables("LoadStops").NewRow
            objDropoff("LoadStopScreenID") = 2 : objDropoff("PickupOrDropoff") = "D" : objDropoff("StopContactID") = 3
            .Tables("LoadStops").Rows.Add(objDropoff)
            ' Each entry is {order, length, bill-to, payment}: order 1 is 20 long, bill-to 0 and
            ' PPD; order 2 is 28 long, billed to contact 3 and COL.
            For Each objOrder As Object() In {New Object() {1, 20D, 0, "PPD"}, New Object() {2, 28D, 3, "COL"}}
                Dim objRow As DataRow = .Tables("LoadOrders").NewRow
                ' Both orders have IsHazMat False, so the hazard a bill reports comes only from
                ' order 2's HAZ accessorial.
                objRow("LoadOrderScreenID") = objOrder(0) : objRow("TotalLength") = objOrder(1) : objRow("OrderContactID") = 1 : objRow("BillToContactID") = objOrder(2) : objRow("MethodOfPayment") = objOrder(3) : objRow("IsHazMat") = False
                .Tables("LoadOrders").Rows.Add(objRow)
            Next
            Dim objHaz As DataRow = .Tables("LoadOrderAccessorials").NewRow
            objHaz("LoadOrderScreenID") = 2 : objHaz("ChargeCode") = "HAZ"
            .Tables("LoadOrderAccessorials").Rows.Add(objHaz)
            ' Each entry is {stop-order, stop, order}: stop 1 carries orders 1 and 2 (20 + 28 =
            ' 48), and stop 2 carries order 1 only (20).
            For Each objStopOrder As Integer() In {New Integer() {1, 1, 1}, New Integer() {2, 1, 2}, New Integer() {3, 2, 1}}
                Dim objRow As DataRow = .Tables("LoadStopOrders").NewRow
                objRow("LoadStopOrderScreenID") = objStopOrder(0) : objRow("LoadStopScreenID") = objStopOrder(1) : objRow("LoadOrderScreenID") = objStopOrder(2)
                .Tables("LoadStopOrders").Rows.Add(objRow)
            Next
            Dim objInvoice As DataRow = .Tables("LoadInvoices").NewRow
            ' The bill spans stop 1 to stop 2.
            objInvoice("LoadInvoiceType") = strType : objInvoice("FirstPickupLoadStopScreenID") = 1 : objInvoice("LastDropoffLoadStopScreenID") = 2 : objInvoice("MethodOfPayment") = "PPD"
            .Tables("LoadInvoices").Rows.Add(objInvoice)
            ' A cost bill is tied to the load's stops, while a charge bill is tied to orders.
            If strType = "Cost" Then
                For Each intStop As Integer In {1, 2}
                    Dim objRow As DataRow = .Tables("LoadInvoiceStops").NewRow
                    objRow("LoadInvoiceScreenID") = objInvoice("LoadInvoiceScreenID") : objRow("LoadStopScreenID") = intStop
                    .Tables("LoadInvoiceStops").Rows.Add(objRow)
                Next
            Else
                ' The orders are added as 2 then 1; the charge test expects this order kept, which
                ' makes order 2 the bill's first order.
                For Each intOrder As Integer In {2, 1}
                    Dim objRow As DataRow = .Tables("LoadInvoiceOrders").NewRow
                    objRow("LoadInvoiceScreenID") = objInvoice("LoadInvoiceScreenID") : objRow("LoadOrderScreenID") = intOrder
                    .Tables("LoadInvoiceOrders").Rows.Add(objRow)
                Next
            End If
            ' The bill is made current so CurrentLoadInvoice returns it to the tests.
            objLoad.SetCurrentLoadInvoice(CInt(objInvoice("LoadInvoiceScreenID")))
        End With
        Return objLoad
    End Function

    <Fact>
    Public Sub ACarrierFreightBillTakesItsLongestStopItsOrdersHazardAndTheBillToContactsOfItsFirstOrderAndStops()
        ClientSession.Start()
        Dim objBill As BridaLin.ClientObjects.clsLoadInvoice = LoadWithFreightBill("Cost").CurrentLoadInvoice

        ' The longest stop is stop 1, with 20 + 28 = 48.
        Assert.Equal(48D, objBill.MaxStopLength)
        ' The bill's orders come from the orders on its stops, in order number order.
        Assert.Equal({1, 2}, objBill.LoadOrderScreenIDs.Cast(Of Integer).ToArray)
        Assert.True(objBill.IsHazMat)
        Assert.Equal({"HAZ"}, objBill.Accessorials)
        Assert.Equal(1, objBill.OriginLoadStopScreenID)
        Assert.Equal(2, objBill.DestinationLoadStopScreenID)
        Assert.Equal(20240115, objBill.PickupRequestedDateInt)
        ' Order 1 has bill-to 0, and the customer bill-to comes back as contact 1 with PPD.
        Assert.Equal("1|ACME|PPD", objBill.CustomerBillToContactID & "|" & objBill.CustomerBillToContactCode & "|" & objBill.CustomerMethodOfPayment)
        ' The prepaid bill-to is contact 1 and the collect bill-to is contact 3, taken from the
        ' orders of each payment method.
        Assert.Equal("1|ACME|3|BREWCO", objBill.PPDBillToContactID & "|" & objBill.PPDBillToContactCode & "|" & objBill.COLBillToContactID & "|" & objBill.COLBillToContactCode)
    End Sub

    <Fact>
    Public Sub ACustomerFreightBillAddsUpItsOrdersLengthsAndBillsTheFirstOrdersBillToContact()
        ClientSession.Start()
        Dim objBill As BridaLin.ClientObjects.clsLoadInvoice = LoadWithFreightBill("Charge").CurrentLoadInvoice

        ' Stop 1's 48 is reported as the charge bill's longest stop too.
        Assert.Equal(48D, objBill.MaxStopLength)
        Assert.Equal({2, 1}, objBill.LoadOrderScreenIDs.Cast(Of Integer).ToArray)
        Assert.True(objBill.IsHazMat)
        ' The first linked order is order 2, so the bill takes its bill-to, contact 3, and its COL
        ' payment.
        Assert.Equal("3|BREWCO|COL", objBill.CustomerBillToContactID & "|" & objBill.CustomerBillToContactCode & "|" & objBill.CustomerMethodOfPayment)
    End Sub

End Class
