' Lets the user build a load search from the quick-search controls on three panels and a list of
' extra query filters, runs it in the background, and lists the matching loads with context-menu
' actions for tracking, printing, load groups and copying. Search turns each filled control's Tag
' into a clsQueryFilter, adds the extra filters and fixed scope filters, and sends their XML to a
' filter session. It then starts an asynchronous fetch whose callback, SearchComplete, stores the
' DataSet while Search keeps the UI responsive through a progress form. mcolMoreFilters is shared
' by the filter list, the add, edit and delete handlers and Search. The Modified flag those
' handlers set decides whether moving to the results tab runs the search again. Option Compare
' Text makes every string comparison here case-insensitive, including the control-name and
' status-text checks.
Option Compare Text

Imports BridaLin

Public Class frmLoadSearch
    Inherits frmTFBase

    ''' <summary>
    ''' Tab indices used by the tab-change, Enter-key and F5 handlers to tell the filter page from
    ''' the results page.
    ''' </summary>
    Private Const TAB_FILTERS As Integer = 0
    Private Const TAB_RESULTS As Integer = 1

    ''' <summary>
    ''' Holds "BillTo", "Agent" or "Stop". The BillToContactID setter and the contact lookup links
    ''' set it, and the ContactID setter reads it to pick which code text box to fill.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' One-based Collection of clsQueryFilter. Its order matches the rows of tflvwFilters, so the
    ''' row at index i is the filter at index i + 1. The delete and edit handlers depend on that
    ''' mapping.
    ''' </summary>
    Private mcolMoreFilters As New Collection
    ''' <summary>
    ''' Set on the first activation only, so the initial focus move happens once.
    ''' </summary>
    Private mbActivated As Boolean
    Private mmnuTFTrack As MenuItem
    Private mmnuPrintDeliveryNotification As MenuItem
    ''' <summary>
    ''' Search and SearchComplete share these three fields. SearchComplete writes the result set and
    ''' completion flag from the async callback, and Search polls them. The token object marks which
    ''' search is current.
    ''' </summary>
    Private mobjDSSearch As DataSet
    Private mbSearchComplete As Boolean
    Private mobjSearchToken As Object
    Private mmnuCreateLoadGroup As MenuItem
    Private mmnuAddToLoadGroup As MenuItem
    ''' <summary>
    ''' AddToLoadGroup sets this to zero before it shows the group search dialog. It treats a
    ''' nonzero value after the dialog closes as the chosen group.
    ''' </summary>
    Private mintLoadGroupID As Integer
    Private mmnuCopyPRONumber As MenuItem

    ''' <summary>
    ''' InitializeForm must run after InitializeComponent because it fills combos, attaches handlers
    ''' and adds menu items to controls that the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Write-only entry point for the chosen load group ID. AddToLoadGroup reads the stored value
    ''' once its modal group search dialog returns.
    ''' </summary>
    Public WriteOnly Property LoadGroupID() As Integer
        Set(ByVal Value As Integer)
            mintLoadGroupID = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds tflvwFilters from mcolMoreFilters. Each filter becomes one row holding its group
    ''' name, "filter description - column description", the operator text and a comma-joined value
    ''' text. The add, edit, delete and clear handlers call it after they change the collection.
    ''' </summary>
    Private Sub PopulateFilterList()

        Dim lvwItem As ListViewItem
        Dim strValue As String
        Dim intX As Integer
        Dim intY As Integer

        Try

            tflvwFilters.BeginUpdate()

            ' The headers are rebuilt through SetupColumnHeaders before the rows are added, so the
            ' list always has its four fixed columns.
            SetupColumnHeaders("tflvwFilters")

            For intX = 1 To mcolMoreFilters.Count

                ' The collection holds objects, so each item is cast back to clsQueryFilter to
                ' reach its properties.
                With CType(mcolMoreFilters.Item(intX), clsQueryFilter)
                    lvwItem = tflvwFilters.Items.Add(.QueryFilterGroupName)
                    lvwItem.SubItems.Add(.QueryFilterDescription & " - " & .ColumnDescription)
                    lvwItem.SubItems.Add(.OperatorDescription)

                    ' Date filters store their values as integers. Each value is turned back into
                    ' a date and shown as a short date. A value that converts to Nothing is
                    ' skipped.
                    If .ColumnDataType = clsQueryFilter.FilterDataType.fdtDate Then
                        strValue = ""
                        ' If the first date converts to Nothing, strValue stays "". The loop below
                        ' then starts the text with the second date and adds no leading comma,
                        ' because it only adds ", " when strValue is already non-empty.
                        If ConvertIntegerToDate(CInt(.Value(0))) <> Nothing Then
                            strValue = FormatDateTime(ConvertIntegerToDate(CInt(.Value(0))), DateFormat.ShortDate)
                        End If
                        If .Value.Length > 1 Then
                            ' Starts at index 1 because index 0 was handled above. For two valid
                            ' dates the result is "date0, date1".
                            For intY = 1 To .Value.Length - 1
                                If ConvertIntegerToDate(CInt(.Value(intY))) <> Nothing Then
                                    If strValue <> "" Then
                                        strValue = strValue & ", "
                                    End If
                                    strValue = strValue & FormatDateTime(ConvertIntegerToDate(CInt(.Value(intY))), DateFormat.ShortDate)
                                End If
                            Next
                        End If
                    Else
                        ' Non-date values are joined in order. For example, Value = {"A", "B",
                        ' "C"} gives "A, B, C".
                        strValue = .Value(0)
                        If .Value.Length > 1 Then
                            For intY = 1 To .Value.Length - 1
                                strValue = strValue & ", " & .Value(intY)
                            Next
                        End If
                    End If
                    ' The value text is the fourth column, matching the "Value" header.
                    lvwItem.SubItems.Add(strValue)
                End With

            Next

            tflvwFilters.EndUpdate()

        Catch exc As Exception
            ' A failure in one filter stops the rest of the rows from being added, and the error
            ' is shown to the user.
            ShowErrorMsg(exc, False)
        Finally
            lvwItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs once from the constructor. It loads three lookup combos from the remote services, wires
    ''' all ten "add filter" links to one shared handler, sets up both list views, and adds five
    ''' context-menu actions to the results list. Populating is held True while filling and is reset
    ''' in Finally together with Modified = False, so the form starts with no pending search.
    ''' </summary>
    Private Sub InitializeForm()

        Dim lobjQuery As BridaLin.ILookups
        Dim ldt As DataTable
        Dim ldr As DataRow

        Try

            MyBase.TFInitializeForm()

            Populating = True

            '************************************************************************************************
            '* Load Load Statuses
            '************************************************************************************************
            lobjQuery = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
            ' Load statuses come from the ILookups service and use only the request settings. The
            ' equipment and load types further down are also keyed by the user's company and
            ' subscriber.
            ldt = lobjQuery.GetLoadStatuses(pRequestSettings).Tables(0)
            With cboLoadStatus
                .Items.Clear()
                ' Each combo gets a blank first item with ID 0. Search only treats SelectedIndex >
                ' 0 as a value, so leaving this item selected means no filter on that field.
                .Items.Add(New ComboItem("", 0, ""))
                For Each ldr In ldt.Rows
                    ' Each combo item carries the description as its text and the row's integer
                    ' ID. Search sends that ID as a number filter.
                    .Items.Add(New ComboItem(CStr(ldr.Item("LoadStatusDescription")), CInt(ldr.Item("LoadStatusID"))))
                Next
            End With
            '************************************************************************************************

            '************************************************************************************************
            '* Load Equipment Types
            '************************************************************************************************
            ldt = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboEquipmentType
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))
                For Each ldr In ldt.Rows
                    ' Equipment types use the same blank-first pattern. UpdateUI enables this
                    ' combo only when the subscriber scope option is checked.
                    .Items.Add(New ComboItem(CStr(ldr.Item("EquipmentTypeDescription")), CInt(ldr.Item("EquipmentTypeID"))))
                Next
            End With
            '************************************************************************************************

            '************************************************************************************************
            '* Load Load Types
            '************************************************************************************************
            ldt = lobjQuery.GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboLoadType
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))
                For Each ldr In ldt.Rows
                    ' Load types reuse the ILookups object obtained for load statuses.
                    .Items.Add(New ComboItem(CStr(ldr.Item("LoadTypeDescription")), CInt(ldr.Item("LoadTypeID"))))
                Next
            End With
            '************************************************************************************************

            AddHandler lnkAddGeneralFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddBillToFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddShipperFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddConsigneeFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddCarrierFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddStopFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderItemFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddCostsFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddChargesFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked

            ' Sets up empty column layouts for both lists before any search has run.
            SetupColumnHeaders("tflvwLoads")
            SetupColumnHeaders("tflvwFilters")

            ' The menu items are kept in fields so that UpdateUI can show or hide them based on
            ' the selection. Each one is bound to its handler through AddressOf.
            mmnuTFTrack = tflvwLoads.ContextMenu.MenuItems.Add("TFTrack™", AddressOf TrackLoad)
            mmnuPrintDeliveryNotification = tflvwLoads.ContextMenu.MenuItems.Add("Print Delivery Notification", AddressOf PrintDeliveryNotification)
            mmnuCreateLoadGroup = tflvwLoads.ContextMenu.MenuItems.Add("Create Load Group", AddressOf CreateLoadGroup)
            mmnuAddToLoadGroup = tflvwLoads.ContextMenu.MenuItems.Add("Add To Load Group", AddressOf AddToLoadGroup)
            mmnuCopyPRONumber = tflvwLoads.ContextMenu.MenuItems.Add("Copy PRO #", AddressOf CopyPRONumber)

            ' Multiple selection lets the load-group, copy and drag actions work on several loads
            ' at once. Tracking and delivery printing use only the first selected item.
            tflvwLoads.MultiSelect = True

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            ' ldt is reused for all three lookups, so only the last table assigned to it is
            ' disposed here.
            If Not ldt Is Nothing Then ldt.Dispose()
            lobjQuery = Nothing
            ldr = Nothing
            Populating = False
            Modified = False
        End Try

    End Sub

    ''' <summary>
    ''' Sets the contact type to "BillTo" before assigning ContactID. The ContactID setter reads
    ''' mstrContactType, so reversing these two lines would fill whichever box the previous type
    ''' named.
    ''' </summary>
    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal intContactID As Integer)
            mstrContactType = "BillTo"
            ContactID = intContactID
        End Set
    End Property

    ''' <summary>
    ''' Lays out the tab control, the three quick-search panels and the two list views whenever the
    ''' form is resized. Width and height are adjusted separately, and each only when the form is at
    ''' least its minimum size in that dimension.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        '************************************************************************
        'Outer positions are set in clsForms Class
        'Called from main MDI form within Arrange Windows routine
        '************************************************************************

        Dim ctlTemp As Control

        ' Any exception during layout is caught and ignored, so a resize never shows an error
        ' message.
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                tabMain.Width = Me.ClientSize.Width - (tabMain.Left * 2)
                ' The quick-search frame is kept inside the filter tab, with a right margin of
                ' twice its left offset.
                fraQuickSearch.Width = tabFilters.Width - (fraQuickSearch.Left * 3)

                ' Panels 1 and 2 each take a third of the frame width minus 18 pixels, and panel 3
                ' takes whatever remains. With a width of 920: (920 - 18) / 3 = 300.67, which is
                ' stored as the integer 301. Panel 3 then gets 902 - 301 - 301 = 300, so the three
                ' widths always add up to 902.
                panQuickSearch1.Width = (fraQuickSearch.Width - 12 - 6) / 3
                panQuickSearch2.Width = panQuickSearch1.Width
                panQuickSearch3.Width = fraQuickSearch.Width - 12 - 6 - panQuickSearch1.Width - panQuickSearch2.Width
                ' Each panel starts 3 pixels after the right edge of the previous one.
                panQuickSearch2.Left = panQuickSearch1.Left + panQuickSearch1.Width + 3
                panQuickSearch3.Left = panQuickSearch2.Left + panQuickSearch2.Width + 3
                ' The search-scope frame is right-aligned inside panel 3, 5 pixels from its edge.
                fraSearchIn.Left = panQuickSearch3.Width - 5 - fraSearchIn.Width

                ' Only text boxes and combos are stretched, each to end 5 pixels before its
                ' panel's right edge. Labels and other controls keep their width.
                For Each ctlTemp In panQuickSearch1.Controls
                    If TypeOf (ctlTemp) Is TextBox Or TypeOf (ctlTemp) Is ComboBox Then
                        ctlTemp.Width = panQuickSearch1.Width - 5 - ctlTemp.Left
                    End If
                Next

                For Each ctlTemp In panQuickSearch2.Controls
                    If TypeOf (ctlTemp) Is TextBox Or TypeOf (ctlTemp) Is ComboBox Then
                        ctlTemp.Width = panQuickSearch2.Width - 5 - ctlTemp.Left
                    End If
                Next

                For Each ctlTemp In panQuickSearch3.Controls
                    If TypeOf (ctlTemp) Is TextBox Or TypeOf (ctlTemp) Is ComboBox Then
                        ctlTemp.Width = panQuickSearch3.Width - 5 - ctlTemp.Left
                    End If
                Next

                panMoreFilters.Left = fraQuickSearch.Left
                panMoreFilters.Width = fraQuickSearch.Width
                ' The "more filters" label is centred within the panel using its current width.
                ' The clear link is placed just to its right, and only then is the label widened
                ' to the full panel width.
                lblMoreFilters.Left = panMoreFilters.Left + (panMoreFilters.Width / 2) - (lblMoreFilters.Width / 2)
                lnkClearMoreFilters.Left = lblMoreFilters.Left + lblMoreFilters.Width + 2
                lblMoreFilters.Width = panMoreFilters.Width
                ' The filter list fills the rest of the panel to the right of its left offset.
                tflvwFilters.Width = panMoreFilters.Width - tflvwFilters.Left

                tflvwLoads.Width = tabResults.Width - (tflvwLoads.Left * 2)

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The tab control fills the client area below its top edge, leaving an 8-pixel
                ' margin at the bottom.
                tabMain.Height = Me.ClientSize.Height - tabMain.Top - 8
                panMoreFilters.Height = tabFilters.Height - panMoreFilters.Top - 5
                ' The filter list and the add-filter panel beside it are kept the same height.
                tflvwFilters.Height = panMoreFilters.Height - 1 - tflvwFilters.Top
                panAddFilter.Height = tflvwFilters.Height

                ' The results list fills the results tab below its top edge, leaving a 5-pixel
                ' margin.
                tflvwLoads.Height = tabResults.Height - tflvwLoads.Top - 5
            End If
        Catch exc As Exception

        Finally
            ctlTemp = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the contact with the given ID and writes its ContactCode into the text box chosen
    ''' by mstrContactType. A value of 0 exits at once, but Finally still resets the cursor and runs
    ''' UpdateUI.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim ldt As DataTable
            Dim strCode As String
            Try
                If Value = 0 Then Exit Property
                Cursor.Current = Cursors.WaitCursor
                ldt = CType(pobjRemotingHelper.GetObject(Type.GetType( _
                        "BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        Value, False).Tables(0)
                ' The code is used only when the lookup returns exactly one row. Zero or several
                ' rows clear the target box to "".
                If ldt.Rows.Count = 1 Then
                    strCode = ldt.Rows(0).Item("ContactCode")
                Else
                    strCode = ""
                End If
                ' "BillTo", "Agent" and "Stop" map to the three code boxes. Any other type,
                ' including an unset one, writes nothing.
                Select Case mstrContactType
                    Case "BillTo" : txtBillToCode.Text = strCode
                    Case "Agent" : txtAgentCode.Text = strCode
                    Case "Stop" : txtStopCode.Text = strCode
                End Select
            Catch exc As Exception
                ShowErrorMsg(exc, False)
            Finally
                Cursor.Current = Cursors.Default
                UpdateUI()
                If Not ldt Is Nothing Then ldt.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Defines the columns of either list view, chosen by name. Any other name does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        '* Columns for the Loads

        If strListview = "tflvwLoads" Then
            With tflvwLoads
                .TFClear()
                ' Each call passes a data column name, a header, a width, an alignment and a
                ' format name such as "TFDateInt", "Decimal(1)" or "TFDateTime", which controls
                ' how the list view shows values. Elsewhere the code uses an item's Tag both as
                ' the key for GetItem and directly as the load ID.
                .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
                .TFAddColumn("LoadStatusDescription", "Status", 100, HorizontalAlignment.Center, "")
                .TFAddColumn("FirstStop", "Origin", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstPickupDateInt", "First Pickup", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("LastStop", "Destination", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("BillableMileage", "Mileage", 100, HorizontalAlignment.Left, "Decimal(1)")
                .TFAddColumn("NumberOfStops", "Stops", 80, HorizontalAlignment.Center, "Integer")
                .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(2)")
                .TFAddColumn("DefaultAgentContactName", "Default Carrier", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstCarrierDriverContact", "First Carrier/Driver", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstBillToContactName", "First Customer", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstPRONumber", "First PRO #", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("FirstOrderNumber", "First Order #", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
            End With

            '* Columns for the filter ListView
        ElseIf strListview = "tflvwFilters" Then
            With tflvwFilters
                .TFClear()
                ' Sorting is turned off because the row index plus one must keep pointing at the
                ' same item in mcolMoreFilters for delete and edit to work.
                .CanSort = False
                .TFAddColumn("Category", 100, HorizontalAlignment.Left)
                .TFAddColumn("Filter", 100, HorizontalAlignment.Left)
                .TFAddColumn("Type", 80, HorizontalAlignment.Left)
                .TFAddColumn("Value", 200, HorizontalAlignment.Left)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Asks the user for a description, sends the load IDs of all selected rows to
    ''' ILoads.CreateLoadGroup, and opens a new load group window for the returned group ID. It does
    ''' nothing if no rows are selected or the description is empty. Cancelling the input box also
    ''' returns "".
    ''' </summary>
    Private Sub CreateLoadGroup(ByVal sender As Object, ByVal e As EventArgs)

        Dim ldr As DataRow
        Dim ldrCell As ListViewItem
        Dim intLoop As Integer
        Dim strDescription As String
        Dim aintLoadIDs() As Integer
        Dim intLoadGroupID As Integer

        Try

            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            strDescription = InputBox("Please enter a description for the load group:", pstrMsgBoxTitle)

            If strDescription = "" Then Exit Sub

            ' The array is sized to the selection count and filled in selection order. Each ID is
            ' read from the row's DataRow, not from the list text.
            ReDim aintLoadIDs(tflvwLoads.SelectedItems.Count - 1)

            intLoop = 0
            For Each ldrCell In tflvwLoads.SelectedItems
                ldr = tflvwLoads.GetItem(CStr(ldrCell.Tag))
                aintLoadIDs(intLoop) = CInt(ldr.Item("LoadID"))
                intLoop = intLoop + 1
            Next

            intLoadGroupID = CType(pobjRemotingHelper.GetObject(Type.GetType( _
                                "BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                                    CreateLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                        strDescription, aintLoadIDs, pobjUser.UserName)

            ' The new window is an MDI child of the main form and is given the new group's ID
            ' before it is shown.
            Dim lfrm As New frmLoadGroup

            lfrm.MdiParent = pfrmMDIMain
            lfrm.LoadGroupID = intLoadGroupID
            lfrm.Show()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            ldr = Nothing
            ldrCell = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick an existing load group through a modal search dialog, adds the selected
    ''' loads to it, and then shows that group. If a window for the group is already open it is
    ''' reused, otherwise a new one is created.
    ''' </summary>
    Private Sub AddToLoadGroup(ByVal sender As Object, ByVal e As EventArgs)

        Dim ldr As DataRow
        Dim ldrCell As ListViewItem
        Dim lfrm As frmLoadGroup
        Dim lfrmOpen As Form
        Dim intLoop As Integer
        Dim aintLoadIDs() As Integer
        Dim bFormAlreadyOpen As Boolean

        Try

            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            ' Cleared first, so a group chosen in an earlier call can't be used if this dialog
            ' closes without a choice.
            mintLoadGroupID = 0

            With New frmLoadGroupSearch
                .ReturnForm = Me
                .ShowDialog(pfrmMDIMain)
            End With

            ' Zero after the dialog means nothing was picked, so the method ends without calling
            ' the server.
            If mintLoadGroupID = 0 Then Exit Sub

            ReDim aintLoadIDs(tflvwLoads.SelectedItems.Count - 1)

            intLoop = 0
            For Each ldrCell In tflvwLoads.SelectedItems
                ldr = tflvwLoads.GetItem(CStr(ldrCell.Tag))
                aintLoadIDs(intLoop) = CInt(ldr.Item("LoadID"))
                intLoop = intLoop + 1
            Next

            ' The call passes the group ID, the load IDs, the fixed note "Added to Group" and the
            ' user name. A False return is turned into an exception so the Catch shows it like any
            ' other error.
            If Not CType(pobjRemotingHelper.GetObject(Type.GetType( _
                                "BridaLin.ILoads,BridaLin")), BridaLin.ILoads). _
                                    AddLoadsToLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                        mintLoadGroupID, aintLoadIDs, "Added to Group", True, "", pobjUser.UserName) Then
                Throw New Exception("Add to load group failed for an undetermined reason.")
            End If

            ' Open windows are matched first by the form name "frmLoadGroup" and then by
            ' LoadGroupID. The loop stops at the first window showing this group.
            bFormAlreadyOpen = False
            For Each lfrmOpen In Forms
                If lfrmOpen.Name = "frmLoadGroup" Then
                    lfrm = CType(lfrmOpen, frmLoadGroup)
                    If lfrm.LoadGroupID = mintLoadGroupID Then
                        bFormAlreadyOpen = True
                        Exit For
                    End If
                End If
            Next

            ' A new window is created only if no match was found. Either way the ID is set again,
            ' and the window is shown and focused.
            If Not bFormAlreadyOpen Then
                lfrm = New frmLoadGroup
                lfrm.MdiParent = pfrmMDIMain
            End If
            lfrm.LoadGroupID = mintLoadGroupID
            lfrm.Show()
            lfrm.Focus()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            lfrm = Nothing
            ldr = Nothing
            ldrCell = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Copies the first PRO number of the first selected load to the clipboard. The value is
    ''' trimmed, and a blank value is reported as an error.
    ''' </summary>
    Private Sub CopyPRONumber(ByVal sender As Object, ByVal e As EventArgs)

        Dim ldr As DataRow
        Dim strPRONumber As String

        Try

            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            ' Only SelectedItems(0) is used, even though the menu item is shown for any non-empty
            ' selection.
            ldr = tflvwLoads.GetItem(CStr(tflvwLoads.SelectedItems(0).Tag))

            strPRONumber = ldr("FirstPRONumber").ToString.Trim

            If strPRONumber = "" Then Throw New Exception("PRO # is blank")

            Clipboard.SetText(strPRONumber)
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the tracking dialog for the first selected load, using its Tag as the load ID. The
    ''' dialog is modal and is disposed in Finally after it closes.
    ''' </summary>
    Private Sub TrackLoad(ByVal sender As Object, ByVal e As EventArgs)
        Dim lfrm As frmTrackLoad
        Dim intLoadID As Integer
        Try
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub
            intLoadID = CType(tflvwLoads.SelectedItems.Item(0).Tag, Integer)
            lfrm = New frmTrackLoad
            lfrm.LoadID = intLoadID
            lfrm.ReturnForm = Me
            lfrm.ShowDialog()
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not lfrm Is Nothing Then lfrm.Dispose()
            lfrm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Prints one delivery notification per delivered order contact of the first selected load. The
    ''' "DeliveryConfirmation" report definition is fetched once, and its first row supplies the
    ''' file, path, type, title and key. The loop stops at the first print that returns False.
    ''' </summary>
    Private Sub PrintDeliveryNotification(ByVal sender As Object, ByVal e As EventArgs)

        Dim intLoadID As Integer
        Dim lintOrderContactID As Integer
        Dim ldtOrderContacts As DataTable
        Dim larrParams As New Collection
        Dim bFirstPage As Boolean = True
        Dim bPrinted As Boolean = False
        Dim ldsReport As DataSet

        Try

            Cursor.Current = Cursors.WaitCursor

            ' Exiting here still runs Finally, which resets the cursor and calls UpdateUI because
            ' nothing was printed.
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = CType(tflvwLoads.SelectedItems.Item(0).Tag, Integer)

            ldsReport = CType(pobjRemotingHelper.GetObject(Type.GetType( _
                        "BridaLin.IReports,BridaLin")), BridaLin.IReports).GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        "DeliveryConfirmation", pobjUser.UserName)
            ' A missing report definition or an empty contact list is raised as an exception so
            ' the Catch shows a message.
            If ldsReport.Tables(0).Rows.Count = 0 Then
                Throw New Exception("Could not find report information for Delivery Notification.")
            End If

            ldtOrderContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).GetDeliveredLoadOrderContacts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadID, 0).Tables(0)
            If ldtOrderContacts.Rows.Count > 0 Then
                For Each ldr As DataRow In ldtOrderContacts.Rows

                    lintOrderContactID = CInt(ldr.Item("OrderContactID"))

                    ' Each print gets four parameters, all typed "Number": company, subscriber,
                    ' load and order contact.
                    larrParams.Add(New BridaLin.clsReportParameter("@CompanyID", pobjUser.CompanyID, "Number"))
                    larrParams.Add(New BridaLin.clsReportParameter("@SubscriberID", pobjUser.SubscriberID, "Number"))
                    larrParams.Add(New BridaLin.clsReportParameter("@LoadID", intLoadID.ToString, "Number"))
                    larrParams.Add(New BridaLin.clsReportParameter("@OrderContactID", lintOrderContactID.ToString, "Number"))

                    With ldsReport.Tables(0).Rows(0)
                        If pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), Nz(.Item("ReportType")), _
                                                    Nz(.Item("ReportTitle")), larrParams, bFirstPage, Nz(.Item("ReportKey")), Nothing, False, "", "") Then
                            bPrinted = True
                        Else
                            Exit For
                        End If
                    End With

                    ' The collection is emptied before the next contact's parameters are added.
                    ' The loop bound is read once, so with 4 parameters Remove(1) runs four times
                    ' and leaves the collection empty.
                    For lintLoop As Integer = 1 To larrParams.Count
                        larrParams.Remove(1)
                    Next
                Next
            Else
                Throw New Exception("No order contacts with a valid POD were returned.")
            End If

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not ldtOrderContacts Is Nothing Then ldtOrderContacts.Dispose()
            larrParams = Nothing
            ' UpdateUI runs in Finally only when nothing was printed.
            If Not bPrinted Then UpdateUI()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all three "get code" links. The clicked link's name sets both this form's
    ''' contact type and the search form's contact type. The Stop link searches "Customer" contacts
    ''' but keeps "Stop" locally, so the code lands in txtStopCode.
    ''' </summary>
    Private Sub lnkGetContactCode_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetStopCode.LinkClicked, lnkGetBillToCode.LinkClicked, lnkGetAgentCode.LinkClicked

        '************************************************************************************************
        '* Execute the appropriate Contact Code search
        '************************************************************************************************

        Dim lfrm As frmContactSearch

        Try

            lfrm = New frmContactSearch

            Select Case CType(sender, LinkLabel).Name
                Case "lnkGetAgentCode" : mstrContactType = "Agent" : lfrm.ContactType = "Agent"
                Case "lnkGetBillToCode" : mstrContactType = "BillTo" : lfrm.ContactType = "BillTo"
                Case "lnkGetStopCode" : mstrContactType = "Stop" : lfrm.ContactType = "Customer"
            End Select

            ' The search form gets this form as its ReturnForm and is shown modally over the main
            ' window. It is disposed in Finally.
            lfrm.ReturnForm = Me
            lfrm.ShowDialog(pfrmMDIMain)

        Catch exc As System.Exception
            ShowErrorMsg(exc, False)
        Finally
            lfrm.Dispose()
        End Try

    End Sub

    Private Sub tflvwLoads_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoads.ItemActivate
        OpenLoad()
    End Sub

    ''' <summary>
    ''' Opens the single selected load. Standalone, it creates a load window. When this form has a
    ''' ReturnForm, it instead passes the load ID back and closes as a picker dialog. Nothing
    ''' happens unless exactly one row is selected.
    ''' </summary>
    Private Sub OpenLoad()

        Dim llngLoadID As Integer
        Dim lfrm As frmLoad
        Dim bFormDisposed As Boolean

        Try

            bFormDisposed = False

            If tflvwLoads.SelectedItems.Count <> 1 Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            llngLoadID = CInt(tflvwLoads.SelectedItems(0).Tag)

            If ReturnForm Is Nothing Then
                lfrm = New frmLoad
                lfrm.MdiParent = pfrmMDIMain
                lfrm.LoadID = llngLoadID
                ' The window is shown only if its LoadID reads back as the ID that was set.
                ' Otherwise it is disposed without being shown.
                If lfrm.LoadID = llngLoadID Then
                    lfrm.Show()
                Else
                    lfrm.Dispose()
                End If
            Else
                ' In picker mode the ID goes to the caller, and setting DialogResult to OK closes
                ' this form when it was shown modally.
                ReturnForm.LoadID = llngLoadID
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch exc As System.Exception
            ' After an error, the flag makes Finally dispose any load window that was created.
            bFormDisposed = True
            ShowErrorMsg(exc, False)
        Finally
            If bFormDisposed Then
                If Not lfrm Is Nothing Then lfrm.Dispose()
            End If
            lfrm = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Callback for the asynchronous GetFilteredLoads call, run when the background call finishes.
    ''' It always ends the call through the delegate. It stores the result and raises the completion
    ''' flag only when the call's state object is the current search token, so a late reply from an
    ''' earlier search is ignored.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As System.IAsyncResult)

        Dim ldelDelegate As clsAsyncBOCalls.GetFilteredLoadsDelegate

        Try
            ldelDelegate = CType(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate(), clsAsyncBOCalls.GetFilteredLoadsDelegate)
            ' EndInvoke returns the DataSet, or rethrows any exception from the background call
            ' into the Catch below.
            Dim objDS As DataSet = ldelDelegate.EndInvoke(ar)
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            mobjDSSearch = objDS
        Catch exc As Exception
            ' Errors from earlier searches are dropped silently. Only the current search reports
            ' its error.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            ShowErrorMsg(exc, False)
        Finally
            ' Setting the flag in Finally ends Search's waiting loop after both success and
            ' failure.
            If ar.AsyncState Is mobjSearchToken Then mbSearchComplete = True
        End Try

    End Sub

    ''' <summary>
    ''' Builds the filter set, creates a filter session on the server, fetches the matching loads in
    ''' the background while a progress window stays responsive, and then fills the results list and
    ''' the form title. Both the results-tab switch and F5 call it.
    ''' </summary>
    Public Sub Search()

        Dim larrFilter() As String
        Dim aintTemp() As String
        Dim lctlTemp As Control
        Dim lpnl As Panel
        Dim lcolFilters As New Collection
        Dim larrValues() As Object
        Dim lbHasValue As Boolean
        Dim lclrFilter As clsQueryFilter
        Dim lfdtType As clsQueryFilter.FilterDataType
        Dim intX As Integer
        Dim lobjFilterSessions As BridaLin.IFilterSessions
        Dim llngSessionID As Long
        Dim lintMaxResults As Integer
        Dim ladAsyncCallBack As AsyncCallback
        Dim lfrmSearchProgress As New frmSearchProgress
        Dim lintDateDiff As Integer
        Dim ldelGetFilteredLoads As clsAsyncBOCalls.GetFilteredLoadsDelegate

        Try

            Cursor.Current = Cursors.WaitCursor

            '  determine UTC date difference in hours again in case query was changed
            lintDateDiff = BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour)

            '  Layout filters to an XML array
            Do
                ' Visits panQuickSearch1, then panQuickSearch2, then panQuickSearch3. The loop
                ' condition stops after the third panel.
                If lpnl Is Nothing Then
                    lpnl = panQuickSearch1
                ElseIf lpnl.Name = "panQuickSearch1" Then
                    lpnl = panQuickSearch2
                Else
                    lpnl = panQuickSearch3
                End If

                For Each lctlTemp In lpnl.Controls
                    ' Only enabled controls with a non-empty Tag take part. The Tag holds
                    ' "category\column\operator", so a Tag of "Cat\Col\=" gives category Cat,
                    ' column Col and operator "=".
                    If lctlTemp.Enabled And lctlTemp.Tag <> "" Then
                        lbHasValue = False
                        ' ReDim creates a new one-element value array for each control, so each
                        ' filter is given its own array.
                        ReDim larrValues(0)

                        ' The data type depends on the control. Decimal controls with any text
                        ' become numbers. Date controls with a valid date send their integer date
                        ' value. Text boxes become text when not blank, and the untrimmed text is
                        ' kept. Combos count only when an item past the blank first one is chosen.
                        If TypeOf (lctlTemp) Is ctlTFDecimal Then
                            If CType(lctlTemp, ctlTFDecimal).Text <> "" Then
                                lbHasValue = True
                                lfdtType = clsQueryFilter.FilterDataType.fdtNumber
                                larrValues(0) = CType(lctlTemp, ctlTFDecimal).Value
                            End If
                        ElseIf TypeOf (lctlTemp) Is ctlTFDate Then
                            If IsDate(CType(lctlTemp, ctlTFDate).Value) Then
                                lbHasValue = True
                                lfdtType = clsQueryFilter.FilterDataType.fdtDate
                                larrValues(0) = CType(lctlTemp, ctlTFDate).IntValue
                            End If
                        ElseIf TypeOf (lctlTemp) Is TextBox Then
                            If Trim(lctlTemp.Text) <> "" Then
                                lbHasValue = True
                                lfdtType = clsQueryFilter.FilterDataType.fdtText
                                larrValues(0) = lctlTemp.Text
                            End If
                        ElseIf TypeOf (lctlTemp) Is ComboBox Then
                            If CType(lctlTemp, ComboBox).SelectedIndex > 0 Then
                                lbHasValue = True
                                ' A ComboItem sends its numeric ID. Any other item sends its text.
                                If TypeOf (CType(lctlTemp, ComboBox).SelectedItem) Is ComboItem Then
                                    lfdtType = clsQueryFilter.FilterDataType.fdtNumber
                                    larrValues(0) = CType(CType(lctlTemp, ComboBox).SelectedItem, ComboItem).ID
                                Else
                                    lfdtType = clsQueryFilter.FilterDataType.fdtText
                                    larrValues(0) = CType(lctlTemp, ComboBox).SelectedItem.ToString()
                                End If
                            End If
                        End If

                        If lbHasValue Then
                            '  Turn tag name into a filter
                            aintTemp = Split(lctlTemp.Tag, "\")
                            ' A new filter is appended and then read back as the last item to fill
                            ' its fields.
                            lcolFilters.Add(New clsQueryFilter)
                            lclrFilter = CType(lcolFilters.Item(lcolFilters.Count), clsQueryFilter)
                            lclrFilter.QueryFilterCategory = aintTemp(0)
                            lclrFilter.ColumnName = aintTemp(1)
                            lclrFilter.Operator = aintTemp(2)
                            lclrFilter.Value = larrValues
                            lclrFilter.ColumnDataType = lfdtType
                        End If
                    End If
                Next
            Loop While lpnl.Name <> "panQuickSearch3"

            ' The extra filters from the list follow the quick-search filters, and the same
            ' objects are passed.
            For intX = 1 To mcolMoreFilters.Count
                lcolFilters.Add(mcolMoreFilters.Item(intX))
            Next

            '***********Add filter for subscriber loads only **********
            lcolFilters.Add(New clsQueryFilter)
            ' Every search is limited to loads where IsSubscriberLoad = 1.
            lclrFilter = CType(lcolFilters.Item(lcolFilters.Count), clsQueryFilter)
            With lclrFilter
                ReDim larrValues(0)
                .QueryFilterCategory = "Load"
                .ColumnName = "IsSubscriberLoad"
                .Operator = "="
                larrValues(0) = 1
                .Value = larrValues
                .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
            End With

            '*********** Add filter for status other than canceled or unless user is searching for a specific load id which can be canceled
            If cboLoadStatus.Text <> "Canceled" And chkIncludeCanceledLoads.Checked = False And tfdecLoadID.Value = 0 Then
                ' This status filter is added only when the status combo text is not "Canceled",
                ' the include box is unchecked, and the load ID field is zero. Any one of those
                ' three turns it off. The value is given as the string "5" but typed as a number.
                lcolFilters.Add(New clsQueryFilter)
                lclrFilter = CType(lcolFilters.Item(lcolFilters.Count), clsQueryFilter)
                With lclrFilter
                    ReDim larrValues(0)
                    .QueryFilterCategory = "Load"
                    .ColumnName = "LoadStatusID"
                    .Operator = "<>"
                    larrValues(0) = "5"
                    .Value = larrValues
                    .ColumnDataType = clsQueryFilter.FilterDataType.fdtNumber
                End With
            End If

            '  Base filters for total query
            ReDim larrFilter(lcolFilters.Count - 1)
            ' Each filter is turned into an XML string, filling a zero-based array in collection
            ' order.
            For intX = 1 To lcolFilters.Count
                larrFilter(intX - 1) = CType(lcolFilters.Item(intX), clsQueryFilter).GetXML
            Next

            lobjFilterSessions = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions)
            ' Company scope passes 0 as the subscriber ID, and subscriber scope passes the user's
            ' subscriber. Both pass the UTC offset in hours, which is measured again at the start
            ' of each search.
            If optSearchInCompany.Checked Then
                llngSessionID = lobjFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, 0, 0, "Load", larrFilter, pobjUser.UserName, lintDateDiff)
            Else
                llngSessionID = lobjFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, _
                            "Load", larrFilter, pobjUser.UserName, lintDateDiff)
            End If

            '***************************************************************************************************************
            '* Fire off the search
            '***************************************************************************************************************
            If Not mobjDSSearch Is Nothing Then mobjDSSearch.Dispose()
            ' The old result is disposed and cleared. A new token object means no reply from an
            ' earlier search can match it.
            mobjDSSearch = Nothing
            mbSearchComplete = False
            mobjSearchToken = New Object
            ' The fetch runs through a delegate on a new clsAsyncBOCalls instance. BeginInvoke
            ' runs it in the background with SearchComplete as the callback and the token as its
            ' state.
            ldelGetFilteredLoads = New clsAsyncBOCalls.GetFilteredLoadsDelegate(AddressOf New clsAsyncBOCalls().GetFilteredLoads)
            ladAsyncCallBack = New System.AsyncCallback(AddressOf SearchComplete)
            ldelGetFilteredLoads.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, llngSessionID, ladAsyncCallBack, mobjSearchToken)

            ' The progress window is an MDI child. DoEvents keeps the UI working while the loop
            ' waits for the completion flag or for the user to cancel.
            With lfrmSearchProgress
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus()
                .StartProgressBar()

                Do
                    Application.DoEvents()
                Loop While mbSearchComplete = False AndAlso .Canceled = False

                .Close()
            End With

            ' After a cancel or a failed search, the method returns before the results list is
            ' touched.
            If Not mbSearchComplete OrElse mobjDSSearch Is Nothing Then Exit Sub

            lintMaxResults = 0
            Try
                ' The "MaxResults" table is optional. A missing table, an empty table or a null
                ' value leaves the limit at 0.
                lintMaxResults = CInt(Nz(mobjDSSearch.Tables("MaxResults").Rows(0).Item("MaxResults"), 0))
            Catch
            End Try

            With tflvwLoads
                SetupColumnHeaders("tflvwLoads")
                ' The first table fills the list, keyed by LoadID, under freshly rebuilt columns.
                .SetDataTable(mobjDSSearch.Tables(0), "LoadID")
            End With

            ' For example, 1 row with a limit of 500 gives "Search Loads (1 load found, 500 max)",
            ' and 3 rows with no limit give "Search Loads (3 loads found)".
            Me.Text = "Search Loads (" & mobjDSSearch.Tables(0).Rows.Count & _
                        IIf(mobjDSSearch.Tables(0).Rows.Count = 1, " load", " loads") & _
                        " found"
            If lintMaxResults = 0 Then
                Me.Text = Me.Text & ")"
            Else
                Me.Text = Me.Text & ", " & lintMaxResults & " max)"
            End If

            With tflvwLoads
                ' The first row is selected and focused. Modified is cleared so that returning to
                ' this tab doesn't search again until a filter changes.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    tflvwLoads.Focus()
                    Modified = False
                End If
            End With

        Catch exc As System.Exception
            ShowErrorMsg(exc, False)
        Finally
            lctlTemp = Nothing
            lpnl = Nothing
            lcolFilters = Nothing
            larrValues = Nothing
            lobjFilterSessions = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Moving to the filter tab clears Modified. Moving to the results tab runs Search only if
    ''' something changed since the last search. Both cases then re-run the layout and refresh the
    ''' menus.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        If tabMain.SelectedIndex = TAB_FILTERS Then
            '  User clicked over to the Filters tab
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
    ''' Modified is cleared before the base closing logic runs, so the base class sees the form as
    ''' unmodified.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Clears every field in the quick-search frame but keeps the scope choice. The checked option
    ''' is read before ClearFields and re-applied afterwards.
    ''' </summary>
    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Dim bSearchInCompany As Boolean

        '************************************************************************
        'Remember if searching entire company checked
        '************************************************************************
        bSearchInCompany = optSearchInCompany.Checked

        '************************************************************************
        ' Clear all the fields on the search form
        '************************************************************************
        MyBase.ClearFields(fraQuickSearch)

        '************************************************************************
        ' Put back search in company if was checked before
        '************************************************************************
        If bSearchInCompany Then
            optSearchInCompany.Checked = True
        Else
            optSearchInSubscriber.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Empties mcolMoreFilters by removing item 1 once for each item present at the start. Modified
    ''' is set so the next visit to the results tab searches again.
    ''' </summary>
    Private Sub lnkClearMoreFilters_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearMoreFilters.LinkClicked

        '************************************************************************
        'Clear the filters
        '************************************************************************
        Dim intCount As Integer
        With mcolMoreFilters
            For intCount = 1 To .Count
                .Remove(1)
            Next
        End With

        '************************************************************************
        'Repopulate the list
        '************************************************************************
        Modified = True
        PopulateFilterList()

    End Sub

    ''' <summary>
    ''' Enter is always marked handled. On the filter tab it switches to the results tab, and the
    ''' tab-change handler searches there only if Modified is set.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            If tabMain.SelectedIndex = TAB_FILTERS Then
                tabMain.SelectedIndex = TAB_RESULTS
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for the ten add-filter links. It starts a "Load" filter whose group name is
    ''' the clicked link's text, and adds it to mcolMoreFilters only if the filter dialog returns
    ''' OK.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        Dim lfrmFilter As frmQueryFilter
        Dim lclrFilter As clsQueryFilter
        '************************************************************************************************
        '* Display the query search filter form
        '************************************************************************************************
        Try
            lfrmFilter = New frmQueryFilter
            lclrFilter = New clsQueryFilter

            lclrFilter.QueryFilterContext = "Load"
            ' sender is typed Object, so .text is resolved late by name at run time.
            lclrFilter.QueryFilterGroupName = sender.text

            lfrmFilter.ReturnForm = Me
            lfrmFilter.SetQueryFilter(lclrFilter)
            If lfrmFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modified = True
                mcolMoreFilters.Add(lclrFilter)
                Call PopulateFilterList()
            End If
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not lfrmFilter Is Nothing Then lfrmFilter.Dispose()
            lclrFilter = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Delete removes the selected filter. The row index plus one is its position in
    ''' mcolMoreFilters, which holds because sorting is off and the list is rebuilt in collection
    ''' order.
    ''' </summary>
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFilters.KeyUp
        '************************************************************************************************
        '* Remove filter when Delete key pressed
        '************************************************************************************************
        If Not e.KeyCode = Keys.Delete Then Exit Sub
        If tflvwFilters.SelectedItems.Count = 1 Then
            mcolMoreFilters.Remove(tflvwFilters.SelectedItems(0).Index + 1)
            Modified = True
            PopulateFilterList()
        End If
    End Sub

    ''' <summary>
    ''' Edits a filter through a copy. The selected filter's fields go into a new object, the dialog
    ''' edits that object, and the fields are written back only on OK, so Cancel leaves the original
    ''' filter unchanged.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate

        Dim lfrmFilter As frmQueryFilter
        Dim lclrFilter As clsQueryFilter

        '************************************************************************************************
        '* Display the query search filter form
        '************************************************************************************************
        Try
            lclrFilter = New clsQueryFilter

            ' The selected row's index plus one finds the filter in mcolMoreFilters. The same
            ' lookup is used again when writing back.
            With CType(mcolMoreFilters.Item(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                lclrFilter.ColumnDataType = .ColumnDataType
                lclrFilter.ColumnDescription = .ColumnDescription
                lclrFilter.ColumnLookupQuery = .ColumnLookupQuery
                lclrFilter.ColumnName = .ColumnName
                lclrFilter.Operator = .Operator
                lclrFilter.OperatorDescription = .OperatorDescription
                lclrFilter.QueryFilterCategory = .QueryFilterCategory
                lclrFilter.QueryFilterContext = .QueryFilterContext
                lclrFilter.QueryFilterDescription = .QueryFilterDescription
                lclrFilter.QueryFilterGroupName = .QueryFilterGroupName
                lclrFilter.Value = .Value
            End With

            lfrmFilter = New frmQueryFilter
            lfrmFilter.ReturnForm = Me
            lfrmFilter.SetQueryFilter(lclrFilter)
            If lfrmFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                With CType(mcolMoreFilters.Item(tflvwFilters.SelectedItems(0).Index + 1), clsQueryFilter)
                    .ColumnDataType = lclrFilter.ColumnDataType
                    .ColumnDescription = lclrFilter.ColumnDescription
                    .ColumnLookupQuery = lclrFilter.ColumnLookupQuery
                    .ColumnName = lclrFilter.ColumnName
                    .Operator = lclrFilter.Operator
                    .OperatorDescription = lclrFilter.OperatorDescription
                    .QueryFilterCategory = lclrFilter.QueryFilterCategory
                    .QueryFilterContext = lclrFilter.QueryFilterContext
                    .QueryFilterDescription = lclrFilter.QueryFilterDescription
                    .QueryFilterGroupName = lclrFilter.QueryFilterGroupName
                    .Value = lclrFilter.Value
                End With
                Modified = True
                Call PopulateFilterList()
            End If
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            lclrFilter = Nothing
            If Not lfrmFilter Is Nothing Then lfrmFilter.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Adjusts menus and controls to the current selection. Tracking needs exactly one row, and
    ''' delivery printing also needs the Delivered status. The group actions and Copy PRO need at
    ''' least one row. For example, with two rows selected the status is taken as 0, so both
    ''' single-row items are hidden.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim lintLoadStatusID As Integer

        Try

            If tflvwLoads.SelectedItems.Count = 1 Then
                ' The status comes from the selected row's DataRow, found by its Tag key.
                lintLoadStatusID = CType(tflvwLoads.GetItem(CType(tflvwLoads.SelectedItems(0).Tag, String)).Item("LoadStatusID"), Integer)
            Else
                lintLoadStatusID = 0
            End If

            ' The equipment type filter is available only when searching within the subscriber.
            cboEquipmentType.Enabled = optSearchInSubscriber.Checked

            ' Each menu field is checked for Nothing before use, because UpdateUI can run before
            ' InitializeForm has created the items, for example from the ContactID setter.
            If Not mmnuPrintDeliveryNotification Is Nothing Then mmnuPrintDeliveryNotification.Visible = (tflvwLoads.SelectedItems.Count = 1 And lintLoadStatusID = clsTFEnums.LoadStatusID.Delivered)
            If Not mmnuTFTrack Is Nothing Then mmnuTFTrack.Visible = (tflvwLoads.SelectedItems.Count = 1)
            If Not mmnuCreateLoadGroup Is Nothing Then mmnuCreateLoadGroup.Visible = (tflvwLoads.SelectedItems.Count > 0)
            If Not mmnuAddToLoadGroup Is Nothing Then mmnuAddToLoadGroup.Visible = (tflvwLoads.SelectedItems.Count > 0)
            If Not mmnuCopyPRONumber Is Nothing Then mmnuCopyPRONumber.Visible = (tflvwLoads.SelectedItems.Count > 0)

            MyBase.UpdateUI()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' On the first activation only, focus goes to the load ID field.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        '***************************************************************************************************************
        '* Add this code to form activated because when a form is loaded modaly using .ShowModal,
        '* the focus is not set there correctly
        '***************************************************************************************************************
        If Not mbActivated Then
            mbActivated = True
            Me.tfdecLoadID.Focus()
        End If
        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' F5 on the filter tab sets Modified and switches tabs, so the tab-change handler runs the
    ''' search. On the results tab F5 searches directly.
    ''' </summary>
    Private Sub frmLoadSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            If tabMain.SelectedIndex = TAB_FILTERS Then
                Modified = True
                tabMain.SelectedIndex = TAB_RESULTS
            Else
                Search()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a copy drag carrying the IDs of all selected loads, read from their Tags, as an
    ''' Integer array under the custom format name "LoadDragDropFormat". A drop target must ask for
    ''' that exact name to read the IDs.
    ''' </summary>
    Private Sub tflvwLoads_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tflvwLoads.ItemDrag
        Dim adoData As DataObject
        Dim lrowItem As ListViewItem
        Dim aintLoadIDs() As Integer
        Dim intCount As Integer

        Try
            ReDim aintLoadIDs(tflvwLoads.SelectedItems.Count - 1)

            intCount = 0
            For Each lrowItem In tflvwLoads.SelectedItems
                aintLoadIDs(intCount) = CType(lrowItem.Tag, Integer)
                intCount = intCount + 1
            Next

            adoData = New DataObject("LoadDragDropFormat", aintLoadIDs)

            tflvwLoads.DoDragDrop(adoData, DragDropEffects.Copy)
        Catch exc As Exception
            ShowErrorMsg(exc, False)
        End Try

    End Sub

End Class
