' Runs a two-tab search screen for load orders: the filters tab gathers quick-search fields, fixed
' option checkboxes and a list of extra query filters, and the results tab lists the matching
' orders. Search turns every active criterion into a clsQueryFilter, sends their XML to a filter
' session on the business layer, then fetches the rows on a background delegate while a progress
' form pumps messages until SearchComplete sets a shared flag. Switching to the results tab,
' Enter, or F5 starts a search when Modified says the criteria changed. The context menu and row
' activation open the order or its load, or cancel and re-open unrouted orders. Option Compare
' Text makes every string comparison here case-insensitive, including control Tags, form names and
' contact type keys.
Option Compare Text
Imports BridaLin
Imports System.Windows.Forms
Imports System.ComponentModel
Public Class frmLoadOrderSearch
    Inherits PRILAVEX.frmTFBase

#Region " Local variables "

    ''' <summary>
    ''' Tab indexes of tabMain, compared against SelectedIndex to tell which page is showing.
    ''' </summary>
    Private Const TAB_FILTERS As Integer = 0
    Private Const TAB_RESULTS As Integer = 1

    ''' <summary>
    ''' Key for which contact field a returned contact ID belongs to; only "OrderContact" is acted
    ''' on in ContactID.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' One-based Collection of clsQueryFilter, kept in the same order as the rows of tflvwFilters,
    ''' so list index i maps to collection item i + 1.
    ''' </summary>
    Private mcolMoreFilters As New Collection
    ''' <summary>
    ''' Set on the first activation so the initial focus move to txtOrderNumber happens only once.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Permission flags set by the caller; UpdateUI uses them to decide whether the context menu
    ''' entries can be shown.
    ''' </summary>
    Private mbCanViewLoad As Boolean
    Private mbCanEditLoadOrder As Boolean
    ''' <summary>
    ''' Context menu entries created in InitializeForm; until then UpdateUI leaves the menu alone.
    ''' </summary>
    Private mmnuOpenLoad As MenuItem
    Private mmnuToggleLoadOrderCanceled As MenuItem

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Designer controls must exist before InitializeForm adds menu items and handlers to them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeForm()

    End Sub

#End Region

#Region " Public properties "

    ''' <summary>
    ''' Lets the caller allow the Open Load menu entry; only read by UpdateUI, so set it before the
    ''' form is used.
    ''' </summary>
    Public WriteOnly Property CanViewLoad() As Boolean
        Set(ByVal Value As Boolean)
            mbCanViewLoad = Value
        End Set
    End Property


    ''' <summary>
    ''' Lets the caller allow the cancel and re-open menu entry for orders that are not on a load.
    ''' </summary>
    Public WriteOnly Property CanEditLoadOrder() As Boolean
        Set(ByVal Value As Boolean)
            mbCanEditLoadOrder = Value
        End Set
    End Property

#End Region

#Region " Overridden UI methods "

    ''' <summary>
    ''' Shows the two context menu entries according to the single selected order: an order with a
    ''' LoadID gets Open Load and no toggle, and an order without one gets the toggle, whose caption
    ''' depends on whether the status is Canceled. With zero or several rows selected, both are
    ''' hidden.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim drSelected As DataRow

        Try

            ' Runs before InitializeForm has created the menu items, so it must not touch them
            ' yet; the Finally still calls the base UpdateUI.
            If mmnuOpenLoad Is Nothing Or mmnuToggleLoadOrderCanceled Is Nothing Then
                Exit Sub
            End If

            If tflvwOrders.SelectedItems.Count = 1 Then
                drSelected = tflvwOrders.GetItem(CStr(tflvwOrders.SelectedItems(0).Tag))
                ' A null LoadID counts as 0, which means the order is not yet routed onto a load.
                If Nz(drSelected("LoadID"), 0) = 0 Then
                    mmnuOpenLoad.Visible = False
                    mmnuToggleLoadOrderCanceled.Visible = mbCanEditLoadOrder
                    If CInt(Nz(drSelected("LoadOrderStatusID"), 0)) = clsTFEnums.LoadOrderStatusID.Canceled Then
                        mmnuToggleLoadOrderCanceled.Text = "Re-Open Order"
                    Else
                        mmnuToggleLoadOrderCanceled.Text = "Cancel Order"
                    End If
                Else
                    mmnuOpenLoad.Visible = mbCanViewLoad
                    mmnuToggleLoadOrderCanceled.Visible = False
                End If
            Else
                mmnuOpenLoad.Visible = False
                mmnuToggleLoadOrderCanceled.Visible = False
            End If
        Catch objExcept As Exception
            If Not mmnuOpenLoad Is Nothing Then
                mmnuOpenLoad.Visible = False
            End If
        Finally
            MyBase.UpdateUI()
        End Try

    End Sub

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Rebuilds tflvwFilters from mcolMoreFilters, one row per filter with group, filter and column
    ''' description, operator text, and a readable value. Date filters keep their values as
    ''' integers, which are converted back to dates and shown in short date format; other types show
    ''' their raw values. Multiple values are joined with ", ".
    ''' </summary>
    Private Sub PopulateFilterList()

        Dim item As ListViewItem
        Dim l_lngQueryFilter As Integer
        Dim objQueryFilter As clsQueryFilter
        Dim l_strFilterValue As String
        Dim l_iLoop As Integer

        Try
            tflvwFilters.BeginUpdate()

            ' The column setup runs on every rebuild, before the rows are added again.
            SetupColumnHeaders("tflvwFilters")

            For l_lngQueryFilter = 1 To mcolMoreFilters.Count

                objQueryFilter = CType(mcolMoreFilters(l_lngQueryFilter), clsQueryFilter)

                item = tflvwFilters.Items.Add(objQueryFilter.QueryFilterGroupName)
                item.SubItems.Add(objQueryFilter.QueryFilterDescription & " - " & objQueryFilter.ColumnDescription)
                item.SubItems.Add(objQueryFilter.OperatorDescription)

                ' Date values that convert to the empty date value (#12:00:00 AM#) are left out,
                ' so a blank entry adds neither text nor separator. For example, two values with
                ' only the second set show just that one date.
                If objQueryFilter.ColumnDataType = clsQueryFilter.FilterDataType.fdtDate Then

                    l_strFilterValue = ""
                    If ConvertIntegerToDate(CInt(objQueryFilter.Value(0))) <> #12:00:00 AM# Then
                        l_strFilterValue = FormatDateTime(ConvertIntegerToDate(CInt(objQueryFilter.Value(0))), DateFormat.ShortDate)
                    End If
                    ' The first value is handled above; this loop adds the rest, putting a comma
                    ' in only once some text is already present.
                    If objQueryFilter.Value.Length > 1 Then
                        For l_iLoop = 1 To objQueryFilter.Value.Length - 1
                            If ConvertIntegerToDate(CInt(objQueryFilter.Value(l_iLoop))) <> #12:00:00 AM# Then
                                If l_strFilterValue <> "" Then
                                    l_strFilterValue = l_strFilterValue & ", "
                                End If
                                l_strFilterValue = l_strFilterValue & FormatDateTime(ConvertIntegerToDate(CInt(objQueryFilter.Value(l_iLoop))), DateFormat.ShortDate)
                            End If
                        Next
                    End If

                Else

                    ' Non-date values are joined as they are, so for values 3 and 7 the cell shows
                    ' "3, 7".
                    l_strFilterValue = CStr(objQueryFilter.Value(0))
                    If objQueryFilter.Value.Length > 1 Then
                        For l_iLoop = 1 To objQueryFilter.Value.Length - 1
                            l_strFilterValue = l_strFilterValue & (", " & objQueryFilter.Value(l_iLoop))
                        Next
                    End If

                End If

                item.SubItems.Add(l_strFilterValue)

                objQueryFilter = Nothing

            Next

            tflvwFilters.EndUpdate()

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            item = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' One-time setup: it adds the two context menu entries, routes all three add-filter links to
    ''' one shared handler, and builds the column headers for both lists. Populating is set during
    ''' setup, and Modified is cleared at the end so setup does not count as a user change.
    ''' </summary>
    Private Sub InitializeForm()

        Dim dtbMNUWork As DataTable

        Try

            TFInitializeForm()

            Populating = True

            ' The menu items are kept in fields so UpdateUI can show, hide and rename them for
            ' each selection.
            mmnuOpenLoad = tflvwOrders.ContextMenu.MenuItems.Add("Open Load", New EventHandler(AddressOf OpenLoad))
            mmnuToggleLoadOrderCanceled = tflvwOrders.ContextMenu.MenuItems.Add("Cancel Order", New EventHandler(AddressOf ToggleLoadOrderCanceled))

            ' A single handler serves every filter link; it uses the clicked link's text as the
            ' new filter's group name.
            AddHandler lnkAddGeneralFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderContactFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderItemFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked

            SetupColumnHeaders("tflvwLoads")
            SetupColumnHeaders("tflvwFilters")

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not dtbMNUWork Is Nothing Then
                dtbMNUWork.Dispose()
            End If

            Populating = False
            Modified = False

        End Try

    End Sub

    ''' <summary>
    ''' Opens the load that the selected order is on. If a frmLoad with that LoadID is already among
    ''' the open forms it is shown and focused; otherwise a new one is created as an MDI child. An
    ''' order with no LoadID is reported through the error message.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As EventArgs)
        Dim l_intLoadID As Integer
        Dim frmNewForm As Form
        Dim drSelected As DataRow
        Dim blnOpenMap As Boolean

        Try
            If tflvwOrders.SelectedItems.Count <> 1 Then
                Exit Sub
            End If

            drSelected = tflvwOrders.GetItem(CStr(tflvwOrders.SelectedItems(0).Tag))

            If drSelected Is Nothing Then
                Throw New Exception("Could not find selected row in underlying data table.")
            End If

            l_intLoadID = CInt(Nz(drSelected("LoadID"), 0))

            If l_intLoadID = 0 Then
                Throw New Exception("This order has not been added to a load.")
            End If

            ' first look if the form is already open (this will set the focus, regardless
            ' of the company or subscriber to whom it applies):
            blnOpenMap = False
            ' The form is matched by its Name and then by LoadID, so a second window for the same
            ' load is not opened.
            For Each frmNewForm In basFormUtilities.Forms
                If frmNewForm.Name = "frmLoad" Then
                    If CType(frmNewForm, frmLoad).LoadID = l_intLoadID Then
                        frmNewForm.Visible = True
                        frmNewForm.Focus()
                        blnOpenMap = True
                        Exit For
                    End If
                End If
            Next

            ' if the load isn't already open, open it here:
            If Not blnOpenMap Then
                frmNewForm = New frmLoad
                frmNewForm.MdiParent = pfrmMDIMain
                CType(frmNewForm, frmLoad).LoadID = l_intLoadID
                frmNewForm.Show()
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally
            frmNewForm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Switches the selected unrouted order between Canceled and Available. A hidden frmLoadOrder
    ''' is loaded with the order and does the change. On success the row's status ID and status text
    ''' are updated in place, and the list row is refreshed without a new search. On failure that
    ''' form is shown instead, so the user can see it.
    ''' </summary>
    Private Sub ToggleLoadOrderCanceled(ByVal sender As Object, ByVal e As EventArgs)

        Dim drSelected As DataRow
        Dim dsStatuses As DataSet
        Dim drStatus As DataRow
        Dim l_intOriginalStatus As Integer
        Dim l_intNewStatus As Integer
        Dim l_strNewStatus As String
        Dim l_intLoadOrderID As Integer, l_intLoadID As Integer
        Dim frmNewForm As frmLoadOrder, blnErrorShowing As Boolean = False

        Try
            If tflvwOrders.SelectedItems.Count <> 1 Then
                Exit Sub
            End If

            drSelected = tflvwOrders.GetItem(CStr(tflvwOrders.SelectedItems(0).Tag))

            If drSelected Is Nothing Then
                Throw New Exception("Could not find selected row in underlying data table.")
            End If

            Cursor.Current = Cursors.WaitCursor

            l_intLoadID = CInt(Nz(drSelected("LoadID"), 0))
            l_intLoadOrderID = CInt(Nz(drSelected("LoadOrderID"), 0))
            l_intOriginalStatus = CInt(Nz(drSelected("LoadOrderStatusID"), 0))

            ' Orders already on a load cannot be toggled here; the menu entry is hidden for them
            ' as well.
            If l_intLoadID <> 0 Then
                Throw New Exception("This order has already been added to a load.")
            End If

            frmNewForm = New frmLoadOrder
            frmNewForm.MdiParent = pfrmMDIMain
            frmNewForm.SetLoadOrder(l_intLoadOrderID, False)

            ' Any status other than Canceled becomes Canceled; only Canceled goes back to
            ' Available.
            If l_intOriginalStatus = clsTFEnums.LoadOrderStatusID.Canceled Then
                l_intNewStatus = clsTFEnums.LoadOrderStatusID.Available
            Else
                l_intNewStatus = clsTFEnums.LoadOrderStatusID.Canceled
            End If

            ' The display name of the new status comes from the status lookup, because the list
            ' row shows the text as well as the ID. If no lookup row matches, the text stays
            ' empty.
            dsStatuses = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetLoadOrderStatuses(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)

            l_strNewStatus = ""
            For Each drStatus In dsStatuses.Tables(0).Rows
                If CInt(Nz(drStatus("LoadOrderStatusID"), 0)) = l_intNewStatus Then
                    l_strNewStatus = Nz(drStatus("LoadOrderStatus"))
                End If
            Next

            ' The original status is passed along with the new one; the row is only updated when
            ' the call returns True.
            If frmNewForm.ToggleLoadOrderCanceled(l_intOriginalStatus, l_intNewStatus) Then
                drSelected("LoadOrderStatusID") = l_intNewStatus
                drSelected("LoadOrderStatus") = l_strNewStatus
                tflvwOrders.UpdateRow(l_intLoadOrderID.ToString, drSelected)
                MessageBox.Show("Order status changed to " & l_strNewStatus & ".", pstrMsgBoxTitle, MessageBoxButtons.OK)
            Else
                ' Marks the form as shown so the Finally block does not dispose it while the user
                ' still has it open.
                blnErrorShowing = True
                frmNewForm.Show()
                frmNewForm.Focus()
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' The helper form is disposed in every path except the one where it was shown.
            If Not frmNewForm Is Nothing Then
                If Not blnErrorShowing Then
                    frmNewForm.Dispose()
                End If
            End If

            drSelected = Nothing
            drStatus = Nothing

            If Not dsStatuses Is Nothing Then
                dsStatuses.Dispose()
            End If

            Cursor.Current = Cursors.Default

        End Try

    End Sub

#End Region

#Region " Public methods "

    ''' <summary>
    ''' Marks the incoming ID as the order contact before ContactID runs, because ContactID only
    ''' fills the code box for that contact type.
    ''' </summary>
    Public WriteOnly Property OrderContactID() As Integer
        Set(ByVal value As Integer)
            mstrContactType = "OrderContact"
            ContactID = value
        End Set
    End Property

    ''' <summary>
    ''' Turns a contact ID into its code in txtOrderContactCode. An ID of 0 clears the box.
    ''' Otherwise the contact is fetched, and the code is used only when exactly one row comes back;
    ''' any other count gives an empty code.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim dtbMNUWork As DataTable, l_strContactCode As String

            Try

                If Value = 0 Then
                    txtOrderContactCode.Text = ""
                Else

                    Cursor.Current = Cursors.WaitCursor

                    dtbMNUWork = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    If dtbMNUWork.Rows.Count = 1 Then
                        Nz(dtbMNUWork.Rows(0)("ContactName"))
                        l_strContactCode = CStr(dtbMNUWork.Rows(0)("ContactCode"))
                    Else
                        l_strContactCode = ""
                    End If

                    ' Whether the ID is for the main contact or a routed contact, who's going to the
                    ' show the code for in the search criteria??

                    If mstrContactType = "OrderContact" Then
                        txtOrderContactCode.Text = l_strContactCode
                        ' Setting Text fires TextChanged, which sets this flag; clearing it
                        ' afterwards keeps the Leave handler from looking the code up again as if
                        ' the user had typed it.
                        mbOrderContactCodeModified = False
                    End If

                End If

            Catch ex As Exception

                ShowErrorMsg(ex, False)

            Finally

                Cursor.Current = Cursors.Default
                ' The Finally always restores the cursor and refreshes the UI, even when the
                ' lookup fails.
                UpdateUI()

                If Not dtbMNUWork Is Nothing Then
                    dtbMNUWork.Dispose()
                End If

            End Try

        End Set
    End Property

#End Region

#Region " Overrided event handlers "

    ''' <summary>
    ''' Stretches the tab control, quick-search frame, filter panel and both lists to the client
    ''' area. This only happens while the tracked form size is at least the minimum, so the controls
    ''' are not shrunk below their designed layout. Any layout error is swallowed so resizing never
    ''' shows a message.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                tabMain.Width = ClientSize.Width - (tabMain.Left * 2)

                fraQuickSearch.Width = pagFilters.Width - (fraQuickSearch.Left * 2)

                panMoreFilters.Left = fraQuickSearch.Left
                panMoreFilters.Width = fraQuickSearch.Width

                ' Centers the caption over the panel: for a panel at Left 8 and Width 400 with a
                ' label Width 100, Left = 8 + 200 - 50 = 158. The clear link then sits 2 pixels to
                ' its right.
                lblMoreFilters.Left = CInt(panMoreFilters.Left + (panMoreFilters.Width / 2) - (lblMoreFilters.Width / 2))
                lnkClearMoreFilters.Left = lblMoreFilters.Left + lblMoreFilters.Width + 2

                lblMoreFilters.Width = panMoreFilters.Width

                tflvwFilters.Width = panMoreFilters.Width - tflvwFilters.Left

                tflvwOrders.Width = pagResults.Width - (tflvwOrders.Left * 2)

            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' Keeps a fixed 8-pixel gap at the bottom of the form; the inner lists keep a
                ' 5-pixel gap in their pages.
                tabMain.Height = ClientSize.Height - tabMain.Top - 8

                panMoreFilters.Height = pagFilters.Height - panMoreFilters.Top - 5

                tflvwFilters.Height = panMoreFilters.Height - 1 - tflvwFilters.Top
                panAddFilter.Height = tflvwFilters.Height

                tflvwOrders.Height = pagResults.Height - tflvwOrders.Top - 5

            End If

        Catch objExcept As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sets up columns for one list by key: "tflvwLoads" builds the order result columns on
    ''' tflvwOrders, and "tflvwFilters" builds the filter list. Any other string matches no Case and
    ''' does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Select Case strListview

            Case "tflvwLoads"
                With tflvwOrders
                    .TFClear()

                    ' Each column gives a data field name, a header, a width, an alignment and a
                    ' format key; the field names must match the columns returned by the search.
                    .TFAddColumn("OrderNumber", "Order #", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("OrderContactName", "Ordered By", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupRequestedLocation", "Pickup Location", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("DropoffRequestedLocation", "Delivery Location", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("DropoffRequestedDateTimeBeginInt", "Deliv. Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("LoadOrderStatus", "Status", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("EquipmentTypeDescription", "Equipment Type", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
                End With

            Case "tflvwFilters"
                With tflvwFilters
                    .TFClear()
                    ' Sorting is turned off because row positions must stay in step with
                    ' mcolMoreFilters indexes.
                    .CanSort = False
                    .TFAddColumn("Category", 100, HorizontalAlignment.Left)
                    .TFAddColumn("Filter", 100, HorizontalAlignment.Left)
                    .TFAddColumn("Type", 80, HorizontalAlignment.Left)
                    .TFAddColumn("Value", 200, HorizontalAlignment.Left)
                End With

        End Select

    End Sub

#End Region

#Region " Control event procedures "

    ''' <summary>
    ''' Creates a new "Load Order" filter named after the clicked link's group and lets
    ''' frmQueryFilter fill it in. Only on OK is that same object added to mcolMoreFilters, the list
    ''' rebuilt, and the criteria marked as changed so the next switch to results searches again.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Dim frmQueryFilter As frmQueryFilter
        Dim objQueryFilter As clsQueryFilter

        Try

            frmQueryFilter = New frmQueryFilter

            objQueryFilter = New clsQueryFilter
            objQueryFilter.QueryFilterContext = "Load Order"
            objQueryFilter.QueryFilterGroupName = CStr(sender.text)

            frmQueryFilter.ReturnForm = Me
            frmQueryFilter.SetQueryFilter(objQueryFilter)

            If frmQueryFilter.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                Modified = True
                mcolMoreFilters.Add(objQueryFilter)
                PopulateFilterList()
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            If Not frmQueryFilter Is Nothing Then
                frmQueryFilter.Dispose()
            End If

            objQueryFilter = Nothing

            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Callback for the background fetch started in Search; it runs when the delegate call ends,
    ''' not on the UI thread. It gets the delegate back from the AsyncResult, collects the DataSet
    ''' with EndInvoke, and passes it to Search through the shared fields.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As IAsyncResult)

        Try

            Dim dlgt As clsAsyncBOCalls.GetFilteredLoadOrdersDelegate = CType(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, clsAsyncBOCalls.GetFilteredLoadOrdersDelegate)
            Dim dsResult As DataSet = dlgt.EndInvoke(ar)

            ' Results from an earlier search that is no longer current are dropped.
            If Not ar.AsyncState Is mobjSearchToken Then
                If Not dsResult Is Nothing Then
                    dsResult.Dispose()
                End If
                Exit Sub
            End If

            mobjDSSearch = dsResult
            ' Set last, after the DataSet is stored, because the polling loop in Search reads the
            ' data as soon as it sees this flag.
            mbSearchComplete = True

        Catch ex As Exception

            ShowErrorMsg(ex, False)
            ' A failed current fetch still marks completion, so the polling loop exits; with
            ' mobjDSSearch still Nothing, Search then returns without touching the list.
            If ar.AsyncState Is mobjSearchToken Then
                mbSearchComplete = True
            End If

        End Try

    End Sub

    ''' <summary>
    ''' State shared between Search and SearchComplete: the latest result, the completion flag
    ''' polled by the wait loop, and the identity token of the current search.
    ''' </summary>
    Private mobjDSSearch As DataSet
    Private mbSearchComplete As Boolean
    Private mobjSearchToken As Object
    ''' <summary>
    ''' Builds the complete filter set and runs the search. The set is: each non-empty quick-search
    ''' control, the unrouted and canceled checkbox filters, a fixed IsSubscriberLoad = 1 filter,
    ''' and then the extra filters. Their XML is stored as a filter session whose ID is used to
    ''' fetch rows asynchronously. The form waits in a DoEvents loop behind a progress form, then
    ''' binds the first table to tflvwOrders keyed by LoadOrderID and shows the row count in the
    ''' title.
    ''' </summary>
    Public Sub Search()

        Dim l_colQueryFilters As New Collection
        Dim l_strFilterTag() As String
        Dim item As Control
        Dim l_objQueryFilter As clsQueryFilter
        Dim l_lngQueryFilter As Integer
        Dim l_blnFilterAdded As Boolean
        Dim l_xmlQueryFilters() As String
        Dim l_objFilterSessions As IFilterSessions
        Dim l_lngSessionID As Long
        Dim l_objFilterData As clsQueryFilter.FilterDataType
        Dim ds As DataSet
        Dim l_intMaxResults As Integer
        Dim l_arrValue() As Object
        Dim lngOffSet As Integer


        ' Run through the fields to load the filters in:

        Dim frmProgress As New frmSearchProgress
        Dim objAsyncCallback As AsyncCallback

        Try
            Cursor.Current = Cursors.WaitCursor

            ' The client's UTC offset in minutes goes with the filters to ApplyFilters.
            lngOffSet = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Minute)

            For Each item In fraQuickSearch.Controls

                ' Only enabled controls with a Tag take part. The Tag holds
                ' "category\column\operator", so a control without one is not a search field.
                If item.Enabled And item.Tag <> "" Then
                    l_blnFilterAdded = False

                    ' Each filter gets a fresh one-element array, because the array is handed to a
                    ' filter object and must not be reused by the next control.
                    ReDim l_arrValue(0)

                    If TypeOf item Is ctlTFDecimal Then

                        If CType(item, ctlTFDecimal).Text <> "" Then
                            l_blnFilterAdded = True
                            l_objFilterData = clsQueryFilter.FilterDataType.fdtNumber
                            l_arrValue(0) = CType(item, ctlTFDecimal).Value
                        End If

                    ElseIf TypeOf item Is ctlTFDate Then

                        ' Date controls send their integer form, the same form PopulateFilterList
                        ' turns back into dates.
                        If IsDate(CType(item, ctlTFDate).Value) Then
                            l_blnFilterAdded = True
                            l_objFilterData = clsQueryFilter.FilterDataType.fdtDate
                            l_arrValue(0) = CType(item, ctlTFDate).IntValue
                        End If

                    ElseIf TypeOf item Is TextBox Then

                        If Trim(item.Text) <> "" Then
                            l_blnFilterAdded = True
                            l_objFilterData = clsQueryFilter.FilterDataType.fdtText
                            l_arrValue(0) = item.Text
                        End If

                    ElseIf TypeOf item Is ComboBox Then

                        ' Index 0 is treated as no selection. Entries that are ComboItem send
                        ' their numeric ID; any other entry is sent as text.
                        If CType(item, ComboBox).SelectedIndex > 0 Then
                            l_blnFilterAdded = True
                            If TypeOf CType(item, ComboBox).SelectedItem Is ComboItem Then
                                l_objFilterData = clsQueryFilter.FilterDataType.fdtNumber
                                l_arrValue(0) = CType(CType(item, ComboBox).SelectedItem, ComboItem).ID
                            Else
                                l_objFilterData = clsQueryFilter.FilterDataType.fdtText
                                l_arrValue(0) = CType(item, ComboBox).SelectedItem.ToString
                            End If
                        End If

                    End If

                    If l_blnFilterAdded Then

                        ' A Tag of the form A\B\C gives category A, column B and operator C. A Tag
                        ' with fewer than three parts makes the index lookups fail, and the search
                        ' stops with an error.
                        l_strFilterTag = Split(CStr(item.Tag), "\")
                        l_colQueryFilters.Add(New clsQueryFilter)

                        With CType(l_colQueryFilters(l_colQueryFilters.Count), clsQueryFilter)
                            .QueryFilterCategory = l_strFilterTag(0)
                            .ColumnName = l_strFilterTag(1)
                            .Operator = l_strFilterTag(2)
                            .Value = l_arrValue
                            .ColumnDataType = l_objFilterData
                        End With

                    End If

                End If

            Next

            ' The unrouted option keeps only orders with LoadID = 0, the same test UpdateUI uses
            ' for orders not on a load.
            If chkUnroutedOnly.Checked Then
                l_colQueryFilters.Add(New clsQueryFilter)
                With CType(l_colQueryFilters(l_colQueryFilters.Count), clsQueryFilter)
                    ReDim l_arrValue(0)
                    .QueryFilterCategory = "LoadOrder"
                    .ColumnName = "LoadID"
                    l_arrValue(0) = 0
                    .Operator = "="
                    .Value = l_arrValue
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
                End With
            End If

            ' Unless canceled orders are included, one status ID is excluded with <>. The value is
            ' stored as text but tagged as a number.
            If chkIncludeCanceled.Checked = False Then
                l_colQueryFilters.Add(New clsQueryFilter)
                With CType(l_colQueryFilters(l_colQueryFilters.Count), clsQueryFilter)
                    ReDim l_arrValue(0)
                    .QueryFilterCategory = "LoadOrder"
                    .ColumnName = "LoadOrderStatusID"
                    .Operator = "<>"
                    l_arrValue(0) = "5"
                    .Value = l_arrValue
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
                End With
            End If

            ' Added on every search, whatever the options.
            l_colQueryFilters.Add(New clsQueryFilter)
            With CType(l_colQueryFilters(l_colQueryFilters.Count), clsQueryFilter)
                ReDim l_arrValue(0)
                .QueryFilterCategory = "Load"
                .ColumnName = "IsSubscriberLoad"
                .Operator = "="
                l_arrValue(0) = 1
                .Value = l_arrValue
                .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
            End With

            ' Run through the extra filters to add them in:

            For l_lngQueryFilter = 1 To mcolMoreFilters.Count
                ' The extra filters are added as the same objects held in mcolMoreFilters, after
                ' all the quick-search and fixed filters.
                l_colQueryFilters.Add(mcolMoreFilters(l_lngQueryFilter))
            Next

            ' Get the xml filter statements for the non-blank fields:

            ReDim l_xmlQueryFilters(l_colQueryFilters.Count - 1)
            For l_lngQueryFilter = 1 To l_colQueryFilters.Count
                l_xmlQueryFilters(l_lngQueryFilter - 1) = CType(l_colQueryFilters(l_lngQueryFilter), clsQueryFilter).GetXML
            Next

            ' Set the filters in the business object:
            ' Group handling is completely different now,
            ' we don't pass a group option here.
            l_objFilterSessions = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IFilterSessions,BridaLin")), IFilterSessions)

            ' Searching within the company sends 0 as the subscriber ID; the other option sends
            ' the user's subscriber ID.
            If optSearchInCompany.Checked Then
                l_lngSessionID = l_objFilterSessions.ApplyFilters(pRequestSettings, _
                    pobjUser.CompanyID, _
                    0, _
                    0, _
                    "Load Order", _
                    l_xmlQueryFilters, _
                    pobjUser.UserName, _
                    lngOffSet)
            Else
                l_lngSessionID = l_objFilterSessions.ApplyFilters(pRequestSettings, _
                    pobjUser.CompanyID, _
                    pobjUser.SubscriberID, _
                    0, _
                    "Load Order", _
                    l_xmlQueryFilters, _
                    pobjUser.UserName, _
                    lngOffSet)

            End If

            ' Reset before BeginInvoke so no earlier result or flag can end the new wait early,
            ' and a fresh token so only this call's callback is accepted.
            mobjDSSearch = Nothing
            mobjSearchToken = New Object
            mbSearchComplete = False

            Dim dlgtGetFilteredOrders As New clsAsyncBOCalls.GetFilteredLoadOrdersDelegate(AddressOf (New clsAsyncBOCalls).GetFilteredLoadOrders)
            objAsyncCallback = New AsyncCallback(AddressOf SearchComplete)
            dlgtGetFilteredOrders.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, l_lngSessionID, objAsyncCallback, mobjSearchToken)

            With frmProgress
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus()
                .StartProgressBar()
                ' Keeps the UI responsive while waiting. The loop ends either when SearchComplete
                ' sets the flag or when the user cancels the progress form; after a cancel the
                ' method returns with no results shown.
                Do
                    Application.DoEvents()
                Loop Until mbSearchComplete OrElse .Canceled
                .Close()
            End With
            If Not mbSearchComplete Then Exit Sub
            If mobjDSSearch Is Nothing Then Exit Sub

            ' Set the results to the list view control:
            ds = mobjDSSearch
            l_intMaxResults = 0
            ' The MaxResults table is optional; if it is missing or empty, the limit stays 0 and
            ' no limit is shown in the title.
            Try
                l_intMaxResults = CInt(Nz(ds.Tables("MaxResults").Rows(0)("MaxResults"), 0))
            Catch ex As Exception
            End Try
            With tflvwOrders
                SetupColumnHeaders("tflvwOrders")
                .SetDataTable(ds.Tables(0), "LoadOrderID")
                ' For 25 rows and a limit of 500 the title reads "Search Orders (25 orders found,
                ' 500 max)"; for one row with no limit it reads "Search Orders (1 order found)".
                Me.Text = "Search Orders (" & ds.Tables(0).Rows.Count.ToString & IIf(ds.Tables(0).Rows.Count = 1, " order", " orders") & " found"
                If l_intMaxResults = 0 Then
                    Me.Text = Me.Text & ")"
                Else
                    Me.Text = Me.Text & ", " & l_intMaxResults & " max)"
                End If

                ' Modified is only cleared when something was found, so an empty result runs the
                ' search again on the next switch to the results tab.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    tflvwOrders.Focus()
                    Modified = False
                End If

            End With

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            item = Nothing
            l_colQueryFilters = Nothing
            l_arrValue = Nothing
            l_objFilterSessions = Nothing
            If Not ds Is Nothing Then
                ds.Dispose()
            End If

            Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Enter on the filters tab moves to the results tab, and the tab change handler then searches
    ''' if the criteria were modified. The key is marked handled in every case.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            If tabMain.SelectedIndex = TAB_FILTERS Then
                tabMain.SelectedIndex = TAB_RESULTS
            End If
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clears Modified before the base class handles closing, so unsearched filter changes do
        ' not count as pending changes.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)

        If Not mbActivated Then
            mbActivated = True
            txtOrderNumber.Focus()
        End If

        MyBase.OnActivated(e)

    End Sub

    ''' <summary>
    ''' Showing the filters tab clears Modified, so only edits made after that point trigger a
    ''' search. Showing the results tab searches only when Modified is set. Either way the layout
    ''' and menu state are refreshed.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabMain.SelectedIndexChanged

        If tabMain.SelectedIndex = TAB_FILTERS Then
            Modified = False
        ElseIf tabMain.SelectedIndex = TAB_RESULTS Then
            If Modified Then
                Search()
            End If
        End If

        OnResize(e)

        UpdateUI()

    End Sub

    ''' <summary>
    ''' F5 on the filters tab sets Modified first so the switch to results always searches; on the
    ''' results tab it searches again directly.
    ''' </summary>
    Private Sub frmLoadOrderSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            If tabMain.SelectedIndex = TAB_FILTERS Then
                Modified = True
                tabMain.SelectedIndex = TAB_RESULTS
            Else
                Search()
            End If
        End If
    End Sub

    Private Sub tflvwOrders_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles tflvwOrders.ItemActivate
        OpenLoadOrder()
    End Sub

    ''' <summary>
    ''' Acts on the activated order row. When the form was opened with no ReturnForm, an order on a
    ''' load opens that load through OpenLoad, and an unrouted order opens in its own frmLoadOrder.
    ''' When a ReturnForm is set, the form works as a picker: the LoadOrderID is handed back and
    ''' DialogResult is set to OK.
    ''' </summary>
    Private Sub OpenLoadOrder()

        Dim frmNewForm As frmLoadOrder
        Dim drSelected As DataRow
        Dim lngLoadOrderID As Integer
        Dim lngLoadID As Integer
        Dim blnErrorShowing As Boolean = False

        Try

            blnErrorShowing = False

            If tflvwOrders.SelectedItems.Count <> 1 Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            drSelected = tflvwOrders.GetItem(CStr(tflvwOrders.SelectedItems(0).Tag))

            If drSelected Is Nothing Then
                Throw New Exception("Could not find selected row in underlying data table.")
            End If

            ' LoadOrderID is read without Nz, because every row is keyed by it in SetDataTable.
            lngLoadOrderID = CInt(drSelected("LoadOrderID"))
            lngLoadID = CInt(Nz(drSelected("LoadID"), 0))

            If ReturnForm Is Nothing Then

                If lngLoadID <> 0 Then
                    OpenLoad(tflvwOrders, New System.EventArgs)
                Else
                    frmNewForm = New frmLoadOrder
                    frmNewForm.MdiParent = pfrmMDIMain
                    frmNewForm.SetLoadOrder(lngLoadOrderID, False)
                    frmNewForm.Show()
                    frmNewForm.Focus()
                End If

            Else

                ReturnForm.LoadOrderID = lngLoadOrderID
                Me.DialogResult = DialogResult.OK

            End If

        Catch ex As Exception

            blnErrorShowing = True
            ShowErrorMsg(ex, False)

        Finally

            ' A frmLoadOrder created before a failure is disposed; once it has been shown it is
            ' left open.
            If blnErrorShowing Then
                If Not frmNewForm Is Nothing Then
                    frmNewForm.Dispose()
                End If
            End If

            frmNewForm = Nothing

            Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Delete removes the selected extra filter. The list index is zero-based and the Collection is
    ''' one-based, so the third row (index 2) removes item 3.
    ''' </summary>
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tflvwFilters.KeyUp
        If e.KeyCode = Keys.Delete Then
            If tflvwFilters.SelectedItems.Count = 1 Then
                mcolMoreFilters.Remove(tflvwFilters.SelectedItems(0).Index + 1)
                Modified = True
                PopulateFilterList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits an extra filter on a copy, so that canceling the dialog leaves the stored filter
    ''' unchanged. On OK the edited fields are copied back into the object at the same position, the
    ''' list is rebuilt, and Modified is set.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles tflvwFilters.ItemActivate

        Dim l_objQueryFilter As clsQueryFilter
        Dim frmQueryFilter As frmQueryFilter

        Try

            ' duplicate the query filter:

            l_objQueryFilter = New clsQueryFilter
            With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                l_objQueryFilter.ColumnDataType = .ColumnDataType
                l_objQueryFilter.ColumnDescription = .ColumnDescription
                l_objQueryFilter.ColumnLookupQuery = .ColumnLookupQuery
                l_objQueryFilter.ColumnName = .ColumnName
                l_objQueryFilter.Operator = .Operator
                l_objQueryFilter.OperatorDescription = .OperatorDescription
                l_objQueryFilter.QueryFilterCategory = .QueryFilterCategory
                l_objQueryFilter.QueryFilterContext = .QueryFilterContext
                l_objQueryFilter.QueryFilterDescription = .QueryFilterDescription
                l_objQueryFilter.QueryFilterGroupName = .QueryFilterGroupName
                l_objQueryFilter.Value = .Value
            End With

            ' call the form to update the filter:

            frmQueryFilter = New frmQueryFilter
            frmQueryFilter.ReturnForm = Me
            frmQueryFilter.SetQueryFilter(l_objQueryFilter)

            If frmQueryFilter.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                    .ColumnDataType = l_objQueryFilter.ColumnDataType
                    .ColumnDescription = l_objQueryFilter.ColumnDescription
                    .ColumnLookupQuery = l_objQueryFilter.ColumnLookupQuery
                    .ColumnName = l_objQueryFilter.ColumnName
                    .Operator = l_objQueryFilter.Operator
                    .OperatorDescription = l_objQueryFilter.OperatorDescription
                    .QueryFilterCategory = l_objQueryFilter.QueryFilterCategory
                    .QueryFilterContext = l_objQueryFilter.QueryFilterContext
                    .QueryFilterDescription = l_objQueryFilter.QueryFilterDescription
                    .QueryFilterGroupName = l_objQueryFilter.QueryFilterGroupName
                    .Value = l_objQueryFilter.Value
                End With
                Modified = True
                PopulateFilterList()
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            l_objQueryFilter = Nothing
            If Not frmQueryFilter Is Nothing Then
                frmQueryFilter.Dispose()
            End If

            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' The loop limit is read once at the start, so removing item 1 Count times empties the
    ''' collection. For example, three filters give three removals of whichever item is first at the
    ''' time.
    ''' </summary>
    Private Sub lnkClearMoreFilters_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearMoreFilters.LinkClicked
        Dim l_lngLoop As Integer
        For l_lngLoop = 1 To mcolMoreFilters.Count
            mcolMoreFilters.Remove(1)
        Next
        Modified = True
        PopulateFilterList()
    End Sub

    ''' <summary>
    ''' The search-scope radio choice is saved before ClearFields and restored afterwards, so
    ''' clearing the quick-search fields keeps the company or subscriber scope.
    ''' </summary>
    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Dim l_blnSearchCompany As Boolean
        l_blnSearchCompany = optSearchInCompany.Checked
        ClearFields(fraQuickSearch)
        If l_blnSearchCompany Then
            optSearchInCompany.Checked = True
        Else
            optSearchInSubscriber.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' True when the code box text changed since the user entered it. TextChanged sets it; Enter,
    ''' the end of Leave, and programmatic updates in ContactID clear it.
    ''' </summary>
    Private mbOrderContactCodeModified As Boolean

    Private Sub txtOrderContactCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderContactCode.Enter
        mbOrderContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Looks up a typed contact code when the user leaves the box, but only if the text changed. A
    ''' blank code clears the contact. An unknown code shows a message and empties the box. A match
    ''' sets OrderContactID, which fetches the contact again by ID and writes its code back.
    ''' </summary>
    Private Sub txtOrderContactCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderContactCode.Leave

        Dim dtbMNUWork As DataTable

        Try

            If mbOrderContactCodeModified Then

                If Trim(txtOrderContactCode.Text) = "" Then

                    OrderContactID = 0

                Else

                    ' The code is looked up with SearchContextSubscriberID, whereas ContactID
                    ' fetches by ID with SubscriberID.
                    dtbMNUWork = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtOrderContactCode.Text)).Tables(0)

                    If dtbMNUWork.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        txtOrderContactCode.Text = ""
                    Else
                        OrderContactID = CInt(dtbMNUWork.Rows(0)("ContactID"))
                    End If

                End If
            End If

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            ' Emptying the box after an invalid code fires TextChanged and sets the flag, so it is
            ' cleared here to keep the next Leave from looking it up again.
            mbOrderContactCodeModified = False

            If Not dtbMNUWork Is Nothing Then
                dtbMNUWork.Dispose()
            End If

        End Try

    End Sub

    Private Sub txtOrderContactCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderContactCode.TextChanged
        mbOrderContactCodeModified = True
    End Sub

    ''' <summary>
    ''' Opens a customer contact search as a modal dialog with this form as its ReturnForm, after
    ''' marking the pending contact type as the order contact. Any other link returns without
    ''' showing the dialog.
    ''' </summary>
    Private Sub lnkContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContact.LinkClicked

        Dim frmContactSearch As frmContactSearch

        Try

            frmContactSearch = New frmContactSearch

            If DirectCast(sender, LinkLabel).Name = "lnkGetOrderContact" Then
                mstrContactType = "OrderContact"
                frmContactSearch.ContactType = "Customer"
            Else
                Exit Sub
            End If

            frmContactSearch.ReturnForm = Me

            frmContactSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally

            frmContactSearch.Dispose()

        End Try

    End Sub

#End Region

End Class
