' Runs the quote search window: a Filters tab gathers criteria and a Results tab lists the
' matching customer orders. Criteria come from two sources: the tagged controls in three
' quick-search panels, and a user-built list of extra filters kept in mcolMoreFilters and shown in
' tflvwFilters. Search turns both into query filters and sends their XML to a filter session. It
' then fetches the rows through an asynchronous delegate whose callback, SearchComplete, hands the
' DataSet back through shared fields while the UI thread polls. Moving to the Results tab,
' pressing Enter, or pressing F5 starts a search. Option Compare Text makes every string
' comparison and Select Case below case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmQuoteSearch
    Inherits frmTFBase
    ''' <summary>
    ''' Read by UpdateUI, together with the results selection, to decide whether the "Create New
    ''' Load" context menu item is shown.
    ''' </summary>
    Public CanCreateLoadFromCustomerOrder As Boolean
    ''' <summary>
    ''' Index of the Filters tab in tabMain; the results tab index follows.
    ''' </summary>
    Private Const TAB_FILTERS As Integer = 0
    Private Const TAB_RESULTS As Integer = 1
    ''' <summary>
    ''' Set by lnkGetContactCode_Click before the contact search dialog opens; the ContactID setter
    ''' reads it to choose which code text box gets the result.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' One-based Collection of clsQueryFilter objects, kept in the same order as the rows of
    ''' tflvwFilters, so list index i maps to collection item i + 1.
    ''' </summary>
    Private mcolMoreFilters As New Collection
    Private mmnuCreateNewLoad As MenuItem
    ''' <summary>
    ''' Written by SearchComplete on the callback thread and read by Search after polling ends;
    ''' Nothing after a failed search.
    ''' </summary>
    Private mobjDSSearch As DataSet 'dataset containing search results
    Private mbSearchComplete As Boolean  'flag to tell if the async call to the filter session is still running
    ''' <summary>
    ''' A fresh object per search, passed as the async state, so SearchComplete can drop results
    ''' from an older, superseded search by identity comparison.
    ''' </summary>
    Private mobjSearchToken As Object

    ''' <summary>
    ''' Rebuilds the filter list view from mcolMoreFilters, one row per filter: group name, filter
    ''' and column description, operator text, and the values joined with ", ". Date filters hold
    ''' integer values that are converted and shown as short dates.
    ''' </summary>
    Private Sub PopulateFilterList()
        Dim lvi As ListViewItem

        Try

            Dim intCounter1 As Integer
            Dim intCounter2 As Integer
            Dim strValue As String

            tflvwFilters.BeginUpdate()

            ' Resets the filter columns before rows are added; list order then matches collection
            ' order, which the delete and edit handlers depend on.
            SetupColumnHeaders("tflvwFilters")

            For intCounter1 = 1 To mcolMoreFilters.Count
                With CType(mcolMoreFilters(intCounter1), clsQueryFilter)
                    'add filter name (this is the description of what filter they selected)
                    lvi = tflvwFilters.Items.Add(.QueryFilterGroupName)

                    ' For example, a filter description "Created" and column "Date" give "Created
                    ' - Date".
                    lvi.SubItems.Add(.QueryFilterDescription & " - " & .ColumnDescription)

                    'add filter criteria
                    lvi.SubItems.Add(.OperatorDescription)

                    'add filter value
                    'for each value in the column value array
                    If .ColumnDataType = clsQueryFilter.FilterDataType.fdtDate Then
                        ' Starts empty so a first value that does not convert to a date adds
                        ' nothing to the text.
                        strValue = ""
                        If ConvertIntegerToDate(.Value(0)) <> Nothing Then
                            strValue = FormatDateTime(ConvertIntegerToDate(.Value(0)), DateFormat.ShortDate)

                        End If

                        'add on all the rest
                        If .Value.Length > 1 Then
                            For intCounter2 = 1 To .Value.Length - 1
                                If ConvertIntegerToDate(.Value(intCounter2)) <> Nothing Then
                                    ' The separator is added only between shown dates, so an
                                    ' unconvertible first date never leaves a leading ", ".
                                    If strValue <> "" Then
                                        strValue &= ", "
                                    End If
                                    strValue &= FormatDateTime(ConvertIntegerToDate(.Value(intCounter2)), DateFormat.ShortDate)
                                End If
                            Next
                        End If
                    Else
                        'Not a date
                        strValue = .Value(0)

                        'add on all the rest
                        If .Value.Length > 1 Then
                            ' Non-date values are joined without checks; for example, values "A",
                            ' "B", "C" give "A, B, C".
                            For intCounter2 = 1 To .Value.Length - 1
                                strValue &= ", " & .Value(intCounter2)
                            Next

                        End If
                    End If

                    lvi.SubItems.Add(strValue)
                End With
            Next

            tflvwFilters.EndUpdate()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            lvi = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Shared LinkClicked handler for the seven "add filter" links wired up in InitializeForm. It
    ''' opens the query filter dialog on a new filter and appends the filter to mcolMoreFilters only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frmQF As frmQueryFilter
        Dim objQueryFilter As clsQueryFilter
        Try
            frmQF = New frmQueryFilter()
            objQueryFilter = New clsQueryFilter
            With objQueryFilter
                ' Must match the "Customer Order" context that Search passes to ApplyFilters.
                .QueryFilterContext = "Customer Order"
                ' Late-bound: the clicked link's caption becomes the filter's group name, which is
                ' what distinguishes the seven links.
                .QueryFilterGroupName = sender.text
            End With
            frmQF.ReturnForm = Me
            frmQF.SetQueryFilter(objQueryFilter)
            If frmQF.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modified = True
                ' Appending keeps collection order equal to list order, since PopulateFilterList
                ' lists items in collection order.
                mcolMoreFilters.Add(objQueryFilter)
                PopulateFilterList()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmQF Is Nothing) Then frmQF.Dispose()
            objQueryFilter = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Delete removes the single selected filter; the list index is zero-based and the Collection
    ''' is one-based, hence the + 1.
    ''' </summary>
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFilters.KeyUp
        If e.KeyCode = Keys.Delete AndAlso tflvwFilters.SelectedItems.Count = 1 Then
            mcolMoreFilters.Remove(tflvwFilters.SelectedItems(0).Index + 1)
            Modified = True
            PopulateFilterList()
        End If
    End Sub

    ''' <summary>
    ''' Edits the activated filter through a copy so that cancelling the dialog leaves the stored
    ''' filter unchanged. Only on OK are the edited properties copied back onto the collection item,
    ''' and the list is rebuilt.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate
        Dim frmQF As frmQueryFilter
        Dim objQueryFilter As clsQueryFilter

        Try
            ' Scratch copy for the dialog; the stored filter is reached again by the same index
            ' after the dialog closes.
            objQueryFilter = New clsQueryFilter()
            'Assign values to filter object
            With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                objQueryFilter.ColumnDataType = .ColumnDataType
                objQueryFilter.ColumnDescription = .ColumnDescription
                objQueryFilter.ColumnLookupQuery = .ColumnLookupQuery
                objQueryFilter.ColumnName = .ColumnName
                objQueryFilter.Operator = .Operator
                objQueryFilter.OperatorDescription = .OperatorDescription
                objQueryFilter.QueryFilterCategory = .QueryFilterCategory
                objQueryFilter.QueryFilterContext = .QueryFilterContext
                objQueryFilter.QueryFilterDescription = .QueryFilterDescription
                objQueryFilter.QueryFilterGroupName = .QueryFilterGroupName
                objQueryFilter.Value = .Value
            End With

            frmQF = New frmQueryFilter()
            frmQF.ReturnForm = Me

            frmQF.SetQueryFilter(objQueryFilter)
            If frmQF.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                'Move the changed values back to the main collection
                With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                    .ColumnDataType = objQueryFilter.ColumnDataType
                    .ColumnDescription = objQueryFilter.ColumnDescription
                    .ColumnLookupQuery = objQueryFilter.ColumnLookupQuery
                    .ColumnName = objQueryFilter.ColumnName
                    .Operator = objQueryFilter.Operator
                    .OperatorDescription = objQueryFilter.OperatorDescription
                    .QueryFilterCategory = objQueryFilter.QueryFilterCategory
                    .QueryFilterContext = objQueryFilter.QueryFilterContext
                    .QueryFilterDescription = objQueryFilter.QueryFilterDescription
                    .QueryFilterGroupName = objQueryFilter.QueryFilterGroupName
                    .Value = objQueryFilter.Value
                End With
                Modified = True
                PopulateFilterList()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objQueryFilter = Nothing
            If Not (frmQF Is Nothing) Then frmQF.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' One-time setup called from the constructor. It fills the status and assigned-to combos from
    ''' the lookup and user services, wires the add-filter links, builds both list views' columns
    ''' and adds the context menu item. Populating stays True during loading, and Modified ends
    ''' False.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtb As DataTable
        Dim drow As DataRow
        Try
            MyBase.TFInitializeForm()

            Populating = True

            'Get Customer Order Status List
            dtb = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)).GetCustomerOrderStatuses(pRequestSettings).Tables(0)

            With cboCustomerOrderStatus
                .Items.Clear()
                ' Index 0 is a blank item with ID 0; Search only builds a filter when
                ' SelectedIndex > 0, so this entry means no status filter.
                .Items.Add(New ComboItem("", 0, ""))
                ' The -10 sentinel is recognised in Search and expanded into an IN filter over the
                ' New, Open, Submitted and Hold statuses.
                .Items.Add(New ComboItem("", -10, "(All In Progress)"))
                For Each drow In dtb.Rows
                    ' The status rows from the lookup service follow, each carrying its real
                    ' CustomerOrderStatusID.
                    .Items.Add(New ComboItem(drow("CustomerOrderStatusDescription"), CInt(drow("CustomerOrderStatusID"))))
                Next
            End With

            '*** Load Assigned To combo ***
            dtb = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IUsers,BridaLin")), IUsers)).GetUsers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, True).Tables(0)

            With cboAssignedToSubscriberLogin
                .Items.Clear()
                ' Same blank-at-index-0 rule; -1 is the ID sent when "**Unassigned**" is chosen.
                .Items.Add(New ComboItem("", 0))
                .Items.Add(New ComboItem("**Unassigned**", -1))
                For Each drow In dtb.Rows
                    .Items.Add(New ComboItem(drow("FirstName").ToString & " " & drow("LastName").ToString, CInt(drow("SubscriberLoginID"))))
                Next
            End With

            'Set handlers
            AddHandler lnkAddGeneralFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddItemFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderedByFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddBillToFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddShipperFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddConsigneeFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddCarrierFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked

            SetupColumnHeaders("tflvwOrders")
            SetupColumnHeaders("tflvwFilters")

            ' The item's visibility is managed later by UpdateUI, which is why the menu item is
            ' kept in a field.
            mmnuCreateNewLoad = tflvwOrders.ContextMenu.MenuItems.Add("Create New Load", AddressOf CreateNewLoad)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (dtb Is Nothing) Then dtb.Dispose()
            drow = Nothing
            Populating = False
            ' Loading the combos must not count as a user change, so Modified is reset after
            ' everything is filled.
            Modified = False
        End Try
    End Sub

    ''' <summary>
    ''' Stretches the tab control and the quick-search area to the client size, splits the
    ''' quick-search frame into three equal panels, widens text and combo boxes to their panel edge,
    ''' and sizes the filter and results lists. Width and height are handled separately, each only
    ''' while the form is at least its minimum size in that direction.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim ctl As Control
        Try
            MyBase.OnResize(e)
            If ResizeFormWidth >= MinimumSize.Width Then
                tabMain.Width = (ClientSize.Width - (tabMain.Left * 2))
                fraQuickSearch.Width = tabFilters.Width - (fraQuickSearch.Left * 3)

                ' The frame width, less 18 pixels of margins, is split three ways. "/" gives a
                ' Double that is rounded into the integer Width, so a frame width of 920 makes
                ' (920 - 18) / 3 = 300.67, which becomes 301.
                panQuickSearch1.Width = (fraQuickSearch.Width - 12 - 6) / 3
                panQuickSearch2.Width = panQuickSearch1.Width
                ' The third panel takes the remainder so the three widths add up exactly: with a
                ' frame width of 920 it gets 902 - 301 - 301 = 300.
                panQuickSearch3.Width = fraQuickSearch.Width - 12 - 6 - panQuickSearch1.Width - panQuickSearch2.Width
                ' The panels are laid out left to right with a 3 pixel gap.
                panQuickSearch2.Left = panQuickSearch1.Left + panQuickSearch1.Width + 3
                panQuickSearch3.Left = panQuickSearch2.Left + panQuickSearch2.Width + 3
                ' Right-aligns the search-scope frame 5 pixels inside the third panel.
                fraSearchIn.Left = panQuickSearch3.Width - 5 - fraSearchIn.Width

                ' Each text or combo box in a panel is stretched so its right edge sits 5 pixels
                ' inside the panel; other controls keep their width.
                For Each ctl In panQuickSearch1.Controls
                    If TypeOf ctl Is System.Windows.Forms.TextBox Or TypeOf ctl Is System.Windows.Forms.ComboBox Then
                        ctl.Width = panQuickSearch1.Width - 5 - ctl.Left
                    End If
                Next

                For Each ctl In panQuickSearch2.Controls
                    If TypeOf ctl Is System.Windows.Forms.TextBox Or TypeOf ctl Is System.Windows.Forms.ComboBox Then
                        ctl.Width = panQuickSearch2.Width - 5 - ctl.Left
                    End If
                Next

                For Each ctl In panQuickSearch3.Controls
                    If TypeOf ctl Is System.Windows.Forms.TextBox Or TypeOf ctl Is System.Windows.Forms.ComboBox Then
                        ctl.Width = panQuickSearch3.Width - 5 - ctl.Left
                    End If
                Next

                panMoreFilters.Left = fraQuickSearch.Left
                panMoreFilters.Width = fraQuickSearch.Width
                ' The label is centred over the filter panel, and the clear link is placed 2
                ' pixels to the right of that centred position before the label is stretched
                ' below.
                lblMoreFilters.Left = panMoreFilters.Left + (panMoreFilters.Width / 2) - (lblMoreFilters.Width / 2)
                lnkClearMoreFilters.Left = lblMoreFilters.Left + lblMoreFilters.Width + 2


                lblMoreFilters.Width = panMoreFilters.Width
                tflvwFilters.Width = panMoreFilters.Width - tflvwFilters.Left

                tflvwOrders.Width = tabResults.Width - (tflvwOrders.Left * 2)
            End If
            ' Heights follow the client height; the add-filter panel matches the filter list
            ' height.
            If ResizeFormHeight >= MinimumSize.Height Then
                tabMain.Height = ClientSize.Height - tabMain.Top - 8
                panMoreFilters.Height = tabFilters.Height - panMoreFilters.Top - 5
                tflvwFilters.Height = panMoreFilters.Height - 1 - tflvwFilters.Top
                panAddFilter.Height = tflvwFilters.Height
                tflvwOrders.Height = tabResults.Height - tflvwOrders.Top - 5
            End If
        Catch ex As Exception

        Finally
            ctl = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Receives a chosen contact ID, looks up its contact code, and writes the code into the
    ''' quick-search box picked by mstrContactType. An ID of 0 is ignored, and a lookup that does
    ''' not return exactly one row writes an empty code.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim datContact As DataTable
            Dim strContactCode As String
            Try
                If Value = 0 Then Exit Property
                Cursor.Current = Cursors.WaitCursor
                datContact = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                ' Zero rows or more than one row both give a blank code rather than a guess.
                If datContact.Rows.Count = 1 Then strContactCode = CType(datContact.Rows(0)("ContactCode"), String) Else strContactCode = ""

                ' A contact type that matches none of the cases leaves every text box unchanged;
                ' the comparison is case-insensitive under Option Compare Text.
                Select Case mstrContactType
                    Case "Order"
                        txtOrderContactCode.Text = strContactCode
                    Case "Agent"
                        txtAgentContactCode.Text = strContactCode
                    Case "Shipper"
                        txtShipperContactCode.Text = strContactCode
                    Case "Consignee"
                        txtConsigneeContactCode.Text = strContactCode
                End Select
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                Cursor.Current = Cursors.Default
                UpdateUI()
                If Not (datContact Is Nothing) Then datContact.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Defines the columns of either list view, chosen by the control name passed in; any other
    ''' name does nothing. Each results column is keyed by the DataTable column name that
    ''' SetDataTable will fill, followed by header, width, alignment and a format name.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        'Description:    Add the column headers to the listview

        If strListview = "tflvwOrders" Then
            With tflvwOrders
                .TFClear()
                .TFAddColumn("CustomerOrderID", "Quote ID", 100, HorizontalAlignment.Left, "ID")
                .TFAddColumn("AssignedToName", "Assigned To", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("OrderNumber", "Order Number", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("OrderContactName", "Requested By", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("OrderContactPersonName", "Contact person", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
                .TFAddColumn("CustomerOrderStatusDescriptionWithReason", "Status", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("ShipperContactName", "Shipper", 120, HorizontalAlignment.Left, "")
                .TFAddColumn("PickupLocation", "Pickup Location", 120, HorizontalAlignment.Left, "")
                .TFAddColumn("ConsigneeContactName", "Consignee", 120, HorizontalAlignment.Left, "")
                .TFAddColumn("DropoffLocation", "Dropoff Location", 120, HorizontalAlignment.Left, "")
                .TFAddColumn("TotalChargeAmount", "Quote Amt.", 80, HorizontalAlignment.Center, "Currency")
                .TFAddColumn("TotalPallets", "Pallets", 80, HorizontalAlignment.Center, "Integer")
                .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(1)")
                .TFAddColumn("CostAgentContactName", "Carrier", 150, HorizontalAlignment.Left, "")
                .TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("DropoffRequestedDateTimeBeginInt", "Dropoff Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("CreatedUserName", "Created By", 150, HorizontalAlignment.Left, "")

            End With
        ElseIf strListview = "tflvwFilters" Then
            With tflvwFilters
                .TFClear()
                ' Sorting is turned off so row positions stay aligned with mcolMoreFilters
                ' indexes.
                .CanSort = False
                .TFAddColumn("Category", 100, HorizontalAlignment.Left)
                .TFAddColumn("Filter", 100, HorizontalAlignment.Left)
                .TFAddColumn("Type", 80, HorizontalAlignment.Left)
                .TFAddColumn("Value", 200, HorizontalAlignment.Left)
            End With
        End If
    End Sub

    ''' <summary>
    ''' One handler for the four "get code" links. It records which box should receive the code and
    ''' opens the contact search with this form as its return form; the agent link searches agents,
    ''' and the three others search customers.
    ''' </summary>
    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetShipperCode.LinkClicked, lnkGetConsigneeCode.LinkClicked, lnkGetOrderContactCode.LinkClicked, lnkGetAgentCode.LinkClicked
        Dim frmCS As frmContactSearch
        Try
            frmCS = New frmContactSearch()
            ' Link names are compared case-insensitively; an unknown name leaves mstrContactType
            ' at its previous value.
            Select Case CType(sender, LinkLabel).Name
                Case "lnkGetOrderContactCode"
                    mstrContactType = "Order"
                    frmCS.ContactType = "Customer"
                Case "lnkGetShipperCode"
                    mstrContactType = "Shipper"
                    frmCS.ContactType = "Customer"
                Case "lnkGetConsigneeCode"
                    mstrContactType = "Consignee"
                    frmCS.ContactType = "Customer"
                Case "lnkGetAgentCode"
                    mstrContactType = "Agent"
                    frmCS.ContactType = "Agent"
            End Select
            frmCS.ReturnForm = Me
            frmCS.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmCS.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected quote, or hands its ID back to the calling form. With no return form, a
    ''' new quote window is shown only if SetQuoteID actually loaded that ID. When this form was
    ''' opened from a load form, the ID is passed back and the dialog closes with OK. Any other
    ''' return form raises an error, which is shown to the user.
    ''' </summary>
    Private Sub OpenCustomerOrder()
        Dim intCustomerOrderID As Integer, frmCO As frmQuote

        Try
            If tflvwOrders.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The row's Tag is expected to hold the CustomerOrderID.
            intCustomerOrderID = CInt(tflvwOrders.SelectedItems(0).Tag)
            If ReturnForm Is Nothing Then
                frmCO = New frmQuote()
                frmCO.MdiParent = pfrmMDIMain
                frmCO.SetQuoteID(intCustomerOrderID, False)
                ' A QuoteID that differs from the requested one means the quote did not load, so
                ' the unused form is disposed instead of shown.
                If frmCO.QuoteID = intCustomerOrderID Then
                    frmCO.Show()
                Else
                    frmCO.Dispose()
                End If
            ElseIf TypeName(ReturnForm) = "frmLoad" Then
                ' Late-bound property set on the calling load form; setting DialogResult then
                ' closes this form when it was shown modally.
                CObj(ReturnForm).QuoteID = intCustomerOrderID
                Me.DialogResult = DialogResult.OK
            Else
                Throw New Exception("Return form was set unexpectedly.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmCO = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Async callback for the filtered-orders fetch, run off the UI thread. It completes the
    ''' delegate call, and only if the call belongs to the current search token stores the DataSet
    ''' (or Nothing on error) and sets mbSearchComplete, which ends Search's polling loop.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As IAsyncResult)
        'the search async call has completed

        Try
            Dim dlgt As clsAsyncBOCalls.GetFilteredCustomerOrdersDelegate
            ' The delegate is recovered from the remoting AsyncResult so EndInvoke can be called
            ' on the same instance that BeginInvoke used.
            dlgt = CType(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, clsAsyncBOCalls.GetFilteredCustomerOrdersDelegate)
            ' EndInvoke runs before the token check so a superseded call is still completed, and
            ' any exception it rethrows goes to the Catch.
            Dim objDS As DataSet = dlgt.EndInvoke(ar)
            ' A newer search has replaced mobjSearchToken, so these results are stale and are
            ' dropped.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            mobjDSSearch = objDS
            mbSearchComplete = True
        Catch ex As Exception
            ' Errors from a superseded search are not shown; for the current one the flag is still
            ' set so the UI loop can end.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            ShowErrorMsg(ex, False)
            mobjDSSearch = Nothing
            'ensure that the we continue with our UI thread
            mbSearchComplete = True
        End Try

    End Sub

    ''' <summary>
    ''' Runs a quote search: builds query filters from the tagged quick-search controls plus
    ''' mcolMoreFilters, registers them with a filter session, fetches the rows asynchronously while
    ''' a progress form is shown, then loads the results list and sets the window title. It ends
    ''' early with no change to the results if the user cancels or the fetch fails.
    ''' </summary>
    Public Sub Search()
        Dim strfield() As String 'used for tags and all that *snicker*
        Dim objControl As Control, pan As Panel
        Dim colQFs As New Collection
        Dim arrValue() As Object
        Dim blnOK As Boolean
        Dim enmDataType As clsQueryFilter.FilterDataType
        Dim intCounter As Integer
        Dim lngFilterSessionID As Long
        Dim strFilters() As String
        Dim objFilterSessions As IFilterSessions
        Dim dsData As DataSet
        Dim intMaxResults As Integer
        Dim objCallback As AsyncCallback
        Dim frmSearch As New frmSearchProgress()
        Dim blnOrderStatusSearch As Boolean = False
        Dim iDateDiff As Integer
        Try
            ' hours between local time and UTC
            Dim iInterval As DateInterval = DateInterval.Hour
            ' The local-to-UTC offset in hours is sent with the filters to ApplyFilters.
            iDateDiff = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(iInterval))

            '**** Build filters from search fields ****
            pan = Nothing
            ' Visits panQuickSearch1, then panQuickSearch2, then panQuickSearch3, stepping by
            ' panel name, and stops after the third.
            Do

                If pan Is Nothing Then
                    pan = panQuickSearch1
                ElseIf pan.Name = "panQuickSearch1" Then
                    pan = panQuickSearch2
                Else
                    pan = panQuickSearch3
                End If

                For Each objControl In pan.Controls
                    ' Only controls with a Tag take part; the Tag has the form
                    ' category\column\operator.
                    If objControl.Tag <> "" Then

                        blnOK = False
                        ' ReDim without Preserve allocates a new one-element array, so a filter
                        ' created earlier keeps its own array rather than seeing this control's
                        ' value.
                        ReDim arrValue(0)  'clear out the filter value array in case it was previously set
                        If TypeOf objControl Is ctlTFDecimal Then
                            If CType(objControl, ctlTFDecimal).Text <> "" Then
                                blnOK = True
                                'int, string, datetime, decimal
                                enmDataType = clsQueryFilter.FilterDataType.fdtNumber
                                arrValue(0) = CType(objControl, ctlTFDecimal).Value
                            End If
                        ElseIf TypeOf objControl Is ctlTFDate Then
                            If IsDate(CType(objControl, ctlTFDate).Value) Then
                                blnOK = True
                                enmDataType = clsQueryFilter.FilterDataType.fdtDate
                                arrValue(0) = CType(objControl, ctlTFDate).IntValue
                            End If
                        ElseIf TypeOf objControl Is TextBox Then
                            If Trim(objControl.Text) <> "" Then
                                blnOK = True
                                enmDataType = clsQueryFilter.FilterDataType.fdtText
                                arrValue(0) = objControl.Text
                            End If
                        ElseIf TypeOf objControl Is ComboBox Then
                            ' Index 0 is the blank entry added in InitializeForm, so only a real
                            ' selection makes a filter.
                            If CType(objControl, ComboBox).SelectedIndex > 0 Then
                                blnOK = True
                                ' A ComboItem selection sends its numeric ID; a plain string item
                                ' sends its text.
                                If TypeOf CType(objControl, ComboBox).SelectedItem Is ComboItem Then
                                    'User selected an object
                                    enmDataType = clsQueryFilter.FilterDataType.fdtNumber
                                    arrValue(0) = CType(CType(objControl, ComboBox).SelectedItem, ComboItem).ID
                                Else
                                    'User selected a string
                                    enmDataType = clsQueryFilter.FilterDataType.fdtText
                                    arrValue(0) = CType(objControl, ComboBox).SelectedItem.ToString
                                End If
                            End If
                        End If

                        If blnOK Then
                            ' For example, a Tag of "CustomerOrder\OrderNumber\=" gives category
                            ' "CustomerOrder", column "OrderNumber" and operator "=".
                            strfield = Split(CType(objControl.Tag, String), "\", -1, CompareMethod.Text)
                            colQFs.Add(New clsQueryFilter)
                            With CType(colQFs(colQFs.Count), clsQueryFilter)
                                .QueryFilterCategory = strfield(0)
                                .ColumnName = strfield(1)
                                .ColumnDataType = enmDataType
                                .Operator = strfield(2)
                                .Value = arrValue
                                'Note Operator = IN to have the filtering routine handle multiple select filters
                                If .ColumnName = "CustomerOrderStatusID" AndAlso CInt(arrValue(0)) = -10 Then
                                    'Set operator = IN
                                    blnOrderStatusSearch = True
                                    .Operator = "IN"

                                    ' The "(All In Progress)" sentinel -10 is replaced with four
                                    ' real status IDs under the IN operator.
                                    ReDim arrValue(3)
                                    arrValue(0) = clsTFEnums.CustomerOrderStatusID.New
                                    arrValue(1) = clsTFEnums.CustomerOrderStatusID.Open
                                    arrValue(2) = clsTFEnums.CustomerOrderStatusID.Submitted
                                    arrValue(3) = clsTFEnums.CustomerOrderStatusID.Hold

                                    .Value = arrValue
                                End If
                            End With
                        End If
                    End If
                Next

            Loop Until pan.Name = "panQuickSearch3"

            ' Only added when the in-progress sentinel was used: a FollowUpDate "<" date filter
            ' with a fixed literal value.
            If blnOrderStatusSearch Then 'Modify to account for earliest Created date or FollowUpDate for status "Quoted/No Action"
                colQFs.Add(New clsQueryFilter)
                With CType(colQFs(colQFs.Count), clsQueryFilter)
                    ReDim arrValue(0)
                    .QueryFilterCategory = "CustomerOrder"
                    .ColumnName = "FollowUpDate"
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtDate
                    .Operator = "<"
                    arrValue(0) = "20991231"
                    .Value = arrValue
                End With
            End If

            'Add the default filters that are not in the quick search area
            For intCounter = 1 To mcolMoreFilters.Count
                ' User-built filters are appended after the quick-search filters and are shared by
                ' reference, not copied.
                colQFs.Add(mcolMoreFilters(intCounter))
            Next

            'Convert filters into XML
            ReDim strFilters(colQFs.Count - 1)
            ' The Collection is one-based and the XML array zero-based, hence intCounter - 1.
            For intCounter = 1 To colQFs.Count
                strFilters(intCounter - 1) = CType(colQFs(intCounter), clsQueryFilter).GetXML
            Next

            objFilterSessions = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), IFilterSessions)
            If optSearchInCompany.Checked Then
                ' Company-wide scope passes 0 for the subscriber; the other branch limits the
                ' search to the user's subscriber.
                lngFilterSessionID = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, 0, 0, "Customer Order", strFilters, pobjUser.UserName, iDateDiff)
            Else
                lngFilterSessionID = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "Customer Order", strFilters, pobjUser.UserName, iDateDiff)
            End If

            'Get results of filter
            mbSearchComplete = False
            ' The new token invalidates any search still in flight; SearchComplete compares
            ' against it.
            mobjSearchToken = New Object
            Dim dlgt As New clsAsyncBOCalls.GetFilteredCustomerOrdersDelegate(AddressOf (New clsAsyncBOCalls).GetFilteredCustomerOrders)

            'get the orders asynchronously
            objCallback = New AsyncCallback(AddressOf SearchComplete)
            ' The token rides along as AsyncState, so the callback can tell which search it
            ' belongs to.
            dlgt.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngFilterSessionID, objCallback, mobjSearchToken)

            'show our progress bar form
            With frmSearch
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus() 'Force UI
                'start the progress bar
                .StartProgressBar()

                'see if search is done yet
                Do
                    ' DoEvents keeps the UI and the progress form's cancel button responsive while
                    ' this loop waits for the callback flag or a cancel.
                    System.Windows.Forms.Application.DoEvents()
                Loop While Not mbSearchComplete AndAlso Not .Canceled

                'finished
                .Close()
            End With

            ' A cancel leaves mbSearchComplete False; a failed fetch leaves mobjDSSearch Nothing;
            ' in either case the old results stay on screen.
            If Not mbSearchComplete OrElse mobjDSSearch Is Nothing Then
                Exit Sub
            End If

            'grab the results from our dataset
            dsData = mobjDSSearch

            'retrieve our maximum possible results returned (indicated if it equals the number of rows returned)
            intMaxResults = 0
            Try
                ' The optional MaxResults table gives the server's row cap; if it is missing or
                ' empty, the Catch leaves 0, meaning no cap is shown.
                intMaxResults = Nz(dsData.Tables("MaxResults").Rows(0).Item("MaxResults"), 0)
            Catch ex As Exception
                'just let go
            End Try

            With tflvwOrders
                SetupColumnHeaders("tflvwOrders")
                .SetDataTable(dsData.Tables(0), New String() {"CustomerOrderID"})
            End With

            ' For example, 1 row with no cap gives "Search Quotes (1 quote found)", and 25 rows
            ' with a cap of 25 gives "Search Quotes (25 quotes found, 25 max)".
            Me.Text = "Search Quotes (" & dsData.Tables(0).Rows.Count & IIf(dsData.Tables(0).Rows.Count = 1, " quote", " quotes") & " found"
            If intMaxResults = 0 Then
                Me.Text &= ")"
            Else
                Me.Text &= ", " & intMaxResults & " max)"
            End If

            With tflvwOrders
                ' Selecting the first row readies it for Enter or activation; Modified is cleared
                ' so returning to the tab does not search again.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    tflvwOrders.Focus()
                    Modified = False
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objControl = Nothing : pan = Nothing
            colQFs = Nothing : arrValue = Nothing : objFilterSessions = Nothing
            If Not (dsData Is Nothing) Then dsData.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Leaving for the Filters tab clears Modified; arriving on the Results tab runs Search only
    ''' when something has changed since the last search. Layout and menu state are refreshed either
    ''' way.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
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

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Pending filter changes are dropped before the base closing logic runs.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Clears the quick-search frame but keeps the company or subscriber scope choice as it was.
    ''' </summary>
    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Dim blnWasInCompany As Boolean
        ' Captured first because ClearFields runs over the whole frame.
        blnWasInCompany = optSearchInCompany.Checked

        MyBase.ClearFields(fraQuickSearch)
        If blnWasInCompany Then
            optSearchInCompany.Checked = True
        Else
            optSearchInSubscriber.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Removes every user-built filter, marks the form changed so the next Results visit searches
    ''' again, and empties the list.
    ''' </summary>
    Private Sub lnkClearMoreFilters_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearMoreFilters.LinkClicked
        Dim intCounter As Integer
        ' The count is read once when the loop starts, so removing item 1 that many times empties
        ' the collection.
        For intCounter = 1 To mcolMoreFilters.Count
            'Must always remove first item, as collection will re-order automatically
            mcolMoreFilters.Remove(1)
        Next
        Modified = True
        PopulateFilterList()
    End Sub

    ''' <summary>
    ''' Enter switches from the Filters tab to Results, which runs Search through the tab change
    ''' handler if something changed; on the Results tab Enter is only swallowed.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True

            If tabMain.SelectedIndex = TAB_FILTERS Then tabMain.SelectedIndex = TAB_RESULTS
        End If
    End Sub

    ''' <summary>
    ''' Activating a row opens that quote, or returns it to the calling load form.
    ''' </summary>
    Private Sub tflvwOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwOrders.ItemActivate
        OpenCustomerOrder()
    End Sub

    ''' <summary>
    ''' Context menu action: loads the selected quote into a new quote form and, if it loaded, calls
    ''' AddQuoteToLoad(0) on it. A quote that failed to load, found by comparing QuoteID with the
    ''' requested ID, is not added.
    ''' </summary>
    Private Sub CreateNewLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intCustomerOrderID As Integer, frmCO As frmQuote
        Try
            If tflvwOrders.SelectedItems.Count = 0 Then Exit Sub
            intCustomerOrderID = CInt(tflvwOrders.SelectedItems(0).Tag)
            frmCO = New frmQuote()
            frmCO.MdiParent = pfrmMDIMain
            frmCO.SetQuoteID(intCustomerOrderID, False)
            If frmCO.QuoteID = intCustomerOrderID Then
                frmCO.AddQuoteToLoad(0)
            Else
                frmCO.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmCO Is Nothing Then frmCO.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Each activation puts the cursor in the quote ID box.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        tfdecCustomerOrderID.Focus()
        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' F5 always searches: on the Filters tab it forces Modified so the tab switch triggers Search,
    ''' and on the Results tab it calls Search directly.
    ''' </summary>
    Private Sub frmQuoteSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            If Me.tabMain.SelectedIndex = TAB_FILTERS Then
                Me.Modified = True
                Me.tabMain.SelectedIndex = TAB_RESULTS
            Else
                Search()
            End If
        End If
    End Sub

    Public Overrides Sub UpdateUI()
        If mmnuCreateNewLoad IsNot Nothing Then
            ' Shown only when exactly one result is selected and the caller allowed load creation.
            mmnuCreateNewLoad.Visible = (tflvwOrders.SelectedItems.Count = 1 And CanCreateLoadFromCustomerOrder)
        End If
        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because InitializeForm fills and wires controls that it
    ''' creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub
End Class
