' Shows loads grouped into seven follow-up stages, one tab each, and lets the user act on the
' selected load from a right-click menu. Setting TrackingType picks the title and the active list
' view, then calls GetLoads. GetLoads turns the screen's criteria into query filters, fetches the
' stage's loads through the remoting helper and binds them. UpdateUI then shows or hides menu
' items by selection, permission and load status. Most actions load the chosen load, run one
' operation or dialog, and call RefreshLoadRow, which updates the row or drops it if the load has
' left the stage. Option Compare Text makes every string comparison here case-insensitive,
' including the stage and menu-text checks.
Option Compare Text

Imports BridaLin

''' <summary>
''' Populating, HasBeenShown, Modified and ResizeFormWidth/ResizeFormHeight are inherited members,
''' and UpdateUI and OnClosing extend the base form's versions.
''' </summary>
Public Class frmDispatchBoard
    Inherits PRILAVEX.frmTFBase

#Region "Declarations"

    ''' <summary>
    ''' Tab indexes of the seven pages; each must match the page's position in tabTracking and the
    ''' position of its list view in the array built in InitializeForm, because GetLoads selects
    ''' tabs by these values and the menu arrays are indexed by tab.
    ''' </summary>
    Const TAB_ASSIGNED As Integer = 0
    Const TAB_NEEDSREVIEW As Integer = 1
    Const TAB_WAITINGONRATECONF As Integer = 2
    Const TAB_CONFIRMPAYMENT As Integer = 3
    Const TAB_READYFORDISPATCH As Integer = 4
    Const TAB_DISPATCHED As Integer = 5
    Const TAB_ONHOLD As Integer = 6

    ''' <summary>
    ''' Permission flags read by UpdateUI and OpenLoad; InitializeForm sets all but
    ''' CanCreateARTransaction to True, so that one stays False, the Boolean default, until a caller
    ''' sets it, which keeps 'Receive Advance' hidden.
    ''' </summary>
    Public CanViewQuote As Boolean
    Public CanEditQuote As Boolean
    Public CanCreateLoadFromQuote As Boolean
    Public CanViewLoad As Boolean
    Public CanEditLoad As Boolean
    Public CanViewLoadOrder As Boolean
    Public CanEditLoadOrder As Boolean
    Public CanAssignCarrier As Boolean
    Public CanCreateARTransaction As Boolean

    ''' <summary>
    ''' Current stage name such as 'Assigned' or 'On Hold'; it decides the active list view, the
    ''' selected tab, the stage sent to GetFollowupLoads, and the test RefreshLoadRow uses to keep
    ''' or drop a row.
    ''' </summary>
    Private mstrTrackingType As String
    ''' <summary>
    ''' List view of the visible tab, set only by the TrackingType setter; every menu action reads
    ''' its selection.
    ''' </summary>
    Private mtflvwActiveListView As ctlTFListview
    ''' <summary>
    ''' Each menu array has seven slots, bounds 0 to 6, one per tab, filled in InitializeForm; code
    ''' picks the slot with tabTracking.SelectedIndex so it only touches the menu of the visible
    ''' list view.
    ''' </summary>
    Private mmnuOpenLoad(6) As MenuItem
    Private mmnuTFTrack(6) As MenuItem
    Private mmnuEditPickupOrDropoff(6) As MenuItem
    Private mmnuDispatchLoad(6) As MenuItem
    Private mmnuPickupLoad(6) As MenuItem
    Private mmnuToggleLoadCanceled(6) As MenuItem
    Private mmnuOpenBids(6) As MenuItem
    Private mmnuCreateARAdvance(6) As MenuItem

    ''' <summary>
    ''' One flag per tab recording whether its columns have been built; GetLoads sets it on the
    ''' first load of that stage and builds columns only while it is still False, so later refreshes
    ''' just rebind rows.
    ''' </summary>
    Private mblnAssignedPopulated As Boolean
    Private mblnNeedsReviewPopulated As Boolean = False
    Private mblnWaitingForRateConfPopulated As Boolean = False
    Private mblnConfirmPaymentPopulated As Boolean = False
    Private mblnReadyForDispatchPopulated As Boolean = False
    Private mblnDispatchedPopulated As Boolean = False
    Private mblnOnHoldPopulated As Boolean = False

    Private mmnuAddNote(6) As MenuItem
    Private mmnuLoadEvents(6) As MenuItem
    Private mmnuUpdatePRONumber(6) As MenuItem
    Private mmnuPrintBOL(6) As MenuItem
    Private mmnuOpenChargeImages(6) As MenuItem
    Private mmnuOpenCostImages(6) As MenuItem
    Private mmnuUpdateWorkflowStatus(6) As MenuItem
    Private mbSearchComplete As Boolean
    Private mobDSConsolidated As DataSet
    Private mmnuCopyPRONumber(6) As MenuItem
    Private mmnuCopyOrderNumber(6) As MenuItem
    ''' <summary>
    ''' Subitem indexes used by CopyColumn; GetLoads sets them to 13 and 17 when it builds columns.
    ''' </summary>
    Private mintPRONumberColumn As Integer
    Private mintOrderNumberColumn As Integer

    ''' <summary>
    ''' Event values stored by SetEventInfo or SetLoadEventInfo and read by AddNote when it saves a
    ''' note for each selected load.
    ''' </summary>
    Private mintEventDate As Integer
    Private mstrEventTime As String
    Private mstrEventComments As String
    Private mstrLocationDescription As String
    Private mstrLocationCity As String
    Private mstrLocationState As String
    Private mstrLocationZip As String
    Private mstrLocationCountry As String
    Private mintLocationContactID As Integer
    Private mintEventLoadOrderIDs() As Integer
    Private mintEventLoadStopID As Integer
#End Region

#Region "Constructor"

    ''' <summary>
    ''' The starting stage is stored before InitializeForm runs, because InitializeForm uses it to
    ''' choose the first tab and load its data.
    ''' </summary>
    Public Sub New(ByVal strTrackingType As String)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mstrTrackingType = strTrackingType
        Call InitializeForm()

    End Sub

#End Region

#Region "Properties"

    Public Property TrackingType() As String
        Get
            Return mstrTrackingType
        End Get
        Set(ByVal Value As String)

            Try

                ' Assigning the current stage again does nothing, which is why InitializeForm
                ' clears the field before its first assignment.
                If mstrTrackingType = Value Then Exit Property

                ' DoEvents lets the wait cursor appear before the possibly slow fetch in GetLoads.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor : Application.DoEvents()

                mstrTrackingType = Value

                ' Matching is case-insensitive, so 'on hold' selects tflvwOnHold; any unrecognized
                ' value, including an empty string, falls to the Dispatched list view and title.
                Select Case mstrTrackingType
                    Case "Assigned"
                        Me.Text = "Dispatch Board - Assigned"
                        mtflvwActiveListView = tflvwAssigned
                    Case "Needs Review"
                        Me.Text = "Dispatch Board - Needs Review"
                        mtflvwActiveListView = tflvwNeedsReview
                    Case "Waiting on Rate Conf"
                        Me.Text = "Dispatch Board - Waiting on Rate Conf"
                        mtflvwActiveListView = tflvwWaitingOnRateConf
                    Case "Confirm Payment"
                        Me.Text = "Dispatch Board - Confirm Payment"
                        mtflvwActiveListView = tflvwConfirmPayment
                    Case "Ready For Dispatch"
                        Me.Text = "Dispatch Board - Ready For Dispatch"
                        mtflvwActiveListView = tflvwReadyForDispatch
                    Case "On Hold"
                        Me.Text = "Dispatch Board - On Hold"
                        mtflvwActiveListView = tflvwOnHold
                    Case Else
                        Me.Text = "Dispatch Board - Dispatched"
                        mtflvwActiveListView = tflvwDispatched
                End Select

                ' GetLoads must run after mtflvwActiveListView is set, since it binds its results
                ' into that list view.
                Call GetLoads()

            Catch excep As Exception
                Throw excep
            Finally
                ' The cursor is reset and menus re-evaluated whether the load succeeded or threw,
                ' so UpdateUI always sees the new active list view.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Call UpdateUI()
            End Try

        End Set
    End Property

#End Region

#Region "Methods"


#Region "Populate methods"

    ''' <summary>
    ''' Adds the context menu items to all seven list views, restores the saved search criteria,
    ''' then triggers the first load of the starting stage.
    ''' </summary>
    Private Sub InitializeForm()

        Try

            ' Populating stays True while menus are built, so handlers that check it, such as
            ' tabTracking_Click, ignore events raised during setup.
            Populating = True

            Call TFInitializeForm()

            ' KeyPreview lets the form's KeyDown handler see F5 even when a list view has focus.
            Me.KeyPreview = True

            ' By Default, All Activities Are Allowed
            Me.CanViewQuote = True
            Me.CanEditQuote = True
            Me.CanCreateLoadFromQuote = True
            Me.CanViewLoad = True
            Me.CanEditLoad = True
            Me.CanViewLoadOrder = True
            Me.CanEditLoadOrder = True
            Me.CanAssignCarrier = True

            Dim intIndex As Integer
            Dim strCurrentTrackingType As String

            ' The order here must match the TAB_ constants, from index 0 Assigned through 5
            ' Dispatched and 6 On Hold; each iteration stores its menu items in the slot with the
            ' same index as the list view.
            Dim objListViews() As ctlTFListview = {tflvwAssigned, tflvwNeedsReview, tflvwWaitingOnRateConf, tflvwConfirmPayment, tflvwReadyForDispatch, tflvwDispatched, tflvwOnHold}

            ' The loop runs to TabCount - 1, so the tab control must have exactly as many pages as
            ' this array has list views; more pages would index past the seven-slot menu arrays.
            For intIndex = 0 To tabTracking.TabCount - 1

                mmnuOpenLoad(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Open Load", AddressOf OpenLoad)
                mmnuPrintBOL(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Create/Send BOL", AddressOf PrintBOL)
                ' Customer Images and Carrier Images share OpenImages, which tells them apart only
                ' by the clicked item's text.
                mmnuOpenChargeImages(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Customer Images", AddressOf OpenImages)
                mmnuOpenCostImages(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Carrier Images", AddressOf OpenImages)
                mmnuUpdateWorkflowStatus(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Update F/U Notes/Status", AddressOf UpdateWorkflowStatus)
                mmnuCreateARAdvance(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Receive Advance", AddressOf CreateARAdvance)
                mmnuAddNote(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Add Note", AddressOf AddNote)
                mmnuLoadEvents(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("View Notes/Events", AddressOf ViewLoadEvents)
                mmnuTFTrack(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("TFTrack™", AddressOf TrackLoad)

                ' 'Go to Bids' reuses OpenLoad, which checks for this exact text to open the bids
                ' view first.
                mmnuOpenBids(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Go to Bids", AddressOf OpenLoad)
                mmnuEditPickupOrDropoff(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Edit/Schedule Pickup", AddressOf EditPickupOrDropoff)
                mmnuDispatchLoad(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Dispatch", AddressOf DispatchLoad)
                mmnuPickupLoad(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Pick Up", AddressOf PickupLoad)
                mmnuUpdatePRONumber(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Update Carrier Tracking #", AddressOf UpdatePRONumber)
                ' Both copy items share CopyColumn, which tells them apart by comparing the sender
                ' with the current tab's two copy items.
                mmnuCopyPRONumber(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Copy Carrier PRO #", AddressOf CopyColumn)
                mmnuCopyOrderNumber(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Copy Order #", AddressOf CopyColumn)
                mmnuToggleLoadCanceled(intIndex) = objListViews(intIndex).ContextMenu.MenuItems.Add("Cancel", AddressOf ToggleLoadCanceled)

            Next

            Populating = False
            ' Reads back the values GetLoads saves; any stored value other than the text 'True'
            ' leaves the check box clear, and missing codes default to empty, adding no filter.
            Me.chkAssignedToMeOnly.Checked = CBool(IIf(GetSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.AssignedToMeOnly", "False") = "True", True, False))
            Me.chkBrokerageOnly.Checked = CBool(IIf(GetSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.BrokerageOnly", "False") = "True", True, False))
            Me.txtLoadOrderContactCode.Text = GetSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.LoadOrderContactCode", "")
            Me.txtAgentContactCode.Text = GetSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.AgentContactCode", "")

            ' Clearing the field first defeats the equality guard in the TrackingType setter, so
            ' the assignment always sets the title and list view and calls GetLoads.
            strCurrentTrackingType = mstrTrackingType
            mstrTrackingType = ""
            TrackingType = strCurrentTrackingType

        Catch excep As Exception
            Throw excep
        Finally
            ' UpdateUI runs even if setup threw, so the menus match whatever the list currently
            ' holds.
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the order number or carrier PRO number of a single selected row to the clipboard;
    ''' with zero or several rows selected, or an empty cell, nothing is copied.
    ''' </summary>
    Private Sub CopyColumn(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Copies data from cells to clipboard
        Try

            If mtflvwActiveListView.SelectedItems.Count = 1 Then
                ' The sender is matched by reference against the current tab's items, so this only
                ' works for the menu of the visible tab.
                If sender Is mmnuCopyOrderNumber(tabTracking.SelectedIndex) Then
                    If mtflvwActiveListView.SelectedItems(0).SubItems(mintOrderNumberColumn).Text <> "" Then
                        System.Windows.Forms.Clipboard.SetText(mtflvwActiveListView.SelectedItems(0).SubItems(mintOrderNumberColumn).Text)
                    End If
                ElseIf sender Is mmnuCopyPRONumber(tabTracking.SelectedIndex) Then
                    If mtflvwActiveListView.SelectedItems(0).SubItems(mintPRONumberColumn).Text <> "" Then
                        System.Windows.Forms.Clipboard.SetText(mtflvwActiveListView.SelectedItems(0).SubItems(mintPRONumberColumn).Text)
                    End If
                End If
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try

    End Sub

    ''' <summary>
    ''' Builds filters from the screen, selects the tab for the current stage, saves the criteria,
    ''' fetches every load of that stage and binds the result into the active list view.
    ''' </summary>
    Public Sub GetLoads()

        Dim objSearchProgress As New frmSearchProgress
        Dim objDSSearch As DataSet
        Dim intSearchInSubscriberID As Integer
        Dim objFilter As BridaLin.clsQueryFilter
        Dim arrFilterObjects() As String
        Dim arrFilters As ArrayList = New ArrayList()

        Dim blnCachePopulating As Boolean

        Try

            ' Saving the caller's Populating value lets GetLoads run from InitializeForm or the
            ' setter and put back what was there, instead of forcing it to False.
            blnCachePopulating = Me.Populating
            Me.Populating = True

            ' A company-wide search sends 0 as the subscriber ID; otherwise the user's own
            ' subscriber ID is sent.
            If Me.optSearchInCompany.Checked Then
                intSearchInSubscriberID = 0
            Else
                intSearchInSubscriberID = pobjUser.SubscriberID
            End If

            ' Each non-empty criterion adds one equality filter; for example a load order contact
            ' code plus 'Brokerage only' gives two filters, so arrFilterObjects becomes a
            ' two-element array of XML strings.
            If txtLoadOrderContactCode.Text.Trim <> "" Then
                objFilter = New BridaLin.clsQueryFilter
                objFilter.QueryFilterCategory = ""
                objFilter.ColumnName = "OrderContactCode"
                objFilter.Operator = "="
                objFilter.Value = New Object() {txtLoadOrderContactCode.Text.Trim}
                objFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                arrFilters.Add(objFilter)
            End If

            If txtAgentContactCode.Text.Trim <> "" Then
                objFilter = New BridaLin.clsQueryFilter
                objFilter.QueryFilterCategory = ""
                objFilter.ColumnName = "AgentContactCode"
                objFilter.Operator = "="
                objFilter.Value = New Object() {txtAgentContactCode.Text.Trim}
                objFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                arrFilters.Add(objFilter)
            End If

            ' Compares the load's assignee with the signed-in user's login ID.
            If Me.chkAssignedToMeOnly.Checked Then
                objFilter = New BridaLin.clsQueryFilter
                objFilter.QueryFilterCategory = ""
                objFilter.ColumnName = "AssignedToSubscriberLoginID"
                objFilter.Operator = "="
                objFilter.Value = New Object() {pobjUser.SubscriberLoginID}
                objFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                arrFilters.Add(objFilter)
            End If

            If Me.chkBrokerageOnly.Checked Then
                objFilter = New BridaLin.clsQueryFilter
                objFilter.QueryFilterCategory = ""
                objFilter.ColumnName = "LoadTypeID"
                objFilter.Operator = "="
                ' The brokerage filter compares LoadTypeID to the Brokerage enum value, though the
                ' filter is still declared as text.
                objFilter.Value = New Object() {BridaLin.clsTFEnums.LoadTypeID.Brokerage}
                objFilter.ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                arrFilters.Add(objFilter)
            End If

            ' With no filters arrFilterObjects is never dimensioned, so GetFollowupLoads receives
            ' Nothing rather than an empty array.
            If arrFilters.Count > 0 Then
                ReDim arrFilterObjects(arrFilters.Count - 1)
                For intIndex As Integer = 0 To arrFilters.Count - 1
                    objFilter = CType(arrFilters.Item(intIndex), BridaLin.clsQueryFilter)
                    arrFilterObjects(intIndex) = CType(objFilter.GetXML(), String)
                Next
            End If

            ' Brings the matching tab forward when the stage was set from code; Populating is True
            ' here, so tabTracking_Click returns at once if it fires.
            Select Case mstrTrackingType
                Case "Assigned"
                    tabTracking.SelectedIndex = TAB_ASSIGNED
                Case "Needs Review"
                    tabTracking.SelectedIndex = TAB_NEEDSREVIEW
                Case "Waiting on Rate Conf"
                    tabTracking.SelectedIndex = TAB_WAITINGONRATECONF
                Case "Confirm Payment"
                    tabTracking.SelectedIndex = TAB_CONFIRMPAYMENT
                Case "Ready For Dispatch"
                    tabTracking.SelectedIndex = TAB_READYFORDISPATCH
                Case "On Hold"
                    tabTracking.SelectedIndex = TAB_ONHOLD
                Case Else
                    tabTracking.SelectedIndex = TAB_DISPATCHED
            End Select

            ' Criteria are written before the fetch, so they persist even when the server call
            ' fails; InitializeForm reads them back when the board next opens.
            SaveSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.AssignedToMeOnly", IIf(chkAssignedToMeOnly.Checked, "True", "False"))
            SaveSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.BrokerageOnly", IIf(chkBrokerageOnly.Checked, "True", "False"))
            SaveSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.LoadOrderContactCode", txtLoadOrderContactCode.Text)
            SaveSetting(pstrApplicationName, "ScreenValues", "DispatchBoard.AgentContactCode", txtAgentContactCode.Text)

            ' GetLoads passes 0 in the fifth position; RefreshLoadRow passes a single load's ID
            ' there to fetch just that row.
            objDSSearch = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetFollowupLoads(pRequestSettings, pobjUser.CompanyID, intSearchInSubscriberID, mstrTrackingType, 0, arrFilterObjects)

            ' Columns are rebuilt only the first time a stage is loaded; a stage name that matches
            ' no case here leaves blnRepopulateColumns False.
            Dim blnRepopulateColumns As Boolean = False
            Select Case mstrTrackingType
                Case "Assigned"
                    If Not mblnAssignedPopulated Then blnRepopulateColumns = True
                    mblnAssignedPopulated = True
                Case "Needs Review"
                    If Not mblnNeedsReviewPopulated Then blnRepopulateColumns = True
                    mblnNeedsReviewPopulated = True
                Case "Waiting on Rate Conf"
                    If Not mblnWaitingForRateConfPopulated Then blnRepopulateColumns = True
                    mblnWaitingForRateConfPopulated = True
                Case "Confirm Payment"
                    If Not mblnConfirmPaymentPopulated Then blnRepopulateColumns = True
                    mblnConfirmPaymentPopulated = True
                Case "Ready For Dispatch"
                    If Not mblnReadyForDispatchPopulated Then blnRepopulateColumns = True
                    mblnReadyForDispatchPopulated = True
                Case "Dispatched"
                    If Not mblnDispatchedPopulated Then blnRepopulateColumns = True
                    mblnDispatchedPopulated = True
                Case "On Hold"
                    If Not mblnOnHoldPopulated Then blnRepopulateColumns = True
                    mblnOnHoldPopulated = True
            End Select

            With mtflvwActiveListView

                If blnRepopulateColumns Then

                    .TFClear()

                    ' Zero-based positions of '1st PRO' (13) and 'Order #' (17) in the column list
                    ' below; inserting, removing or reordering any column before them means
                    ' changing these numbers.
                    mintPRONumberColumn = 13
                    mintOrderNumberColumn = 17

                    ' Each call gives the data column, header text, width, alignment and a format
                    ' name such as 'Y/N', 'Currency' or 'TFDateInt'.
                    .TFAddColumn("LoadID", "Load ID", 40, HorizontalAlignment.Left, "ID")
                    .TFAddColumn("AssignedToName", "Assigned To", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("ScheduledPickupDateTimeBeginInt", "Pickup Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("PickupIsScheduled", "Sched?", 50, HorizontalAlignment.Center, "Y/N")
                    .TFAddColumn("PickupBOLOrNotificationSent", "BOL Sent?", 50, HorizontalAlignment.Center, "Y/N")
                    .TFAddColumn("FirstCarrierDriverContact", "1st Carrier", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstChargePaymentTermsDescription", "1st Terms", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("WorkflowStatusNotes", "F/U Notes", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("OriginName", "Shipper", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("Origin", "Origin", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("DestinationName", "Consignee", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("Destination", "Destination", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("ScheduledDropoffDateTimeBeginInt", "Deliv. Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("FirstCostPRONumberDisplay", "1st PRO", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("ServiceGuideTransitDays", "Est. Days", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstItem", "First Item", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstOrderContactCode", "1st Ordered By", 40, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstOrderNumberWithStatus", "Order #", 40, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstOrderContactPersonName", "1st Order Contact", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ChargeReceiptTotalAmount", "Amt Recd", 80, HorizontalAlignment.Left, "Currency")
                    .TFAddColumn("CostPaymentTotalAmount", "Amt Paid", 80, HorizontalAlignment.Left, "Currency")
                    .TFAddColumn("TotalActualWeight", "Weight", 50, HorizontalAlignment.Left, "Decimal(0)")
                    .TFAddColumn("NumberOfStops", "Stops", 50, HorizontalAlignment.Center, "Integer")
                    .TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Left, "")
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")

                End If

                ' Rows are rebound on every call, keyed by LoadID; the menu actions later read a
                ' row back with GetItem using the item's Tag.
                .SetDataTable(objDSSearch.Tables("Loads"), New String() {"LoadID"})

            End With

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            ' Restores the previous Populating value and disposes the DataSet whether or not the
            ' fetch succeeded.
            Me.Populating = blnCachePopulating
            If Not objDSSearch Is Nothing Then objDSSearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens an MDI load form for each selected load. For 'Go to Bids' it runs the bids view first
    ''' and keeps the load form only if a bid was accepted.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intLoadID As Integer
        Dim objTFForm As PRILAVEX.frmTFBase
        Dim objListViewItem As ListViewItem
        Dim blnOpenToBid As Boolean = False

        Try

            ' Without view permission the action silently does nothing.
            If Not Me.CanViewLoad Then Exit Sub

            ' Row activation passes the 'Open Load' item as sender, so only the 'Go to Bids' item
            ' takes the bid path.
            blnOpenToBid = (CType(sender, MenuItem).Text = "Go to Bids")

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            For Each objListViewItem In mtflvwActiveListView.SelectedItems

                intLoadID = mtflvwActiveListView.GetItem(CStr(objListViewItem.Tag)).Item("LoadID")

                objTFForm = New frmLoad
                objTFForm.MdiParent = pfrmMDIMain

                CType(objTFForm, PRILAVEX.frmLoad).LoadID = intLoadID

                ' Reading LoadID back confirms the load was actually loaded; if the value differs,
                ' the form is disposed without being shown.
                If CType(objTFForm, PRILAVEX.frmLoad).LoadID = intLoadID Then
                    If blnOpenToBid Then
                        If CType(objTFForm, PRILAVEX.frmLoad).lnkBids.Enabled Then
                            ' Raises the load form's bids link handler directly with its first
                            ' link, so the bids view runs before the load form is ever shown.
                            CType(objTFForm, PRILAVEX.frmLoad).lnkBids_LinkClicked(CType(objTFForm, PRILAVEX.frmLoad).lnkBids, New LinkLabelLinkClickedEventArgs(CType(objTFForm, PRILAVEX.frmLoad).lnkBids.Links(0)))
                            If CType(objTFForm, PRILAVEX.frmLoad).BidAccepted Then
                                objTFForm.Show()
                                objTFForm.Focus()
                            Else
                                objTFForm.Dispose()
                            End If
                        Else
                            ' The exception ends the loop, so selected loads after this one are
                            ' not opened; the Catch disposes the hidden form.
                            Throw New Exception("Bids are not currently accessible for this load.")
                        End If
                    Else
                        objTFForm.Show()
                    End If
                Else
                    objTFForm.Dispose()
                End If
            Next

        Catch excep As Exception
            ' Disposes only a form that exists, is not yet disposed and was never shown; forms
            ' already shown for earlier selections stay open.
            If objTFForm IsNot Nothing AndAlso Not objTFForm.IsDisposed AndAlso Not objTFForm.Visible Then objTFForm.Dispose()
            ShowErrorMsg(excep, False)
        Finally
            objListViewItem = Nothing
            objTFForm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Opens the tracking dialog modally for the first selected load only and disposes it when the
    ''' dialog closes.
    ''' </summary>
    Private Sub TrackLoad(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim objForm As frmTrackLoad
        Dim intLoadID As Integer

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub


            ' Every action finds its load by passing the item's Tag to GetItem and reading the
            ' LoadID column of the returned row.
            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objForm = New frmTrackLoad
            objForm.LoadID = intLoadID
            objForm.ReturnForm = Me
            objForm.ShowDialog()
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If objForm IsNot Nothing Then objForm.Dispose()
            objForm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Finds the single customer (Charge) or carrier (Cost) freight bill of the selected load and
    ''' shows its images. Zero or several matching bills raise a message telling the user to open
    ''' the load instead.
    ''' </summary>
    Private Sub OpenImages(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmTemp As frmImages
        Dim intLoadInvoiceID As Integer
        Dim intLoadID As Integer
        Dim objDS As DataSet
        Dim drFind() As DataRow

        Try

            ' Exit Try jumps to Finally, which disposes the images form only if one was created.
            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Try

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Multiple loads selected. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, intLoadID)
            mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag))

            ' sender.Text is late bound; every item other than 'Customer Images' is treated as the
            ' carrier images request.
            If sender.Text = "Customer Images" Then

                drFind = objDS.Tables("LoadInvoices").Select("(LoadInvoiceType='Charge')")
                If drFind.Length = 0 Then Throw New Exception("No customer freight bills are associated with this load.")
                If drFind.Length > 1 Then Throw New Exception("More than one customer freight bill is associated with this " & "load. Open the load view images.")
                intLoadInvoiceID = drFind(0).Item("LoadInvoiceID")

            Else

                drFind = objDS.Tables("LoadInvoices").Select("(LoadInvoiceType='Cost')")
                If drFind.Length = 0 Then Throw New Exception("No carrier freight bills are associated with this load.")
                If drFind.Length > 1 Then Throw New Exception("More than one carrier freight bill is associated with this " & "load. Open the load view images.")
                intLoadInvoiceID = drFind(0).Item("LoadInvoiceID")

            End If

            frmTemp = New frmImages
            frmTemp.SetObject("Load Invoice", intLoadInvoiceID)
            frmTemp.ShowDialog()

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not frmTemp Is Nothing Then frmTemp.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Stretches the tab control with the form: the width keeps equal left and right margins, and
    ''' the height leaves 8 pixels below it. For example, a client width of 1000 with
    ''' tabTracking.Left at 8 gives a width of 984.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Below the minimum size the tab control keeps its last size instead of shrinking
            ' further; any layout error is swallowed.
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                Me.tabTracking.Width = Me.ClientSize.Width - (Me.tabTracking.Left * 2)
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                tabTracking.Height = Me.ClientSize.Height - 8 - Me.tabTracking.Top
            End If
        Catch excep As Exception
            'DO NOTHING
        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected load into a hidden load form, rejects a load with no stops, calls
    ''' DeliverStops and refreshes the row if that reports success; the form is disposed in every
    ''' case.
    ''' </summary>
    Private Sub MarkLoadAsDelivered(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intLoadID As Integer
        Dim objForm As frmLoad

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain

            objForm.LoadID = intLoadID
            If objForm.LoadID = intLoadID Then

                If objForm.tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If

                If objForm.DeliverStops() Then
                    RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If

            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Sets which items of the active tab's context menu are visible, from the selection, the
    ''' permission flags and the selected load's status, then runs the base form's UpdateUI.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim intLoadStatusID As Integer = 0
        Dim objMenuItem As MenuItem

        Try

            If Not mtflvwActiveListView Is Nothing Then

                If mtflvwActiveListView.SelectedItems.Count = 1 Then
                    Dim drChk As DataRow = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag))
                    ' Nz turns DBNull into 0, so a row with no status shows none of the
                    ' status-dependent items.
                    Dim intWorkflowStatusID As Integer = Convert.ToInt32(Nz(drChk.Item("WorkflowStatusID"), 0))
                    intLoadStatusID = Convert.ToInt32(Nz(drChk.Item("LoadStatusID"), 0))
                End If

                ' With no rows or several selected, every item except 'Export Contents' is hidden,
                ' so every action here works on exactly one visible row.
                If mtflvwActiveListView.SelectedItems.Count <> 1 Then

                    For Each objMenuItem In mtflvwActiveListView.ContextMenu.MenuItems
                        If objMenuItem.Text <> "Export Contents" Then objMenuItem.Visible = False
                    Next

                Else

                    mmnuOpenLoad(tabTracking.SelectedIndex).Visible = Me.CanViewLoad
                    mmnuAddNote(tabTracking.SelectedIndex).Visible = True
                    mmnuLoadEvents(tabTracking.SelectedIndex).Visible = True

                    mmnuOpenBids(tabTracking.SelectedIndex).Visible = Me.CanViewLoad
                    mmnuTFTrack(tabTracking.SelectedIndex).Visible = Me.CanViewLoad

                    ' Example: a load in status Assigned shows both Dispatch and Pick Up, one in
                    ' Dispatched shows only Pick Up, and any other status hides both.
                    mmnuDispatchLoad(tabTracking.SelectedIndex).Visible = Me.CanEditLoad And intLoadStatusID = BridaLin.clsTFEnums.LoadStatusID.Assigned
                    mmnuPickupLoad(tabTracking.SelectedIndex).Visible = Me.CanEditLoad And (intLoadStatusID = BridaLin.clsTFEnums.LoadStatusID.Assigned Or intLoadStatusID = BridaLin.clsTFEnums.LoadStatusID.Dispatched)
                    mmnuEditPickupOrDropoff(tabTracking.SelectedIndex).Visible = Me.CanEditLoad
                    ' The same item either cancels or re-opens; ToggleLoadCanceled also uses the
                    ' load's status, to decide whether to ask for confirmation.
                    If intLoadStatusID = BridaLin.clsTFEnums.LoadStatusID.Canceled Then
                        mmnuToggleLoadCanceled(tabTracking.SelectedIndex).Text = "Re-Open Load"
                    Else
                        mmnuToggleLoadCanceled(tabTracking.SelectedIndex).Text = "Cancel Load"
                    End If
                    mmnuToggleLoadCanceled(tabTracking.SelectedIndex).Visible = Me.CanEditLoad

                    mmnuCreateARAdvance(tabTracking.SelectedIndex).Visible = Me.CanCreateARTransaction
                    mmnuUpdatePRONumber(tabTracking.SelectedIndex).Visible = Me.CanAssignCarrier
                    mmnuPrintBOL(tabTracking.SelectedIndex).Visible = Me.CanAssignCarrier
                    mmnuOpenChargeImages(tabTracking.SelectedIndex).Visible = Me.CanEditLoad
                    mmnuOpenCostImages(tabTracking.SelectedIndex).Visible = Me.CanEditLoad
                    mmnuUpdateWorkflowStatus(tabTracking.SelectedIndex).Visible = Me.CanEditLoad
                    mmnuCopyOrderNumber(tabTracking.SelectedIndex).Visible = True
                    mmnuCopyPRONumber(tabTracking.SelectedIndex).Visible = True

                End If

            End If

            MyBase.UpdateUI()

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            objMenuItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Modified is cleared before the base closing logic runs, so the base form sees the board as
    ''' unmodified when it closes.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub

#End Region

#End Region

#Region "Event firing functions"

    ''' <summary>
    ''' F5 reloads the current tab; KeyPreview, set in InitializeForm, makes this fire even when a
    ''' child control has focus.
    ''' </summary>
    Private Sub frmLoadTracking_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then Call GetLoads()
    End Sub

    ''' <summary>
    ''' Maps the clicked page to its stage name, and setting TrackingType reloads that tab. Clicks
    ''' during setup or before the form is shown are ignored, and any page not listed maps to
    ''' Dispatched.
    ''' </summary>
    Private Sub tabTracking_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabTracking.Click

        If Populating Or Not HasBeenShown Then Exit Sub

        If tabTracking.SelectedTab Is pagAssigned Then
            TrackingType = "Assigned"
        ElseIf tabTracking.SelectedTab Is pagNeedsReview Then
            TrackingType = "Needs Review"
        ElseIf tabTracking.SelectedTab Is pagWaitingOnRateConf Then
            TrackingType = "Waiting on Rate Conf"
        ElseIf tabTracking.SelectedTab Is pagConfirmPayment Then
            TrackingType = "Confirm Payment"
        ElseIf tabTracking.SelectedTab Is pagReadyForDispatch Then
            TrackingType = "Ready For Dispatch"
        ElseIf tabTracking.SelectedTab Is pagOnHold Then
            TrackingType = "On Hold"
        Else
            TrackingType = "Dispatched"
        End If


    End Sub

    ''' <summary>
    ''' Double-clicking or pressing Enter on a row acts like the current tab's 'Open Load' item;
    ''' passing that item as sender keeps OpenLoad off the bids path.
    ''' </summary>
    Private Sub tflvw_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwDispatched.ItemActivate, tflvwWaitingOnRateConf.ItemActivate, tflvwConfirmPayment.ItemActivate, tflvwReadyForDispatch.ItemActivate, tflvwAssigned.ItemActivate, tflvwNeedsReview.ItemActivate, tflvwOnHold.ItemActivate
        Call OpenLoad(mmnuOpenLoad(tabTracking.SelectedIndex), New EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the workflow status dialog for the first selected load and refreshes its row only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub UpdateWorkflowStatus(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            Dim drChk As DataRow = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag))

            With New frmWorkflowStatusChange()
                .LoadID = Convert.ToInt32(drChk.Item("LoadID"))
                .ReturnForm = Me
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End With

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected load into an MDI load form and calls its AssignCarrier. The form is
    ''' disposed when that returns False or an error occurs; otherwise it is left with the load
    ''' form.
    ''' </summary>
    Private Sub AssignCarrier(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objForm As frmTFBase
        Dim intLoadID As Integer
        Dim blnFormClosed As Boolean = False

        Try

            If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub

            Dim drChk As DataRow = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag))

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain

            intLoadID = CInt(drChk.Item("LoadID"))
            With CType(objForm, frmLoad)

                .LoadID = intLoadID
                If .LoadID = intLoadID Then
                    ' Exit Sub inside Try still runs Finally, which disposes the form because the
                    ' flag is set first.
                    If Not .AssignCarrier(0, "") Then blnFormClosed = True : Exit Sub

                End If

            End With

        Catch excep As Exception
            blnFormClosed = True
            ShowErrorMsg(excep, False)
        Finally
            If blnFormClosed AndAlso Not objForm Is Nothing Then objForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Dispatches a single selected load through a hidden load form and refreshes its row on
    ''' success; the form is always disposed afterwards.
    ''' </summary>
    Private Sub DispatchLoad(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intLoadID As Integer
        Dim objForm As frmLoad
        Dim intLoadOrderID As Integer

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot dispatch multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain

            objForm.LoadID = intLoadID
            If objForm.LoadID = intLoadID Then
                If objForm.tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If
                ' The Tag of the first stop row is passed to DispatchStop as a load order ID; a
                ' load with no stops has already been rejected above.
                intLoadOrderID = CInt(objForm.tflvwStops.Items(0).Tag)
                If objForm.DispatchStop(intLoadOrderID) Then
                    RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as DispatchLoad, but calls PickupStops for the load instead of dispatching one
    ''' stop.
    ''' </summary>
    Private Sub PickupLoad(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intLoadID As Integer
        Dim objForm As Form


        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot pickup multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain

            CType(objForm, frmLoad).LoadID = intLoadID
            If CType(objForm, frmLoad).LoadID = intLoadID Then

                If CType(objForm, frmLoad).tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                End If

                If CType(objForm, frmLoad).PickupStops() Then
                    RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If

            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Cancels the selected load or re-opens it, after checking that its status on the server still
    ''' matches the list row.
    ''' </summary>
    Private Sub ToggleLoadCanceled(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intLoadID As Integer
        Dim intOriginalStatusID As Integer
        Dim objForm As frmLoad

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            Dim drChk As DataRow = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag))
            intLoadID = CInt(drChk.Item("LoadID"))
            intOriginalStatusID = CInt(drChk.Item("LoadStatusID"))

            Cursor.Current = Cursors.WaitCursor

            objForm = New frmLoad
            objForm.MdiParent = pfrmMDIMain

            objForm.LoadID = intLoadID
            If objForm.LoadID = intLoadID Then

                ' If the status changed since the list was loaded, for example the row shows
                ' Assigned but the freshly loaded load is Canceled, the action stops and asks for
                ' a refresh.
                If intOriginalStatusID <> CInt(objForm.LoadObject.LoadDataRow.Item("LoadStatusID")) Then
                    Throw New Exception("Load is not in expected status. Please refresh your search results.")
                End If

                ' Only cancelling asks for confirmation, with No as the default button; re-opening
                ' goes ahead directly. Exit Sub still runs Finally, which disposes the form and
                ' resets the cursor.
                If intOriginalStatusID <> BridaLin.clsTFEnums.LoadStatusID.Canceled AndAlso _
                        (MsgBox("Are you sure you want to cancel this load and all associated orders?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No) Then Exit Sub
                ' On success the row is refreshed through RefreshListViewRow with the row's key
                ' and the Load item type, rather than through RefreshLoadRow.
                If objForm.ToggleLoadCanceled Then RefreshListViewRow(mtflvwActiveListView, CStr(mtflvwActiveListView.SelectedItems(0).Tag), ListviewItemType.Load)

            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens a map of every row in the active list, not only the selected ones, passing
    ''' destinations and load IDs as parallel arrays of equal length.
    ''' </summary>
    Private Sub lnkMapCurrentView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMapCurrentView.LinkClicked

        Dim objNewForm As frmLoadTrackingMap
        Dim drListItem As DataRow
        Dim objListViewItem As ListViewItem
        Dim strLocations() As String
        Dim strLoadIDs() As String

        Try

            objNewForm = New frmLoadTrackingMap
            objNewForm.MdiParent = pfrmMDIMain
            objNewForm.ReturnForm = Me

            Dim intLoads As Integer
            ' Both arrays are sized to the item count, so an empty list produces zero-length
            ' arrays.
            ReDim strLocations(mtflvwActiveListView.Items.Count - 1)
            ReDim strLoadIDs(mtflvwActiveListView.Items.Count - 1)
            intLoads = 0
            For Each objListViewItem In mtflvwActiveListView.Items
                drListItem = mtflvwActiveListView.GetItem(CStr(objListViewItem.Tag))
                strLocations(intLoads) = Nz(drListItem.Item("Destination"))
                strLoadIDs(intLoads) = Nz(drListItem.Item("LoadID"))
                intLoads += 1
            Next

            objNewForm.SetMappingContext(strLocations, strLoadIDs, frmLoadTrackingMap.MapIcon.RedTruck)

            objNewForm.Show()
            objNewForm.DisplayMap()

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            drListItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Stores the event date, time and comments in the fields AddNote reads when it saves a note.
    ''' </summary>
    Public Sub SetEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String)

        mintEventDate = intEventDate
        mstrEventTime = strEventTime
        mstrEventComments = strEventComments

    End Sub

    ''' <summary>
    ''' Same as SetEventInfo, but also stores a load stop ID.
    ''' </summary>
    Public Sub SetLoadEventInfo(ByVal intEventDate As Integer, ByVal strEventTime As String, ByVal strEventComments As String, ByVal intLoadStopID As Integer)

        Try
            mstrEventComments = strEventComments
            mintEventDate = intEventDate
            mstrEventTime = strEventTime
            mintEventLoadStopID = intLoadStopID
        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try


    End Sub

    ''' <summary>
    ''' Requires exactly one open customer (Charge) freight bill on the selected load. The advance
    ''' dialog gets that bill's ID and bill-to contact, and the row refreshes when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub CreateARAdvance(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objFormARAdvance As frmARAdvance
        Dim intLoadID As Integer
        Dim objDS As DataSet
        Dim drFind() As DataRow

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Sub

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot create A/R advance for multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")

            objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetLoadInvoices(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, intLoadID)
            drFind = objDS.Tables("LoadInvoices").Select("(LoadInvoiceType='Charge') AND (InvoiceStatus='Open')")
            If drFind.Length = 0 Then Throw New Exception("No open customer freight bills are associated with this load.")
            If drFind.Length > 1 Then Throw New Exception("More than one open customer freight bill is associated with this " & "load. Open the load to receive the advance against the correct freight bill.")

            objFormARAdvance = New frmARAdvance

            objFormARAdvance.LoadInvoiceID = drFind(0).Item("LoadInvoiceID")
            objFormARAdvance.BillToContactID = CInt(drFind(0).Item("BillToContactID"))
            objFormARAdvance.ReturnForm = Me

            If objFormARAdvance.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objFormARAdvance Is Nothing Then objFormARAdvance.Dispose()
            If Not objDS Is Nothing Then objDS.Dispose()
            drFind = Nothing
            objFormARAdvance = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Adds a note. In the 'Current Quotes' stage it goes to a single quote through frmEvent;
    ''' otherwise one note is entered through frmGenericEvent and saved to every selected load.
    ''' </summary>
    Private Sub AddNote(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmGenericEvent As frmGenericEvent
        Dim objLoad As BridaLin.ILoads
        Dim intEventTypeID As Integer
        Dim objListViewItem As ListViewItem
        Dim intLoadID As Integer
        Dim intQuoteID As Integer
        Dim frmEvent As frmEvent

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Try

            If mstrTrackingType = "Current Quotes" Then

                ' SPECIAL-CASE HANDLING FOR CUSTOMER ORDERS SINCE NO GENERIC OBJECT SERVICE WAS CREATED
                ' FOR THEM AS THEIR ENTIRE INTERN OPERATES ON A DIFFERENT SCHEMA THAN THAT OF THE REST
                ' OF THE APP.
                If mtflvwActiveListView.SelectedItems.Count > 1 Then
                    Throw New Exception("Adding notes to multiple quotes is not supported. Please select one quote.")
                End If


                ' In the quote path the item's Tag itself is taken as the quote ID.
                intQuoteID = CInt(mtflvwActiveListView.SelectedItems(0).Tag)

                frmEvent = New frmEvent
                frmEvent.ReturnForm = Me
                frmEvent.ObjectType = "Customer Order"
                frmEvent.EventType = "Note"
                frmEvent.ObjectID = intQuoteID

                frmEvent.ShowDialog(pfrmMDIMain)

            Else

                ' DEFAULT LOAD LOGIC
                frmGenericEvent = New frmGenericEvent("Load")
                frmGenericEvent.ReturnForm = Me
                intEventTypeID = BridaLin.clsTFEnums.EventTypeID.Note ' note
                frmGenericEvent.EventTypeID = intEventTypeID

                ' The date, time and comments saved below come from mintEventDate, mstrEventTime
                ' and mstrEventComments, so they must be set before the dialog returns OK; three
                ' selected loads produce three SaveLoadEvent calls with the same text.
                If frmGenericEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                    objLoad = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)

                    For Each objListViewItem In mtflvwActiveListView.SelectedItems
                        intLoadID = mtflvwActiveListView.GetItem(CStr(objListViewItem.Tag)).Item("LoadID")
                        objLoad.SaveLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, intLoadID, 0, 0, intEventTypeID, mintEventDate, mstrEventTime, 0, "", "", "", "", "", mstrEventComments, pobjUser.UserName)
                    Next

                End If
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not frmGenericEvent Is Nothing Then frmGenericEvent.Dispose()
            If Not frmEvent Is Nothing Then frmEvent.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Shows notes and events for exactly one selected load; the item's Tag is converted directly
    ''' to the load ID.
    ''' </summary>
    Private Sub ViewLoadEvents(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objForm As frmLoadEvents
        Dim intLoadID As Integer

        Try

            If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub

            intLoadID = CInt(mtflvwActiveListView.SelectedItems(0).Tag)

            objForm = New frmLoadEvents
            objForm.ReturnForm = Me
            objForm.LoadID = intLoadID
            objForm.ShowDialog(pfrmMDIMain)

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Switching between company and subscriber scope refetches the list, but only after the form
    ''' has been shown, so changes during setup start no search.
    ''' </summary>
    Private Sub optSearchIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSearchInCompany.CheckedChanged, optSearchInSubscriber.CheckedChanged
        If Me.HasBeenShown Then Call GetLoads()
    End Sub

    ''' <summary>
    ''' Refetches one load for the current stage. The row is updated if the load still belongs to
    ''' this tab and removed if not; zero or several returned rows leave the list unchanged.
    ''' </summary>
    Private Sub RefreshLoadRow(ByVal itm As ListViewItem)

        Dim intLoadID As Integer
        Dim objDSSearch As DataSet

        Try

            ' The load ID and the removal key come from the first selected item, while the update
            ' uses itm's Tag; every caller passes SelectedItems(0), so both refer to the same row.
            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")
            objDSSearch = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetFollowupLoads(pRequestSettings, pobjUser.CompanyID, 0, mstrTrackingType, intLoadID)

            If objDSSearch.Tables(0).Rows.Count = 1 Then

                ' The row stays if either the load or the workflow status description equals the
                ' stage, compared case-insensitively; on the 'Dispatched' tab a load now described
                ' as 'Delivered' in both is removed.
                If objDSSearch.Tables(0).Rows(0).Item("LoadStatusDescription").ToString = mstrTrackingType _
                Or objDSSearch.Tables(0).Rows(0).Item("WorkflowStatusDescription").ToString = mstrTrackingType Then
                    Call mtflvwActiveListView.UpdateRow(CStr(itm.Tag), objDSSearch.Tables(0).Rows(0))
                Else
                    Call mtflvwActiveListView.RemoveRow(CStr(mtflvwActiveListView.SelectedItems(0).Tag))
                End If

            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try

    End Sub

    ''' <summary>
    ''' Refetches one customer order by CustomerOrderID in the current search scope; exactly one
    ''' returned row updates the item, and any other count removes it.
    ''' </summary>
    Private Sub RefreshQuoteRow(ByVal itm As ListViewItem)

        Dim intQuoteID As Integer
        Dim objDSSearch As DataSet
        Dim intSearchInSubscriberID As Integer

        Try

            If Me.optSearchInCompany.Checked Then
                intSearchInSubscriberID = 0
            Else
                intSearchInSubscriberID = pobjUser.SubscriberID
            End If


            intQuoteID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("CustomerOrderID")
            objDSSearch = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders).GetFollowupOrders(pRequestSettings, pobjUser.CompanyID, intSearchInSubscriberID, intQuoteID)

            If objDSSearch.Tables(0).Rows.Count = 1 Then
                Call mtflvwActiveListView.UpdateRow(CStr(itm.Tag), objDSSearch.Tables(0).Rows(0))
            Else
                Call mtflvwActiveListView.RemoveRow(CStr(mtflvwActiveListView.SelectedItems(0).Tag))
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the whole load into a client object, finds its single pickup or delivery stop from the
    ''' menu text, edits it in a schedule dialog, then saves and refreshes on OK.
    ''' </summary>
    Private Sub EditPickupOrDropoff(ByVal sender As Object, ByVal e As System.EventArgs)
        ' THIS EDITS AN ENTIRE LOAD FOR NOW SINCE WE ASSUME THERE IS ONLY ONE STOP/ONE DROPOFF LOCATION
        ' PER LOAD.
        Dim frmLoadStopSchedule As PRILAVEX.frmLoadStopSchedule
        Dim intLoadID As Integer
        Dim objLoad As BridaLin.ClientObjects.clsLoad
        Dim strPickupOrDropoff As String
        Dim drFind() As DataRow

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Try

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot edit multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")
            objLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
            objLoad.LoadID = intLoadID

            If CType(sender, MenuItem).Text = "Edit/Schedule Pickup" Then
                strPickupOrDropoff = "P"
            ElseIf CType(sender, MenuItem).Text = "Edit/Schedule Delivery" Then
                strPickupOrDropoff = "D"
            Else
                Throw New Exception("Error! Menu selection not recognized.")
            End If

            ' The pickup item selects stops with PickupOrDropoff 'P', and a sender titled
            ' 'Edit/Schedule Delivery' selects 'D'; exactly one stop must match, since the dialog
            ' edits one stop.
            drFind = objLoad.LoadDataSet.Tables("LoadStops").Select("(PickupOrDropoff='" & strPickupOrDropoff & "')")
            If drFind.Length = 0 Then
                Throw New Exception("No " & IIf(strPickupOrDropoff = "P", "pickup", "delivery") & " stop found.")
            End If
            If drFind.Length > 1 Then
                Throw New Exception("Multiple " & IIf(strPickupOrDropoff = "P", "pickup", "delivery") & " stops found. Please open load to edit.")
            End If

            frmLoadStopSchedule = New frmLoadStopSchedule
            ' The dialog receives objLoad itself, so its edits land in that object and SaveLoad
            ' below persists them.
            frmLoadStopSchedule.SetLoadStop(objLoad, CInt(drFind(0).Item("LoadStopScreenID")))

            frmLoadStopSchedule.ReturnForm = Me
            If frmLoadStopSchedule.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Dim strErrorMsg As String = ""
                Dim strInformationMsg As String = ""
                If objLoad.SaveLoad(True, True, True, strErrorMsg, strInformationMsg, True) Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If


        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not frmLoadStopSchedule Is Nothing Then frmLoadStopSchedule.Dispose()
            objLoad = Nothing
            drFind = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Needs exactly one carrier (Cost) freight bill on the load. The BOL dialog works on objLoad,
    ''' which is saved and its row refreshed when the dialog returns OK.
    ''' </summary>
    Private Sub PrintBOL(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim frmBOL As PRILAVEX.frmPrintBOL
        Dim intLoadID As Integer
        Dim objLoad As BridaLin.ClientObjects.clsLoad
        Dim drFind() As DataRow

        Try

            If mtflvwActiveListView.SelectedItems.Count = 0 Then Exit Try

            If mtflvwActiveListView.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot create BOLs for multiple loads. Please select one load.")
            End If

            intLoadID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("LoadID")
            objLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
            objLoad.LoadID = intLoadID

            drFind = objLoad.LoadDataSet.Tables("LoadInvoices").Select("(LoadInvoiceType='Cost')")
            If drFind.Length = 0 Then
                Throw New Exception("No carrier freight bills found.")
            End If
            If drFind.Length > 1 Then
                Throw New Exception("Multiple carrier freight bills found. Please open load to print BOL.")
            End If

            frmBOL = New frmPrintBOL

            frmBOL.ReturnForm = Me
            frmBOL.SetLoadInvoice(Convert.ToInt32(drFind(0).Item("LoadInvoiceID")), objLoad)
            If frmBOL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim strErrorMsg As String = ""
                Dim strInformationMsg As String = ""
                If objLoad.SaveLoad(True, True, True, strErrorMsg, strInformationMsg, True) Then
                    Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
                End If
            End If


        Catch excep As Exception
            ShowErrorMsg(excep, False)
        Finally
            If Not frmBOL Is Nothing Then frmBOL.Dispose()
            objLoad = Nothing
            drFind = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Asks for the tracking number first, so Cancel or an empty entry ends with no change and no
    ''' server call.
    ''' </summary>
    Private Sub UpdatePRONumber(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strPRONumber As String
        Dim intLoadInvoiceID As Integer

        Try

            strPRONumber = InputBox("Enter actual carrier tracking number:", pstrMsgBoxTitle)
            If strPRONumber = "" Then Exit Try

            If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Try

            ' The number is written to the load's first carrier freight bill; a zero ID ends
            ' silently, and a False result from the server raises 'Update failed.'
            intLoadInvoiceID = mtflvwActiveListView.GetItem(CStr(mtflvwActiveListView.SelectedItems(0).Tag)).Item("FirstCostLoadInvoiceID")

            If intLoadInvoiceID = 0 Then Exit Try

            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), BridaLin.ILoadInvoices) _
            .UpdateLoadInvoicePRONumber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadInvoiceID, strPRONumber, pobjUser.UserName) Then
                Call RefreshLoadRow(mtflvwActiveListView.SelectedItems(0))
            Else
                Throw New Exception("Update failed.")
            End If

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try

    End Sub

    ''' <summary>
    ''' Reassigns the selected quote to a fixed contact ID chosen by the clicked menu text, then
    ''' confirms and refreshes the row; text with no match raises 'Unrecognized agent.'
    ''' </summary>
    Private Sub AssignToAgent(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intQuoteID As Integer
        Dim intAssignedToContactID As Integer

        Try

            If mstrTrackingType = "Current Quotes" Then

                If mtflvwActiveListView.SelectedItems.Count <> 1 Then Exit Sub

                intQuoteID = mtflvwActiveListView.SelectedItems(0).Tag

                Select Case CType(sender, MenuItem).Text
                    Case "Jordan Blake"
                        intAssignedToContactID = 4

                    Case "Casey Morgan"
                        intAssignedToContactID = 47

                    Case Else
                        Throw New Exception("Unrecognized agent.")
                End Select

            End If


            CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders) _
            .ChangeCustomerOrderSubscriber(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intQuoteID, intAssignedToContactID, pobjUser.UserName)
            MessageBox.Show("Quote assigned.", pstrMsgBoxTitle)

            ' RefreshQuoteRow refetches the order and removes the row unless exactly one record
            ' comes back.
            Call RefreshQuoteRow(mtflvwActiveListView.SelectedItems(0))

        Catch excep As Exception
            ShowErrorMsg(excep, False)
        End Try


    End Sub

    ''' <summary>
    ''' The refresh link reloads the current tab with the current criteria, the same as F5.
    ''' </summary>
    Private Sub lnkRefresh_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked

        Call GetLoads()

    End Sub

#End Region

End Class
