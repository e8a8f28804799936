' Lets a user build a claim search from quick-search controls on three panels plus a list of extra
' query filters, runs it through remote services and shows the rows in a results list. Search
' turns each enabled, tagged, non-empty control into a clsQueryFilter, appends the filters in
' mcolMoreFilters, sends their XML to ApplyFilters and starts GetFilteredClaims asynchronously. It
' then pumps messages behind a progress dialog until SearchComplete sets the completion flag or
' the user cancels. mobjSearchToken ties each callback to the latest search, so results from an
' older search are dropped. Opening a result either shows a claim window or hands the claim ID
' back to ReturnForm. Option Compare Text makes the string comparisons here, including the Select
' Case tests on names and contact types, case-insensitive.
Option Compare Text

Imports System.Runtime.Remoting.Messaging

Public Class frmClaimSearch
    Inherits PRILAVEX.frmTFBase

    'Search Results Tabs
    Private Const TAB_FILTERS As Integer = 0
    Private Const TAB_RESULTS As Integer = 1

    ''' <summary>
    ''' Set by lnkGetContactCode_Click before the contact search dialog opens; the ContactID setter
    ''' reads it to choose which code box receives the looked-up contact code.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' One-based Collection of clsQueryFilter. PopulateFilterList adds rows in collection order, so
    ''' list row Index i matches item i + 1, which the delete and edit handlers rely on.
    ''' </summary>
    Private mcolMoreFilters As New Collection
    ''' <summary>
    ''' Stays False until the first activation, so the initial focus is set only once.
    ''' </summary>
    Private mbActivated As Boolean

    ''' <summary>
    ''' Written by SearchComplete on the callback thread and read by Search once its wait loop ends.
    ''' </summary>
    Private mobjDSSearch As DataSet 'results
    ''' <summary>
    ''' Polled by the wait loop in Search and set True by SearchComplete on success or failure,
    ''' which ends the wait.
    ''' </summary>
    Private mbSearchComplete As Boolean
    ''' <summary>
    ''' A new Object for each Search, passed as the async state; SearchComplete compares references
    ''' so that a callback from an earlier search is ignored.
    ''' </summary>
    Private mobjSearchToken As Object

    ''' <summary>
    ''' InitializeForm runs after InitializeComponent because it fills and wires the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Rebuilds the extra-filter list with one row per item in mcolMoreFilters. SetupColumnHeaders
    ''' runs TFClear and re-adds the four columns before any rows are added. Errors are shown and
    ''' not rethrown.
    ''' </summary>
    Private Sub PopulateFilterList()
        Dim objListItem As System.Windows.Forms.ListViewItem = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim strValue As String

        Try

            ' Repainting is suspended while rows are added and resumed after the loop.
            tflvwFilters.BeginUpdate()

            SetupColumnHeaders("tflvwFilters")

            For i = 1 To mcolMoreFilters.Count
                With CType(mcolMoreFilters.Item(i), BridaLin.clsQueryFilter)

                    ' Row cells are group name, "description - column description", operator, and
                    ' the joined values, matching the four columns set up for tflvwFilters.
                    objListItem = tflvwFilters.Items.Add(.QueryFilterGroupName)
                    objListItem.SubItems.Add(.QueryFilterDescription + " - " + .ColumnDescription)
                    objListItem.SubItems.Add(.OperatorDescription)
                    ' Date filters hold integer date values that ConvertIntegerToDate turns into
                    ' dates. A value that converts to Nothing (the default Date) is skipped, and a
                    ' comma goes in only when text already exists, so an empty first value leaves
                    ' no leading comma.
                    If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        strValue = ""
                        ' For Date, comparing with Nothing tests against the default date value,
                        ' so integers that convert to it display nothing.
                        If ConvertIntegerToDate(CInt(.Value(0))) <> Nothing Then
                            strValue = FormatDateTime(ConvertIntegerToDate(CInt(.Value(0))), DateFormat.ShortDate)
                        End If
                        If .Value.Length > 1 Then
                            For j = 1 To .Value.Length - 1
                                If ConvertIntegerToDate(CInt(.Value(j))) <> Nothing Then
                                    If strValue <> "" Then
                                        strValue = strValue + ", "
                                    End If
                                    strValue = strValue + FormatDateTime(ConvertIntegerToDate(CInt(.Value(j))), DateFormat.ShortDate)
                                End If
                            Next j
                        End If
                    Else
                        ' Value(0) is read with no length check, so every filter is expected to
                        ' hold at least one value. A value array of "A" and "B" displays as "A,
                        ' B".
                        strValue = CStr(.Value(0))
                        If .Value.Length > 1 Then
                            For j = 1 To .Value.Length - 1
                                strValue &= ", " & .Value(j)
                            Next j
                        End If
                    End If
                    objListItem.SubItems.Add(strValue)

                End With
            Next i

            tflvwFilters.EndUpdate()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objListItem = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads claim statuses from the remote lookups service into the status combo, routes every
    ''' add-filter link to one handler and sets up both lists' columns. Populating is held True
    ''' during the fill, and both flags are reset in Finally, so even a failed load leaves the form
    ''' unmodified.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objDTClaimStatuses As DataTable = Nothing
        Dim objDRClaimStatus As DataRow
        Dim cboClaimStatus As ComboBox

        Try

            MyBase.TFInitializeForm()

            Populating = True

            objDTClaimStatuses = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetClaimStatuses(pRequestSettings).Tables(0)

            'Init the combo boxes
            cboClaimStatus = Me.cboClaimStatus
            cboClaimStatus.Items.Clear()
            ' The blank first item sits at index 0. Search adds a combo filter only when
            ' SelectedIndex > 0, so this entry means no status filter.
            cboClaimStatus.Items.Add(New ComboItem("", 0, ""))
            For Each objDRClaimStatus In objDTClaimStatuses.Rows
                ' Each item carries ClaimStatusID, which Search sends as a number filter through
                ' ComboItem.ID.
                cboClaimStatus.Items.Add(New ComboItem(CStr(objDRClaimStatus.Item("ClaimStatusDescription")), CInt(objDRClaimStatus.Item("ClaimStatusID"))))
            Next

            cboClaimStatus = Nothing

            ' All nine links share one handler. The clicked link's text becomes the new filter's
            ' group name, which appears in the Category column.
            AddHandler lnkAddGeneralFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddClaimContactFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddShipperFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddConsigneeFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddAgentContactFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddDeliveryAgentContactFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddClaimLineItemFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddClaimLineItemDetailsFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddClaimWorkflowFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked

            SetupColumnHeaders("tflvwClaims")
            SetupColumnHeaders("tflvwFilters")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDTClaimStatuses Is Nothing Then objDTClaimStatuses.Dispose()
            objDRClaimStatus = Nothing

            Populating = False
            Modified = False

        End Try
    End Sub

    ''' <summary>
    ''' Lays out the tabs, the three quick-search panels and both lists to fit the client area.
    ''' Width and height are adjusted only while ResizeFormWidth and ResizeFormHeight are at least
    ''' the minimum size. Layout errors are swallowed by the empty Catch.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim ctlControl As System.Windows.Forms.Control

        Try

            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then

                tabMain.Width = Me.ClientSize.Width - (tabMain.Left * 2)

                fraQuickSearch.Width = tabFilters.Width - (fraQuickSearch.Left * 3)
                ' The frame minus 18 pixels is split in three. The first two panels get the
                ' rounded third and the last gets the remainder. Width 620 gives CInt(602 / 3) =
                ' 201, 201 and 602 - 402 = 200.
                panQuickSearch1.Width = (CInt((fraQuickSearch.Width - 12 - 6) / 3))
                panQuickSearch2.Width = panQuickSearch1.Width
                panQuickSearch3.Width = fraQuickSearch.Width - 12 - 6 - panQuickSearch1.Width - panQuickSearch2.Width
                ' Panels are placed side by side with a 3-pixel gap.
                panQuickSearch2.Left = panQuickSearch1.Left + panQuickSearch1.Width + 3
                panQuickSearch3.Left = panQuickSearch2.Left + panQuickSearch2.Width + 3
                ' Placed 5 pixels in from the right end of a span as wide as panQuickSearch3.
                fraSearchIn.Left = panQuickSearch3.Width - 5 - fraSearchIn.Width
                ' Only text boxes and combo boxes are stretched, each to end 5 pixels before its
                ' panel's right edge; other controls keep their width.
                For Each ctlControl In panQuickSearch1.Controls
                    If TypeOf ctlControl Is TextBox Or TypeOf ctlControl Is ComboBox Then
                        ctlControl.Width = panQuickSearch1.Width - 5 - ctlControl.Left
                    End If
                Next
                For Each ctlControl In panQuickSearch2.Controls
                    If TypeOf ctlControl Is TextBox Or TypeOf ctlControl Is ComboBox Then
                        ctlControl.Width = panQuickSearch2.Width - 5 - ctlControl.Left
                    End If
                Next
                For Each ctlControl In panQuickSearch3.Controls
                    If TypeOf ctlControl Is TextBox Or TypeOf ctlControl Is ComboBox Then
                        ctlControl.Width = panQuickSearch3.Width - 5 - ctlControl.Left
                    End If
                Next

                panMoreFilters.Left = fraQuickSearch.Left
                panMoreFilters.Width = fraQuickSearch.Width

                ' The label is centred and the clear link placed just after it using the label's
                ' width as it stands, before the label is widened to the panel.
                lblMoreFilters.Left = CInt(panMoreFilters.Left + (panMoreFilters.Width / 2) - (lblMoreFilters.Width / 2))
                lnkClearMoreFilters.Left = lblMoreFilters.Left + lblMoreFilters.Width + 2

                lblMoreFilters.Width = panMoreFilters.Width
                tflvwFilters.Width = panMoreFilters.Width - tflvwFilters.Left

                tflvwClaims.Width = tabResults.Width - (tflvwClaims.Left * 2)

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' Each height is derived from its container, leaving small margins (8, 5 and 1
                ' pixels) at the bottom.
                tabMain.Height = Me.ClientSize.Height - tabMain.Top - 8

                panMoreFilters.Height = tabFilters.Height - panMoreFilters.Top - 5
                tflvwFilters.Height = panMoreFilters.Height - 1 - tflvwFilters.Top
                panAddFilter.Height = tflvwFilters.Height

                tflvwClaims.Height = tabResults.Height - tflvwClaims.Top - 5
            End If

        Catch
        Finally
            ctlControl = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Receives a contact ID, fetches that contact and writes its ContactCode into the code box
    ''' chosen by mstrContactType.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal intContactID As Integer)
            Dim tblContacts As DataTable = Nothing
            Dim strContactCode As String

            Try
                ' For an Integer, Nothing is 0, so an ID of 0 exits early. Finally still runs,
                ' resetting the cursor and calling UpdateUI.
                If intContactID = Nothing Then Exit Property

                Cursor.Current = Cursors.WaitCursor

                tblContacts = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactID, False).Tables(0)

                ' A code is used only when exactly one row comes back; any other count writes an
                ' empty string, blanking the target box.
                If tblContacts.Rows.Count = 1 Then
                    strContactCode = CStr(tblContacts.Rows(0).Item("ContactCode"))
                Else
                    strContactCode = ""
                End If

                ' An unmatched or unset contact type writes nothing.
                Select Case mstrContactType
                    Case "Claim"
                        txtClaimContactCode.Text = strContactCode
                    Case "Agent"
                        txtAgentCode.Text = strContactCode
                    Case "Shipper"
                        txtShipperCode.Text = strContactCode
                    Case "Consignee"
                        txtConsigneeCode.Text = strContactCode
                End Select

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                Cursor.Current = Cursors.Default
                UpdateUI()
                If Not tblContacts Is Nothing Then tblContacts.Dispose()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the columns of the list named by strListview; any other string does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        If strListview = "tflvwClaims" Then

            With tflvwClaims
                .TFClear()

                ' The first argument names a field expected in the search results table that
                ' SetDataTable loads in Search.
                .TFAddColumn("ClaimContactCode", "Claimant", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("ClaimNumber", "Claim #", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("ClaimDateInt", "Claim Date", 80, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("ClaimStatusDescription", "Status", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Center, "ID")
                .TFAddColumn("ClaimTotalAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")

                .TFAddColumn("ShipperName", "Shipper", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("ShipperAddress", "Location", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("ConsigneeName", "Consignee", 80, HorizontalAlignment.Left, "")
                .TFAddColumn("ConsigneeAddress", "Location", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("DropoffDateTimeInt", "Delivery Date", 100, HorizontalAlignment.Center, "TFDateInt")
                .TFAddColumn("AgentName", "Carrier", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("AgentPRONumber", "PRO #", 80, HorizontalAlignment.Center, "")
                .TFAddColumn("AgentBillOfLadingNumber", "BOL #", 80, HorizontalAlignment.Center, "")

                .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")

            End With

        ElseIf strListview = "tflvwFilters" Then

            With tflvwFilters
                .TFClear()

                ' Sorting is turned off because rows must stay in collection order for the Index +
                ' 1 lookups in the delete and edit handlers.
                .CanSort = False

                .TFAddColumn("Category", 100, HorizontalAlignment.Left)
                .TFAddColumn("Filter", 100, HorizontalAlignment.Left)
                .TFAddColumn("Type", 80, HorizontalAlignment.Left)
                .TFAddColumn("Value", 200, HorizontalAlignment.Left)

            End With
        End If

    End Sub

    ''' <summary>
    ''' Opens the contact search dialog for the link clicked and records which code box should get
    ''' the result. The claimant, shipper and consignee links search Customer contacts, and the
    ''' agent link searches Agent contacts.
    ''' </summary>
    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetClaimContactCode.LinkClicked, lnkGetShipperCode.LinkClicked, lnkGetConsigneeCode.LinkClicked, lnkGetAgentCode.LinkClicked
        Dim frmNew As frmContactSearch = Nothing

        Try
            frmNew = New frmContactSearch

            Select Case DirectCast(sender, System.Windows.Forms.LinkLabel).Name
                Case "lnkGetClaimContactCode"
                    mstrContactType = "Claim"
                    frmNew.ContactType = "Customer"
                Case "lnkGetShipperCode"
                    mstrContactType = "Shipper"
                    frmNew.ContactType = "Customer"
                Case "lnkGetConsigneeCode"
                    mstrContactType = "Consignee"
                    frmNew.ContactType = "Customer"
                Case "lnkGetAgentCode"
                    mstrContactType = "Agent"
                    frmNew.ContactType = "Agent"
                Case Else
                    ' Thrown for any other link name and reported by the Catch below.
                    Throw New System.Exception("Unknown contact type requested.")
            End Select

            ' The dialog is modal with this form as ReturnForm, and it is disposed in Finally
            ' after it closes.
            frmNew.ReturnForm = Me
            frmNew.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmNew.Dispose()
        End Try

    End Sub

    Private Sub tflvwClaims_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwClaims.ItemActivate
        OpenClaim()
    End Sub

    ''' <summary>
    ''' Works only when exactly one result is selected, and reads that row's Tag as the claim ID.
    ''' With no ReturnForm it opens the claim as an MDI child; otherwise it passes the ID to
    ''' ReturnForm.ClaimID and closes this form with OK.
    ''' </summary>
    Private Sub OpenClaim()
        Dim intClaimID As Integer
        Dim frmNew As frmClaim = Nothing
        Dim bError As Boolean

        Try
            bError = False

            If tflvwClaims.SelectedItems.Count <> 1 Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            intClaimID = CInt(tflvwClaims.SelectedItems(0).Tag)

            If Me.ReturnForm Is Nothing Then
                frmNew = New frmClaim
                frmNew.MdiParent = pfrmMDIMain
                frmNew.ClaimID = intClaimID
                ' The window is shown only when reading ClaimID back gives the requested ID;
                ' otherwise it is disposed without being shown.
                If frmNew.ClaimID = intClaimID Then
                    frmNew.Show()
                Else
                    frmNew.Dispose()
                End If
            Else
                Me.ReturnForm.ClaimID = intClaimID
                Me.DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            bError = True
            ShowErrorMsg(ex, False)
        Finally
            ' After an error, any claim window already created is disposed so it is not left
            ' hidden and unreferenced.
            If bError Then
                If Not frmNew Is Nothing Then
                    frmNew.Dispose()
                End If
            End If
            frmNew = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The delegate is recovered from the AsyncResult so EndInvoke can be called. EndInvoke returns
    ''' the DataSet or rethrows the call's exception. It runs before the token check, so even stale
    ''' calls are ended.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As System.IAsyncResult)
        Try
            'The results come back in this callback thread
            Dim del As clsAsyncBOCalls.GetFilteredClaimsDelegate = DirectCast(DirectCast(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, clsAsyncBOCalls.GetFilteredClaimsDelegate)
            Dim objDS As DataSet = del.EndInvoke(ar)
            ' A callback whose state is not the current token comes from an earlier search, and
            ' its result is dropped.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            mobjDSSearch = objDS

            'Fire the results after all the async call returns
            mbSearchComplete = True

        Catch ex As Exception
            ' Errors from stale searches are dropped silently. For the current search the error is
            ' shown and the flag is set, so Search stops waiting and exits with mobjDSSearch still
            ' Nothing.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            ShowErrorMsg(ex, False)
            mbSearchComplete = True
        End Try
    End Sub

    ''' <summary>
    ''' Builds the filter set, registers it with ApplyFilters, fetches results asynchronously behind
    ''' a progress dialog and loads them into tflvwClaims. Errors are shown, and the cursor is
    ''' restored in Finally.
    ''' </summary>
    Public Sub [Search]()
        Dim colFilters As New Collection
        Dim ctlControl As System.Windows.Forms.Control
        Dim panCurrent As Panel = Nothing
        Dim astrTag() As String
        Dim strXMLFilters() As String
        Dim objValue() As Object
        Dim bAdd As Boolean
        Dim intDataType As BridaLin.clsQueryFilter.FilterDataType
        Dim i As Integer
        Dim objFilterSessions As BridaLin.IFilterSessions
        Dim lngRowCount As Long
        Dim tblResults As DataTable = Nothing
        Dim delAsyncGetFilteredClaims As clsAsyncBOCalls.GetFilteredClaimsDelegate
        Dim objCallBackResults As AsyncCallback
        Dim frmSearching As New PRILAVEX.frmSearchProgress
        Dim intUTCOffset As Integer

        Try

            Cursor.Current = Cursors.WaitCursor

            ' The client's UTC offset in hours is passed to ApplyFilters.
            intUTCOffset = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour))

            'Create a collecton of quick search filters
            Do
                ' Walks panQuickSearch1, 2 and 3 in that order by name; the loop ends after
                ' panQuickSearch3.
                If panCurrent Is Nothing Then
                    panCurrent = Me.panQuickSearch1
                ElseIf panCurrent.Name = "panQuickSearch1" Then
                    panCurrent = Me.panQuickSearch2
                Else
                    panCurrent = Me.panQuickSearch3
                End If

                For Each ctlControl In panCurrent.Controls
                    ' Disabled controls and controls with an empty Tag are skipped.
                    If ctlControl.Enabled And ctlControl.Tag <> "" Then
                        bAdd = False
                        ' A new one-element array for each control, so the array given to an
                        ' earlier filter is not overwritten.
                        ReDim objValue(0)
                        ' Decimal boxes become number filters and date boxes date filters holding
                        ' IntValue. Text boxes become text filters, with blank or whitespace-only
                        ' text skipped. Combos count only past index 0, as a number through
                        ' ComboItem.ID or else as the item's text.
                        If TypeOf ctlControl Is ctlTFDecimal Then
                            If CType(ctlControl, ctlTFDecimal).Text <> "" Then
                                bAdd = True
                                intDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                                objValue(0) = CType(ctlControl, ctlTFDecimal).Value
                            End If
                        ElseIf TypeOf ctlControl Is ctlTFDate Then
                            If IsDate(CType(ctlControl, ctlTFDate).Value) Then
                                bAdd = True
                                intDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate
                                objValue(0) = CType(ctlControl, ctlTFDate).IntValue
                            End If
                        ElseIf TypeOf ctlControl Is TextBox Then
                            If Trim(ctlControl.Text) <> "" Then
                                bAdd = True
                                intDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                objValue(0) = ctlControl.Text
                            End If
                        ElseIf TypeOf ctlControl Is ComboBox Then
                            If CType(ctlControl, ComboBox).SelectedIndex > 0 Then
                                bAdd = True
                                If TypeOf CType(ctlControl, ComboBox).SelectedItem Is ComboItem Then
                                    intDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                                    objValue(0) = CType(CType(ctlControl, ComboBox).SelectedItem, ComboItem).ID
                                Else
                                    intDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                    objValue(0) = CStr(CType(ctlControl, ComboBox).SelectedItem.ToString)
                                End If
                            End If
                        End If
                        If bAdd = True Then
                            ' Tag must hold at least three backslash-separated parts. Tag "A\B\C"
                            ' gives category A, column B and operator C.
                            astrTag = Split(ctlControl.Tag, "\")
                            colFilters.Add(New BridaLin.clsQueryFilter)
                            With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                                .QueryFilterCategory = astrTag(0)
                                .ColumnName = astrTag(1)
                                .Operator = astrTag(2)
                                .Value = objValue
                                .ColumnDataType = intDataType
                            End With
                        End If
                    End If
                Next ctlControl
            Loop While panCurrent.Name <> "panQuickSearch3"

            'Add in the more filters
            For i = 1 To mcolMoreFilters.Count
                ' Extra filters go after the quick-search filters, so the XML keeps that order.
                colFilters.Add(mcolMoreFilters.Item(i))
            Next

            ' With no filters, ReDim to -1 makes an empty array and the search still runs.
            ReDim strXMLFilters(colFilters.Count - 1)

            For i = 1 To colFilters.Count
                strXMLFilters(i - 1) = CType(colFilters.Item(i), BridaLin.clsQueryFilter).GetXML
            Next

            objFilterSessions = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions)
            ' Company scope passes 0 as the subscriber; subscriber scope passes the user's
            ' SubscriberID. The returned number is passed on to GetFilteredClaims.
            If optSearchInCompany.Checked Then
                lngRowCount = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, 0, 0, "Claim", strXMLFilters, pobjUser.UserName, intUTCOffset)
            Else
                lngRowCount = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, "Claim", strXMLFilters, pobjUser.UserName, intUTCOffset)
            End If

            ' State is reset and a new token issued before BeginInvoke, so this call's callback
            ' cannot be overwritten by the reset and any older callback becomes stale.
            mbSearchComplete = False
            mobjDSSearch = Nothing
            mobjSearchToken = New Object
            delAsyncGetFilteredClaims = New clsAsyncBOCalls.GetFilteredClaimsDelegate(AddressOf (New clsAsyncBOCalls).GetFilteredClaims)
            objCallBackResults = New AsyncCallback(AddressOf Me.SearchComplete)
            ' The call runs on a thread-pool thread and reports through SearchComplete, with the
            ' token as its async state.
            delAsyncGetFilteredClaims.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngRowCount, objCallBackResults, mobjSearchToken)

            'Show the progress dialog
            With frmSearching
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus()
                .StartProgressBar()

                ' DoEvents keeps the UI responsive while waiting. On cancel the remote call keeps
                ' running, and its result is stored later but not shown, because Search has
                ' already returned.
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop Until mbSearchComplete = True OrElse .Canceled = True

                .Close()
            End With

            ' Exits when cancelled or when the search failed.
            If mbSearchComplete = False OrElse mobjDSSearch Is Nothing Then Exit Sub

            tblResults = mobjDSSearch.Tables(0)

            With tflvwClaims
                SetupColumnHeaders("tflvwClaims")
                ' Rows are keyed by ClaimID, which OpenClaim reads back from the selected item's
                ' Tag.
                .SetDataTable(tblResults, New String() {"ClaimID"})

                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    tflvwClaims.Focus()
                    ' Cleared after a search with results, so returning to the results tab does
                    ' not search again until something sets Modified.
                    Modified = False
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ctlControl = Nothing
            panCurrent = Nothing
            colFilters = Nothing
            Erase objValue
            objFilterSessions = Nothing
            If Not tblResults Is Nothing Then tblResults.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Entering the filters tab clears Modified. Entering the results tab searches only if Modified
    ''' was set since then, for example by changing the extra filters or pressing F5. OnResize lays
    ''' out the page now showing.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        If tabMain.SelectedIndex = TAB_FILTERS Then
            Modified = False
        ElseIf tabMain.SelectedIndex = TAB_RESULTS AndAlso Modified Then
            Search()
        End If
        OnResize(e)
        UpdateUI()
    End Sub

    ''' <summary>
    ''' Clears Modified before the base closing logic runs, so the base class sees the form as
    ''' unmodified when it closes.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Dim bCompany As Boolean
        ' The scope choice is read before ClearFields and set again after it, so clearing the
        ' quick search keeps the company or subscriber choice.
        bCompany = Me.optSearchInCompany.Checked
        MyBase.ClearFields(fraQuickSearch)
        If bCompany Then
            Me.optSearchInCompany.Checked = True
        Else
            Me.optSearchInSubscriber.Checked = True
        End If
    End Sub

    Private Sub lnkClearMoreFilters_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearMoreFilters.LinkClicked
        Dim i As Integer

        ' The loop bound is evaluated once, so three filters mean three Remove(1) calls, each
        ' taking the new first item.
        For i = 1 To mcolMoreFilters.Count
            mcolMoreFilters.Remove(1)
        Next

        Modified = True
        PopulateFilterList()

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter (character 13) is always marked handled. On the filters tab it switches to
        ' results, and the tab change handler decides whether to search.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
            If tabMain.SelectedIndex = TAB_FILTERS Then
                tabMain.SelectedIndex = TAB_RESULTS
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the filter dialog on a new "Claim" filter grouped under the clicked link's text.
    ''' sender.text is late-bound. The same object passed to SetQueryFilter is added to the list
    ''' only when the dialog returns OK.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frmNew As frmQueryFilter = Nothing
        Dim objQueryFilter As BridaLin.clsQueryFilter = Nothing

        Try

            frmNew = New frmQueryFilter
            objQueryFilter = New BridaLin.clsQueryFilter
            objQueryFilter.QueryFilterContext = "Claim"
            objQueryFilter.QueryFilterGroupName = sender.text
            frmNew.ReturnForm = Me
            frmNew.SetQueryFilter(objQueryFilter)
            If frmNew.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modified = True
                mcolMoreFilters.Add(objQueryFilter)
                PopulateFilterList()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmNew Is Nothing Then
                frmNew.Dispose()
            End If
            objQueryFilter = Nothing
            UpdateUI()
        End Try
    End Sub

    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFilters.KeyUp
        If e.KeyCode = Keys.Delete Then
            If tflvwFilters.SelectedItems.Count = 1 Then
                ' The list Index is zero-based and the Collection one-based, so 1 is added. This
                ' holds only while rows stay in collection order.
                mcolMoreFilters.Remove(tflvwFilters.SelectedItems(0).Index + 1)
                Modified = True
                PopulateFilterList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits a copy of the activated filter, so a cancelled dialog leaves the stored filter
    ''' unchanged; on OK every field is copied back. With no row selected, SelectedItems(0) throws
    ''' and the error is shown.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate
        Dim frmNew As frmQueryFilter = Nothing
        Dim objQueryFilter As BridaLin.clsQueryFilter = Nothing

        Try

            objQueryFilter = New BridaLin.clsQueryFilter
            With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), BridaLin.clsQueryFilter)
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

            frmNew = New frmQueryFilter
            frmNew.ReturnForm = Me
            frmNew.SetQueryFilter(objQueryFilter)
            If frmNew.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' The stored filter is looked up again through the current selection before the
                ' edited fields are written back.
                With CType(mcolMoreFilters(tflvwFilters.SelectedItems(0).Index + 1), BridaLin.clsQueryFilter)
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
            If Not frmNew Is Nothing Then
                frmNew.Dispose()
            End If
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Adds nothing to the base implementation.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        'Place the cursor in the claim number box when the form "loads"
        If mbActivated = False Then
            mbActivated = True
            txtClaimNumber.Focus()
        End If

        MyBase.OnActivated(e)

    End Sub

    Private Sub frmClaimSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' On the filters tab, F5 sets Modified so the switch to results always searches; on the
        ' results tab it runs Search directly.
        If e.KeyCode = Keys.F5 Then
            If tabMain.SelectedIndex = TAB_FILTERS Then
                Me.Modified = True
                Me.tabMain.SelectedIndex = TAB_RESULTS
            Else
                Search()
            End If
        End If

    End Sub
End Class
