Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Orders as the main window opens them: a new order with its items saved through File.Save, the order search,
''' the unrouted orders and the import of a load by a user of company 4, File.Undo and File.Delete of an order.
''' </summary>
<Collection("Client")>
Public Class OrderTests

    ''' <summary>A new order of the seed contact ACME with its pickup and delivery and two items (the second hazardous), saved through File.Save; its ID.</summary>
    Friend Shared Function NewOrder(ByVal strOrderNumber As String) As Integer
        ' RunFunction returns the opened form as a Form, so it is cast to the order screen it is
        ' known to be.
        Dim frm As frmLoadOrder = CType(ClientSession.RunFunction("Manage.Orders.New"), frmLoadOrder)
        ' The Finally closes the order form even when filling or saving it fails. Because Finally
        ' runs after the Return expression is evaluated, the ID is read before the close.
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderContactCode.Text = "ACME"
                                   ' The contact code is acted on when the box is left, so Leave
                                   ' is raised right after typing, as tabbing out would do.
                                   LoadTests.Leave(frm.txtOrderContactCode)
                                   frm.txtOrderNumber.Text = strOrderNumber
                                   frm.cboEquipmentType.SelectedIndex = 0
                                   ' Items are added while the form is on the UI thread, in the
                                   ' same call that fills the header fields.
                                   AddItems(frm.dgvItems)
                               End Sub)
            ' One pass per address. Each pass installs a dialog handler for that address and then
            ' clicks the matching edit link, which opens the address dialog.
            For Each strPrefix As String In {"Pickup", "Dropoff"}
                ClientSession.OnDialog = Function(dlg)
                                             ' Dialogs of any other type return False, leaving
                                             ' them to the session's default handling.
                                             Dim frmAddress As frmLoadOrderAddress = TryCast(dlg, frmLoadOrderAddress)
                                             If frmAddress Is Nothing Then Return False
                                             frmAddress.txtName.Text = strPrefix & " Dock"
                                             ' Pickup gets Fort Worth and delivery gets San
                                             ' Antonio. The search test expects Fort Worth, TX as
                                             ' the pickup location, and the reopen test expects
                                             ' San Antonio, TX in the delivery address.
                                             frmAddress.txtCity.Text = If(strPrefix = "Pickup", "Fort Worth", "San Antonio")
                                             frmAddress.txtState.Text = "TX"
                                             ' Clicking Ok inside the handler completes the dialog
                                             ' before the edit link's click returns.
                                             LoadTests.Click(frmAddress.lnkOk)
                                             Return True
                                         End Function
                ClientSession.OnUI(Sub() LoadTests.Click(If(strPrefix = "Pickup", frm.lnkEditPickupRequestedAddress, frm.lnkEditDropoffRequestedAddress)))
            Next
            ' File.Save goes through the main window's function, just as the menu would, and acts
            ' on the order form left open above.
            ClientSession.RunFunction("File.Save")
            ' Saving assigns the ID, which is read on the UI thread; an unsaved order keeps 0, as
            ' SaveRefusesAnOrderWithoutAnOrderedByContact shows.
            Return ClientSession.OnUI(Function() frm.LoadOrderID)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Function

    ''' <summary>Two items (the second hazardous) as rows typed into an items grid.</summary>
    Friend Shared Sub AddItems(ByVal dgv As DataGridView)
        ' The grid is bound to a DataView, so rows added to its underlying table appear in the
        ' grid without touching the grid itself.
        Dim objItems As DataTable = CType(dgv.DataSource, DataView).Table
        ' Each array holds description, pallets, pieces, weight and the hazardous text. The
        ' weights 1500 and 600 add up to the 2100 that the quote test expects.
        For Each objItem As Object() In {New Object() {"Steel coils", 2, 4, 1500D, "No"}, New Object() {"Paint drums", 3, 12, 600D, "Yes"}}
            Dim drItem As DataRow = objItems.NewRow
            drItem("ItemDescription") = objItem(0)
            drItem("Pallets") = objItem(1)
            drItem("Pieces") = objItem(2)
            drItem("ActualWeight") = objItem(3)
            drItem("IsHazMatYesNo") = objItem(4)
            objItems.Rows.Add(drItem)
        Next
    End Sub

    ''' <summary>Item rows (of a table or a grid's view) as description|pallets|weight|hazardous.</summary>
    Friend Shared Function ItemText(ByVal objRows As IEnumerable) As String()
        ' r(...) is resolved late, so the same lambda reads both DataRow and DataRowView items.
        ' Pieces are left out of the text, and weight goes through CDec before formatting.
        Return objRows.Cast(Of Object).Select(Function(r) r("ItemDescription").ToString & "|" & r("Pallets").ToString & "|" & CDec(r("ActualWeight")).ToString & "|" & r("IsHazMatYesNo").ToString).ToArray
    End Function

    ''' <summary>Opens an order the way the order search does.</summary>
    Private Shared Function OpenOrder(ByVal intLoadOrderID As Integer) As frmLoadOrder
        ' The form is created, parented and shown inside OnUI, because WinForms controls belong to
        ' the thread that creates them. Setting MdiParent before Show opens it as a child of the
        ' main window.
        Return ClientSession.OnUI(Function()
                                      Dim frm As New frmLoadOrder
                                      frm.MdiParent = basMain.pfrmMDIMain
                                      frm.SetLoadOrder(intLoadOrderID, False)
                                      frm.Show()
                                      Return frm
                                  End Function)
    End Function

    <Fact>
    Public Sub ManageOrdersNewSavesTheOrderWithItsItemsThroughFileSaveAndItComesBackOnReopening()
        Dim intLoadOrderID As Integer = NewOrder("ORD-NEW")
        ' A snapshot taken right after saving, so only the save's message boxes are checked, not
        ' any raised by reopening.
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        Dim frm As frmLoadOrder = OpenOrder(intLoadOrderID)
        Try
            ' A positive ID shows the save went through; an unsaved order keeps 0.
            Assert.True(intLoadOrderID > 0)
            Assert.Empty(strSaveMessages)
            Assert.Equal("ORD-NEW", ClientSession.OnUI(Function() frm.txtOrderNumber.Text))
            Assert.Equal("ACME", ClientSession.OnUI(Function() frm.txtOrderContactCode.Text))
            ' The address text starts with the name on its own line, followed by the rest of the
            ' address.
            Assert.StartsWith("Pickup Dock" & vbCrLf, ClientSession.OnUI(Function() frm.txtPickupRequestedAddress.Text))
            Assert.Contains("San Antonio, TX", ClientSession.OnUI(Function() frm.txtDropoffRequestedAddress.Text))
            ' The items are read back through the reopened grid's DataView, so each element is a
            ' DataRowView.
            Assert.Equal({"Steel coils|2|1500|No", "Paint drums|3|600|Yes"}, ClientSession.OnUI(Function() ItemText(CType(frm.dgvItems.DataSource, DataView))))
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageOrdersSearchFindsAnOrderByItsNumber()
        Dim intLoadOrderID As Integer = NewOrder("ORD-SEARCH")
        Dim frm As frmLoadOrderSearch = CType(ClientSession.RunFunction("Manage.Orders.Search"), frmLoadOrderSearch)
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderNumber.Text = "ORD-SEARCH"
                                   ' No search link is clicked. The results list is read right
                                   ' after the second tab is selected.
                                   frm.tabMain.SelectedIndex = 1
                               End Sub)
            ' The order number is unique to this test, so exactly one row is expected.
            Assert.Equal({"ORD-SEARCH"}, LoadTests.Column(frm.tflvwOrders, "OrderNumber"))
            Assert.Equal({"Fort Worth, TX"}, LoadTests.Column(frm.tflvwOrders, "PickupRequestedLocation"))
            Assert.Equal({CStr(intLoadOrderID)}, LoadTests.Column(frm.tflvwOrders, "LoadOrderID"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageOrdersUnroutedListsOrdersOnNoLoad()
        Dim intLoadOrderID As Integer = NewOrder("ORD-UNROUTED")
        Dim frm As frmLoadTracking = CType(ClientSession.RunFunction("Manage.Orders.Unrouted"), frmLoadTracking)
        Try
            ' Contains rather than Equal, because orders saved by earlier tests are unrouted too.
            Dim strOrders As String() = LoadTests.Column(frm.tflvwLoads, "LoadOrderID")
            Assert.Equal("Unrouted Orders", ClientSession.OnUI(Function() frm.Text))
            Assert.Contains(CStr(intLoadOrderID), strOrders)
            ' The column adds status text after the number, so only its start is compared.
            Assert.Contains(LoadTests.Column(frm.tflvwLoads, "OrderNumberWithStatus"), Function(s) s.StartsWith("ORD-UNROUTED"))
            ' FirstItem holds the description of the order's first item row, here Steel coils.
            Assert.Equal("Steel coils", LoadTests.Cells(frm.tflvwLoads, CStr(intLoadOrderID), "FirstItem"))
            Assert.Empty(ClientSession.Messages)
        Finally
            ClientSession.OnUI(Sub() frm.Close())
        End Try
    End Sub

    <Fact>
    Public Sub ManageOrdersImportTurnsTheSeededLoadOfCompany24IntoALoadOfTheCompany4User()
        ClientSession.Start()
        Dim strShown As New List(Of String)
        ' Only the import dialog is handled. Its title is recorded, so the assertion below shows
        ' it was opened exactly once.
        ClientSession.OnDialog = Function(dlg)
                                     Dim frmImport As frmLoadOrderImport = TryCast(dlg, frmLoadOrderImport)
                                     If frmImport Is Nothing Then Return False
                                     strShown.Add(frmImport.Text)
                                     ' Clicked after this check returns, so that the message boxes they show are closed meanwhile.
                                     frmImport.BeginInvoke(New MethodInvoker(Sub()
                                                                                 ' The first click has no load ID and raises Please
                                                                                 ' enter a load id. The second click, with 24001,
                                                                                 ' raises Import Successful. That order matches the
                                                                                 ' messages asserted below.
                                                                                 LoadTests.Click(frmImport.lnkImportLoad)
                                                                                 frmImport.tfdecLoadID.Value = 24001
                                                                                 LoadTests.Click(frmImport.lnkImportLoad)
                                                                                 ' Closed only if the import has not already disposed
                                                                                 ' it.
                                                                                 If Not frmImport.IsDisposed Then frmImport.Close()
                                                                             End Sub))
                                     Return True
                                 End Function
        Dim frm As frmLoad = Nothing
        Try
            ' The import is offered to users of company 4 only.
            Assert.True(ClientSession.Login("importer", "import"), String.Join(vbLf, ClientSession.Messages))
            Assert.True(ClientSession.OnUI(Function()
                                               ' Menus are recomputed for the user just logged in
                                               ' before the function's enabled state is read.
                                               basMain.pobjUser.UpdateUserMenus()
                                               Return basMain.pfrmMDIMain.IsApplicationFunctionEnabled("Manage.Orders.Import")
                                           End Function))
            ' Opened captures the frmLoad that running the import shows.
            frm = ClientSession.Opened(Of frmLoad)(Sub() ClientSession.RunFunction("Manage.Orders.Import"))
            Assert.Equal({"Import Data"}, strShown)
            Assert.Equal({"Please enter a load id.", "Import Successful"}, ClientSession.Messages)
            ' The closed carrier bill comes over open with its carrier mapped and without its fuel charge, and is billed on to CNT with it.
            Assert.Equal({"Toledo", "Detroit"}, LoadTests.Column(frm.tflvwStops, "StopCity"))
            ' Invoices are sorted by type, so Charge comes before Cost. A Cost row shows its
            ' agent's ID and name, while a Charge row shows its bill-to code.
            Assert.Equal({"Charge|Open|CNT|1250", "Cost|Open|31 Roadrunner Freight|1100"}, ClientSession.OnUI(Function() frm.LoadObject.LoadDataSet.Tables("LoadInvoices").Select("", "LoadInvoiceType").Select(Function(r) r("LoadInvoiceType").ToString & "|" & r("InvoiceStatus").ToString & "|" & If(r("LoadInvoiceType").ToString = "Cost", r("AgentContactID").ToString & " " & r("AgentContactName").ToString, r("BillToContactCode").ToString) & "|" & CDec(r("LoadInvoiceAmount")).ToString).ToArray))
            Assert.Equal("Imported from Subscriber 30, Load 24001", ClientSession.OnUI(Function() frm.txtWorkflowStatusNotes.Text))
            ' Manage.Loads.Search finds it by its load ID.
            Dim intLoadID As Integer = ClientSession.OnUI(Function() frm.LoadID)
            Dim frmSearch As frmLoadSearch = CType(ClientSession.RunFunction("Manage.Loads.Search"), frmLoadSearch)
            ClientSession.OnUI(Sub()
                                   frmSearch.tfdecLoadID.Value = intLoadID
                                   frmSearch.tabMain.SelectedIndex = 1
                               End Sub)
            Assert.Equal({CStr(intLoadID)}, LoadTests.Column(frmSearch.tflvwLoads, "LoadID"))
            ClientSession.OnUI(Sub() frmSearch.Close())
        Finally
            If frm IsNot Nothing Then ClientSession.OnUI(Sub() frm.Close())
            ' Logging back in as admin and refreshing the menus restores the session that the
            ' other tests run under, even after a failure.
            Assert.True(ClientSession.Login("admin", "admin"))
            ClientSession.OnUI(Sub() basMain.pobjUser.UpdateUserMenus())
        End Try
    End Sub

    <Fact>
    Public Sub TheOrdersPickupAddressTakesAContactWithoutAParentContactByItsCode()
        ' The contact is written straight into the server's data with ParentContactID null, which
        ' is the case under test. The row is kept so it can be removed afterwards.
        Dim drContact As DataRow = InvoiceTests.AddServerRow("Contacts", "ContactID", 990001, "ContactCode", "LONEDOCK", "ContactName", "Lone Dock", "ContactCity", "Austin", "ContactState", "TX", "IsShipper", True, "ParentContactID", DBNull.Value)
        Dim frm As frmLoadOrder = CType(ClientSession.RunFunction("Manage.Orders.New"), frmLoadOrder)
        Dim strName As String = Nothing
        Try
            ClientSession.OnDialog = Function(dlg)
                                         Dim frmAddress As frmLoadOrderAddress = TryCast(dlg, frmLoadOrderAddress)
                                         If frmAddress Is Nothing Then Return False
                                         ' Queued with BeginInvoke so the typing happens once the
                                         ' address dialog is running, after this handler has
                                         ' returned.
                                         frmAddress.BeginInvoke(New MethodInvoker(Sub()
                                                                                      frmAddress.txtContactCode.Text = "LONEDOCK"
                                                                                      LoadTests.Leave(frmAddress.txtContactCode)
                                                                                      strName = frmAddress.txtName.Text & ", " & frmAddress.txtCity.Text
                                                                                      ' The Modified flag is cleared before Close, as
                                                                                      ' elsewhere when a form is discarded without saving.
                                                                                      frmAddress.Modified = False
                                                                                      frmAddress.Close()
                                                                                  End Sub))
                                         Return True
                                     End Function
            ClientSession.OnUI(Sub() LoadTests.Click(frm.lnkEditPickupRequestedAddress))
            Assert.Empty(ClientSession.Messages)
            Assert.Equal("Lone Dock, Austin", strName)
        Finally
            ' The removal locks the same DataSet the row belongs to, so it does not overlap other
            ' code that locks that DataSet.
            SyncLock drContact.Table.DataSet
                drContact.Table.Rows.Remove(drContact)
            End SyncLock
            ClientSession.OnUI(Sub()
                                   ' The form's edits are discarded by clearing Modified before
                                   ' closing, since the order is never saved.
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SaveRefusesAnOrderWithoutAnOrderedByContact()
        Dim frm As frmLoadOrder = CType(ClientSession.RunFunction("Manage.Orders.New"), frmLoadOrder)
        Try
            ClientSession.OnUI(Sub() frm.txtOrderNumber.Text = "ORD-NOBODY")
            ClientSession.RunFunction("File.Save")
            ' The save stops at the missing ordered-by contact, raising one message and no others.
            Assert.Equal({"Please specify the ordered by contact."}, ClientSession.Messages)
            ' The ID stays 0 because nothing was stored.
            Assert.Equal(0, ClientSession.OnUI(Function() frm.LoadOrderID))
        Finally
            ClientSession.OnUI(Sub()
                                   frm.Modified = False
                                   frm.Close()
                               End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub FileUndoOnAnOrderDropsTheEditsAndFileDeleteRemovesIt()
        Dim intLoadOrderID As Integer = NewOrder("ORD-UNDO")
        Dim frm As frmLoadOrder = OpenOrder(intLoadOrderID)
        Try
            ClientSession.OnUI(Sub()
                                   frm.txtOrderNumber.Text = "ORD-CHANGED"
                                   ' Modify marks the form as edited, so File.Undo has a change to
                                   ' drop.
                                   frm.Modify()
                               End Sub)
            ' Undo puts back the values as last saved, so the number returns to ORD-UNDO.
            ClientSession.RunFunction("File.Undo")
            Assert.Equal("ORD-UNDO", ClientSession.OnUI(Function() frm.txtOrderNumber.Text))
            ClientSession.RunFunction("File.Delete")
            ' Deletion asks for confirmation once. The disposed form checked next shows the
            ' deletion went ahead.
            Assert.Equal({"Are you sure you want to delete this order?"}, ClientSession.Messages)
            Assert.True(ClientSession.OnUI(Function() frm.IsDisposed))
        Finally
            ' Closed only if the delete did not already dispose it.
            ClientSession.OnUI(Sub() If Not frm.IsDisposed Then frm.Close())
        End Try
        Dim frmUnrouted As frmLoadTracking = CType(ClientSession.RunFunction("Manage.Orders.Unrouted"), frmLoadTracking)
        ' A deleted order no longer shows among the unrouted orders.
        Assert.DoesNotContain(CStr(intLoadOrderID), LoadTests.Column(frmUnrouted.tflvwLoads, "LoadOrderID"))
        ClientSession.OnUI(Sub() frmUnrouted.Close())
    End Sub

    <Fact>
    Public Sub CreateNewQuoteOpensAQuoteOfTheOrderWithItsItemsAndTheirTotalWeight()
        Dim frm As frmLoadOrder = OpenOrder(NewOrder("ORD-QUOTE"))
        ' Opened captures the quote form that clicking Create Quote opens from the saved order.
        Dim frmQuote As frmQuote = ClientSession.Opened(Of frmQuote)(Sub() ClientSession.OnUI(Sub() LoadTests.Click(frm.lnkCreateQuote)))
        Try
            Assert.Empty(ClientSession.Messages)
            Assert.Equal("ORD-QUOTE", ClientSession.OnUI(Function() frmQuote.txtOrderNumber.Text))
            Assert.Equal({"Steel coils", "Paint drums"}, ClientSession.OnUI(Function() CType(frmQuote.dgvItems.DataSource, DataView).Cast(Of DataRowView).Select(Function(r) r("ItemDescription").ToString).ToArray))
            ' Total weight is 1500 + 600 = 2100, formatted with one decimal the same way on both
            ' sides, so the comparison does not depend on culture.
            Assert.Equal(FormatNumber(2100D, 1), ClientSession.OnUI(Function() frmQuote.lblTotalActualWeightData.Text))
        Finally
            ClientSession.OnUI(Sub() frmQuote.Close())
        End Try
    End Sub

End Class
