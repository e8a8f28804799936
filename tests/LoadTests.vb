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
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    ''' <summary>Leaves a box as the user does (tabbing out of it).</summary>
    Friend Shared Sub Leave(ByVal ctl As Control)
        GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>Opens (double-clicks) the list's row of that key.</summary>
    Friend Shared Sub Activate(ByVal lvw As ctlTFListview, ByVal strKey As String)
        lvw.PickItem(strKey)
        GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lvw, {EventArgs.Empty})
    End Sub

    ''' <summary>The values of a column of the rows a list shows.</summary>
    Friend Shared Function Column(ByVal lvw As ctlTFListview, ByVal strColumn As String) As String()
        Return ClientSession.OnUI(Function() lvw.Items.Cast(Of ListViewItem).Select(Function(i) Convert.ToString(lvw.GetItem(CStr(i.Tag))(strColumn))).ToArray)
    End Function

    ''' <summary>A new load with a pickup in strCity and a drop-off, saved through File.Save; its ID.</summary>
    Friend Shared Function NewLoad(ByVal strCity As String) As Integer
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewClassic"), frmLoad)
        Try
            For Each strKind As String In {"P", "D"}
                ClientSession.OnDialog = Function(dlg)
                                             Dim frmStop As frmLoadStop = TryCast(dlg, frmLoadStop)
                                             If frmStop Is Nothing Then Return False
                                             frmStop.txtStopName.Text = If(strKind = "P", "Shipper", "Consignee")
                                             frmStop.txtStopCity.Text = If(strKind = "P", strCity, "Houston")
                                             frmStop.txtStopState.Text = "TX"
                                             Click(frmStop.lnkOk)
                                             Return True
                                         End Function
                ClientSession.OnUI(Sub() Click(If(strKind = "P", frm.lnkLoadStopsAddPick, frm.lnkLoadStopsAddDrop)))
            Next
            ClientSession.RunFunction("File.Save")
            Return ClientSession.OnUI(Function() frm.LoadID)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>Opens a load the way the load search does.</summary>
    Friend Shared Function OpenLoad(ByVal intLoadID As Integer) As frmLoad
        ClientSession.Start()
        Return ClientSession.OnUI(Function()
                                      Dim frm As New frmLoad
                                      frm.MdiParent = basMain.pfrmMDIMain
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
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmDialog As T = TryCast(dlg, T)
                                     If frmDialog Is Nothing Then Return False
                                     ' Run after this check returns, so that the message boxes it shows are closed meanwhile.
                                     frmDialog.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Try
                                                                                     objAnswer(frmDialog)
                                                                                 Catch ex As Exception
                                                                                     ClientSession.Messages.Add(ex.Message)
                                                                                 Finally
                                                                                     If frmDialog.DialogResult = DialogResult.None Then frmDialog.DialogResult = DialogResult.Cancel
                                                                                 End Try
                                                                             End Sub))
                                     Return True
                                 End Function
    End Sub

    ''' <summary>Does a step on the load screen and checks the messages it shows.</summary>
    Private Shared Sub DoStep(ByVal objStep As Action, ByVal ParamArray strMessages() As String)
        ClientSession.Messages.Clear()
        ClientSession.OnUI(objStep)
        Assert.Equal(strMessages, ClientSession.Messages)
    End Sub

    ''' <summary>On the load screen: a new order of ACME on the pickup stop with two items typed into
    ''' its items grid (OrderTests.AddItems), which the drop-off stop then takes too.</summary>
    Private Shared Sub AddOrderToStops(ByVal frm As frmLoad, ByVal strOrderNumber As String)
        AnswerDialog(Of frmLoadOrder)(Sub(frmOrder)
                                          frmOrder.txtOrderContactCode.Text = "ACME"
                                          Leave(frmOrder.txtOrderContactCode)
                                          frmOrder.txtOrderNumber.Text = strOrderNumber
                                          frmOrder.cboEquipmentType.SelectedIndex = 0
                                          OrderTests.AddItems(frmOrder.dgvItems)
                                          Click(frmOrder.lnkOk)
                                      End Sub)
        DoStep(Sub()
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(0).Tag))
                   Click(frm.lnkLoadStopOrdersAddNew)
               End Sub)
        AnswerDialog(Of frmLoadOrders)(Sub(frmOrders)
                                           frmOrders.tflvwLoadOrders.PickItem(0)
                                           Click(frmOrders.lnkOk)
                                       End Sub)
        DoStep(Sub()
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(1).Tag))
                   Click(frm.lnkLoadStopOrdersAdd)
               End Sub)
    End Sub

    ''' <summary>On the load screen: the carrier of the code on the first stop (its carrier box; the
    ''' other stops are left as they are).</summary>
    Private Shared Sub SetStopCarrier(ByVal frm As frmLoad, ByVal strCode As String)
        DoStep(Sub()
                   frm.tflvwStops.PickItem(CStr(frm.tflvwStops.Items(0).Tag))
                   frm.txtStopAgentCode.Text = strCode
                   Leave(frm.txtStopAgentCode)
               End Sub, "Update carrier on all stops?")
    End Sub

    ''' <summary>On the load screen: File.Save with the load's window active.</summary>
    Private Shared Sub SaveLoad(ByVal frm As frmLoad)
        ClientSession.OnUI(Sub() frm.Activate())
        ClientSession.RunFunction("File.Save")
    End Sub

    ''' <summary>On the load screen's freight bills: Add Cost, the bill of the stops' carrier with a
    ''' flat freight cost of 850.00, then File.Save.</summary>
    Private Shared Sub AddCost(ByVal frm As frmLoad)
        AnswerDialog(Of frmLoadInvoice)(Sub(frmBill)
                                            frmBill.cboAgentCode.SelectedIndex = 0
                                            Dim dtCosts As DataTable = CType(frmBill.grdCharges.DataSource, DataView).Table
                                            Dim drCost As DataRow = dtCosts.NewRow
                                            drCost("ChargeCode") = "FRT"
                                            drCost("ChargeUnits") = "Flat Charge"
                                            drCost("UnitCharge") = 850D
                                            dtCosts.Rows.Add(drCost)
                                            Click(frmBill.lnkOk)
                                        End Sub)
        DoStep(Sub()
                   frm.tabMain.SelectedTab = frm.pagInvoices
                   Click(frm.lnkAddCost)
               End Sub, "This load has 1 stop with Fast Carriers Inc. as the carrier." & vbNewLine & "Would you like to add this stop to this PRO?")
        SaveLoad(frm)
    End Sub

    ''' <summary>Takes a saved load to Assigned, or on to Dispatched, the way the user does on the
    ''' load screen: a carrier on a stop and its freight bill, then Dispatch.</summary>
    Private Shared Sub SetLoadStatus(ByVal intLoadID As Integer, ByVal intStatus As clsTFEnums.LoadStatusID)
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            SetStopCarrier(frm, "FASTCAR")
            AddCost(frm)
            If intStatus = clsTFEnums.LoadStatusID.Dispatched Then Dispatch(frm)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    ''' <summary>On the load screen: Dispatch, answering its dispatch event (now, at the first stop).</summary>
    Private Shared Sub Dispatch(ByVal frm As frmLoad)
        AnswerDialog(Of frmLoadEvent)(Sub(frmEvent)
                                          frmEvent.txtComments.Text = "Driver on the way"
                                          Click(frmEvent.lnkOk)
                                      End Sub)
        ClientSession.Messages.Clear()
        ClientSession.OnUI(Sub() Click(frm.lnkDispatch))
    End Sub

    ''' <summary>On the load screen: the workflow menu's item of that caption, with the notes given.</summary>
    Private Shared Sub ChangeWorkflowStatus(ByVal frm As frmLoad, ByVal strMenu As String, ByVal strNotes As String)
        DoStep(Sub()
                   frm.txtWorkflowStatusNotes.Text = strNotes
                   frm.lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = strMenu).PerformClick()
               End Sub)
    End Sub

    ''' <summary>On the load screen: Pickup/POD Info, the pickup time (intTab 0) or proof of delivery
    ''' (intTab 1) of the order set to now, then File.Save.</summary>
    Private Shared Sub RecordPickupOrDelivery(ByVal frm As frmLoad, ByVal intTab As Integer)
        AnswerDialog(Of frmLoadPODs)(Sub(frmPODs)
                                         frmPODs.tabMain.SelectedIndex = intTab
                                         Click(If(intTab = 0, frmPODs.lnkPickupNow, frmPODs.lnkPODNow))
                                         Click(frmPODs.lnkUpdate)
                                         Click(frmPODs.lnkOk)
                                     End Sub)
        DoStep(Sub() Click(frm.lnkPOD))
        SaveLoad(frm)
    End Sub

    ''' <summary>The row a tracking function lists for the load (order) of that ID, its columns' values as text; Nothing when it does not list it.</summary>
    Private Shared Function TrackedRow(ByVal strFunction As String, ByVal intID As Integer) As Dictionary(Of String, String)
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction(strFunction), frmLoadTracking)
        Try
            Return ClientSession.OnUI(Function()
                                          Dim drLoad As DataRow = frm.tflvwLoads.GetItem(CStr(intID))
                                          Return If(drLoad Is Nothing, Nothing, drLoad.Table.Columns.Cast(Of DataColumn).ToDictionary(Function(c) c.ColumnName, Function(c) drLoad(c).ToString))
                                      End Function)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>The loads a tracking function lists.</summary>
    Private Shared Function Tracked(ByVal strFunction As String) As Integer()
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction(strFunction), frmLoadTracking)
        Try
            Return Column(frm.tflvwLoads, "LoadID").Select(Function(s) CInt(s)).ToArray
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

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

    <Fact>
    Public Sub ManageLoadsNewClassicSavesTheLoadWithItsStopsThroughFileSave()
        Dim intLoadID As Integer = NewLoad("Dallas")
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            Assert.True(intLoadID > 0)
            ' The stops link to no order: the program asks and saves on "No".
            Assert.Equal({"Warning: Not all stops are linked to an order." & vbNewLine & "It is very important that all stops record the orders that are picked up or dropped off on them." & vbNewLine & "Would you like to correct this now?"}, strSaveMessages)
            Assert.Equal({"Dallas", "Houston"}, Column(frm.tflvwStops, "StopCity"))
            Assert.Equal({"P", "D"}, Column(frm.tflvwStops, "PickupOrDropoff"))
            Assert.Equal("Load " & intLoadID, ClientSession.OnUI(Function() frm.Text))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsNewWizardSavesALoadWithItsStopsOrderAndItem()
        Dim strSteps As New List(Of String)
        Dim bBusy As Boolean
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmWizard As frmNewLoadWizard = TryCast(dlg, frmNewLoadWizard)
                                     If frmWizard Is Nothing OrElse bBusy Then Return False
                                     Dim ctlStep As Control = frmWizard.panControl.Controls(0)
                                     Dim objFind As Func(Of String, Control) = Function(n) ctlStep.Controls.Find(n, True)(0)
                                     Dim lnkNext As LinkLabel = frmWizard.lnkNext
                                     strSteps.Add(ctlStep.GetType.Name)
                                     Select Case ctlStep.GetType.Name
                                         Case "ctlNewLoadWizard_Stop"
                                             objFind("txtStopName").Text = "Stop " & strSteps.Count
                                             objFind("txtStopCity").Text = If(strSteps.Count = 2, "Austin", "El Paso")
                                             objFind("txtStopState").Text = "TX"
                                         Case "ctlNewLoadWizard_Order"
                                             objFind("txtOrderContactCode").Text = "ACME"
                                             Leave(objFind("txtOrderContactCode"))
                                             objFind("txtOrderNumber").Text = "WIZ-1"
                                             objFind("txtItemDescription").Text = "Steel coils"
                                             CType(objFind("tfdecPallets"), ctlTFDecimal).Value = 2
                                             CType(objFind("tfdecActualWeight"), ctlTFDecimal).Value = 1500
                                         Case "ctlNewLoadWizard_Carrier"
                                             CType(objFind("radNoCarrier"), RadioButton).Checked = True
                                         Case "ctlNewLoadWizard_Invoice"
                                             CType(objFind("radNoCharges"), RadioButton).Checked = True
                                         Case "ctlNewLoadWizard_Finish"
                                             lnkNext = CType(objFind("lnkClassicView"), LinkLabel)
                                     End Select
                                     ' Clicked after this check returns, so that a message box the step shows is closed meanwhile.
                                     bBusy = True
                                     frmWizard.BeginInvoke(New MethodInvoker(Sub()
                                                                                 Click(lnkNext)
                                                                                 bBusy = False
                                                                             End Sub))
                                     Return ctlStep.GetType.Name = "ctlNewLoadWizard_Finish"
                                 End Function
        Dim frm As frmLoad = CType(ClientSession.RunFunction("Manage.Loads.NewWizard"), frmLoad)
        Try
            Assert.Equal({"ctlNewLoadWizard_Intro", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Stop", "ctlNewLoadWizard_Order", "ctlNewLoadWizard_Carrier", "ctlNewLoadWizard_Invoice", "ctlNewLoadWizard_Finish"}, strSteps)
            Assert.Empty(ClientSession.Messages)
            Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
            ClientSession.OnUI(Sub() frm.Close())
            frm = OpenLoad(intLoadID)
            Assert.Equal({"Austin", "El Paso"}, Column(frm.tflvwStops, "StopCity"))
            Assert.Equal({"WIZ-1"}, Column(frm.tflvwOrders, "OrderNumber"))
            ' Both stops carry the order's item (SyncLoadTotals): 2 pallets, 1500 lbs each.
            Assert.Equal({"2", "2"}, Column(frm.tflvwStops, "TotalPallets"))
            Assert.Equal({1500D, 1500D}, Column(frm.tflvwStops, "TotalActualWeight").Select(Function(s) CDec(s)).ToArray)
        Finally
            ClientSession.OnDialog = Nothing
            If frm IsNot Nothing Then ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsSearchShowsASavedLoadWithItsSummaryAndOpensIt()
        Dim intLoadID As Integer = NewLoad("Waco")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        AddOrderToStops(frm, "SRCH-1")
        SaveLoad(frm)
        ClientSession.OnUI(Sub() frm.Close())
        Dim frmSearch As frmLoadSearch = CType(ClientSession.RunFunction("Manage.Loads.Search"), frmLoadSearch)
        Try
            ClientSession.OnUI(Sub()
                                   frmSearch.tfdecLoadID.Value = intLoadID
                                   frmSearch.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Equal({CStr(intLoadID)}, Column(frmSearch.tflvwLoads, "LoadID"))
            Dim drLoad As DataRow = ClientSession.OnUI(Function() frmSearch.tflvwLoads.GetItem(CStr(intLoadID)))
            Assert.Equal({"Available", "Waco, TX", CStr(basMain.ConvertDateToInteger(Today)), "Houston, TX", "2", "2100", "Acme Manufacturing", "SRCH-1", "admin"},
                         {"LoadStatusDescription", "FirstStop", "FirstPickupDateInt", "LastStop", "NumberOfStops", "TotalActualWeight", "FirstBillToContactName", "FirstOrderNumber", "CreatedUserName"}.Select(Function(c) drLoad(c).ToString))
            frm = ClientSession.Opened(Of frmLoad)(Sub() Activate(frmSearch.tflvwLoads, CStr(intLoadID)))
            Assert.Equal(intLoadID, ClientSession.OnUI(Function() frm.LoadID))
            ClientSession.OnUI(Sub() frm.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnDialog = Nothing
            ClientSession.OnUI(Sub() frmSearch.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsConsolidateListsLoadsNeedingACarrier()
        Dim intLoadID As Integer = NewLoad("Tyler")
        Dim frm As frmConsolidation = CType(ClientSession.RunFunction("Manage.Loads.Consolidate"), frmConsolidation)
        Try
            ClientSession.OnUI(Sub()
                                   frm.chkNeedsACarrier.Checked = True
                                   Click(frm.lnkSearchLoads)
                               End Sub)
            Assert.Contains(CStr(intLoadID), Column(frm.tflvwLoads, "LoadID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsRecurringSavesATemplateThroughFileSaveAndDeletesIt()
        Dim intLoadID As Integer = NewLoad("Lubbock")
        Dim frm As frmRecurringLoads = CType(ClientSession.RunFunction("Manage.Loads.Recurring"), frmRecurringLoads)
        Try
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
            Dim strRow As String = ClientSession.OnUI(Function() CStr(frm.tflvwRecurringLoads.Items.Cast(Of ListViewItem).First(Function(i) frm.tflvwRecurringLoads.GetItem(CStr(i.Tag))("Comments").ToString = "Every Monday").Tag))
            Assert.Equal({CStr(intLoadID), "3"}, ClientSession.OnUI(Function() {CStr(frm.tflvwRecurringLoads.GetItem(strRow)("LoadID")), CStr(frm.tflvwRecurringLoads.GetItem(strRow)("NumberOfLoadsToCreate"))}))

            ClientSession.OnUI(Sub() frm.tflvwRecurringLoads.PickItem(strRow))
            ClientSession.RunFunction("File.Delete")
            Assert.Equal({"Are you sure you want to delete this recurring load?"}, ClientSession.Messages)
            Assert.DoesNotContain("Every Monday", Column(frm.tflvwRecurringLoads, "Comments"))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsLoadGroupsSearchFindsAGroupMadeFromOpenLoads()
        Dim intLoadID As Integer = NewLoad("Midland")
        Dim frm As frmLoadGroup = CType(ClientSession.RunFunction("Tools.OpenLoads"), frmLoadGroup)
        Dim intGroupID As Integer
        Try
            ClientSession.OnUI(Sub()
                                   frm.tfdecLoadID.Value = intLoadID
                                   Click(frm.lnkGetOpenLoads)
                                   frm.tflvwResults.Items(0).Checked = True
                                   Click(frm.lnkCreateLoadGroup)
                               End Sub)
            intGroupID = ClientSession.OnUI(Function() frm.LoadGroupID)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
        Dim frmSearch As frmLoadGroupSearch = CType(ClientSession.RunFunction("Manage.Loads.LoadGroups.Search"), frmLoadGroupSearch)
        Try
            ClientSession.OnUI(Sub() Click(frmSearch.lnkFind))
            Assert.Contains(CStr(intGroupID), Column(frmSearch.tflvwLoadGroups, "LoadGroupID"))
            Dim frmGroup As frmLoadGroup = ClientSession.Opened(Of frmLoadGroup)(Sub() Activate(frmSearch.tflvwLoadGroups, CStr(intGroupID)))
            Assert.Equal({CStr(intLoadID)}, Column(frmGroup.tflvwResults, "LoadID"))
            ClientSession.OnUI(Sub() frmGroup.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frmSearch.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageLoadsSearchLoadInvoicesOpensTheFreightBillSearch()
        Dim frm As Form = ClientSession.RunFunction("Manage.Loads.SearchLoadInvoices")
        Try
            Assert.IsType(Of frmLoadInvoiceSearch)(frm)
            Assert.Equal("Subscriber", CType(frm, frmLoadInvoiceSearch).SearchContext)
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageTrackListsALoadInEachStateOfItsLifeCycleWithItsSummary()
        Dim intLoadID As Integer = NewLoad("Abilene")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            AddOrderToStops(frm, "TRK-1")
            SetStopCarrier(frm, "FASTCAR")
            SaveLoad(frm)
            Assert.Empty(ClientSession.Messages)
            ' A carrier on a stop without its freight bill leaves the load available.
            Dim objRow As Dictionary(Of String, String) = TrackedRow("Manage.Track.Available", intLoadID)
            Assert.Equal({"Shipper", "Abilene, TX", "Consignee", "Houston, TX", "2", "2100", "TRK-1", "ACME", "Steel coils", "admin"},
                         {"OriginName", "Origin", "DestinationName", "Destination", "NumberOfStops", "TotalActualWeight", "FirstOrderNumberWithStatus", "FirstOrderContactCode", "FirstItem", "CreatedUserName"}.Select(Function(c) objRow(c)))
            Assert.Equal(Today, CDate(objRow("CreatedDate")).Date)

            AddCost(frm)
            Assert.Equal("Fast Carriers Inc.", TrackedRow("Manage.Track.Assigned", intLoadID)("FirstCarrierDriverContact"))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Available"))

            Dispatch(frm)
            Assert.Empty(ClientSession.Messages)
            Assert.NotNull(TrackedRow("Manage.Track.Dispatched", intLoadID))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Assigned"))

            ChangeWorkflowStatus(frm, "Move to Hold", "Waiting for paperwork")
            Assert.Equal("Waiting for paperwork", TrackedRow("Manage.Track.OnHold", intLoadID)("WorkflowStatusNotes"))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Dispatched"))
            ChangeWorkflowStatus(frm, "Clear Status", "")

            RecordPickupOrDelivery(frm, 0)
            Assert.NotNull(TrackedRow("Manage.Track.InTransit", intLoadID))
            Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Dispatched"))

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

    <Fact>
    Public Sub ToolsDispatchBoardShowsDispatchedLoads()
        Dim intLoadID As Integer = NewLoad("Temple")
        SetLoadStatus(intLoadID, clsTFEnums.LoadStatusID.Dispatched)
        Dim frm As frmDispatchBoard = CType(ClientSession.RunFunction("Tools.DispatchBoard"), frmDispatchBoard)
        Try
            Assert.Contains(CStr(intLoadID), Column(frm.tflvwDispatched, "LoadID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ToolsOpenLoadsListsTheLoadsFound()
        Dim intLoadID As Integer = NewLoad("Tyler")
        Dim frm As frmLoadGroup = CType(ClientSession.RunFunction("Tools.OpenLoads"), frmLoadGroup)
        Try
            ClientSession.OnUI(Sub()
                                   frm.tfdecLoadID.Value = intLoadID
                                   Click(frm.lnkGetOpenLoads)
                               End Sub)
            Assert.Equal("Get Open Loads", ClientSession.OnUI(Function() frm.Text))
            Assert.Equal({CStr(intLoadID)}, Column(frm.tflvwResults, "LoadID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ToolsPostedLoadsShowsThePosts()
        ClientSession.Start()
        Dim intBidID As Integer = ClientSession.OnUI(Function()
                                                         Dim objBids As IBids = CType(basMain.pobjRemotingHelper.GetObject(GetType(IBids)), IBids)
                                                         Dim objDS As DataSet = objBids.GetBid(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, -1)
                                                         Dim drPost As DataRow = objDS.Tables("Bids").NewRow
                                                         drPost("BidID") = 0
                                                         drPost("BidType") = "Post"
                                                         drPost("OriginCity") = "Dallas"
                                                         drPost("OriginState") = "TX"
                                                         drPost("CommodityDescription") = "Lumber"
                                                         objDS.Tables("Bids").Rows.Add(drPost)
                                                         Return objBids.SaveBid(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, objDS, basMain.pobjUser.UserName)
                                                     End Function)
        Dim frm As Form = ClientSession.RunFunction("Tools.PostedLoads")
        Try
            Dim lvw As ctlTFListview = CType(frm.Controls.Find("tflvwPosts", True)(0), ctlTFListview)
            Assert.Contains(CStr(intBidID), Column(lvw, "BidID"))
            Assert.Contains("Dallas, TX", Column(lvw, "OriginLocation"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

#End Region

#Region "File.Delete and File.Undo"

    <Fact>
    Public Sub FileUndoOnALoadDropsTheEditsAndFileDeleteRemovesIt()
        Dim intLoadID As Integer = NewLoad("Galveston")
        Dim frm As frmLoad = OpenLoad(intLoadID)
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtWorkflowStatusNotes.Text = "Not saved"
                                   frm.Activate()
                               End Sub)
            ClientSession.RunFunction("File.Undo")
            Assert.Equal("", ClientSession.OnUI(Function() frm.txtWorkflowStatusNotes.Text))
            ClientSession.RunFunction("File.Delete")
            Assert.Equal({"Are you sure you want to delete this load?"}, ClientSession.Messages)
            Assert.True(ClientSession.OnUI(Function() frm.IsDisposed))
        Finally
            ClientSession.OnUI(Sub() If Not frm.IsDisposed Then frm.Close())
        End Try
        Assert.DoesNotContain(intLoadID, Tracked("Manage.Track.Available"))
    End Sub

#End Region

#Region "Rules"

    <Fact>
    Public Sub SaveRefusesALoadWithoutALoadType()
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

        Assert.True(objLoad.SyncLoadTotals())

        Assert.Equal({5D, 650.5D}, {CDec(drOrder("TotalPallets")), CDec(drOrder("TotalActualWeight"))})
        Assert.Equal({5D, 650.5D}, {CDec(drStop("TotalPallets")), CDec(drStop("TotalActualWeight"))})
        ' The order picks up outside the US.
        Assert.False(CBool(drOrder("IsUS")))
    End Sub

    <Fact>
    Public Sub SaveRefusesCarrierFreightBillsOnADedicatedLoad()
        Dim objLoad As clsLoad = NewLoadObject()
        objLoad.LoadDataRow("LoadTypeID") = clsTFEnums.LoadTypeID.Dedicated
        objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(objLoad.CreateNewInvoiceRow("Cost"))

        Dim objError As Exception = Record.Exception(Sub() objLoad.SaveLoad(True, True, True, "", "", True))

        Assert.Equal("Loads of type 'Dedicated' may not have carrier PROs.", objError.Message)
    End Sub

    <Fact>
    Public Sub SaveSharesTheCarrierCostOutOverTheCustomerFreightBillsToTheCent()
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

        Assert.Equal({33.33D, 33.33D, 33.34D}, drCharges.Select(Function(r) CDec(r("AllocatedCostAmount"))).ToArray)
    End Sub

#End Region

End Class
