Imports System.Windows.Forms
Imports PRILAVEX
Imports BridaLin
Imports BridaLin.ClientObjects

''' <summary>
''' Loads, their tracking windows, the dispatch board, load groups, recurring loads and posts, as
''' the main window opens them, and the rules of clsLoad the load screen saves through.
''' </summary>
<Collection("Client")>
Public Class LoadTests

#Region "Steps"

    ''' <summary>Clicks a link as the user does.</summary>
    Friend Shared Sub Click(ByVal lnk As LinkLabel)
        ' Protected members cannot be called directly, so reflection invokes
        ' LinkLabel.OnLinkClicked, which raises LinkClicked with the label's first link as a real
        ' click would. The label must hold at least one link, or Links(0) throws. This helper runs
        ' on whatever thread calls it, so callers in this class call it inside ClientSession.OnUI
        ' or inside a dialog's BeginInvoke callback.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    ''' <summary>Leaves a box as the user does (tabbing out of it).</summary>
    Friend Shared Sub Leave(ByVal ctl As Control)
        ' Calls the protected Control.OnLeave, which raises the Leave event. Handlers bound to
        ' Leave then run, such as the lookups that resolve a code typed into a box, with no focus
        ' change needed. The callers below set a box's Text first and then call this, so the
        ' handler sees the typed value.
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>Opens (double-clicks) the list's row of that key.</summary>
    Friend Shared Sub Activate(ByVal lvw As ctlTFListview, ByVal strKey As String)
        ' The row is selected first because the activation handler reads the list's selection.
        ' Raising ItemActivate without a selected row would open nothing, or the wrong row.
        lvw.PickItem(strKey)
        ' OnItemActivate is declared on ListView, so the method is looked up on that type and
        ' invoked on the ctlTFListview instance. This raises ItemActivate just as a double-click
        ' would.
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lvw, {EventArgs.Empty})
    End Sub

    ''' <summary>Answers the More Filters dialog that the next link opens: that column equals that value.</summary>
    Friend Shared Sub AnswerQueryFilter(ByVal strColumn As String, ByVal strValue As String)
        ' The answer must be registered before the caller clicks the link that opens the modal
        ' filter dialog, because the dialog blocks until it is answered. AnswerDialog queues the
        ' answer and cancels the dialog if it is still open afterwards.
        AnswerDialog(Of frmQueryFilter)(Sub(frmFilter)
                                            ' FindStringExact returns -1 when no item has exactly
                                            ' that text, which leaves the combo with no selection.
                                            ' A misspelled column or operator therefore reaches
                                            ' the dialog's OK handler unselected.
                                            frmFilter.cboQueryFilter.SelectedIndex = frmFilter.cboQueryFilter.FindStringExact(strColumn)
                                            frmFilter.cboOperator.SelectedIndex = frmFilter.cboOperator.FindStringExact("Equals")
                                            frmFilter.txtValue1.Text = strValue
                                            Click(frmFilter.lnkOk)
                                        End Sub)
    End Sub

    ''' <summary>The values of a column of the rows a list shows.</summary>
    Friend Shared Function Column(ByVal lvw As ctlTFListview, ByVal strColumn As String) As String()
        ' Each ListViewItem's Tag holds the row key. GetItem maps the key back to its DataRow, and
        ' the named column is read from that row. Convert.ToString turns a DBNull cell into "",
        ' and the array keeps the order the list shows. For example, two stop rows give {"Dallas",
        ' "Houston"}. The list is only read on the UI thread through OnUI.
        Return ClientSession.OnUI(Function() lvw.Items.Cast(Of ListViewItem).Select(Function(i) Convert.ToString(lvw.GetItem(CStr(i.Tag))(strColumn))).ToArray)
    End Function

    ''' <summary>The values of columns of the row of that key a list shows, joined by " | ".</summary>
    Friend Shared Function Cells(ByVal lvw As ctlTFListview, ByVal strKey As String, ParamArray strColumns As String()) As String
        ' Reads one row by its key and joins the asked columns in the order given. For example,
        ' columns FirstOrderNumber and FirstPickupLocation of a Tyler load give "PO-Tyler | Tyler,
        ' TX". DBNull cells become "".
        Return ClientSession.OnUI(Function() String.Join(" | ", strColumns.Select(Function(c) Convert.ToString(lvw.GetItem(strKey)(c)))))
    End Function

    ''' <summary>A new load with a pickup in strCity and a drop-off, saved through File.Save; its ID.</summary>
    Friend Shared Function NewLoad(ByVal strCity As String) As Integer
        ' The classic new-load screen is opened through the main window's function name, as a menu
        ' would open it. RunFunction returns the opened form, cast here to frmLoad.
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewClassic"), frmLoad)
        Try
            ' Two passes, pickup first and then drop-off, so the stops list in that order, as the
            ' classic-save test asserts with {"P", "D"}.
            For Each strKind As String In {"P", "D"}
                ' The handler is replaced on each pass, and the click that follows in the same
                ' pass is what triggers it. It claims only frmLoadStop dialogs and returns False
                ' for any other form.
                ClientSession.OnDialog = Function(dlg)
                                             Dim frmStop As frmLoadStop = TryCast(dlg, frmLoadStop)
                                             If frmStop Is Nothing Then Return False
                                             ' Pickups become "Shipper" in strCity and drop-offs
                                             ' "Consignee" in Houston, both in TX. The city and
                                             ' stop type assertions later rely on these values.
                                             frmStop.txtStopName.Text = If(strKind = "P", "Shipper", "Consignee")
                                             frmStop.txtStopCity.Text = If(strKind = "P", strCity, "Houston")
                                             frmStop.txtStopState.Text = "TX"
                                             ' This handler answers synchronously inside the
                                             ' dialog callback, unlike AnswerDialog. The stop
                                             ' screen shows no message box before OK, so nothing
                                             ' needs to be deferred.
                                             Click(frmStop.lnkOk)
                                             Return True
                                         End Function
                ' The add-pick or add-drop link opens the stop dialog that the handler above fills
                ' and confirms.
                ClientSession.OnUI(Sub() Click(If(strKind = "P", frm.lnkLoadStopsAddPick, frm.lnkLoadStopsAddDrop)))
            Next
            ' File.Save acts on the active window, which here is the load screen just opened. The
            ' messages it shows stay in ClientSession.Messages, and ManageLoadsNewClassicSaves...
            ' reads them right after this call.
            ClientSession.RunFunction("File.Save")
            ' LoadID is read after the save, once the load has been stored and given its ID.
            Return ClientSession.OnUI(Function() frm.LoadID)
        Finally
            ' Closing sits in Finally so a failed stop or save does not leave the window open for
            ' the tests that follow.
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>
    ''' A load as the load screen saves it when it holds content: a pickup in strCity and a drop-off
    ''' in Houston, one order of the customer intCustomerID with two items (2 pallets 400 lbs,
    ''' 3 pallets 250 lbs) carried on both stops, a customer freight bill to that customer with a
    ''' $1,200.00 freight charge (and another of decSecondCharge when given) and, with strCarrier, a
    ''' carrier freight bill of both stops, the carrier FASTCAR assigned on it with a $900.00 freight
    ''' cost when strCarrier is "FASTCAR", no carrier yet when it is ""; its ID.
    ''' </summary>
    Friend Shared Function ContentLoad(ByVal strCity As String, Optional ByVal intCustomerID As Integer = 1, Optional ByVal strCarrier As String = Nothing, Optional ByVal decSecondCharge As Decimal = 0) As Integer
        ' The load object is built with no window, and every row below is added through clsLoad
        ' itself.
        Dim objLoad As clsLoad = NewLoadObject()
        ' All the dataset work and the save run on the UI thread. OnUI returns the lambda's
        ' result, which is the saved load's ID.
        Return ClientSession.OnUI(Function()
                                      ' A new order row is made and added to the load. Items,
                                      ' stops and customer bills below are keyed by its
                                      ' LoadOrderScreenID.
                                      Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
                                      objLoad.AddOrderToLoad(drOrder)
                                      ' intCustomerID picks the order's customer. The tests pass 1
                                      ' and 3 to get loads of two different customers. Customer
                                      ' 1's code shows as ACME in the search results asserted
                                      ' below.
                                      objLoad.SetOrderContactID(drOrder, intCustomerID)
                                      ' The order number is derived from the city. For example,
                                      ' "Tyler" gives "PO-Tyler", which several tests assert.
                                      drOrder("OrderNumber") = "PO-" & strCity
                                      ' Each pair is {pallets, actual weight}, so the order totals
                                      ' 5 pallets and 650 lbs (400 + 250). The recurring-load and
                                      ' posted-load tests check this 650.
                                      For Each decItem As Decimal() In {New Decimal() {2, 400}, New Decimal() {3, 250}}
                                          ' Each item row is tied to the order through the order's
                                          ' screen ID before it is added to LoadOrderItems.
                                          Dim drItem As DataRow = objLoad.CreateNewOrderItemRow(CInt(drOrder("LoadOrderScreenID")))
                                          drItem("ItemDescription") = "Steel coils"
                                          drItem("Pallets") = decItem(0)
                                          drItem("ActualWeight") = decItem(1)
                                          objLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drItem)
                                      Next
                                      ' The stops' screen IDs are collected so the carrier bill
                                      ' below can cover both stops.
                                      Dim intStops As New List(Of Integer)
                                      For Each strKind As String In {"P", "D"}
                                          ' "P" makes a pickup row and "D" a drop-off row. Screen
                                          ' IDs are given by clsLoad, so the stop is added to
                                          ' LoadStops before anything else refers to it.
                                          Dim drStop As DataRow = objLoad.CreateNewStopRow(strKind)
                                          drStop("StopName") = If(strKind = "P", "Shipper", "Consignee")
                                          drStop("StopCity") = If(strKind = "P", strCity, "Houston")
                                          drStop("StopState") = "TX"
                                          ' As the stop screen leaves what it was not given (no contact, no street, zip or airport).
                                          drStop("StopContactID") = 0
                                          drStop("StopStreet") = "" : drStop("StopZip") = "" : drStop("StopAirportCode") = ""
                                          objLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drStop)
                                          ' Linking each stop to the order lets SyncLoadTotals
                                          ' carry the order's items onto both stops. It also means
                                          ' the save does not ask whether all stops are linked to
                                          ' an order, unlike the NewLoad path.
                                          objLoad.AddLoadStopOrder(objLoad.CreateNewStopOrderRow(CInt(drStop("LoadStopScreenID")), CInt(drOrder("LoadOrderScreenID"))))
                                          intStops.Add(CInt(drStop("LoadStopScreenID")))
                                      Next
                                      ' The bills as Add Charge / Add Cost and Assign Carrier make them (the company, STANDIN, bills as service 2; FASTCAR's service is 1).
                                      Dim intToday As Integer = CInt(Today.ToString("yyyyMMdd"))
                                      ' Maps each bill's screen ID to the amount of its freight
                                      ' line. The lines are added only after every bill exists.
                                      ' Adding the same ID twice would throw.
                                      Dim objBills As New Dictionary(Of Integer, Decimal)
                                      ' Amounts of 0 or less are filtered out. With the default
                                      ' decSecondCharge of 0 there is one customer bill of 1200.
                                      ' With 600 there are two, of 1200 and 600, as the
                                      ' cost-allocation test uses.
                                      For Each decCharge As Decimal In {1200D, decSecondCharge}.Where(Function(d) d > 0)
                                          ' The customer bill covers this order only. Its number
                                          ' becomes the dictionary key for the freight line added
                                          ' below.
                                          objBills.Add(objLoad.CreateChargeInvoice(0, intCustomerID, 2, {CInt(drOrder("LoadOrderScreenID"))}, intToday, "PPD", Nothing, 0), decCharge)
                                      Next
                                      ' With strCarrier Nothing the load has no carrier bill. Any
                                      ' other value gets a carrier bill over both stops. Only
                                      ' "FASTCAR" also assigns that carrier and gives the bill a
                                      ' $900.00 line, so other values leave a carrier bill with no
                                      ' carrier and no line.
                                      If strCarrier IsNot Nothing Then
                                          ' The carrier bill is built from the stop screen IDs
                                          ' collected above, so it covers pickup and drop-off.
                                          Dim intCost As Integer = objLoad.CreateCostInvoice(0, 1, intStops.ToArray, intToday, "", Nothing, 0, "", False)
                                          If strCarrier = "FASTCAR" Then
                                              objLoad.SetCurrentLoadInvoice(intCost)
                                              ' AssignCarrier reports failure by returning False.
                                              ' Asserting it makes a failed assignment stop this
                                              ' helper here instead of surfacing later as a
                                              ' missing carrier.
                                              Assert.True(objLoad.AssignCarrier(2, 1, 1, "Standard Truckload", "FSTC", Nothing, intCost, 0, 0, True, ""))
                                              ' Only the assigned carrier bill gets a freight
                                              ' line. An unassigned carrier bill stays without
                                              ' charges.
                                              objBills.Add(intCost, 900D)
                                          End If
                                      End If
                                      ' Each bill gets exactly one line with charge code FRT and
                                      ' its amount. For example, {customer bill → 1200, carrier
                                      ' bill → 900} gives one 1200 line and one 900 line.
                                      For Each objBill As KeyValuePair(Of Integer, Decimal) In objBills
                                          Dim drCharge As DataRow = objLoad.CreateInvoiceChargeRow(objBill.Key, 0)
                                          drCharge("ChargeID") = 1
                                          drCharge("ChargeCode") = "FRT"
                                          drCharge("ChargeDescription") = "Freight"
                                          drCharge("ChargeAmount") = objBill.Value
                                          objLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(drCharge)
                                      Next
                                      ' The order and stop totals are computed from the items
                                      ' before saving. Without this step the stored pallets and
                                      ' weights would not reflect the items, which the tracking
                                      ' and search assertions read.
                                      objLoad.SyncLoadTotals()
                                      ' SaveLoad reports failure by returning False. Asserting it
                                      ' stops the helper at the save rather than returning an ID
                                      ' that was never stored.
                                      Assert.True(objLoad.SaveLoad(True, True, True, "", "", True))
                                      ' The load row's LoadID is read after the save, as the key
                                      ' callers use to reopen the load.
                                      Return CInt(objLoad.LoadDataRow("LoadID"))
                                  End Function)
    End Function

    ''' <summary>Opens a load the way the load search does.</summary>
    Friend Shared Function OpenLoad(ByVal intLoadID As Integer) As frmLoad
        ' Start makes sure the client session is running. Clearing Messages here means every
        ' assertion on Messages after opening a load sees only what came after the open. Callers
        ' that need earlier messages must copy them before calling this.
        ClientSession.Start()
        ClientSession.Messages.Clear()
        Return ClientSession.OnUI(Function()
                                      Dim frm As New frmLoad
                                      ' Making the form an MDI child of the main window lets
                                      ' main-menu functions such as File.Save act on it when it is
                                      ' active, which SaveLoad relies on.
                                      frm.MdiParent = basMain.pfrmMDIMain
                                      ' LoadID is set before Show, so the window opens on the
                                      ' stored load rather than a new one.
                                      frm.LoadID = intLoadID
                                      frm.Show()
                                      Return frm
                                  End Function)
    End Function

    ''' <summary>
    ''' Answers the next dialog of type T as the user does (fills it and clicks OK); a dialog that
    ''' stays open after the answer is closed, so that the test fails on what it showed instead of hanging.
    ''' </summary>
    Private Shared Sub AnswerDialog(Of T As Form)(ByVal objAnswer As Action(Of T))
        ' The handler stays in ClientSession.OnDialog until something replaces it. This is why
        ' tests that use AnswerDialog reset OnDialog to Nothing in their Finally blocks. Only
        ' dialogs of type T are claimed; any other form gets False.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmDialog As T = TryCast(dlg, T)
                                     If frmDialog Is Nothing Then Return False
                                     ' Run after this check returns, so that the message boxes it shows are closed meanwhile.
                                     frmDialog.BeginInvoke(New MethodInvoker(Sub()
                                                                                 ' The answer runs from the dialog's message queue,
                                                                                 ' on the UI thread, after the handler has returned
                                                                                 ' True.
                                                                                 Try
                                                                                     objAnswer(frmDialog)
                                                                                 Catch ex As Exception
                                                                                     ' An exception from the answer is recorded as a
                                                                                     ' message instead of escaping on the UI thread. The
                                                                                     ' tests' Assert.Empty or Assert.Equal on Messages
                                                                                     ' then show its text.
                                                                                     ClientSession.Messages.Add(ex.Message)
                                                                                 Finally
                                                                                     ' Setting DialogResult on a modal form closes it. An
                                                                                     ' answer that did not close the dialog, such as one
                                                                                     ' that only reads fields, thus ends in Cancel, and
                                                                                     ' ShowDialog returns instead of blocking the test.
                                                                                     If frmDialog.DialogResult = DialogResult.None Then frmDialog.DialogResult = DialogResult.Cancel
                                                                                 End Try
                                                                             End Sub))
                                     ' True is returned as soon as the answer is queued, whether
                                     ' or not the answer later succeeds.
                                     Return True
                                 End Function
    End Sub

    ''' <summary>Does a step on the load screen and checks the messages it shows.</summary>
    Private Shared Sub DoStep(ByVal objStep As Action, ByVal ParamArray strMessages() As String)
        ' Messages is cleared first so only the step's own messages are compared. The comparison
        ' is exact and in order. With no strMessages the step must show none. For example,
        ' SetStopCarrier expects exactly {"Update carrier on all stops?"}.
        ClientSession.Messages.Clear()
        ClientSession.OnUI(objStep)
        Assert.Equal(strMessages, ClientSession.Messages)
    End Sub

    ''' <summary>On the load screen: a new order of ACME on the pickup stop with two items typed into
    ''' its items grid (OrderTests.AddItems), which the drop-off stop then takes too.</summary>
    Private Shared Sub AddOrderToStops(ByVal frm As frmLoad, ByVal strOrderNumber As String)
        ' The order dialog's answer is registered before the link that opens it is clicked. Leave
        ' on the contact code runs the lookup that fills the customer before the order number and
        ' items are typed.
        AnswerDialog(Of frmLoadOrder)(Sub(frmOrder)
                                          frmOrder.txtOrderContactCode.Text = "ACME"
                                          Leave(frmOrder.txtOrderContactCode)
                                          frmOrder.txtOrderNumber.Text = strOrderNumber
                                          frmOrder.cboEquipmentType.SelectedIndex = 0
                                          OrderTests.AddItems(frmOrder.dgvItems)
                                          Click(frmOrder.lnkOk)
                                      End Sub)
        ' The first stop is the pickup that NewLoad adds first. Adding a new order there opens
        ' frmLoadOrder, answered above, and the step must show no messages.
        DoStep(Sub()
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(0).Tag))
                   Click(frm.lnkLoadStopOrdersAddNew)
               End Sub)
        ' Registering this answer replaces the previous handler, so only the order-picker dialog
        ' of the next step is answered.
        AnswerDialog(Of frmLoadOrders)(Sub(frmOrders)
                                           ' The first order the picker lists is taken. Here that
                                           ' is the order just made on the pickup, as NewLoad's
                                           ' loads start with no order.
                                           frmOrders.tflvwLoadOrders.PickItem(0)
                                           Click(frmOrders.lnkOk)
                                       End Sub)
        DoStep(Sub()
                   ' The second stop is the drop-off, and Add links an existing order to it
                   ' through the picker answered above.
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(1).Tag))
                   Click(frm.lnkLoadStopOrdersAdd)
               End Sub)
    End Sub

    ''' <summary>On the load screen: the carrier of the code on the first stop (its carrier box; the
    ''' other stops are left as they are).</summary>
    Private Shared Sub SetStopCarrier(ByVal frm As frmLoad, ByVal strCode As String)
        ' Typing the code and leaving the box runs the carrier lookup on the first stop. The step
        ' must show exactly the question about updating all stops, in this one message.
        DoStep(Sub()
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(0).Tag))
                   frm.txtStopAgentCode.Text = strCode
                   Leave(frm.txtStopAgentCode)
               End Sub, "Update carrier on all stops?")
    End Sub

    ''' <summary>On the load screen: File.Save with the load's window active.</summary>
    Private Shared Sub SaveLoad(ByVal frm As frmLoad)
        ' File.Save saves the active window, so the load's window is activated first. Otherwise
        ' another open window, such as a search, could receive the save.
        ClientSession.OnUI(Sub() frm.Activate())
        ClientSession.RunFunction("File.Save")
    End Sub

    ''' <summary>Types the line FRT, Flat Charge, 850.00 into the table of a charges grid.</summary>
    Friend Shared Sub AddFlatFreight(ByVal dtCharges As DataTable)
        ' NewRow takes the table's columns and defaults. The row only reaches the grid's table
        ' with Rows.Add.
        Dim drCharge As DataRow = dtCharges.NewRow
        drCharge("ChargeCode") = "FRT"
        drCharge("ChargeUnits") = "Flat Charge"
        drCharge("UnitCharge") = 850D
        dtCharges.Rows.Add(drCharge)
    End Sub

    ''' <summary>On the load screen's freight bills: Add Cost, the bill of the stops' carrier with a
    ''' flat freight cost of 850.00, then File.Save.</summary>
    Private Shared Sub AddCost(ByVal frm As frmLoad)
        ' The bill's carrier combo is set to its first entry, and the flat freight line is typed
        ' into the table behind the grid's DataView before OK.
        AnswerDialog(Of frmLoadInvoice)(Sub(frmBill)
                                            frmBill.cboAgentCode.SelectedIndex = 0
                                            AddFlatFreight(CType(frmBill.grdCharges.DataSource, DataView).Table)
                                            Click(frmBill.lnkOk)
                                        End Sub)
        ' Add Cost is on the freight bills tab, so that tab is selected before the link is
        ' clicked. The step expects exactly the one question about adding the stop with the
        ' carrier to the PRO.
        DoStep(Sub()
                   frm.tabMain.SelectedTab = frm.pagInvoices
                   Click(frm.lnkAddCost)
               End Sub, "This load has 1 stop with Fast Carriers Inc. as the carrier." & vbNewLine & "Would you like to add this stop to this PRO?")
        ' The new carrier bill is only stored once File.Save runs on the load window.
        SaveLoad(frm)
    End Sub

    ''' <summary>Takes a saved load to Assigned, or on to Dispatched, the way the user does on the
    ''' load screen: a carrier on a stop and its freight bill, then Dispatch.</summary>
    Private Shared Sub SetLoadStatus(ByVal intLoadID As Integer, ByVal intStatus As clsTFEnums.LoadStatusID)
        ' Any status other than Dispatched stops after AddCost, which leaves the load Assigned,
        ' per the tracking test. Dispatched also runs Dispatch. The dispatch board test passes
        ' Dispatched for both of its loads.
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            SetStopCarrier(frm, "FASTCAR")
            AddCost(frm)
            If intStatus = clsTFEnums.LoadStatusID.Dispatched Then Dispatch(frm)
        Finally
            ' The handler left by AnswerDialog is cleared before closing, so it cannot answer a
            ' dialog raised by a later test.
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>On the load screen: Dispatch, answering its dispatch event (now, at the first stop).</summary>
    Private Shared Sub Dispatch(ByVal frm As frmLoad)
        ' The dispatch event dialog is answered with a comment and OK. The link that opens it is
        ' clicked only after this answer is registered.
        AnswerDialog(Of frmLoadEvent)(Sub(frmEvent)
                                          frmEvent.txtComments.Text = "Driver on the way"
                                          Click(frmEvent.lnkOk)
                                      End Sub)
        ' Messages is cleared here but not checked. Callers such as the tracking test assert on
        ' Messages after Dispatch returns.
        ClientSession.Messages.Clear()
        ClientSession.OnUI(Sub() Click(frm.lnkDispatch))
    End Sub

    ''' <summary>On the load screen: the workflow menu's item of that caption, with the notes given.</summary>
    Private Shared Sub ChangeWorkflowStatus(ByVal frm As frmLoad, ByVal strMenu As String, ByVal strNotes As String)
        ' The notes are typed before the menu item is clicked so the item's handler reads them.
        ' First throws when no item has that exact caption. PerformClick raises the item's Click
        ' as a user's choice would.
        DoStep(Sub()
                   frm.txtWorkflowStatusNotes.Text = strNotes
                   frm.lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = strMenu).PerformClick()
               End Sub)
    End Sub

    ''' <summary>On the load screen: Pickup/POD Info, the pickup time (intTab 0) or proof of delivery
    ''' (intTab 1) of the order set to now, then File.Save.</summary>
    Private Shared Sub RecordPickupOrDelivery(ByVal frm As frmLoad, ByVal intTab As Integer)
        ' The tab is chosen first, and its "now" link then fills that tab's time. intTab 0 takes
        ' the pickup link, and any other value takes the POD link. Update applies the time to the
        ' order before OK closes the window.
        AnswerDialog(Of frmLoadPODs)(Sub(frmPODs)
                                         frmPODs.tabMain.SelectedIndex = intTab
                                         Click(If(intTab = 0, frmPODs.lnkPickupNow, frmPODs.lnkPODNow))
                                         Click(frmPODs.lnkUpdate)
                                         Click(frmPODs.lnkOk)
                                     End Sub)
        ' The Pickup/POD link must show no messages, and the time is then stored through
        ' File.Save.
        DoStep(Sub() Click(frm.lnkPOD))
        SaveLoad(frm)
    End Sub

    ''' <summary>The row a tracking function lists for the load (order) of that ID, its columns' values as text; Nothing when it does not list it.</summary>
    Private Shared Function TrackedRow(ByVal strFunction As String, ByVal intID As Integer) As Dictionary(Of String, String)
        ' The tracking window is opened through its function name. Its list is keyed by load ID as
        ' text, so GetItem(CStr(intID)) finds the load's row or Nothing.
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction(strFunction), frmLoadTracking)
        Try
            Return ClientSession.OnUI(Function()
                                          Dim drLoad As DataRow = frm.tflvwLoads.GetItem(CStr(intID))
                                          ' Every column of the row becomes a name → text entry,
                                          ' with DBNull giving "". For example, the tracking test
                                          ' reads "2100" from TotalActualWeight and "2" from
                                          ' NumberOfStops. A load the window does not list gives
                                          ' Nothing rather than an empty dictionary.
                                          Return If(drLoad Is Nothing, Nothing, drLoad.Table.Columns.Cast(Of DataColumn).ToDictionary(Function(c) c.ColumnName, Function(c) drLoad(c).ToString))
                                      End Function)
        Finally
            ' The window is closed in Finally, so a failed lookup does not leave it open.
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>The loads a tracking function lists.</summary>
    Private Shared Function Tracked(ByVal strFunction As String) As Integer()
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction(strFunction), frmLoadTracking)
        Try
            ' The LoadID text of each listed row is converted with CInt, so an empty LoadID cell
            ' would throw here.
            Return Column(frm.tflvwLoads, "LoadID").Select(Function(s) CInt(s)).ToArray
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>
    ''' Builds a new, empty load object on the UI thread. Setting LoadID to 0 gives tables with no
    ''' rows: the Add Cost rule test expects zero invoices after a failed call, and the totals tests
    ''' start from no rows.
    ''' </summary>
    Private Shared Function NewLoadObject() As clsLoad
        ClientSession.Start()
        Return ClientSession.OnUI(Function()
                                      Dim objLoad As New clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, False, False)
                                      objLoad.LoadID = 0
                                      Return objLoad
                                  End Function)
    End Function

#End Region

#Region "Jobs"

    ''' <summary>
    ''' Checks the defaults of a new load screen: title "Load (New)", status Available, load type
    ''' Brokerage, and no message shown while opening.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsNewOpensANewAvailableLoad()
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.New"), frmLoad)
        Try
            Assert.Equal("Load (New)", ClientSession.OnUI(Function() frm.Text))
            Assert.Equal(CInt(clsTFEnums.LoadStatusID.Available), ClientSession.OnUI(Function() CInt(frm.LoadObject.LoadDataRow("LoadStatusID"))))
            Assert.Equal("Brokerage", ClientSession.OnUI(Function() frm.cboLoadType.Text))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Saves through the classic screen and then reopens the load to read what was stored rather
    ''' than what the screen still holds.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsNewClassicSavesTheLoadWithItsStopsThroughFileSave()
        Dim intLoadID As Integer = NewLoad("Dallas")
        ' The save's messages are copied before OpenLoad runs, because OpenLoad clears
        ' ClientSession.Messages.
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            Assert.True(intLoadID > 0)
            ' The stops link to no order: the program asks and saves on "No".
            Assert.Equal({"Warning: Not all stops are linked to an order." & vbNewLine & "It is very important that all stops record the orders that are picked up or dropped off on them." & vbNewLine & "Would you like to correct this now?"}, strSaveMessages)
            ' The stops come back in the order they were added: pickup city first, then Houston.
            Assert.Equal({"Dallas", "Houston"}, Column(frm.tflvwStops, "StopCity"))
            Assert.Equal({"P", "D"}, Column(frm.tflvwStops, "PickupOrDropoff"))
            ' A saved load's title carries its ID, for example "Load 42" for load 42, where a new
            ' one reads "Load (New)".
            Assert.Equal("Load " & intLoadID, ClientSession.OnUI(Function() frm.Text))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>Adds a line to a wizard step's charge grid as the user types one: the description picked, a flat amount.</summary>
    Private Shared Sub AddChargeLine(ByVal grdCharges As DataGrid, ByVal strDescription As String, ByVal decAmount As Decimal)
        ' AddNew gives a DataRowView that stays pending until EndEdit commits it to the table.
        Dim drvLine As DataRowView = CType(grdCharges.DataSource, DataView).AddNew
        ' The description column shows a combo box. Its selection is set to the item whose text
        ' matches, and First throws if the list lacks that description. The row's own
        ' ChargeDescription is then set as well.
        Dim cboDescription As ComboBox = CType(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn).ColumnComboBox
        cboDescription.SelectedItem = cboDescription.Items.Cast(Of Object).First(Function(i) i.ToString = strDescription)
        drvLine("ChargeDescription") = strDescription
        drvLine("UnitCharge") = decAmount
        drvLine("ChargeUnits") = "Flat Charge"
        drvLine("ChargeUnitQuantity") = 1
        ' Without EndEdit the line would stay a pending edit in the view and might not be part of
        ' the table the step saves from.
        drvLine.EndEdit()
    End Sub

    ''' <summary>
    ''' Drives the whole new-load wizard from one dialog handler that answers each step according to
    ''' the type name of the step control showing.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsNewWizardSavesALoadWithItsStopsOrderCarrierAndBills()
        Dim strSteps As New List(Of String)
        Dim bBusy As Boolean
        ' bBusy makes the handler refuse the wizard while an answer is still queued, so one step
        ' is never answered twice. Each accepted call appends the step's type name to strSteps.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmWizard As frmNewLoadWizard = TryCast(dlg, frmNewLoadWizard)
                                     If frmWizard Is Nothing OrElse bBusy Then Return False
                                     ' The wizard shows the current step as the only control of
                                     ' panControl.
                                     Dim ctlStep As Control = frmWizard.panControl.Controls(0)
                                     strSteps.Add(ctlStep.GetType.Name)
                                     ' Filled in and left after this check returns, so that a message box the step shows is closed meanwhile.
                                     bBusy = True
                                     ' The answer is queued on the wizard's message loop and
                                     ' clicks Next (or Classic View) at the end. bBusy is cleared
                                     ' only after that click.
                                     frmWizard.BeginInvoke(New MethodInvoker(Sub()
                                                                                 ' Find searches nested controls by name and takes
                                                                                 ' the first match. A missing name throws inside the
                                                                                 ' queued answer.
                                                                                 Dim objFind As Func(Of String, Control) = Function(n) ctlStep.Controls.Find(n, True)(0)
                                                                                 Dim lnkNext As LinkLabel = frmWizard.lnkNext
                                                                                 Select Case ctlStep.GetType.Name
                                                                                     Case "ctlNewLoadWizard_Intro"
                                                                                         ' The customer is billed as third party: its bill-to is entered on the customer bill.
                                                                                         CType(objFind("rad3P"), RadioButton).Checked = True
                                                                                     Case "ctlNewLoadWizard_Stop"
                                                                                         ' strSteps.Count counts the steps seen so far,
                                                                                         ' including this one. The first stop step is the
                                                                                         ' second step and gets "Stop 2" in Austin; the
                                                                                         ' second gets "Stop 3" in El Paso. This matches the
                                                                                         ' asserted order {"Austin", "El Paso"}.
                                                                                         objFind("txtStopName").Text = "Stop " & strSteps.Count
                                                                                         objFind("txtStopCity").Text = If(strSteps.Count = 2, "Austin", "El Paso")
                                                                                         objFind("txtStopState").Text = "TX"
                                                                                     Case "ctlNewLoadWizard_Order"
                                                                                         objFind("txtOrderContactCode").Text = "ACME"
                                                                                         ' Leaving the contact box resolves the customer code
                                                                                         ' before the order number and item are entered.
                                                                                         Leave(objFind("txtOrderContactCode"))
                                                                                         objFind("txtOrderNumber").Text = "WIZ-1"
                                                                                         objFind("txtItemDescription").Text = "Steel coils"
                                                                                         ' 2 pallets and 1500 lbs on the single item become
                                                                                         ' the per-stop totals asserted after reopening.
                                                                                         CType(objFind("tfdecPallets"), ctlTFDecimal).Value = 2
                                                                                         CType(objFind("tfdecActualWeight"), ctlTFDecimal).Value = 1500
                                                                                     Case "ctlNewLoadWizard_Carrier"
                                                                                         CType(objFind("radSingleCarrier"), RadioButton).Checked = True
                                                                                         objFind("txtAgentCode").Text = "FASTCAR"
                                                                                         Leave(objFind("txtAgentCode"))
                                                                                     ' The invoice step comes twice. A radio caption
                                                                                     ' starting with "Customer" marks the customer bill,
                                                                                     ' which gets a bill-to code and a 1200 line. The
                                                                                     ' other pass is the carrier bill and gets a 900 line
                                                                                     ' with no bill-to typed.
                                                                                     Case "ctlNewLoadWizard_Invoice"
                                                                                         Dim radCharges As RadioButton = CType(objFind("radCharges"), RadioButton)
                                                                                         Dim bCustomer As Boolean = radCharges.Text.StartsWith("Customer")
                                                                                         radCharges.Checked = True
                                                                                         If bCustomer Then
                                                                                             objFind("txtCode").Text = "ACME"
                                                                                             Leave(objFind("txtCode"))
                                                                                         End If
                                                                                         AddChargeLine(CType(objFind("grdCharges"), DataGrid), "Freight", If(bCustomer, 1200D, 900D))
                                                                                     ' At Finish the Classic View link is clicked instead
                                                                                     ' of Next, so the wizard ends by opening the new
                                                                                     ' load in the load screen that RunFunction returns.
                                                                                     Case "ctlNewLoadWizard_Finish"
                                                                                         lnkNext = CType(objFind("lnkClassicView"), LinkLabel)
                                                                                 End Select
                                                                                 Click(lnkNext)
                                                                                 bBusy = False
                                                                             End Sub))
                                     ' The handler returns True only for the Finish step and False
                                     ' for every earlier step.
                                     Return ctlStep.GetType.Name = "ctlNewLoadWizard_Finish"
                                 End Function
        ' The wizard runs while this call is in progress. The handler answers each step until
        ' Classic View opens the load screen returned here.
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewWizard"), frmLoad)
        Try
            ' The exact path is intro, two stops, the order, the carrier, the customer and carrier
            ' bills, then Finish.
            Assert.Equal({"ctlNewLoadWizard_Intro", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Order", "ctlNewLoadWizard_Carrier", "ctlNewLoadWizard_Invoice", "ctlNewLoadWizard_Invoice", "ctlNewLoadWizard_Finish"}, strSteps)
            Assert.Empty(ClientSession.Messages)
            ' The wizard's window is closed and the load reopened, so what follows reads the
            ' stored load.
            Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
            ClientSession.OnUI(Sub() frm.Close())
            frm = OpenLoad(intLoadID)
            Assert.Equal({"Austin", "El Paso"}, Column(frm.tflvwStops, "StopCity"))
            Assert.Equal({"WIZ-1"}, Column(frm.tflvwOrders, "OrderNumber"))
            ' Both stops carry the order's item (SyncLoadTotals): 2 pallets, 1500 lbs each.
            Assert.Equal({"2", "2"}, Column(frm.tflvwStops, "TotalPallets"))
            ' Weights are compared as decimals, so the check does not depend on how the list
            ' formats them.
            Assert.Equal({1500D, 1500D}, Column(frm.tflvwStops, "TotalActualWeight").Select(Function(s) CDec(s)).ToArray)
            ' Its customer bill to ACME and its carrier bill of FASTCAR, each with its freight line.
            Assert.Equal({"ACME", "1200"}, {Column(frm.tflvwCharges, "BillToContactCode").Single, CDec(Column(frm.tflvwCharges, "LoadInvoiceAmount").Single).ToString("0")})
            ' Single throws unless there is exactly one bill. The amount is formatted with "0", so
            ' 900.00 reads "900".
            Assert.Equal({"FASTCAR", "900"}, {Column(frm.tflvwCosts, "AgentContactCode").Single, CDec(Column(frm.tflvwCosts, "LoadInvoiceAmount").Single).ToString("0")})
        Finally
            ClientSession.OnDialog = Nothing
            If frm IsNot Nothing Then ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Goes forward to Finish, back once to the customer bill, deletes a line there, and checks
    ''' that the saved bill lacks it.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsNewWizardDropsAChargeLineDeletedOnGoingBackToTheCustomerBill()
        Dim strSteps As New List(Of String)
        Dim bBusy As Boolean
        ' The same busy guard and step log as the previous wizard test. Here the marker "Back" is
        ' also added to strSteps to record the one return trip.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmWizard As frmNewLoadWizard = TryCast(dlg, frmNewLoadWizard)
                                     If frmWizard Is Nothing OrElse bBusy Then Return False
                                     Dim ctlStep As Control = frmWizard.panControl.Controls(0)
                                     strSteps.Add(ctlStep.GetType.Name)
                                     ' bBack is computed before the answer runs. It is True only
                                     ' at the first Finish, because "Back" is not yet in strSteps.
                                     ' The second Finish finds "Back" and so goes on to Classic
                                     ' View.
                                     Dim bBack As Boolean = ctlStep.GetType.Name = "ctlNewLoadWizard_Finish" AndAlso Not strSteps.Contains("Back")
                                     bBusy = True
                                     frmWizard.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Dim objFind As Func(Of String, Control) = Function(n) ctlStep.Controls.Find(n, True)(0)
                                                                                 Dim lnkNext As LinkLabel = frmWizard.lnkNext
                                                                                 Select Case ctlStep.GetType.Name
                                                                                     Case "ctlNewLoadWizard_Intro"
                                                                                         CType(objFind("rad3P"), RadioButton).Checked = True
                                                                                     Case "ctlNewLoadWizard_Stop"
                                                                                         ' Only the stop name is filled, so the stops' cities
                                                                                         ' are whatever the wizard starts them with.
                                                                                         objFind("txtStopName").Text = "Stop " & strSteps.Count
                                                                                     Case "ctlNewLoadWizard_Order"
                                                                                         objFind("txtOrderContactCode").Text = "ACME"
                                                                                         Leave(objFind("txtOrderContactCode"))
                                                                                         objFind("txtOrderNumber").Text = "WIZ-2"
                                                                                     Case "ctlNewLoadWizard_Invoice"
                                                                                         Dim grdCharges As DataGrid = CType(objFind("grdCharges"), DataGrid)
                                                                                         ' On the first visit the customer bill gets Freight
                                                                                         ' 1200 and Fuel Surcharge 100, a total of 1300. Back
                                                                                         ' on it, the surcharge row is deleted from the
                                                                                         ' grid's view, which should leave 1200.
                                                                                         If strSteps.Contains("Back") Then
                                                                                             ' Back on the customer bill, the surcharge line is deleted in the grid.
                                                                                             CType(grdCharges.DataSource, DataView).Cast(Of DataRowView).First(Function(r) CStr(r("ChargeDescription")) = "Fuel Surcharge").Delete()
                                                                                         Else
                                                                                             CType(objFind("radCharges"), RadioButton).Checked = True
                                                                                             objFind("txtCode").Text = "ACME"
                                                                                             Leave(objFind("txtCode"))
                                                                                             AddChargeLine(grdCharges, "Freight", 1200D)
                                                                                             AddChargeLine(grdCharges, "Fuel Surcharge", 100D)
                                                                                         End If
                                                                                     Case "ctlNewLoadWizard_Finish"
                                                                                         ' Previous leads back to the bill step, and "Back"
                                                                                         ' is logged before the click so the next handler
                                                                                         ' call sees it.
                                                                                         If bBack Then
                                                                                             strSteps.Add("Back")
                                                                                             lnkNext = frmWizard.lnkPrevious
                                                                                         Else
                                                                                             lnkNext = CType(objFind("lnkClassicView"), LinkLabel)
                                                                                         End If
                                                                                 End Select
                                                                                 Click(lnkNext)
                                                                                 bBusy = False
                                                                             End Sub))
                                     ' True is returned only at the final Finish, not at the one
                                     ' that goes back.
                                     Return ctlStep.GetType.Name = "ctlNewLoadWizard_Finish" AndAlso Not bBack
                                 End Function
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewWizard"), frmLoad)
        Try
            ' No carrier is chosen, so only one invoice step appears on each pass: the customer
            ' bill.
            Assert.Equal({"ctlNewLoadWizard_Intro", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Order", "ctlNewLoadWizard_Carrier", "ctlNewLoadWizard_Invoice", "ctlNewLoadWizard_Finish", "Back", "ctlNewLoadWizard_Invoice", "ctlNewLoadWizard_Finish"}, strSteps)
            Assert.Empty(ClientSession.Messages)
            Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
            ClientSession.OnUI(Sub() frm.Close())
            frm = OpenLoad(intLoadID)
            ' One customer bill of 1200 means the surcharge deleted on the return visit was not
            ' saved.
            Assert.Equal({"1200"}, Column(frm.tflvwCharges, "LoadInvoiceAmount").Select(Function(a) CDec(a).ToString("0")).ToArray)
        Finally
            ClientSession.OnDialog = Nothing
            If frm IsNot Nothing Then ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Makes one load whose only item is steel coils and another whose order items come from
    ''' OrderTests.AddItems. Searching by state and by item description must tell them apart.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsSearchShowsASavedLoadWithItsSummaryAndOpensIt()
        Dim intCoils As Integer = ContentLoad("Waco")
        Dim intLoadID As Integer = NewLoad("Waco")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        ' The second load gets an order on both stops, customer code ACME, number SRCH-1, and is
        ' saved and closed before the search opens.
        AddOrderToStops(frm, "SRCH-1")
        SaveLoad(frm)
        ClientSession.OnUI(Sub() frm.Close())
        Dim frmSearch As frmLoadSearch = CType(ClientSession.RunFunction("Manage.Loads.Search"), frmLoadSearch)
        Try
            ' Picked up in Texas: left out by the pickup state IL, found by TX.
            For Each strState As String In {"IL", "TX"}
                ' Criteria go on tab 0. Switching to tab 1, the results, runs the search, so each
                ' pass searches with that pickup state.
                ClientSession.OnUI(Sub()
                                       frmSearch.tabMain.SelectedIndex = 0
                                       frmSearch.tfdecLoadID.Value = intLoadID
                                       frmSearch.txtPickState.Text = strState
                                       frmSearch.tabMain.SelectedIndex = 1
                                   End Sub)
                ' The load picks up in Waco, TX: state IL lists nothing, and TX lists only this
                ' load (the load ID box also limits the search).
                Assert.Equal(If(strState = "TX", {CStr(intLoadID)}, {}), Column(frmSearch.tflvwLoads, "LoadID"))
            Next
            ' More Filters, Item Info: the item description Paint drums finds the load, not one of steel coils only.
            AnswerQueryFilter("Item - Description", "Paint drums")
            ' The item filter link opens More Filters, answered by AnswerQueryFilter just before.
            ' The load ID is then reset to 0, so the search is no longer limited to one load and
            ' the coils-only load could appear if the filter did not apply.
            ClientSession.OnUI(Sub()
                                   frmSearch.tabMain.SelectedIndex = 0
                                   Click(frmSearch.lnkAddOrderItemFilter)
                                   frmSearch.tfdecLoadID.Value = 0
                                   frmSearch.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Contains(CStr(intLoadID), Column(frmSearch.tflvwLoads, "LoadID"))
            Assert.DoesNotContain(CStr(intCoils), Column(frmSearch.tflvwLoads, "LoadID"))
            Dim drLoad As DataRow = ClientSession.OnUI(Function() frmSearch.tflvwLoads.GetItem(CStr(intLoadID)))
            ' The first pickup date is stored as an integer, computed here with
            ' ConvertDateToInteger(Today). Weight 2100 and two stops come from the order's items
            ' on the two stops.
            Assert.Equal({"Available", "Waco, TX", CStr(basMain.ConvertDateToInteger(Today)), "Houston, TX", "2", "2100", "Acme Manufacturing", "SRCH-1", "admin"},
                         {"LoadStatusDescription", "FirstStop", "FirstPickupDateInt", "LastStop", "NumberOfStops", "TotalActualWeight", "FirstBillToContactName", "FirstOrderNumber", "CreatedUserName"}.Select(Function(c) drLoad(c).ToString))
            ' Opened catches the load window that activating the row opens, and the next line
            ' checks it shows the same load.
            frm = ClientSession.Opened(Of frmLoad)(Sub() Activate(frmSearch.tflvwLoads, CStr(intLoadID)))
            Assert.Equal(intLoadID, ClientSession.OnUI(Function() frm.LoadID))
            ClientSession.OnUI(Sub() frm.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frmSearch.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Filters by shipper city, then clears More Filters and checks that the other load shows up
    ''' again.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsSearchSearchesAgainOnceTheMoreFiltersAreCleared()
        Dim intLufkin As Integer = ContentLoad("Lufkin")
        Dim intMarfa As Integer = ContentLoad("Marfa")
        Dim frmSearch As frmLoadSearch = CType(ClientSession.RunFunction("Manage.Loads.Search"), frmLoadSearch)
        Try
            ' The answer is registered before the shipper filter link is clicked. Switching to the
            ' results tab then searches with the filter.
            AnswerQueryFilter("Shipper - City", "Lufkin")
            ClientSession.OnUI(Sub()
                                   Click(frmSearch.lnkAddShipperFilter)
                                   frmSearch.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Contains(CStr(intLufkin), Column(frmSearch.tflvwLoads, "LoadID"))
            Assert.DoesNotContain(CStr(intMarfa), Column(frmSearch.tflvwLoads, "LoadID"))
            ' Clear More Filters is on tab 0. Returning to the results tab searches again without
            ' the filter, so the Marfa load becomes listed.
            ClientSession.OnUI(Sub()
                                   frmSearch.tabMain.SelectedIndex = 0
                                   Click(frmSearch.lnkClearMoreFilters)
                                   frmSearch.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Contains(CStr(intMarfa), Column(frmSearch.tflvwLoads, "LoadID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frmSearch.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Three loads: customer 1 needing a carrier, customer 1 with a carrier assigned, and customer
    ''' 3. Only the first may be listed under "needs a carrier" and customer code ACME.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsConsolidateListsTheLoadsOfACustomerNeedingACarrierAndPutsAQuoteDroppedOnOneOnIt()
        Dim intAcme As Integer = ContentLoad("Tyler", 1)
        Dim intAcmeAssigned As Integer = ContentLoad("Tyler", 1, "FASTCAR")
        Dim intBrewCo As Integer = ContentLoad("Tyler", 3)
        Dim frm As frmConsolidation = CType(ClientSession.RunFunction("Manage.Loads.Consolidate"), frmConsolidation)
        Try
            ' Leave resolves the customer code before the search link runs.
            ClientSession.OnUI(Sub()
                                   frm.chkNeedsACarrier.Checked = True
                                   frm.txtLoadOrderContactCode.Text = "ACME"
                                   Leave(frm.txtLoadOrderContactCode)
                                   Click(frm.lnkSearchLoads)
                               End Sub)
            Dim strListed As String() = Column(frm.tflvwLoads, "LoadID")
            Assert.Contains(CStr(intAcme), strListed)
            Assert.DoesNotContain(CStr(intAcmeAssigned), strListed)
            Assert.DoesNotContain(CStr(intBrewCo), strListed)
            Assert.Empty(ClientSession.Messages)
            ' A quote not on a load, dropped onto the load (as the quotes list drags it), is on it: listed on that load, which holds its order.
            Dim intQuoteID As Integer = QuoteTests.NewQuote("Q-CONSOLIDATE")
            ' Each quote is given as "QuoteID@LoadID". Val of an empty LoadID gives 0, so quote 57
            ' on no load reads "57@0". The radios choose quotes on a load (True) or not on one
            ' (False) before searching.
            Dim Quotes As Func(Of Boolean, String()) = Function(bOnALoad) ClientSession.OnUI(Function()
                                                                                                   frm.radLoaded.Checked = bOnALoad
                                                                                                   frm.radNotLoaded.Checked = Not bOnALoad
                                                                                                   Click(frm.lnkSearchQuotes)
                                                                                                   Return frm.tflvwQuotes.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag) & "@" & Val(Convert.ToString(frm.tflvwQuotes.GetItem(CStr(i.Tag))("LoadID")))).ToArray
                                                                                               End Function)
            Assert.Contains(intQuoteID & "@0", Quotes(False))
            ' The queued Yes answers the confirmation that dropping a quote on a load asks. The
            ' question's text is recorded in Messages and asserted below.
            ClientSession.Answers.Enqueue(DialogResult.Yes)
            Dim frmLoad As frmLoad = ClientSession.Opened(Of frmLoad)(Sub() ClientSession.OnUI(Sub()
                                                                                                     frm.tflvwLoads.PickItem(CStr(intAcme))
                                                                                                     ' The drop is raised on the loads list with a
                                                                                                     ' DataObject in the format
                                                                                                     ' "CustomerOrderDragDropFormat" that holds the
                                                                                                     ' quote's ID, as the quotes list drags it. The
                                                                                                     ' load's row is selected first.
                                                                                                     GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.tflvwLoads, {New DragEventArgs(New DataObject("CustomerOrderDragDropFormat", New clsQuoteDragDrop With {.QuoteID = intQuoteID}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)})
                                                                                                 End Sub))
            ' The drop opens the load's window. It is closed so the quote lists and the reopened
            ' load are read from stored data.
            ClientSession.OnUI(Sub() frmLoad.Close())
            Assert.Equal({"Are you sure you want to add this quote to this load?"}, ClientSession.Messages)
            ' The quote must no longer be listed as not on a load, and it must be listed with the
            ' load's ID among those on a load.
            Assert.DoesNotContain(Quotes(False), Function(q) q.StartsWith(intQuoteID & "@"))
            Assert.Contains(intQuoteID & "@" & intAcme, Quotes(True))
            frmLoad = OpenLoad(intAcme)
            ' The load keeps its own order (PO-Tyler) and gains the quote's order after it.
            Assert.Equal({"PO-Tyler", "Q-CONSOLIDATE"}, Column(frmLoad.tflvwOrders, "OrderNumber"))
            ClientSession.OnUI(Sub() frmLoad.Close())
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Saves a recurring-load template for a load with a carrier, makes two loads from it, checks
    ''' what is copied and what is left out, and then deletes the template.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsRecurringSavesATemplateMakesLoadsLikeItAndDeletesIt()
        Dim intLoadID As Integer = ContentLoad("Lubbock", 1, "FASTCAR")
        Dim frmTemplate As frmLoad = OpenLoad(intLoadID)
        ' The template load's customer PRO is read so the copies can be checked for a different
        ' one.
        Dim strTemplatePRO As String = Column(frmTemplate.tflvwCharges, "PRONumber").Single
        ClientSession.OnUI(Sub() frmTemplate.Close())
        Dim frm As frmRecurringLoads = CType(ClientSession.RunFunction("Manage.Loads.Recurring"), frmRecurringLoads)
        Try
            ' File.New starts a blank template on the active recurring-loads window. Modify marks
            ' it changed so File.Save stores it.
            ClientSession.RunFunction("File.New")
            ClientSession.OnUI(Sub()
                                   frm.tfdecLoadID.Value = intLoadID
                                   frm.txtNumberOfLoadsToCreate.Value = 3
                                   frm.txtComments.Text = "Every Monday"
                                   frm.Modify()
                               End Sub)
            ClientSession.RunFunction("File.Save")
            Assert.Empty(ClientSession.Messages)
            Assert.Contains("Every Monday", Column(frm.tflvwRecurringLoads, "Comments"))
            ' The saved template is found by its comment. Its list key is kept to pick the row
            ' again for the menu and for File.Delete.
            Dim strRow As String = ClientSession.OnUI(Function() CStr(frm.tflvwRecurringLoads.Items.Cast(Of ListViewItem).First(Function(i) frm.tflvwRecurringLoads.GetItem(CStr(i.Tag))("Comments").ToString = "Every Monday").Tag))
            Assert.Equal({CStr(intLoadID), "3"}, ClientSession.OnUI(Function() {CStr(frm.tflvwRecurringLoads.GetItem(strRow)("LoadID")), CStr(frm.tflvwRecurringLoads.GetItem(strRow)("NumberOfLoadsToCreate"))}))

            ' The list's menu on the template: "Create 2 Loads" opens each new load (dates and carrier not copied).
            Dim frmNew As frmLoad() = ClientSession.OnUI(Function()
                                                             ' The open windows are captured before the menu
                                                             ' runs. The new load windows are then found as the
                                                             ' frmLoad forms that were not open before.
                                                             Dim objBefore As Form() = Application.OpenForms.Cast(Of Form).ToArray
                                                             frm.tflvwRecurringLoads.PickItem(strRow)
                                                             ' The private menu handler is invoked with a menu
                                                             ' item captioned "Create 2 Loads" as sender, and two
                                                             ' new load windows result, as asserted below.
                                                             GetType(frmRecurringLoads).GetMethod("CreateLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {New MenuItem("Create 2 Loads"), EventArgs.Empty})
                                                             Return Application.OpenForms.OfType(Of frmLoad).Where(Function(f) Not objBefore.Contains(f)).ToArray
                                                         End Function)
            Assert.Empty(ClientSession.Messages)
            Assert.Equal(2, frmNew.Length)
            For Each frmCopy As frmLoad In frmNew
                ' Each copy is a new load with its own ID, not the template reopened.
                Assert.NotEqual(intLoadID, ClientSession.OnUI(Function() frmCopy.LoadID))
                Assert.Equal({"Lubbock", "Houston"}, Column(frmCopy.tflvwStops, "StopCity"))
                ' Stop dates are not copied, so both stops' begin dates are empty.
                Assert.Equal({"", ""}, Column(frmCopy.tflvwStops, "PickupOrDropoffDateTimeBeginInt"))
                Assert.Equal({"PO-Lubbock"}, Column(frmCopy.tflvwOrders, "OrderNumber"))
                ' 650 is the template order's items, 400 + 250 lbs, carried onto the copy's order.
                Assert.Equal({650D}, Column(frmCopy.tflvwOrders, "TotalActualWeight").Select(Function(v) CDec(v)).ToArray)
                ' Its own customer bill (a new PRO number) and no carrier bill.
                Assert.NotEqual(strTemplatePRO, Column(frmCopy.tflvwCharges, "PRONumber").Single)
                ' No carrier bill is copied, so the costs list has no rows.
                Assert.Empty(Column(frmCopy.tflvwCosts, "LoadInvoiceID"))
                ClientSession.OnUI(Sub() frmCopy.Close())
            Next

            ' The recurring window is activated and the template row picked, so File.Delete acts
            ' on this row.
            ClientSession.OnUI(Sub()
                                   frm.Activate()
                                   frm.tflvwRecurringLoads.PickItem(strRow)
                               End Sub)
            ClientSession.RunFunction("File.Delete")
            ' Delete asks exactly this question. The template's row must then be gone from the
            ' list.
            Assert.Equal({"Are you sure you want to delete this recurring load?"}, ClientSession.Messages)
            Assert.DoesNotContain("Every Monday", Column(frm.tflvwRecurringLoads, "Comments"))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Builds a group around one load in Get Open Loads, then finds the group from a load it holds
    ''' and opens it.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsLoadGroupsSearchFindsAGroupByALoadItHoldsAndShowsItsLoads()
        Dim intLoadID As Integer = ContentLoad("Midland", 1, "FASTCAR")
        Dim frm As frmLoadGroup = CType(ClientSession.RunFunction("Tools.OpenLoads"), frmLoadGroup)
        Dim intGroupID As Integer
        Try
            ' The load ID limits Get Open Loads to that one load. Its first result row is checked
            ' and a group is made from the checked rows.
            ClientSession.OnUI(Sub()
                                   frm.tfdecLoadID.Value = intLoadID
                                   Click(frm.lnkGetOpenLoads)
                                   frm.tflvwResults.Items(0).Checked = True
                                   Click(frm.lnkCreateLoadGroup)
                               End Sub)
            ' LoadGroupID is read from the window after Create Load Group, before the window is
            ' closed.
            intGroupID = ClientSession.OnUI(Function() frm.LoadGroupID)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        Dim frmSearch As frmLoadGroupSearch = CType(ClientSession.RunFunction("Manage.Loads.LoadGroups.Search"), frmLoadGroupSearch)
        Try
            ClientSession.OnUI(Sub()
                                   frmSearch.tfdecLoadID.Value = intLoadID
                                   Click(frmSearch.lnkFind)
                               End Sub)
            ' Searching by a load it holds lists exactly one group, this one, with one load.
            Assert.Equal({CStr(intGroupID)}, Column(frmSearch.tflvwLoadGroups, "LoadGroupID"))
            Assert.Equal({"1"}, Column(frmSearch.tflvwLoadGroups, "NumberOfLoads"))
            Dim frmGroup As frmLoadGroup = ClientSession.Opened(Of frmLoadGroup)(Sub() Activate(frmSearch.tflvwLoadGroups, CStr(intGroupID)))
            Assert.Equal({CStr(intLoadID)}, Column(frmGroup.tflvwResults, "LoadID"))
            ' The open totals come from ContentLoad's bills: 1200 on the customer bill and 900 on
            ' the carrier bill.
            Assert.Equal("PO-Midland | ACME | FASTCAR | 1200 | 900 | Midland, TX", Cells(frmGroup.tflvwResults, CStr(intLoadID), "FirstOrderNumber", "FirstChargeBillToContactCode", "FirstCostAgentContactCode", "ChargeOpenTotalAmount", "CostOpenTotalAmount", "FirstPickupLocation"))
            ClientSession.OnUI(Sub() frmGroup.Close())
            ' Another load is in no group.
            ClientSession.OnUI(Sub()
                                   ' A fresh load that no group holds must give no group rows.
                                   frmSearch.tfdecLoadID.Value = ContentLoad("Odessa")
                                   Click(frmSearch.lnkFind)
                               End Sub)
            Assert.Empty(Column(frmSearch.tflvwLoadGroups, "LoadGroupID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frmSearch.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Searches freight bills first as customer bills by bill-to and then as carrier bills by
    ''' carrier. Only the load of customer 1 may match the bill-to.
    ''' </summary>
    <Fact>
    Public Sub ManageLoadsSearchLoadInvoicesFindsACustomersBillsAndACarriersBillsAndOpensTheLoad()
        Dim intLoadID As Integer = ContentLoad("Pecos", 1, "FASTCAR")
        Dim intOther As Integer = ContentLoad("Pecos", 3, "FASTCAR")
        Dim frm As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Loads.SearchLoadInvoices"), frmLoadInvoiceSearch)
        Try
            Assert.Equal("Subscriber", frm.SearchContext)
            ' Found joins the chosen columns of every listed bill of one load with " | ", and
            ' joins several bills with " / ". A load with no listed bill gives "".
            Dim Found As Func(Of Integer, String) = Function(intLoad) ClientSession.OnUI(Function() String.Join(" / ", frm.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) frm.tflvwInvoices.GetItem(CStr(i.Tag))).Where(Function(r) CInt(r("LoadID")) = intLoad).Select(Function(r) String.Join(" | ", {"OrderNumber", "BillToContactName", "AgentContactName", "LoadInvoiceAmount", "OriginLocation", "DestinationLocation"}.Select(Function(c) Convert.ToString(r(c)))))))
            ClientSession.OnUI(Sub()
                                   ' The search filters are set on the filters tab. Selecting the
                                   ' results tab runs the search.
                                   frm.optAuditedAR.Checked = True
                                   frm.txtBillToCode.Text = "ACME"
                                   frm.tabMain.SelectedTab = frm.pagResults
                               End Sub)
            Assert.Equal("Customer Bills", ClientSession.OnUI(Function() frm.optAuditedAR.Text))
            Assert.Equal("PO-Pecos | Acme Manufacturing | Stand-in Freight Co. | 1200 | Pecos, TX | Houston, TX", Found(intLoadID))
            ' The other load's customer bill goes to customer 3, so the bill-to filter leaves it
            ' out.
            Assert.Equal("", Found(intOther))
            ClientSession.OnUI(Sub()
                                   frm.tabMain.SelectedTab = frm.pagFilters
                                   ' The bill-to code is cleared so only the carrier filter
                                   ' applies. The carrier bill then lists the load's own company
                                   ' as bill-to and the carrier as agent, at 900.
                                   frm.optAuditedAP.Checked = True
                                   frm.txtBillToCode.Text = ""
                                   frm.txtAgentCode.Text = "FASTCAR"
                                   frm.tabMain.SelectedTab = frm.pagResults
                               End Sub)
            Assert.Equal("PO-Pecos | Stand-in Freight Co. | Fast Carriers Inc. | 900 | Pecos, TX | Houston, TX", Found(intLoadID))
            ' The found bill's Open Load opens its load.
            Dim frmLoad As frmLoad = ClientSession.Opened(Of frmLoad)(Sub() ClientSession.OnUI(Sub()
                                                                                                     ' The row of this load is picked, since the carrier
                                                                                                     ' filter also lists the other load's carrier bill,
                                                                                                     ' and Open Load is taken from the list's menu.
                                                                                                     frm.tflvwInvoices.PickItem(frm.tflvwInvoices.Items.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)).First(Function(t) CInt(frm.tflvwInvoices.GetItem(t)("LoadID")) = intLoadID))
                                                                                                     frm.tflvwInvoices.ContextMenu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = "Open Load").PerformClick()
                                                                                                 End Sub))
            Assert.Equal(intLoadID, ClientSession.OnUI(Function() frmLoad.LoadID))
            ClientSession.OnUI(Sub() frmLoad.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>The freight bill search showing the customer bills (Customer Bills) or the carrier bills of one load, its first row selected.</summary>
    Private Shared Function SearchLoadInvoices(ByVal intLoadID As Integer, ByVal bCustomerBills As Boolean) As frmLoadInvoiceSearch
        ' Both radios are set explicitly, so the search shows customer bills when bCustomerBills
        ' is True and carrier bills otherwise. The load ID limits the search to one load, and
        ' selecting the results tab runs it.
        Dim frm As frmLoadInvoiceSearch = CType(ClientSession.RunFunction("Manage.Loads.SearchLoadInvoices"), frmLoadInvoiceSearch)
        ClientSession.OnUI(Sub()
                               frm.optAuditedAR.Checked = bCustomerBills
                               frm.optAuditedAP.Checked = Not bCustomerBills
                               frm.tfdecLoadID.Value = intLoadID
                               frm.tabMain.SelectedTab = frm.pagResults
                           End Sub)
        Return frm
    End Function

    ''' <summary>Clicks the item of that text on the results' menu.</summary>
    Private Shared Sub ClickBillMenu(ByVal frm As frmLoadInvoiceSearch, ByVal strItem As String)
        ' Single throws when the menu has no item of that exact text, or more than one.
        ClientSession.OnUI(Sub() frm.tflvwInvoices.ContextMenu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = strItem).PerformClick())
    End Sub

    ''' <summary>
    ''' Adds the carrier bill's load to a group that already holds another load, choosing the group
    ''' through the group search that the menu opens.
    ''' </summary>
    <Fact>
    Public Sub SearchLoadInvoicesAddToLoadGroupPutsTheBillsLoadInTheChosenGroupAndShowsIt()
        Dim intLoadID As Integer = ContentLoad("Alpine", 1, "FASTCAR")
        Dim intInGroup As Integer = ContentLoad("Alpine")
        ' The group is made directly through the server's ILoads interface, holding intInGroup
        ' only.
        Dim intGroupID As Integer = CType(basMain.pobjRemotingHelper.GetObject(GetType(ILoads)), ILoads).CreateLoadGroup(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, "Alpine", {intInGroup}, "admin")
        Dim frm As frmLoadInvoiceSearch = SearchLoadInvoices(intLoadID, False)
        Try
            ' The group search dialog finds the group by the load it holds, and activating the
            ' group's row chooses it for the bill's load.
            AnswerDialog(Of frmLoadGroupSearch)(Sub(frmFind)
                                                    frmFind.tfdecLoadID.Value = intInGroup
                                                    Click(frmFind.lnkFind)
                                                    Activate(frmFind.tflvwLoadGroups, CStr(intGroupID))
                                                End Sub)
            Dim frmGroup As frmLoadGroup = ClientSession.Opened(Of frmLoadGroup)(Sub() ClickBillMenu(frm, "Add To Load Group"))
            ' Both ID lists are sorted as text before comparing, so the group's listing order does
            ' not matter.
            Assert.Equal({intInGroup, intLoadID}.Select(Function(i) CStr(i)).OrderBy(Function(s) s), Column(frmGroup.tflvwResults, "LoadID").OrderBy(Function(s) s))
            ClientSession.OnUI(Sub() frmGroup.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SearchLoadInvoicesShowsCustomerBillsUnderBillAsAndOpensThemAsCustomerFreightBills()
        ' Checks the customer bill list's sixth column header, then opens the first bill and reads
        ' its title and transaction link.
        Dim frm As frmLoadInvoiceSearch = SearchLoadInvoices(ContentLoad("Uvalde", 1, "FASTCAR"), True)
        Try
            Assert.Equal("Bill As", ClientSession.OnUI(Function() frm.tflvwInvoices.Columns(5).Text))
            ' The first row of the results is opened through InvoiceTests.OpenFirstRow, and Opened
            ' catches the bill window that results.
            Dim frmBill As frmLoadInvoice = ClientSession.Opened(Of frmLoadInvoice)(Sub() ClientSession.OnUI(Sub() InvoiceTests.OpenFirstRow(frm.tflvwInvoices)))
            Dim strShown As String = ClientSession.OnUI(Function() frmBill.Text & " | " & frmBill.lnkCreateTransaction.Text)
            ClientSession.OnUI(Sub() frmBill.Close())
            ' A customer bill opens as a "Customer Freight Bill" window whose transaction link
            ' reads "Receive Advance".
            Assert.Matches("^Customer Freight Bill.* \| Receive Advance$", strShown)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SearchLoadInvoicesPrintInvoicePrintsTheFoundCustomerBillThroughTheFreightBillReport()
        Dim frm As frmLoadInvoiceSearch = SearchLoadInvoices(ContentLoad("Llano", 1, "FASTCAR"), True)
        Try
            ' The search shows a single customer bill for the load, so Single gives its PRO for
            ' the report check.
            Dim strPRO As String = Column(frm.tflvwInvoices, "PRONumber").Single
            Dim frmViewer As frmReportViewerActiveReports = ClientSession.Opened(Of frmReportViewerActiveReports)(Sub() ClickBillMenu(frm, "Print Invoice"))
            ' The viewer's pages are read before it is closed. The report must be one page,
            ' starting with "Freight Bill" and holding that PRO.
            Dim strPages As String() = ReportTests.Pages(frmViewer.ctlViewer)
            ClientSession.OnUI(Sub() frmViewer.Close())
            Assert.StartsWith("Freight Bill", Assert.Single(strPages))
            Assert.Contains("PRONumber: " & strPRO, strPages(0))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Walks one load through the tracking lists from Available to Delivered. Each state's list
    ''' must show the load, and the previous state's list must no longer show it.
    ''' </summary>
    <Fact>
    Public Sub ManageTrackListsALoadInEachStateOfItsLifeCycleWithItsSummary()
        Dim intLoadID As Integer = NewLoad("Abilene")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ' An order on both stops and a carrier on the first stop are saved with no messages,
            ' but without a carrier bill.
            AddOrderToStops(frm, "TRK-1")
            SetStopCarrier(frm, "FASTCAR")
            SaveLoad(frm)
            Assert.Empty(ClientSession.Messages)
            ' A carrier on a stop without its freight bill leaves the load available.
            Dim objRow As Dictionary(Of String, String) = TrackedRow("Manage.Track.Available", intLoadID)
            ' The summary values come from NewLoad's stops and the order's items: two stops and
            ' 2100 lbs. FirstItem is the first item's description.
            Assert.Equal({"Shipper", "Abilene, TX", "Consignee", "Houston, TX", "2", "2100", "TRK-1", "ACME", "Steel coils", "admin"},
                         {"OriginName", "Origin", "DestinationName", "Destination", "NumberOfStops", "TotalActualWeight", "FirstOrderNumberWithStatus", "FirstOrderContactCode", "FirstItem", "CreatedUserName"}.Select(Function(c) objRow(c)))
            ' Only the date part of CreatedDate is compared, so the time of day does not matter.
            Assert.Equal(Today, CDate(objRow("CreatedDate")).Date)

            ' Adding the carrier bill moves the load from Available to Assigned, where the carrier
            ' shows by name.
            AddCost(frm)
            Assert.Equal("Fast Carriers Inc.", TrackedRow("Manage.Track.Assigned", intLoadID)("FirstCarrierDriverContact"))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Available"))

            ' Dispatch takes the load out of Assigned and into Dispatched.
            Dispatch(frm)
            Assert.Empty(ClientSession.Messages)
            Assert.NotNull(TrackedRow("Manage.Track.Dispatched", intLoadID))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Assigned"))

            ' Putting the load on hold lists it under OnHold with its notes and removes it from
            ' Dispatched.
            ChangeWorkflowStatus(frm, "Move to Hold", "Waiting for paperwork")
            Assert.Equal("Waiting for paperwork", TrackedRow("Manage.Track.OnHold", intLoadID)("WorkflowStatusNotes"))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Dispatched"))
            ' Clear Status with empty notes takes the hold off again before the pickup time is
            ' recorded.
            ChangeWorkflowStatus(frm, "Clear Status", "")

            ' Recording the pickup time lists the load under InTransit.
            RecordPickupOrDelivery(frm, 0)
            Assert.NotNull(TrackedRow("Manage.Track.InTransit", intLoadID))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Dispatched"))

            ' Recording proof of delivery moves it to Delivered, with today's date as the POD date
            ' integer. The load screen's status then reads "Delivered".
            RecordPickupOrDelivery(frm, 1)
            Assert.Empty(ClientSession.Messages)
            Assert.Equal(CStr(basMain.ConvertDateToInteger(Today)), TrackedRow("Manage.Track.Delivered", intLoadID)("DropoffPODDateTimeInt"))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.InTransit"))
            Assert.Equal("Delivered", ClientSession.OnUI(Function() frm.txtLoadStatus.Text))
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches loads of two customers, then narrows the dispatch board to customer code ACME.
    ''' </summary>
    <Fact>
    Public Sub ToolsDispatchBoardListsTheDispatchedLoadsOfTheCustomerAskedFor()
        Dim intAcme As Integer = ContentLoad("Temple", 1)
        Dim intBrewCo As Integer = ContentLoad("Temple", 3)
        ' Each load gets a carrier, a carrier bill and a dispatch through the load screen, one
        ' load after the other.
        SetLoadStatus(intAcme, clsTFEnums.LoadStatusID.Dispatched)
        SetLoadStatus(intBrewCo, clsTFEnums.LoadStatusID.Dispatched)
        Dim frm As frmDispatchBoard = CType(ClientSession.RunFunction("Tools.DispatchBoard"), frmDispatchBoard)
        Try
            Assert.Contains(CStr(intAcme), Column(frm.tflvwDispatched, "LoadID"))
            Assert.Contains(CStr(intBrewCo), Column(frm.tflvwDispatched, "LoadID"))
            ' The board's customer box: only the loads with an order of ACME.
            ClientSession.OnUI(Sub()
                                   ' The customer box is applied by Refresh, after which only the
                                   ' load with an order of that customer is listed.
                                   frm.txtLoadOrderContactCode.Text = "ACME"
                                   Click(frm.lnkRefresh)
                               End Sub)
            Assert.Contains(CStr(intAcme), Column(frm.tflvwDispatched, "LoadID"))
            Assert.DoesNotContain(CStr(intBrewCo), Column(frm.tflvwDispatched, "LoadID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ' The board keeps its filters for the next time it opens.
            ClientSession.OnUI(Sub()
                                   ' The board keeps its filters for the next time it opens, so
                                   ' the box is emptied and refreshed before closing.
                                   frm.txtLoadOrderContactCode.Text = ""
                                   Click(frm.lnkRefresh)
                                   frm.Close()
                               End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' Finds open loads by bill-to and carrier. The other load has the same carrier but customer 3,
    ''' so it must be left out.
    ''' </summary>
    <Fact>
    Public Sub ToolsOpenLoadsFindsTheLoadsOfACustomerAndCarrierWithTheirOpenBills()
        Dim intLoadID As Integer = ContentLoad("Tyler", 1, "FASTCAR")
        Dim intOther As Integer = ContentLoad("Tyler", 3, "FASTCAR")
        Dim frm As frmLoadGroup = CType(ClientSession.RunFunction("Tools.OpenLoads"), frmLoadGroup)
        Try
            ClientSession.OnUI(Sub()
                                   ' Each code box is left after typing so its lookup resolves the
                                   ' code before the search link runs.
                                   frm.txtBillToContactCode.Text = "ACME"
                                   Leave(frm.txtBillToContactCode)
                                   frm.txtAgentContactCode.Text = "FASTCAR"
                                   Leave(frm.txtAgentContactCode)
                                   Click(frm.lnkGetOpenLoads)
                               End Sub)
            Assert.Equal("Get Open Loads", ClientSession.OnUI(Function() frm.Text))
            Assert.Contains(CStr(intLoadID), Column(frm.tflvwResults, "LoadID"))
            Assert.DoesNotContain(CStr(intOther), Column(frm.tflvwResults, "LoadID"))
            ' The open totals are the two freight lines, 1200 charged and 900 cost. The stops are
            ' Tyler and Houston.
            Assert.Equal("PO-Tyler | ACME | FASTCAR | 1200 | 900 | Tyler, TX | Houston, TX", Cells(frm.tflvwResults, CStr(intLoadID), "FirstOrderNumber", "FirstChargeBillToContactCode", "FirstCostAgentContactCode", "ChargeOpenTotalAmount", "CostOpenTotalAmount", "FirstPickupLocation", "LastDropoffLocation"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Posts a load with no carrier to a load board from its bids screen, then checks the posting
    ''' list and removes the posting.
    ''' </summary>
    <Fact>
    Public Sub ToolsPostedLoadsListsALoadPostedFromItsBidsAndRemovesThePosting()
        ' strCarrier is given but is not "FASTCAR", so the load has a carrier bill with no carrier
        ' assigned.
        Dim intLoadID As Integer = ContentLoad("Seguin", 1, "")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Dim intStep As Integer
        Dim bBusy As Boolean
        ' On the bids screen: New Posting, to the TFConnect load board, offering $875.00.
        ClientSession.OnDialog = Function(dlg)
                                     ' The handler serves two dialogs: the bids list (frmBids) and
                                     ' the posting form (frmBid), which is found among the open
                                     ' forms. A list is taken only while no posting form is open,
                                     ' and another form only when it is that posting form.
                                     Dim frmPost As frmBid = Application.OpenForms.OfType(Of frmBid).FirstOrDefault
                                     Dim frmList As frmBids = TryCast(dlg, frmBids)
                                     If bBusy OrElse (frmList Is Nothing AndAlso dlg IsNot frmPost) OrElse (frmList IsNot Nothing AndAlso frmPost IsNot Nothing) Then Return False
                                     bBusy = True
                                     ' intStep numbers the accepted calls. 1 is the list first
                                     ' shown, where New Posting's load-board item is chosen. 2 is
                                     ' the posting form, filled and confirmed. 3 is the list
                                     ' again, which is closed. Only call 3 returns True.
                                     intStep += 1
                                     Dim intNow As Integer = intStep
                                     dlg.BeginInvoke(New MethodInvoker(Sub()
                                                                           ' bBusy is cleared before the answer runs, so a
                                                                           ' dialog raised while the answer is running is not
                                                                           ' refused as busy.
                                                                           bBusy = False
                                                                           If frmPost IsNot Nothing Then
                                                                               frmPost.txtCommodityDescription.Text = "Steel coils"
                                                                               frmPost.txtEquipmentRequirements.Text = "Flatbed"
                                                                               frmPost.txtPackageTypeDescription.Text = "Pallets"
                                                                               ' The bid amount 875 is what the posting list shows
                                                                               ' as 875.00.
                                                                               frmPost.tfdecBidAmount.Value = 875
                                                                               Click(frmPost.lnkOk)
                                                                           ElseIf intNow = 1 Then
                                                                               frmList.ctlBids.lnkNewPosting.ContextMenu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = "To TFConnect Load Board").PerformClick()
                                                                           Else
                                                                               Click(frmList.lnkClose)
                                                                           End If
                                                                       End Sub))
                                     Return intNow = 3
                                 End Function
        Try
            ' The bids link opens the list. The handler then runs its three steps while this call
            ' is in progress.
            ClientSession.OnUI(Sub() Click(frm.lnkBids))
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        Assert.Empty(ClientSession.Messages)

        Dim frmPosts As Form = ClientSession.RunFunction("Tools.PostedLoads")
        Try
            ' The posting window is used as a plain Form, so its list and refresh link are found
            ' by name.
            Dim lvw As ctlTFListview = CType(frmPosts.Controls.Find("tflvwPosts", True)(0), ctlTFListview)
            ' Posted gives the list keys of the postings of this load only. Other loads' postings
            ' may be listed too.
            Dim Posted As Func(Of String()) = Function() ClientSession.OnUI(Function() lvw.Items.Cast(Of ListViewItem).Where(Function(i) CInt(lvw.GetItem(CStr(i.Tag))("LoadID")) = intLoadID).Select(Function(i) CStr(i.Tag)).ToArray)
            Dim strPost As String = Posted().Single
            ' The posting shows the load's stops, the commodity typed, 650 lbs from the items, and
            ' the bid amount.
            Assert.Equal("Seguin, TX | Houston, TX | Steel coils | 650 | 875.00", Cells(lvw, strPost, "OriginLocation", "DestinationLocation", "CommodityDescription", "ActualWeight", "BidAmount"))
            ' The list's Remove Posting takes it off the board.
            ClientSession.OnUI(Sub()
                                   lvw.PickItem(strPost)
                                   lvw.ContextMenu.MenuItems.Cast(Of MenuItem).Single(Function(m) m.Text = "Remove Posting").PerformClick()
                               End Sub)
            ' Remove Posting reports exactly "Posting removed.", and after Refresh the load has no
            ' posting left.
            Assert.Equal({"Posting removed."}, ClientSession.Messages)
            ClientSession.OnUI(Sub() Click(CType(frmPosts.Controls.Find("lnkRefresh", True)(0), LinkLabel)))
            Assert.Empty(Posted())
        Finally
            ClientSession.OnUI(Sub() frmPosts.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Splits the carrier's 900 over two customer bills as 700 and 200 and checks that the split is
    ''' stored.
    ''' </summary>
    <Fact>
    Public Sub AllocateCostsSharesTheCarrierCostOverTheCustomerBillsAsEnteredAndSavesIt()
        ' Two customer bills, 1200 and 600, and the carrier assigned with a 900 cost.
        Dim intLoadID As Integer = ContentLoad("Victoria", 1, "FASTCAR", 600D)
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ' Saving shared the $900.00 carrier cost out; the user puts $700.00 on the first customer bill and $200.00 on the second.
            Dim strTotals As String() = Nothing
            ' The allocation dialog is answered from its message loop. The two amounts are typed
            ' into the rows of its grid's view, and both total labels are read before OK.
            ClientSession.OnDialog = Function(dlg)
                                         Dim frmAllocate As frmLoadInvoiceCostAllocation = TryCast(dlg, frmLoadInvoiceCostAllocation)
                                         If frmAllocate Is Nothing Then Return False
                                         frmAllocate.BeginInvoke(New MethodInvoker(Sub()
                                                                                       Dim objRows As DataView = CType(frmAllocate.dgvInvoices.DataSource, DataView)
                                                                                       objRows(0)("AllocatedCostAmount") = 700D
                                                                                       objRows(1)("AllocatedCostAmount") = 200D
                                                                                       strTotals = {frmAllocate.lblTotalCosts.Text, frmAllocate.lblAllocatedCosts.Text}
                                                                                       Click(frmAllocate.lnkOk)
                                                                                   End Sub))
                                         Return True
                                     End Function
            ' Allocate Costs opens the dialog. The load is then activated so File.Save saves this
            ' window.
            ClientSession.OnUI(Sub() Click(frm.lnkAllocateCosts))
            ClientSession.OnUI(Sub() frm.Activate())
            ' The total cost and the allocated total both read 900 (700 + 200), formatted as
            ' currency.
            Assert.Equal({FormatCurrency(900D), FormatCurrency(900D)}, strTotals)
            ClientSession.RunFunction("File.Save")
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        frm = OpenLoad(intLoadID)
        Try
            ' The customer bills are sorted by LoadInvoiceID, so the first one made, the 1200
            ' bill, comes first with 700, and the 600 bill has 200.
            Assert.Equal({"1200 700", "600 200"}, ClientSession.OnUI(Function() frm.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType = 'Charge'", "LoadInvoiceID").Select(Function(r) CDec(r("LoadInvoiceAmount")).ToString("0") & " " & CDec(r("AllocatedCostAmount")).ToString("0")).ToArray))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Records a carrier's bid on the bids screen, accepts it, and checks that the load gets that
    ''' carrier's bill at the bid amount.
    ''' </summary>
    <Fact>
    Public Sub BidsRecordsACarriersBidAndAcceptingItAssignsTheCarrierAtItsAmount()
        Dim intLoadID As Integer = ContentLoad("Beeville", 1, "")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Dim strBids As String() = Nothing
        Dim intStep As Integer
        Dim bBusy As Boolean
        ' On the bids screen: New Response, a bid of FASTCAR with an $850.00 freight line; then Accept on it.
        ClientSession.OnDialog = Function(dlg)
                                     ' The same two-dialog handling as the posting test. Call 1
                                     ' opens New Response on the list, call 2 fills and confirms
                                     ' the bid form, and call 3 reads the list and accepts the
                                     ' first bid.
                                     Dim frmOffer As frmBid = Application.OpenForms.OfType(Of frmBid).FirstOrDefault
                                     Dim frmList As frmBids = TryCast(dlg, frmBids)
                                     If bBusy OrElse (frmList Is Nothing AndAlso dlg IsNot frmOffer) OrElse (frmList IsNot Nothing AndAlso frmOffer IsNot Nothing) Then Return False
                                     bBusy = True
                                     intStep += 1
                                     Dim intNow As Integer = intStep
                                     dlg.BeginInvoke(New MethodInvoker(Sub()
                                                                           bBusy = False
                                                                           If frmOffer IsNot Nothing Then
                                                                               frmOffer.txtAgentContactCode.Text = "FASTCAR"
                                                                               ' Leave resolves the carrier code on the bid before
                                                                               ' the rest of it is filled.
                                                                               Leave(frmOffer.txtAgentContactCode)
                                                                               frmOffer.txtCommodityDescription.Text = "Steel coils"
                                                                               frmOffer.txtEquipmentRequirements.Text = "Flatbed"
                                                                               frmOffer.txtPackageTypeDescription.Text = "Pallets"
                                                                               ' The bid's freight line is added through its grid's
                                                                               ' view and committed with EndEdit before OK.
                                                                               Dim drvLine As DataRowView = CType(frmOffer.grdCharges.DataSource, DataView).AddNew
                                                                               drvLine("ChargeCode") = "FRT"
                                                                               drvLine("UnitCharge") = 850D
                                                                               drvLine("ChargeUnits") = "Flat Charge"
                                                                               drvLine("ChargeUnitQuantity") = 1
                                                                               drvLine.EndEdit()
                                                                               Click(frmOffer.lnkOk)
                                                                           ElseIf intNow = 1 Then
                                                                               Click(frmList.ctlBids.lnkNewResponse)
                                                                           Else
                                                                               ' Concat puts all carrier codes before all amounts,
                                                                               ' so one bid gives {code, amount}, for example
                                                                               ' {"FASTCAR", "850"}.
                                                                               strBids = Column(frmList.ctlBids.tflvwBids, "AgentContactCode").Concat(Column(frmList.ctlBids.tflvwBids, "BidAmount")).ToArray
                                                                               frmList.ctlBids.tflvwBids.Items(0).Selected = True
                                                                               Click(frmList.ctlBids.lnkAcceptBid)
                                                                           End If
                                                                       End Sub))
                                     Return intNow = 3
                                 End Function
        Try
            ClientSession.OnUI(Sub() Click(frm.lnkBids))
            Assert.Empty(ClientSession.Messages)
            Assert.Equal({"FASTCAR", "850"}, strBids)
            ' BidAccepted on the load window records that accepting happened in this window.
            Assert.True(ClientSession.OnUI(Function() frm.BidAccepted))
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        frm = OpenLoad(intLoadID)
        Try
            ' After reopening, the carrier's bill holds the accepted bid's 850.
            Assert.Equal({"FASTCAR", "850"}, {Column(frm.tflvwCosts, "AgentContactCode").Single, CDec(Column(frm.tflvwCosts, "LoadInvoiceAmount").Single).ToString("0")})
            ' The bids screen shows the bid accepted.
            ClientSession.OnDialog = Function(dlg)
                                         ' This second handler only reads the bid states and
                                         ' closes the list, answering synchronously.
                                         Dim frmList As frmBids = TryCast(dlg, frmBids)
                                         If frmList Is Nothing Then Return False
                                         strBids = Column(frmList.ctlBids.tflvwBids, "BidState")
                                         Click(frmList.lnkClose)
                                         Return True
                                     End Function
            ClientSession.OnUI(Sub() Click(frm.lnkBids))
            Assert.Equal({"Accepted"}, strBids)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub DriversEquipmentPutsADriverAndATruckOnBothStopsOfTheLoad()
        ' Makes a driver and a truck through the directory, puts both on the load's stops, then
        ' reopens the load to read them back.
        Dim intLoadID As Integer = ContentLoad("Brownsville")
        ' The driver as Directory.Employees makes one (an employee with driver details), the truck a unit of Directory.Fleet.
        Dim e As frmEmployee = CType(ClientSession.RunFunction("Directory.Employees.New"), frmEmployee)
        ' The employee gets a name, a tax ID and the driver flag. It is saved before its driver
        ' details link is used, and the driver number is saved on the details window.
        ClientSession.OnUI(Sub()
                               e.txtFirstName.Text = "Dale"
                               e.txtLastName.Text = "Rivers"
                               e.txtTaxIDNumber.Text = "555-70-7070"
                               e.chkIsDriver.Checked = True
                           End Sub)
        DirectoryTests.Run("File.Save")
        Dim d As frmDriver = ClientSession.Opened(Of frmDriver)(Sub() Click(e.lnkEditDriverDetails))
        ClientSession.OnUI(Sub() d.txtDriverNumber.Text = "D-70")
        DirectoryTests.Run("File.Save")
        ClientSession.OnUI(Sub() d.Close())
        ' The truck is saved as a fleet unit with number TR-70 and description "Day cab", which
        ' the assign screen shows.
        DirectoryTests.SaveUnit("TR-70", "Day cab", "Tractor", "Day Cab", "Freightliner", "1FUJGLDR0KL000070")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Dim strSeen As New List(Of String())
        Dim intStep As Integer
        Dim bBusy As Boolean
        ' The quick-add boxes take a driver and a truck number (Enter), each on the checked stops (all) with its event;
        ' the window is closed, then seen again on the load reopened.
        ClientSession.OnDialog = Function(dlg)
                                     ' Event dialogs raised by the assignments are answered
                                     ' synchronously with a comment and OK, and get False.
                                     Dim frmEvent As frmGenericEvent = TryCast(dlg, frmGenericEvent)
                                     If frmEvent IsNot Nothing Then
                                         frmEvent.txtComments.Text = "Out of Brownsville yard"
                                         Click(frmEvent.lnkOk)
                                         Return False
                                     End If
                                     Dim frmAssign As frmLoadAssign = TryCast(dlg, frmLoadAssign)
                                     ' The assign window is counted like the bids screen. Call 1
                                     ' types the driver number, call 2 the truck number, call 3
                                     ' closes the window, and call 4, on the reopened load, reads
                                     ' its lists and closes it. Only call 4 returns True.
                                     If frmAssign Is Nothing OrElse bBusy Then Return False
                                     bBusy = True
                                     intStep += 1
                                     Dim intNow As Integer = intStep
                                     frmAssign.BeginInvoke(New MethodInvoker(Sub()
                                                                                 ' The first call uses the driver box and every later
                                                                                 ' one the equipment box. Only calls 1 and 2 type
                                                                                 ' into a box.
                                                                                 Dim txtBox As Control = If(intNow = 1, frmAssign.txtDriverNumber, frmAssign.txtEquipmentNumber)
                                                                                 If intNow >= 3 Then
                                                                                     ' Rows joins the asked columns of each listed row
                                                                                     ' with spaces, in list order.
                                                                                     Dim Rows = Function(lvw As ctlTFListview, strColumns As String()) lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", strColumns.Select(Function(c) CStr(lvw.GetItem(CStr(i.Tag))(c))))).ToArray
                                                                                     If intNow = 4 Then
                                                                                         strSeen.Add(Rows(frmAssign.tflvwDrivers, {"StopSequence", "DriverNumber", "DriverName"}))
                                                                                         strSeen.Add(Rows(frmAssign.tflvwEquipment, {"StopSequence", "EquipmentNumber", "EquipmentDescription"}))
                                                                                         strSeen.Add(Rows(frmAssign.tflvwLoadStops, {"NumberOfDrivers", "NumberOfEquipment"}))
                                                                                     End If
                                                                                     frmAssign.Close()
                                                                                 Else
                                                                                     txtBox.Text = If(intNow = 1, "D-70", "TR-70")
                                                                                     ' OnKeyPress is invoked with the Return character,
                                                                                     ' so the box handles Enter as if it were typed and
                                                                                     ' takes the number.
                                                                                     GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txtBox, {New KeyPressEventArgs(ChrW(Keys.Return))})
                                                                                 End If
                                                                                 bBusy = False
                                                                             End Sub))
                                     Return intNow = 4
                                 End Function
        Try
            ' The assign window opens here and runs calls 1 to 3. The load is then closed and
            ' reopened, so call 4 sees stored data.
            ClientSession.OnUI(Sub() Click(frm.lnkDriversEquipment))
            Assert.Empty(ClientSession.Messages)
            ClientSession.OnUI(Sub() frm.Close())
            frm = OpenLoad(intLoadID)
            ClientSession.OnUI(Sub() Click(frm.lnkDriversEquipment))
            Assert.Empty(ClientSession.Messages)
            ' Stop sequences 1 and 2 each carry the driver and the truck, and each stop counts one
            ' of each.
            Assert.Equal({"1 D-70 Dale Rivers", "2 D-70 Dale Rivers"}, strSeen(0))
            Assert.Equal({"1 TR-70 Day cab", "2 TR-70 Day cab"}, strSeen(1))
            Assert.Equal({"1 1", "1 1"}, strSeen(2))
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Rates the lane in the shipment router, assigns the carrier from it, and checks that the load
    ''' gets a carrier bill at the router's rate and becomes Assigned.
    ''' </summary>
    <Fact>
    Public Sub AssignRatesTheCarriersInTheRouterAndPuttingOneOnTheLoadGivesItsCarrierBill()
        Dim intLoadID As Integer = ContentLoad("Kingsville")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ' The stops' zips (the router rates the lane from them): FASTCAR's rate base holds 78363 to 77002 at $975.00 flat.
            ClientSession.OnUI(Sub()
                                   ' The zips are set on the stops in sequence order, because the
                                   ' router rates the lane from them.
                                   Dim drStops As DataRow() = frm.LoadDataSet.Tables("LoadStops").Select("", "StopSequence")
                                   drStops(0)("StopZip") = "78363"
                                   drStops(1)("StopZip") = "77002"
                               End Sub)
            ' The queued No answers the mileage question that the assign link asks. The question
            ' is checked by the DoStep inside Opened.
            ClientSession.Answers.Enqueue(DialogResult.No)
            Dim frmRouter As frmShipmentRouter = ClientSession.Opened(Of frmShipmentRouter)(Sub() DoStep(Sub() Click(frm.lnkLoadAssign), "Calculate mileage?"))
            DoStep(Sub() Click(frmRouter.lnkReRoute))
            ' Single takes the router's entry for that carrier code and throws if there is none or
            ' more than one.
            Dim ctlCarrier As ctlTFContactService = ClientSession.OnUI(Function() frmRouter.panContactServices.GridMembers.Cast(Of ctlTFContactService).Single(Function(m) m.txtContactCode.Text = "FASTCAR"))
            Assert.Equal(FormatCurrency(975D), ClientSession.OnUI(Function() ctlCarrier.txtCarrierRate.Text))
            Dim strBill As String() = Nothing
            ' The bill confirmation is read and confirmed. Its carrier name, addresses and amount
            ' are kept for the assertion below.
            AnswerDialog(Of frmShipmentRouterInvoice)(Sub(frmBill)
                                                          strBill = {frmBill.lblCarrierAgentContactName.Text, frmBill.lblCarrierFirstPickupAddress.Text, frmBill.lblCarrierLastDropoffAddress.Text, frmBill.lblCarrierLoadInvoiceAmount.Text}
                                                          Click(frmBill.lnkOk)
                                                      End Sub)
            DoStep(Sub() ctlCarrier.cmdAssign.PerformClick())
            ' The handler is cleared here rather than only in Finally, so it cannot answer a
            ' dialog raised by the save.
            ClientSession.OnDialog = Nothing
            ' The Freight Bills confirmation shows the carrier's new bill.
            Assert.Equal({"Fast Carriers Inc.", "Kingsville, TX 78363", "Houston, TX 77002", FormatCurrency(975D)}, strBill)
            SaveLoad(frm)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        frm = OpenLoad(intLoadID)
        Try
            Assert.Equal({"FASTCAR", "975"}, {Column(frm.tflvwCosts, "AgentContactCode").Single, CDec(Column(frm.tflvwCosts, "LoadInvoiceAmount").Single).ToString("0")})
            ' The carrier bill stored with 975 puts the load in Assigned.
            Assert.Equal(CInt(clsTFEnums.LoadStatusID.Assigned), ClientSession.OnUI(Function() CInt(frm.LoadDataSet.Tables("Loads").Rows(0)("LoadStatusID"))))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>
    ''' Adds a second order with a liftgate pickup accessorial, unticks that accessorial in the
    ''' router before assigning, and checks that both orders survive while the accessorial does not.
    ''' </summary>
    <Fact>
    Public Sub AnAccessorialUntickedInTheRouterLeavesEveryOrderOfTheCarriersBill()
        Dim intLoadID As Integer = ContentLoad("Kingsville")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ' The lane FASTCAR rates, and a second order on both stops, with a liftgate pickup.
            ClientSession.OnUI(Sub()
                                   Dim objLoad As clsLoad = frm.LoadObject
                                   Dim drStops As DataRow() = objLoad.LoadDataSet.Tables("LoadStops").Select("", "StopSequence")
                                   drStops(0)("StopZip") = "78363"
                                   drStops(1)("StopZip") = "77002"
                                   ' The new order is put on every stop of the load, the two that
                                   ' ContentLoad made.
                                   Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
                                   objLoad.AddOrderToLoad(drOrder)
                                   objLoad.SetOrderContactID(drOrder, 1)
                                   For Each drStop As DataRow In objLoad.LoadDataSet.Tables("LoadStops").Rows
                                       objLoad.AddLoadStopOrder(objLoad.CreateNewStopOrderRow(CInt(drStop("LoadStopScreenID")), CInt(drOrder("LoadOrderScreenID"))))
                                   Next
                                   ' The accessorial row is tied to the new order with charge code
                                   ' LGP, so the router shows its box ticked.
                                   Dim drLGP As DataRow = objLoad.CreateNewOrderAccessorialRow(CInt(drOrder("LoadOrderScreenID")))
                                   drLGP("ChargeCode") = "LGP"
                                   objLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drLGP)
                               End Sub)
            ClientSession.Answers.Enqueue(DialogResult.No)
            Dim frmRouter As frmShipmentRouter = ClientSession.Opened(Of frmShipmentRouter)(Sub() DoStep(Sub() Click(frm.lnkLoadAssign), "Calculate mileage?"))
            Assert.True(ClientSession.OnUI(Function() frmRouter.chkLGP.Checked))
            ' Unticking LGP before Re-Route rates the lane without it. Assign then removes the
            ' accessorial from the order.
            ClientSession.OnUI(Sub() frmRouter.chkLGP.Checked = False)
            DoStep(Sub() Click(frmRouter.lnkReRoute))
            AnswerDialog(Of frmShipmentRouterInvoice)(Sub(frmBill) Click(frmBill.lnkOk))
            DoStep(Sub() frmRouter.panContactServices.GridMembers.Cast(Of ctlTFContactService).Single(Function(m) m.txtContactCode.Text = "FASTCAR").cmdAssign.PerformClick())
            ClientSession.OnDialog = Nothing
            SaveLoad(frm)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        frm = OpenLoad(intLoadID)
        Try
            ' Both orders remain after the assignment and save, while LoadOrderAccessorials has no
            ' rows.
            Assert.Equal(2, ClientSession.OnUI(Function() frm.LoadDataSet.Tables("LoadOrders").Rows.Count))
            Assert.Empty(ClientSession.OnUI(Function() frm.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Cast(Of DataRow).Select(Function(r) r("ChargeCode")).ToArray))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

#End Region

#Region "File.Delete and File.Undo"

    ''' <summary>
    ''' Undoes an unsaved edit, then deletes the load. It must leave the Available tracking list.
    ''' </summary>
    <Fact>
    Public Sub FileUndoOnALoadDropsTheEditsAndFileDeleteRemovesIt()
        Dim intLoadID As Integer = NewLoad("Galveston")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ' The load window is activated so File.Undo and File.Delete act on it.
            ClientSession.OnUI(Sub()
                                   frm.txtWorkflowStatusNotes.Text = "Not saved"
                                   frm.Activate()
                               End Sub)
            ClientSession.RunFunction("File.Undo")
            ' Undo puts back the stored value, so the typed notes are gone.
            Assert.Equal("", ClientSession.OnUI(Function() frm.txtWorkflowStatusNotes.Text))
            ClientSession.RunFunction("File.Delete")
            Assert.Equal({"Are you sure you want to delete this load?"}, ClientSession.Messages)
            ' A confirmed delete closes and disposes the load window.
            Assert.True(ClientSession.OnUI(Function() frm.IsDisposed))
        Finally
            ' The guard skips Close when Delete has already disposed the form.
            ClientSession.OnUI(Sub() If Not frm.IsDisposed Then frm.Close())
        End Try
        Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Available"))
    End Sub

    ''' <summary>
    ''' Makes an adjustment bill from an open customer bill and checks its PRO: the parent's PRO
    ''' with "-A1" after it, so "1001" gives "1001-A1".
    ''' </summary>
    <Fact>
    Public Sub AdjustChargeNumbersTheAdjustmentFreightBillAfterItsParentsPRO()
        Dim frm As frmLoad = OpenLoad(ContentLoad("Temple"))
        Dim strPRO As String = Column(frm.tflvwCharges, "PRONumber").Single
        Dim strShown As String = Nothing
        Try
            ' Yes to creating it for a bill not closed out; the new bill's window is read and cancelled.
            ClientSession.Answers.Enqueue(DialogResult.Yes)
            ' The answer only reads the PRO box. AnswerDialog then cancels the still-open bill
            ' window.
            AnswerDialog(Of frmLoadInvoice)(Sub(frmBill) strShown = frmBill.txtPRONumber.Text)
            ClientSession.OnUI(Sub()
                                   frm.tabMain.SelectedTab = frm.pagInvoices
                                   frm.tflvwCharges.PickItem(CStr(frm.tflvwCharges.Items(0).Tag))
                                   Click(frm.lnkAdjustCharge)
                               End Sub)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        Assert.Equal({"This freight bill has not been closed out.  Are you sure you want to create an adjustment freight bill?"}, ClientSession.Messages)
        Assert.Equal(strPRO & "-A1", strShown)
    End Sub

    <Fact>
    Public Sub AddNewOrderOnAStopGivesTheOrderTheStopsTime()
        Dim frm As frmLoad = OpenLoad(ContentLoad("Belton"))
        Dim strShown As String = Nothing
        Try
            ' The new order's window is read and cancelled, abandoning the new order.
            ClientSession.Answers.Enqueue(DialogResult.Yes)
            ' The new order's window is only read. AnswerDialog cancels it afterwards, and the
            ' queued Yes answers the "Abandon changes?" question that follows.
            AnswerDialog(Of frmLoadOrder)(Sub(frmOrder) strShown = frmOrder.timPickupRequestedBegin.Value & "|" & frmOrder.timDropoffRequestedBegin.Value)
            ClientSession.OnUI(Sub()
                                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(0).Tag))
                                   ' The stop's begin time is set before Add New, so the new order
                                   ' takes 08:30 for both its pickup and drop-off begin times.
                                   frm.timPickupOrDropoffTimeBegin.Value = "08:30"
                                   Click(frm.lnkLoadStopOrdersAddNew)
                               End Sub)
        Finally
            ClientSession.OnUI(Sub()
                                   ' Modified is cleared so closing does not ask about saving the
                                   ' changed stop time.
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try
        Assert.Equal({"Abandon changes?"}, ClientSession.Messages)
        Assert.Equal("08:30|08:30", strShown)
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub SaveRefusesALoadWithoutALoadType()
        ' Clears the load type on a new load and checks that File.Save refuses with one message.
        ' The title stays "Load (New)", showing nothing was stored.
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewClassic"), frmLoad)
        Try
            ClientSession.OnUI(Sub() frm.cboLoadType.SelectedIndex = -1)
            ClientSession.RunFunction("File.Save")
            Assert.Equal({"Please select a load type for this load."}, ClientSession.Messages)
            Assert.Equal("Load (New)", ClientSession.OnUI(Function() frm.Text))
        Finally
            ClientSession.OnUI(Sub()
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' One order with items of 2 and 3 pallets, and of 400 and 250.5 lbs, carried by one pickup
    ''' stop in country CA.
    ''' </summary>
    <Fact>
    Public Sub SyncLoadTotalsAddsTheItemsUpOnTheOrderAndOnTheStopCarryingThem()
        Dim objLoad As clsLoad = NewLoadObject()
        Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
        objLoad.AddOrderToLoad(drOrder)
        For Each decItem As Decimal() In {New Decimal() {2, 400}, New Decimal() {3, 250.5D}}
            Dim drItem As DataRow = objLoad.CreateNewOrderItemRow(CInt(drOrder("LoadOrderScreenID")))
            drItem("Pallets") = decItem(0)
            drItem("ActualWeight") = decItem(1)
            objLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drItem)
        Next
        Dim drStop As DataRow = objLoad.CreateNewStopRow("P")
        drStop("StopCountry") = "CA"
        objLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drStop)
        objLoad.AddLoadStopOrder(objLoad.CreateNewStopOrderRow(CInt(drStop("LoadStopScreenID")), CInt(drOrder("LoadOrderScreenID"))))

        ' SyncLoadTotals sums the items onto the order: 5 pallets and 650.5 lbs. The stop linked
        ' to the order gets the same sums.
        Assert.True(objLoad.SyncLoadTotals())

        Assert.Equal({5D, 650.5D}, {CDec(drOrder("TotalPallets")), CDec(drOrder("TotalActualWeight"))})
        Assert.Equal({5D, 650.5D}, {CDec(drStop("TotalPallets")), CDec(drStop("TotalActualWeight"))})
        ' The order picks up outside the US.
        Assert.False(CBool(drOrder("IsUS")))
    End Sub

    ''' <summary>
    ''' On a metric load an item of length 300 gives the order a TotalLength of 3, the longest item
    ''' divided by 100.
    ''' </summary>
    <Fact>
    Public Sub SyncLoadTotalsGivesAMetricOrderTheLengthOfItsLongestItemInMeters()
        Dim objLoad As clsLoad = NewLoadObject()
        objLoad.LoadDataRow("SystemOfMeasurement") = "Metric"
        Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
        objLoad.AddOrderToLoad(drOrder)
        Dim drItem As DataRow = objLoad.CreateNewOrderItemRow(CInt(drOrder("LoadOrderScreenID")))
        drItem("Pallets") = 1
        drItem("Length") = 300
        objLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drItem)

        Assert.True(objLoad.SyncLoadTotals())

        Assert.Equal(3D, CDec(drOrder("TotalLength")))
    End Sub

    <Fact>
    Public Sub SyncLoadTotalsAddsAnAuditAdjustmentWithNoChargeTypeToTheCarrierAmount()
        ClientSession.Start()
        ' This load object is built with True as its fourth argument, unlike NewLoadObject, and
        ' then given LoadID 0.
        Dim objLoad As clsLoad = ClientSession.OnUI(Function() New clsLoad(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, True, False))
        objLoad.LoadID = 0
        Dim drAudit As DataRow = objLoad.LoadDataSet.Tables("Audits").NewRow
        objLoad.LoadDataSet.Tables("Audits").Rows.Add(drAudit)
        Dim drAdjustment As DataRow = objLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").NewRow
        ' The adjustment is tied to the audit by AuditScreenID and has no charge type.
        ' SyncLoadTotals(True) adds its 25 to the audit's CarrierAmount.
        drAdjustment("AuditScreenID") = drAudit("AuditScreenID")
        drAdjustment("AdjustmentAmount") = 25D
        objLoad.LoadDataSet.Tables("LoadInvoiceAdjustments").Rows.Add(drAdjustment)

        Assert.True(objLoad.SyncLoadTotals(True))

        Assert.Equal(25D, CDec(drAudit("CarrierAmount")))
    End Sub

    ''' <summary>
    ''' A load of type Dedicated that holds a Cost invoice is refused at save with that exact
    ''' exception message.
    ''' </summary>
    <Fact>
    Public Sub SaveRefusesCarrierFreightBillsOnADedicatedLoad()
        Dim objLoad As clsLoad = NewLoadObject()
        objLoad.LoadDataRow("LoadTypeID") = clsTFEnums.LoadTypeID.Dedicated
        objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objLoad.CreateNewInvoiceRow("Cost"))

        ' Record.Exception captures what SaveLoad throws, so its message can be compared.
        Dim objError As Exception = Record.Exception(Sub() objLoad.SaveLoad(True, True, True, "", "", True))

        Assert.Equal("Loads of type 'Dedicated' may not have carrier PROs.", objError.Message)
    End Sub

    <Fact>
    Public Sub AddCostWithNoBillToLeavesNoHalfBuiltFreightBillOnTheLoad()
        ' A route-only load whose stops name no contact, as Add Cost on the load screen makes its bill.
        Dim objLoad As clsLoad = NewLoadObject()
        ' Route-only load whose two stops have contact 0, so no bill-to can be found for a carrier
        ' bill.
        objLoad.LoadDataRow("LoadTypeID") = clsTFEnums.LoadTypeID.RouteOnly
        Dim intStops As New List(Of Integer)
        For Each strKind As String In {"P", "D"}
            Dim drStop As DataRow = objLoad.CreateNewStopRow(strKind)
            drStop("StopContactID") = 0
            objLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drStop)
            intStops.Add(CInt(drStop("LoadStopScreenID")))
        Next

        ' Passing 0 as the second argument together with stops that name no contact makes
        ' CreateCostInvoice throw.
        Dim objError As Exception = Record.Exception(Sub() objLoad.CreateCostInvoice(0, 0, intStops.ToArray, CInt(Today.ToString("yyyyMMdd")), "", Nothing, 0, "", False))

        Assert.Equal("Could not determine bill to party for new freight bill.", objError.Message)
        ' After the failure neither LoadInvoices nor LoadInvoiceStops keeps a row, so no partly
        ' built bill remains.
        Assert.Equal({0, 0}, {objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Count, objLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Count})
    End Sub

    <Fact>
    Public Sub SaveSharesTheCarrierCostOutOverTheCustomerFreightBillsToTheCent()
        ' One carrier bill with a 100 line and three open customer bills with PROs PRO1 to PRO3.
        Dim objLoad As clsLoad = NewLoadObject()
        Dim drCost As DataRow = objLoad.CreateNewInvoiceRow("Cost")
        objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(drCost)
        Dim drCostCharge As DataRow = objLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
        drCostCharge("LoadInvoiceScreenID") = drCost("LoadInvoiceScreenID")
        drCostCharge("ChargeAmount") = 100D
        objLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(drCostCharge)
        Dim drCharges As New List(Of DataRow)
        For intCharge As Integer = 1 To 3
            Dim drCharge As DataRow = objLoad.LoadDataSet.Tables("LoadInvoices").NewRow
            drCharge("LoadInvoiceType") = "Charge"
            drCharge("InvoiceStatus") = "Open"
            drCharge("PRONumber") = "PRO" & intCharge
            objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(drCharge)
            drCharges.Add(drCharge)
        Next

        Assert.True(objLoad.SaveLoad(True, True, True, "", "", True))

        ' 100 split three ways gives 33.33 twice, and the last bill takes the rest, 100 − 66.66 =
        ' 33.34, so the shares add up to the cost exactly.
        Assert.Equal({33.33D, 33.33D, 33.34D}, drCharges.Select(Function(r) CDec(r("AllocatedCostAmount"))).ToArray)
    End Sub

    <Fact>
    Public Sub SaveGivesACustomerFreightBillWithNoPRONumberANewOne()
        ' An open customer bill is added with no PRO number. Saving must give it a non-empty one.
        Dim objLoad As clsLoad = NewLoadObject()
        Dim drCharge As DataRow = objLoad.LoadDataSet.Tables("LoadInvoices").NewRow
        drCharge("LoadInvoiceType") = "Charge"
        drCharge("InvoiceStatus") = "Open"
        objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(drCharge)

        Assert.True(objLoad.SaveLoad(True, True, True, "", "", True))

        Assert.NotEqual("", drCharge("PRONumber").ToString)
    End Sub

    <Fact>
    Public Sub AddLoadOrderToLoadPutsTheOrdersItemsOnItsNewOrder()
        ' The stored order is locked for the load, as AddLoadOrderToLoad expects, and its two
        ' items are copied onto the load's new order. They are read back by the new order's screen
        ' ID.
        Dim intOrderID As Integer = OrderTests.NewOrder("PO-ADD")
        Dim objLoad As clsLoad = NewLoadObject()
        Dim objSQL As ISystemUtilities = CType(basMain.pobjRemotingHelper.GetObject(GetType(ISystemUtilities)), ISystemUtilities)

        Assert.True(objLoad.AddLoadOrderToLoad(intOrderID, objSQL.GetWriteLock(basMain.pRequestSettings, "Load Order", intOrderID, False, basMain.pobjUser.UserName)))

        Assert.Equal({"Steel coils|2|1500|No", "Paint drums|3|600|Yes"}, OrderTests.ItemText(objLoad.LoadDataSet.Tables("LoadOrderItems").Select("LoadOrderScreenID = " & objLoad.NewLoadOrderScreenID)))
    End Sub

    <Fact>
    Public Sub CreateStopsForLoadOrderKeepsTheOrdersInstructionsOverItsContacts()
        ' The order's pickup and drop-off both name contact 1 with instructions. The stops made
        ' from the order keep these instructions in their Comments.
        Dim objLoad As clsLoad = NewLoadObject()
        Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
        objLoad.AddOrderToLoad(drOrder)
        drOrder("PickupRequestedContactID") = 1 : drOrder("PickupInstructions") = "Call ahead"
        drOrder("DropoffRequestedContactID") = 1 : drOrder("DropoffInstructions") = "Ring the bell"

        Assert.True(objLoad.CreateStopsForLoadOrder(drOrder))

        ' Rows.Find looks each new stop up by its screen ID, the LoadStops key, and reads its
        ' Comments.
        Assert.Equal({"Call ahead", "Ring the bell"}, {objLoad.NewPickupLoadStopScreenID, objLoad.NewDropoffLoadStopScreenID}.Select(Function(i) objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(i)("Comments").ToString).ToArray)
    End Sub

    <Fact>
    Public Sub OverridingTheBillToWithABranchOfTheConsigneeMakesTheFreightBillCollect()
        ' Contact 7801 is added on the server as a branch of contact 3, the consignee on the
        ' drop-off stop below.
        InvoiceTests.AddServerRow("Contacts", "ContactID", 7801, "ContactCode", "BRANCH7", "ContactName", "Consignee branch", "ParentContactID", 3)
        Dim objLoad As clsLoad = NewLoadObject()
        Dim drOrder As DataRow = objLoad.CreateNewOrderRow(0, "", "")
        objLoad.AddOrderToLoad(drOrder)
        For Each strKind As String In {"P", "D"}
            Dim drStop As DataRow = objLoad.CreateNewStopRow(strKind)
            drStop("StopContactID") = If(strKind = "P", 1, 3)
            objLoad.LoadDataSet.Tables("LoadStops").Rows.Add(drStop)
            objLoad.AddLoadStopOrder(objLoad.CreateNewStopOrderRow(CInt(drStop("LoadStopScreenID")), CInt(drOrder("LoadOrderScreenID"))))
        Next
        ' The customer bill starts prepaid ("PPD") to customer 1. Setting its bill-to to the
        ' consignee's branch changes the payment method to "COL".
        Dim intBill As Integer = objLoad.CreateChargeInvoice(0, 1, 2, {CInt(drOrder("LoadOrderScreenID"))}, CInt(Today.ToString("yyyyMMdd")), "PPD", Nothing, 0)

        Assert.True(objLoad.SetLoadInvoiceBillTo(intBill, 7801, True))

        Assert.Equal("COL", objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intBill)("MethodOfPayment"))
    End Sub

    <Fact>
    Public Sub AddQuoteToLoadReleasesTheLockOnTheQuotesOrderWhenItFails()
        Dim intOrderID As Integer = OrderTests.NewOrder("PO-QUOTE")
        Dim objLoad As clsLoad = NewLoadObject()
        ' The quote points at a stored order but has no bill-as service (its service ID is 0).
        ' Adding it to the load throws that error.
        Dim objError As Exception = ClientSession.OnUI(Function()
                                                           Dim objQuote As New clsQuote(basMain.pRequestSettings, basMain.pobjRemotingHelper.ObjectActivator, basMain.pobjUser.UserInfo, True)
                                                           objQuote.QuoteID = 0
                                                           objQuote.QuoteDataRow("LoadOrderID") = intOrderID
                                                           objQuote.QuoteDataRow("LoadTypeID") = clsTFEnums.LoadTypeID.Brokerage : objQuote.QuoteDataRow("ChargeAgentContactServiceID") = 0
                                                           objQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Add(objQuote.QuoteDataSet.Tables("CustomerOrderCharges").NewRow)
                                                           Return Record.Exception(Sub() objLoad.AddQuoteToLoad(objQuote, False, True))
                                                       End Function)

        Assert.Equal("The 'bill as service' has not been specified on this quote.", objError.Message)
        ' After the failure the server's write locks hold no "Load Order" lock for that order, so
        ' the order is not left locked.
        Assert.Empty(InvoiceTests.ServerStore().Data.Tables("WriteLocks").Select("LockType = 'Load Order' AND LockKeyValue = " & intOrderID))
    End Sub

#End Region

End Class
