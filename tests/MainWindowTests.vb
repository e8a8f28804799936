Imports System.Reflection
Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' The main window's own functions: the File menu's dispatch to the active window, user options,
''' change subscriber, the Edit and Window menus, About, the toolbar, the outlook bar, the quick
''' find box and the timers.
''' </summary>
<Collection("Client")>
Public Class MainWindowTests

    ''' <summary>
    ''' Raises a link label's LinkClicked event by calling its protected OnLinkClicked through
    ''' reflection, passing the label's first link as a real click would. The label therefore needs
    ''' at least one link, or Links(0) throws.
    ''' </summary>
    Private Shared Sub ClickLink(ByVal lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    ''' <summary>
    ''' Closes the given forms on the UI thread, one after another in the order given. Finally
    ''' blocks pass forms that may never have been opened, so Nothing entries are skipped.
    ''' </summary>
    Private Shared Sub CloseAll(ByVal ParamArray objForms() As Form)
        ClientSession.OnUI(Sub()
                               For Each objForm As Form In objForms
                                   If objForm IsNot Nothing Then objForm.Close()
                               Next
                           End Sub)
    End Sub

    ''' <summary>
    ''' Runs a Window menu function and returns the windows' bounds once they stay put: Mono applies the
    ''' X server's answers to a window's moves late, one at a time, so a read at once can meet a passing size.
    ''' </summary>
    Private Shared Function Arranged(ByVal strTag As String, ByVal ParamArray objForms() As Form) As Drawing.Rectangle()
        ClientSession.RunFunction(strTag)
        Dim objBounds As Drawing.Rectangle() = Nothing
        ' Takes up to 20 reads 100 ms apart, about two seconds at most. For example, reads A, B, B
        ' return B after the third read. If the bounds never repeat, the last read is returned
        ' anyway.
        For intTry As Integer = 1 To 20
            Threading.Thread.Sleep(100)
            Dim objNow As Drawing.Rectangle() = ClientSession.OnUI(Function()
                                                                     ' Pumps pending window messages before each read so
                                                                     ' that moves already queued are applied to Bounds.
                                                                     Application.DoEvents()
                                                                     Return objForms.Select(Function(f) f.Bounds).ToArray
                                                                 End Function)
            ' On the first pass objBounds is still Nothing, so at least two reads are always taken
            ' before the loop can stop.
            If objBounds IsNot Nothing AndAlso objNow.SequenceEqual(objBounds) Then Exit For
            objBounds = objNow
        Next
        Return objBounds
    End Function

    ''' <summary>Saves an equipment type the way the Equipment Types screen does and returns its ID.</summary>
    Private Shared Function SaveEquipmentType(ByVal strDescription As String) As Integer
        ' Gets the equipment service through the remoting helper and saves under the logged-in
        ' user's company, subscriber and user name. The server's return value is what the tests
        ' match against the combo items' IDs.
        Return CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IEquipment)), BridaLin.IEquipment).SaveEquipmentType(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, "English", strDescription, 53, 8.5D, 9, 0, 45000, basMain.pobjUser.UserName)
    End Function

    ''' <summary>
    ''' Runs the options dialog twice: first to set values and click OK, then to read what it shows
    ''' and click Cancel. The second round proves the saved values come back from storage.
    ''' </summary>
    <Fact>
    Public Sub FileOptionsSavesThePreferencesAndShowsThemOnReopening()
        ClientSession.Start()
        ' Saved before the dialog opens so that the new type is among the combo's items when the
        ' handler looks it up by ID.
        Dim intEquipmentTypeID As Integer = SaveEquipmentType("Dry Van 53")

        ClientSession.OnDialog = Function(f)
                                     Dim frm As frmUserOptions = CType(f, frmUserOptions)
                                     frm.cboEquipmentType.SelectedItem = frm.cboEquipmentType.Items.Cast(Of ComboItem).First(Function(i) i.ID = intEquipmentTypeID)
                                     frm.txtDATUserName.Text = "dispatch7"
                                     ' The padding is deliberate: the assertion below expects the
                                     ' reopened dialog to show the value without the surrounding
                                     ' spaces.
                                     frm.txtInternetTruckstopAccountNumber.Text = " ITS-42 "
                                     ClickLink(frm.lnkOk)
                                     Return True
                                 End Function
        ClientSession.RunFunction("File.Options")
        ' Snapshot taken here because the second run adds to the same Messages list, which is
        ' checked separately below.
        Dim strSaveMessages As String() = ClientSession.Messages.ToArray
        Dim strShown As String = ""
        ClientSession.OnDialog = Function(f)
                                     Dim frm As frmUserOptions = CType(f, frmUserOptions)
                                     ' Joins five fields with "|" so one assertion compares them
                                     ' all. The test never sets the last two, so the expected text
                                     ' holds what the dialog shows on its own.
                                     strShown = frm.cboEquipmentType.Text & "|" & frm.txtDATUserName.Text & "|" & frm.txtInternetTruckstopAccountNumber.Text & "|" & frm.cboSystemOfMeasurement.Text & "|" & frm.tfcouDefaultCountry.Text
                                     ClickLink(frm.lnkCancel)
                                     Return True
                                 End Function
        ClientSession.RunFunction("File.Options")

        Assert.Empty(strSaveMessages)
        Assert.Empty(ClientSession.Messages)
        Assert.Equal(intEquipmentTypeID, basMain.pobjUser.DefaultEquipmentTypeID)
        ' The equipment field is read by its display text, so it matches the description passed to
        ' SaveEquipmentType.
        Assert.Equal("Dry Van 53|dispatch7|ITS-42|English|US-United States", strShown)
    End Sub

    <Fact>
    Public Sub FileOptionsKeepsTheDialogOpenWithoutADefaultEquipmentType()
        ClientSession.Start()
        Dim strMessages As String = ""
        Dim bStillOpen As Boolean

        ' Answered from the dialog's own message loop, where the error box it shows can be closed.
        ClientSession.OnDialog = Function(f)
                                     Dim frm As frmUserOptions = CType(f, frmUserOptions)
                                     ' The posted work runs only once the modal dialog is pumping
                                     ' messages, so ClickLink's error box can be answered while
                                     ' the dialog stays up.
                                     frm.BeginInvoke(New MethodInvoker(Sub()
                                                                           ' Index 0 is the entry the test expects to count as
                                                                           ' no default equipment type.
                                                                           frm.cboEquipmentType.SelectedIndex = 0
                                                                           ' Cleared so the joined text holds only the messages
                                                                           ' raised by this OK click.
                                                                           ClientSession.Messages.Clear()
                                                                           ClickLink(frm.lnkOk)
                                                                           ' True only when the dialog is still visible and no
                                                                           ' DialogResult has been set, meaning the OK click
                                                                           ' did not close it.
                                                                           bStillOpen = frm.Visible AndAlso frm.DialogResult = DialogResult.None
                                                                           strMessages = String.Join("|", ClientSession.Messages)
                                                                           ' Cancel ends the modal loop. Without it
                                                                           ' RunFunction("File.Options") would not return.
                                                                           ClickLink(frm.lnkCancel)
                                                                       End Sub))
                                     Return True
                                 End Function
        ClientSession.RunFunction("File.Options")

        Assert.True(bStillOpen)
        Assert.Equal("A default equipment type is required.", strMessages)
    End Sub

    <Fact>
    Public Sub FileChangeSubscriberSwitchesToThePickedSubscriber()
        ClientSession.Start()
        ' The subscriber ID and window title are kept so the Finally block can restore them. The
        ' session is shared by the other tests of the Client collection.
        Dim intSubscriberID As Integer = basMain.pobjUser.SubscriberID
        Dim strTitle As String = ClientSession.OnUI(Function() basMain.pfrmMDIMain.Text)
        Dim strListed As String = ""
        Try
            ClientSession.OnDialog = Function(f)
                                         Dim frm As frmSelectSubscriberLogin = CType(f, frmSelectSubscriberLogin)
                                         ' Records every listed subscriber name in order, so the
                                         ' assertion also checks the list's content and order.
                                         strListed = String.Join(",", frm.cboCompanySubscribers.Items.Cast(Of ComboItem).Select(Function(i) i.Value))
                                         ' Picks the entry by its text, not by position.
                                         frm.cboCompanySubscribers.SelectedItem = frm.cboCompanySubscribers.Items.Cast(Of ComboItem).First(Function(i) i.Value = "Branch Office")
                                         ClickLink(frm.lnkOk)
                                         Return True
                                     End Function
            ClientSession.RunFunction("File.ChangeSubscriber")

            Assert.Equal("Main Office,Branch Office", strListed)
            Assert.Equal(2, basMain.pobjUser.SubscriberID)
            Assert.Equal("FenvaLix - Main Office - Branch Office", ClientSession.OnUI(Function() basMain.pfrmMDIMain.Text))
        Finally
            ' Only the in-memory user and the title are restored. Nothing is changed back on the
            ' server.
            basMain.pobjUser.SubscriberID = intSubscriberID
            ClientSession.OnUI(Sub() basMain.pfrmMDIMain.Text = strTitle)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheProgramAndItsVersionWithoutTheLogin()
        ClientSession.Start()
        Dim strShown As String = ""

        ClientSession.OnDialog = Function(f)
                                     Dim frm As frmAbout = CType(f, frmAbout)
                                     ' The Boolean Visible is concatenated as "True" or "False".
                                     ' The test expects the login frame to be hidden.
                                     strShown = frm.lblProductName.Text & "|" & frm.lblVersion.Text & "|" & frm.fraLogin.Visible
                                     frm.cmdOK.PerformClick()
                                     Return True
                                 End Function
        ClientSession.RunFunction("Help.About")

        ' The expected version is read from the assembly that holds frmAbout, so the test follows
        ' whatever version is built.
        Assert.Equal("FenvaLix|Version " & GetType(frmAbout).Assembly.GetName.Version.ToString & "|False", strShown)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub FileNewSaveUndoAndDeleteRunOnTheActiveWindow()
        ' RunFunction returns the form the function opened; here it is cast to reach the screen's
        ' controls.
        Dim frm As frmEquipmentTypes = CType(ClientSession.RunFunction("Directory.EquipmentTypes"), frmEquipmentTypes)
        Try
            ' File.New, Save, Undo and Delete are all aimed at this window only because it is the
            ' active MDI child.
            ClientSession.RunFunction("File.New")
            ClientSession.OnUI(Sub() frm.txtEquipmentTypeDescription.Text = "Flatbed 48")
            ClientSession.RunFunction("File.Save")
            ' Reads column 1 of the list row selected after the save, which is where the screen
            ' lists the description.
            Dim strSaved As String = ClientSession.OnUI(Function() frm.tflvwEquipmentTypes.SelectedItems(0).SubItems(1).Text)
            ClientSession.OnUI(Sub() frm.txtEquipmentTypeDescription.Text = "Flatbed 40")
            ' Undo comes after Save, so it goes back to the saved "Flatbed 48", not to an empty
            ' new record.
            ClientSession.RunFunction("File.Undo")
            Dim strUndone As String = ClientSession.OnUI(Function() frm.txtEquipmentTypeDescription.Text)
            ' The delete asks for confirmation. The assertion below expects that question to be
            ' the only message recorded in the whole test.
            ClientSession.RunFunction("File.Delete")
            Dim strLeft As String() = ClientSession.OnUI(Function() frm.tflvwEquipmentTypes.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)

            Assert.Equal("Flatbed 48", strSaved)
            Assert.Equal("Flatbed 48", strUndone)
            Assert.Equal({"Are you sure you want to delete this equipment type?"}, ClientSession.Messages)
            Assert.DoesNotContain("Flatbed 48", strLeft)
        Finally
            CloseAll(frm)
        End Try
    End Sub

    <Fact>
    Public Sub FileNewAndOpenOnAnAirportOpenAnotherAirportAndTheAirportSearch()
        ' Opens an airport window first, so File.New and File.Open below are routed to it.
        Dim frmAirport As Form = ClientSession.RunFunction("Directory.Airports.New")
        Dim frmNew As Form = Nothing
        Dim frmSearch As Form = Nothing
        Try
            frmNew = ClientSession.RunFunction("File.New")
            frmSearch = ClientSession.RunFunction("File.Open")

            Assert.IsType(Of frmAirport)(frmNew)
            ' File.New on an airport window opens a second airport window rather than clearing the
            ' first.
            Assert.NotSame(frmAirport, frmNew)
            Assert.IsType(Of frmAirportSearch)(frmSearch)
            Assert.Empty(ClientSession.Messages)
        Finally
            ' Forms are closed newest first, and CloseAll skips any that stayed Nothing because a
            ' RunFunction call failed.
            CloseAll(frmSearch, frmNew, frmAirport)
        End Try
    End Sub

    <Fact>
    Public Sub EditCutCopyPasteAndDeleteWorkOnTheActiveTextBox()
        Dim frm As frmEquipmentTypes = CType(ClientSession.RunFunction("Directory.EquipmentTypes"), frmEquipmentTypes)
        Try
            ClientSession.RunFunction("File.New")
            ClientSession.OnUI(Sub()
                                   frm.txtEquipmentTypeDescription.Text = "Reefer"
                                   ' The Edit functions act on the active control, so the text box
                                   ' must be made active before they run.
                                   frm.ActiveControl = frm.txtEquipmentTypeDescription
                               End Sub)
            ' Copy puts "Reefer" on the clipboard. Delete then clears the box without touching the
            ' clipboard, which is why Paste can bring "Reefer" back.
            ClientSession.RunFunction("Edit.Copy")
            ClientSession.RunFunction("Edit.Delete")
            Dim strDeleted As String = ClientSession.OnUI(Function() frm.txtEquipmentTypeDescription.Text)
            ClientSession.RunFunction("Edit.Paste")
            Dim strPasted As String = ClientSession.OnUI(Function() frm.txtEquipmentTypeDescription.Text)
            ClientSession.OnUI(Sub() frm.txtEquipmentTypeDescription.Text = "Tanker")
            ' Cut both empties the box and replaces the clipboard text with "Tanker", as the last
            ' two assertions check.
            ClientSession.RunFunction("Edit.Cut")

            ' The box must keep the normal window background after all the Edit functions have
            ' run.
            Assert.Equal(Drawing.SystemColors.Window, ClientSession.OnUI(Function() frm.txtEquipmentTypeDescription.BackColor))
            Assert.Equal("", strDeleted)
            Assert.Equal("Reefer", strPasted)
            Assert.Equal("", ClientSession.OnUI(Function() frm.txtEquipmentTypeDescription.Text))
            ' The clipboard is read through the main window on the UI thread.
            Assert.Equal("Tanker", ClientSession.OnUI(Function() basMain.pfrmMDIMain.ClipboardGetText()))
        Finally
            ' Undo reverts this window's edits before it is closed.
            ClientSession.RunFunction("File.Undo")
            CloseAll(frm)
        End Try
    End Sub

    <Fact>
    Public Sub WindowCascadeAndTileHorizontalArrangeTheOpenWindows()
        Dim frmFirst As Form = ClientSession.RunFunction("Directory.EquipmentTypes")
        ' Two MDI children are needed, or cascading and tiling would not show different layouts.
        Dim frmSecond As Form = ClientSession.RunFunction("Directory.Airports.Search")
        Try
            Dim objCascaded As Drawing.Rectangle() = Arranged("Window.Cascade", frmFirst, frmSecond)
            Dim objTiled As Drawing.Rectangle() = Arranged("Window.TileHorizontal", frmFirst, frmSecond)
            ' ArrangeIcons is only run. It is checked by the empty message list, since no window
            ' is minimized.
            ClientSession.RunFunction("Window.ArrangeIcons")

            Assert.NotEqual(objCascaded(0).Location, objCascaded(1).Location)
            ' Cascading gives each window the same size at a different offset.
            Assert.Equal(objCascaded(0).Size, objCascaded(1).Size)
            Assert.Equal(objTiled(0).Width, objTiled(1).Width)
            Assert.Equal(objTiled(0).X, objTiled(1).X)
            ' Horizontal tiling stacks the windows: same left edge and width, with no overlap
            ' between them.
            Assert.False(objTiled(0).IntersectsWith(objTiled(1)))
            Assert.Empty(ClientSession.Messages)
        Finally
            CloseAll(frmSecond, frmFirst)
        End Try
    End Sub

    <Fact>
    Public Sub ToolbarAndOutlookBarButtonsRunTheirFunctions()
        Dim frmAirport As Form = ClientSession.RunFunction("Directory.Airports.New")
        Dim frmSearch As Form = Nothing
        Dim frmLoads As Form = Nothing
        Try
            frmSearch = ClientSession.OnUI(Function()
                                               ' MenuStrip derives from ToolStrip, so it is
                                               ' excluded to find the toolbar. The first other
                                               ' ToolStrip is taken as the toolbar.
                                               Dim objToolbar As ToolStrip = basMain.pfrmMDIMain.Controls.OfType(Of ToolStrip).First(Function(s) Not TypeOf s Is MenuStrip)
                                               ' Toolbar buttons carry their function name in Tag,
                                               ' so the button is found by "File.Open".
                                               objToolbar.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = "File.Open").PerformClick()
                                               ' Each opened window becomes the active MDI child,
                                               ' which is how the test gets it back.
                                               Return basMain.pfrmMDIMain.ActiveMdiChild
                                           End Function)
            frmLoads = ClientSession.OnUI(Function()
                                              Dim objBar As OutlookBar.OutlookBar = basMain.pfrmMDIMain.barMain
                                              ' Reads the private field that holds the bar's
                                              ' ButtonClick handlers and invokes them directly
                                              ' with the Loads search button. This runs the same
                                              ' code a click on that bar button would.
                                              Dim objClick = CType(GetType(OutlookBar.OutlookBar).GetField("ButtonClickEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objBar), [Delegate])
                                              objClick.DynamicInvoke(objBar, New OutlookBar.OutlookBarButtonClickEventArgs(basMain.pfrmMDIMain.btnLoads_Search))
                                              Return basMain.pfrmMDIMain.ActiveMdiChild
                                          End Function)

            Assert.IsType(Of frmAirportSearch)(frmSearch)
            Assert.IsType(Of frmLoadSearch)(frmLoads)
            Assert.Empty(ClientSession.Messages)
        Finally
            CloseAll(frmLoads, frmSearch, frmAirport)
        End Try
    End Sub

    <Fact>
    Public Sub QuickFindListsTheRecentOrdersAndLoadsThatMatchAndRefreshesOnTheNextSearch()
        ClientSession.Start()
        Dim objDS As New DataSet
        ' Builds the one-table DataSet the order save takes. Both rows fill only the first three
        ' columns; CompanyID and SubscriberID stay null.
        With objDS.Tables.Add("LoadOrders")
            .Columns.Add("LoadOrderID", GetType(Integer))
            .Columns.Add("OrderNumber", GetType(String))
            .Columns.Add("LoadOrderStatus", GetType(String))
            .Columns.Add("CompanyID", GetType(Integer))
            .Columns.Add("SubscriberID", GetType(Integer))
            .Rows.Add(-1, "PO-4711", "Available")
            .Rows.Add(-2, "PO-5820", "Available")
        End With
        ' The save goes through the remote interface with the current user's company, subscriber
        ' and user name.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ILoadOrders)), BridaLin.ILoadOrders).SaveLoadOrder(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, -1, objDS, New Integer() {}, basMain.pobjUser.UserName)
        Dim intLoadID As Integer = LoadTests.NewLoad("Beaumont")
        ' Cleared so that messages raised while creating the order and the load do not count
        ' against the quick find.
        ClientSession.Messages.Clear()
        ' Types into the toolbar's text box and raises KeyUp with Enter through reflection on its
        ' inner TextBox, as pressing Enter would. It then returns the active tracking window, its
        ' title, and each row's columns 0, 2 and 4 joined with "|".
        Dim QuickFind = Function(strText As String) ClientSession.OnUI(Function()
                                                                            Dim objToolbar As ToolStrip = basMain.pfrmMDIMain.Controls.OfType(Of ToolStrip).First(Function(s) Not TypeOf s Is MenuStrip)
                                                                            Dim objBox As ToolStripTextBox = objToolbar.Items.OfType(Of ToolStripTextBox).First
                                                                            objBox.Text = strText
                                                                            GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objBox.TextBox, {New KeyEventArgs(Keys.Enter)})
                                                                            Dim frm As frmLoadTracking = CType(basMain.pfrmMDIMain.ActiveMdiChild, frmLoadTracking)
                                                                            Return Tuple.Create(frm, frm.Text, frm.tflvwLoads.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(4).Text).ToArray)
                                                                        End Function)
        ' "4711" is expected to match PO-4711 only, so PO-5820 must not be listed.
        Dim objFirst = QuickFind("4711")
        Try
            ' A search with no match must reuse the same window and empty its list, not open a new
            ' one.
            Dim objSecond = QuickFind("no such order")
            QuickFind(CStr(intLoadID))
            ' Pairs each row's DataSource and LoadID columns as "Load|id", so the load found by
            ' its own ID can be looked for.
            Dim strLoads As String() = LoadTests.Column(objFirst.Item1.tflvwLoads, "DataSource").Zip(LoadTests.Column(objFirst.Item1.tflvwLoads, "LoadID"), Function(a, b) a & "|" & b).ToArray

            Assert.Equal("Quick Search Results", objFirst.Item2)
            Assert.Equal({"Unrouted Order|PO-4711|Available"}, objFirst.Item3)
            Assert.Same(objFirst.Item1, objSecond.Item1)
            Assert.Empty(objSecond.Item3)
            Assert.Contains("Load|" & intLoadID, strLoads)
            Assert.Empty(ClientSession.Messages)
        Finally
            ' Only the one window is closed, because every search reused it.
            CloseAll(objFirst.Item1)
        End Try
    End Sub

    <Fact>
    Public Sub TheSessionMessageAndUpdateTimersTickWithoutAnError()
        ClientSession.Start()
        ClientSession.Messages.Clear()
        ' The clock panel's text is taken before the ticks as well as after, because the minute
        ' can change while the handlers run.
        Dim strBefore As String = Format(Now, "MMM dd, yyyy hh:mm tt")

        Dim strState As String = ClientSession.OnUI(Function()
                                                         Dim frm As frmMDIMain = basMain.pfrmMDIMain
                                                         ' Calls the four private Tick handlers directly on
                                                         ' the UI thread instead of waiting for the timers.
                                                         For Each strHandler As String In {"mtmrCheckSession_Tick", "mtmrCheckMessages_Tick", "mtmrAutoUpdate_Tick", "mtmrUI_Tick"}
                                                             GetType(frmMDIMain).GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
                                                         Next
                                                         ' Returns the timers' Enabled flags, their intervals
                                                         ' in milliseconds and the status bar's clock text.
                                                         Return frm.mtmrCheckSession.Enabled & "|" & frm.mtmrCheckSession.Interval & "|" & frm.mtmrCheckMessages.Enabled & "|" & frm.mtmrCheckMessages.Interval & "|" & frm.mtmrAutoUpdate.Enabled & "|" & frm.stPanDateTime.Text
                                                     End Function)

        Assert.Empty(ClientSession.Messages)
        ' Either time is accepted. For example, 10:59 before and 11:00 after both pass, since the
        ' clock panel may show either one.
        Assert.Contains(strState, {"True|120000|True|180000|True|" & strBefore, "True|120000|True|180000|True|" & Format(Now, "MMM dd, yyyy hh:mm tt")})
    End Sub

    <Fact>
    Public Sub TheSessionCheckEndsTheProgramOnceTheServerHasEndedTheSession()
        ClientSession.Start()
        ClientSession.Messages.Clear()
        ' The session timer's own first tick comes a second after the login: stopped, so that only the test's tick checks.
        ClientSession.OnUI(Sub() basMain.pfrmMDIMain.mtmrCheckSession.Stop())
        ' Ends the session on the server with this client's session ID, so the next check finds it
        ' gone.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IConnection)), BridaLin.IConnection).Logout(basMain.pRequestSettings, basMain.plngSessionID, basMain.pobjUser.UserName, 0)

        Try
            ' The tick is invoked on the UI thread, as the timer itself would run it.
            ClientSession.OnUI(Sub() GetType(frmMDIMain).GetMethod("mtmrCheckSession_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(basMain.pfrmMDIMain, {basMain.pfrmMDIMain, EventArgs.Empty}))

            Assert.Equal({"Your session has ended. Please log in again."}, ClientSession.Messages)
            ' After the check, the program has ended: the main window reference is Nothing.
            Assert.Null(basMain.pfrmMDIMain)
        Finally
            ' As Main does when the program starts again.
            basMain.pbShuttingDown = False
        End Try
    End Sub

End Class
