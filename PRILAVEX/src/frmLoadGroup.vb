' Lists freight loads in one grid in two modes, and the LoadGroupID property picks the mode. At
' zero or below, the user filters open loads and fetches them from the remote loads service. Above
' zero, the form loads a saved load group's header and its member loads. SetupColumnHeaders
' rebuilds the grid for the current mode and also fixes the column indexes that the copy menu
' items read. Row menu actions either open other forms or call services, and then refresh one row
' through RefreshRow or reload the whole group by assigning LoadGroupID again. Option Compare Text
' makes the string comparisons in this file case-insensitive, including the menu-text and
' contact-type checks.
Option Compare Text

Imports System.Windows.Forms
Imports BridaLin.ClientObjects
Imports System.IO

Public Class frmLoadGroup
    Inherits frmTFBase

#Region "Member Variables"
    ''' <summary>
    ''' Permission flags read by UpdateUI to show or hide menu items; OpenLoad also checks
    ''' CanViewLoad. InitializeForm sets the view, edit and delete flags to True, while the two
    ''' audit flags stay False unless a caller sets them.
    ''' </summary>
    Public CanViewLoad As Boolean
    Public CanEditLoad As Boolean
    Public CanDeleteLoad As Boolean
    Public CanViewAudit As Boolean
    Public CanCreateAudit As Boolean
    ''' <summary>
    ''' Zero or below means open-loads search mode; above zero is a saved group. SetupColumnHeaders,
    ''' UpdateUI, RefreshRow and the closeout handlers all branch on this value.
    ''' </summary>
    Private mintLoadGroupID As Integer
    ''' <summary>
    ''' The menu items are kept in fields so that UpdateUI can toggle their visibility, and so that
    ''' CopyColumn can tell which item raised the event by comparing the sender by reference.
    ''' </summary>
    Private mmnuOpenLoad As MenuItem
    Private mmnuOpenAudit As MenuItem
    Private mmnuRemoveLoad As MenuItem
    Private mmnuCreateAudit As MenuItem
    Private mmnuOpenChargeFreightBill As MenuItem
    Private mmnuOpenCostFreightBill As MenuItem
    Private mmnuChangePaymentStatus As MenuItem
    Private mmnuCancelDuplicateEDILoad As MenuItem
    ''' <summary>
    ''' Zero means no bill-to filter; lnkGetOpenLoads passes this value to GetOpenLoads. Only the
    ''' BillToContactID setter and the bill-to Leave handler change it.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Set by TextChanged and cleared on Enter and at the end of Leave, so the Leave lookup runs
    ''' only when the code was typed during the current visit to the box.
    ''' </summary>
    Private mbBillToCodeModified As Boolean
    Private mintAgentContactID As Integer
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Holds "BillTo" or "Agent" and decides which contact property the ContactID setter forwards
    ''' to. It is set before a contact search dialog opens and before the Leave handlers assign
    ''' ContactID.
    ''' </summary>
    Private mstrContactType As String
    Private mintLoadID As Integer
    Private mmnuUpdatePRONumber As MenuItem
    Private mmnuTFTrack As MenuItem
    Private mmnuPickupLoad As MenuItem
    Private mmnuEditPickupsAndPODs As MenuItem
    Private mmnuCopyPRONumber As MenuItem
    Private mmnuCopyOrderNumber As MenuItem
    ''' <summary>
    ''' Zero-based sub-item indexes of the PRO and order number columns. They must match the column
    ''' order chosen in SetupColumnHeaders, because CopyColumn reads cells by these positions.
    ''' </summary>
    Private mintPRONumberColumn As Integer
    Private mintOrderNumberColumn As Integer
    Private mmnuDispatchLoad As MenuItem
    Private mmnuPrintBOL As MenuItem
    Private mmnuPrintCarrierRateConfirmation As MenuItem
#End Region

#Region "Public Properties"
    Public WriteOnly Property LoadID() As Integer
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to BillToContactID or AgentContactID according to mstrContactType. Any other value
    ''' drops the ID silently, so set the contact type before assigning this property.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            If mstrContactType = "BillTo" Then
                Me.BillToContactID = Value
            ElseIf mstrContactType = "Agent" Then
                Me.AgentContactID = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fetches the contact by ID and shows its stored code and name. Zero rows are turned into an
    ''' exception, and any failure resets the ID to 0 and blanks both boxes. The filter therefore
    ''' never keeps an ID whose code is not on screen. The error is displayed but not rethrown, so
    ''' callers cannot detect a failure.
    ''' </summary>
    Public WriteOnly Property BillToContactID() As Integer
        Set(ByVal Value As Integer)
            Try
                Dim dsContact As DataSet = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                    BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False)

                If dsContact.Tables("Contacts").Rows.Count = 0 Then
                    Throw New Exception("Contact not found.")
                End If

                mintBillToContactID = Value
                ' The code box gets the stored ContactCode, so a typed code is replaced by the
                ' database's value once the lookup succeeds.
                txtBillToContactCode.Text = dsContact.Tables("Contacts").Rows(0).Item("ContactCode").ToString()
                txtBillToContactName.Text = dsContact.Tables("Contacts").Rows(0).Item("ContactName").ToString()
            Catch ex As Exception
                mintBillToContactID = 0
                txtBillToContactCode.Text = ""
                txtBillToContactName.Text = ""
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Mirrors BillToContactID for the carrier filter fields: it resets the ID and blanks both
    ''' boxes on any failure.
    ''' </summary>
    Public WriteOnly Property AgentContactID() As Integer
        Set(ByVal Value As Integer)
            Try
                Dim dsContact As DataSet = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                    BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False)

                If dsContact.Tables("Contacts").Rows.Count = 0 Then
                    Throw New Exception("Contact not found.")
                End If

                mintAgentContactID = Value
                txtAgentContactCode.Text = dsContact.Tables("Contacts").Rows(0).Item("ContactCode").ToString()
                txtAgentContactName.Text = dsContact.Tables("Contacts").Rows(0).Item("ContactName").ToString()
            Catch ex As Exception
                mintAgentContactID = 0
                txtAgentContactCode.Text = ""
                txtAgentContactName.Text = ""
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Assigning this property switches the mode, and assigning the current value again reloads the
    ''' group. The refresh, update, drag-drop, remove and closeout handlers all reload this way. At
    ''' zero or below, only the frames and title change and the grid keeps its current rows. Above
    ''' zero, the group header and loads are fetched, the columns are rebuilt and the table is
    ''' rebound.
    ''' </summary>
    Public Property LoadGroupID() As Integer
        Get
            Return mintLoadGroupID
        End Get
        Set(ByVal Value As Integer)
            Dim objLoad As BridaLin.ILoads
            Dim dsLoadGroup As DataSet

            Try
                If Value <= 0 Then
                    fraFilters.Visible = True
                    fraLoadGroup.Visible = False
                    ' Stacks the results frame 2 pixels below whichever panel is visible. Both
                    ' panels share one location, set in InitializeForm.
                    fraResults.Top = fraFilters.Top + fraFilters.Height + 2
                    Me.Text = "Get Open Loads"
                    mintLoadGroupID = Value
                Else
                    fraFilters.Visible = False
                    fraLoadGroup.Visible = True
                    fraResults.Top = fraLoadGroup.Top + fraLoadGroup.Height + 2

                    objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                        BridaLin.ILoads)
                    dsLoadGroup = objLoad.GetLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        Value, True, pobjUser.UserName)

                    ' Throwing here happens before mintLoadGroupID is assigned, so an unknown
                    ' group leaves the form on its previous group, with the error shown.
                    If dsLoadGroup.Tables("LoadGroups").Rows.Count = 0 Then
                        Throw New Exception("Load group not found.")
                    End If

                    ' Must be assigned before SetupColumnHeaders, because the column layout is
                    ' chosen from mintLoadGroupID.
                    mintLoadGroupID = Value
                    Me.Text = "Load Group " & Value

                    With dsLoadGroup.Tables("LoadGroups").Rows(0)
                        tfdecLoadGroupID.Value = CDec(Nz(.Item("LoadGroupID"), 0))
                        txtLoadGroupDescription.Text = .Item("LoadGroupDescription").ToString()
                        cboLoadGroupStatus.Text = .Item("LoadGroupStatus").ToString()
                        txtLoadGroupMessage.Text = .Item("LoadGroupMessage").ToString()
                        txtNumberOfLoads.Text = .Item("NumberOfLoads").ToString()
                    End With

                    SetupColumnHeaders()
                    ' Binds the member-load table with LoadID as the key column. The handlers
                    ' below pass an item's Tag to GetItem to get its data row back.
                    tflvwResults.SetDataTable(dsLoadGroup.Tables("LoadGroupLoads"), New String() {"LoadID"})
                End If
                ' Frame positions have just changed, so the layout is recalculated straight away
                ' instead of waiting for a real resize.
                OnResize(New EventArgs())
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not dsLoadGroup Is Nothing Then dsLoadGroup.Dispose()
            End Try
        End Set
    End Property
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' InitializeComponent must run first, because InitializeForm uses the designer-created
    ''' controls and the list view's context menu.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub
    ''' <summary>
    ''' Asks for confirmation and then deletes the current group through the loads service. Only
    ''' developers get the second prompt to delete the loads as well; for everyone else
    ''' bDeleteLoadsFromDB stays False. If the service returns False, the form stays open with no
    ''' message.
    ''' </summary>
    Public Sub DeleteLoadGroup()
        Dim objLoad As BridaLin.ILoads
        Dim bDeleteLoadsFromDB As Boolean

        Try
            If MsgBox("Are you sure you want to delete this load group?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = _
                MsgBoxResult.No Then
                Exit Sub
            End If

            If pobjUser.IsDeveloper Then
                If MsgBox("Do you want to delete the loads in this load group?", MsgBoxStyle.YesNo, _
                    pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    bDeleteLoadsFromDB = True
                End If
            End If

            Cursor.Current = Cursors.WaitCursor

            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)
            ' In a single-line If, both colon-separated statements belong to Then, so Modified is
            ' cleared and the form closes only when the service reports success.
            If objLoad.DeleteLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                mintLoadGroupID, bDeleteLoadsFromDB, pobjUser.UserName) Then Modified = False : Me.Close()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Prepares the form in a fixed order: base setup, frame overlay, columns, permissions, context
    ''' menu items, then four lookup combos. One exception stops everything after it, so a failed
    ''' status lookup would leave the later combos empty.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objLookups As BridaLin.ILookups
        Dim dsLookups As DataSet

        Try
            TFInitializeForm()

            ' Places the filter frame exactly over the group frame. LoadGroupID then shows one and
            ' hides the other, and the results frame goes below whichever is visible.
            fraFilters.Location = fraLoadGroup.Location

            SetupColumnHeaders()

            Me.CanViewLoad = True
            Me.CanEditLoad = True
            Me.CanDeleteLoad = True

            ' The menu items are appended to the list view's existing context menu. Several items
            ' share a handler: OpenLoad serves three items, OpenLoadInvoice serves two and
            ' CopyColumn serves two. These handlers tell the items apart by text or by reference,
            ' so renaming a caption changes behaviour.
            mmnuOpenLoad = Me.tflvwResults.ContextMenu.MenuItems.Add("Open Load", _
                New System.EventHandler(AddressOf OpenLoad))
            mmnuOpenAudit = Me.tflvwResults.ContextMenu.MenuItems.Add("Open Audit", _
                New System.EventHandler(AddressOf OpenAudit))
            mmnuCreateAudit = Me.tflvwResults.ContextMenu.MenuItems.Add("Create Audit", _
                New System.EventHandler(AddressOf OpenAudit))
            mmnuRemoveLoad = Me.tflvwResults.ContextMenu.MenuItems.Add("Remove Load From Group", _
                New System.EventHandler(AddressOf RemoveLoadFromLoadGroup))
            mmnuOpenChargeFreightBill = Me.tflvwResults.ContextMenu.MenuItems.Add("Open Customer Freight Bill", _
                New System.EventHandler(AddressOf OpenLoadInvoice))
            mmnuOpenCostFreightBill = Me.tflvwResults.ContextMenu.MenuItems.Add("Open Carrier Freight Bill", _
                New System.EventHandler(AddressOf OpenLoadInvoice))
            mmnuChangePaymentStatus = Me.tflvwResults.ContextMenu.MenuItems.Add("Edit Payment Status/Notes", _
                New System.EventHandler(AddressOf ChangePaymentStatus))
            mmnuCancelDuplicateEDILoad = Me.tflvwResults.ContextMenu.MenuItems.Add("Cancel Duplicate EDI Load", _
                New System.EventHandler(AddressOf CancelDuplicateEDILoad))
            mmnuEditPickupsAndPODs = Me.tflvwResults.ContextMenu.MenuItems.Add("Edit Pickups/PODs", _
                New System.EventHandler(AddressOf EditPickupsAndPODs))
            mmnuTFTrack = Me.tflvwResults.ContextMenu.MenuItems.Add("TFTrack™", _
                New System.EventHandler(AddressOf TrackLoad))
            mmnuUpdatePRONumber = Me.tflvwResults.ContextMenu.MenuItems.Add("Update Carrier Tracking #", _
                New System.EventHandler(AddressOf UpdatePRONumber))
            mmnuCopyPRONumber = Me.tflvwResults.ContextMenu.MenuItems.Add("Copy Carrier PRO #", _
                New System.EventHandler(AddressOf CopyColumn))
            mmnuCopyOrderNumber = Me.tflvwResults.ContextMenu.MenuItems.Add("Copy Order #", _
                New System.EventHandler(AddressOf CopyColumn))
            mmnuDispatchLoad = Me.tflvwResults.ContextMenu.MenuItems.Add("Dispatch", _
                New System.EventHandler(AddressOf DispatchLoad))
            mmnuPrintBOL = Me.tflvwResults.ContextMenu.MenuItems.Add("Print BOL", _
                New System.EventHandler(AddressOf OpenLoad))
            mmnuPrintCarrierRateConfirmation = Me.tflvwResults.ContextMenu.MenuItems.Add("Print Carrier Rate Conf", _
                New System.EventHandler(AddressOf OpenLoad))

            objLookups = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), _
                BridaLin.ILookups)

            dsLookups = objLookups.GetLoadGroupStatuses(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)

            With Me.cboLoadGroupStatus
                .Items.Clear()
                ' A blank first entry lets the group status be saved as empty text, because
                ' lnkUpdateLoadGroup sends the combo's Text.
                .Items.Add("")

                For Each dr As Object In dsLookups.Tables(0).Rows
                    .Items.Add(dr.Item("LoadGroupStatus").ToString)
                Next dr

            End With

            dsLookups = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IUsers,BridaLin")), _
                BridaLin.IUsers).GetUsers(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, True)

            With cboAssignedTo
                .Items.Clear()
                ' ID 0 is the blank no-choice entry and -1 the unassigned entry. lnkGetOpenLoads
                ' sends these IDs to GetOpenLoads unchanged, as the assigned-to filter.
                .Items.Add(New basStringUtils.ComboItem("", 0))
                .Items.Add(New basStringUtils.ComboItem("**Unassigned**", -1))

                For Each dr As Object In dsLookups.Tables(0).Rows
                    .Items.Add(New basStringUtils.ComboItem(dr.Item("FirstName").ToString() & " " & _
                        dr.Item("LastName").ToString(), CType(dr.Item("SubscriberLoginID"), Integer)))
                Next dr

                ' Selecting index 0 means SelectedItem is never Nothing at start-up, so the
                ' ComboItem casts in lnkGetOpenLoads can read ID.
                .SelectedIndex = 0
            End With

            dsLookups = objLookups.GetPaymentStatuses(pRequestSettings)

            With cboPaymentStatus
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))

                For Each dr As Object In dsLookups.Tables(0).Rows
                    .Items.Add(New basStringUtils.ComboItem(CType(dr.Item("PaymentStatus"), String), _
                        CType(dr.Item("PaymentStatusID"), Integer)))
                Next dr

                .SelectedIndex = 0
            End With

            dsLookups = objLookups.GetServiceModes(pRequestSettings)

            With cboServiceMode

                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))

                For Each dr As Object In dsLookups.Tables(0).Rows
                    .Items.Add(New basStringUtils.ComboItem(CStr(dr("ServiceModeDescription")), CType(dr("ServiceModeID"), _
                        Integer)))
                Next dr

                .SelectedIndex = 0
            End With
            ' Multiple selection lets OpenLoad and drag-and-drop act on several rows. Most other
            ' handlers exit or throw unless exactly one row is selected.
            Me.tflvwResults.MultiSelect = True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objLookups = Nothing
            If Not dsLookups Is Nothing Then dsLookups.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Three layouts: a group with CompanyID of 4 or less, any other group, and open-loads search.
    ''' Each branch sets the PRO and order column indexes to match its own column order. For
    ''' example, in the second group layout the columns run LoadID 0, status 1, customer 2, carrier
    ''' 3, PRO 4, and the order number ends up at index 17. Adding or reordering a column means
    ''' updating these indexes too.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Dim lvw As ctlTFListview

        lvw = Me.tflvwResults
        ' Clears existing columns first, because this runs every time data is bound so the layout
        ' follows the current mode.
        lvw.TFClear()
        lvw.CheckedColumnName = "IsChecked"

        If mintLoadGroupID > 0 And pobjUser.CompanyID <= 4 Then
            ' For the first group layout, counting from LoadID at 0 gives Order # at index 2 and
            ' Carr. PRO # at index 10, after the four amount columns and the customer and carrier
            ' columns.
            mintPRONumberColumn = 10
            mintOrderNumberColumn = 2
            lvw.TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "ID")
            lvw.TFAddColumn("LoadGroupLoadStatus", "Processing Status", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstOrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstOrderContactPersonName", "Order Contact", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("ChargeOpenTotalAmount", "Open A/R", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("ChargeReceiptTotalAmount", "Recd Amt", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("CostOpenTotalAmount", "Open A/P", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("CostPaymentTotalAmount", "Paid Amt", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("FirstChargeBillToContactCode", "Customer", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostAgentContactCode", "Carrier", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostPRONumber", "Carr. PRO #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstFreightClass", "Class", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostTotalActualWeight", "Weight", 80, HorizontalAlignment.Center, _
                "Decimal(0)")
            lvw.TFAddColumn("LoadStatusDescription", "Load Status", 80, HorizontalAlignment.Center, "")
            lvw.TFAddColumn("FirstCostPaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center, "")
            lvw.TFAddColumn("FirstCostAudited", "Audited?", 80, HorizontalAlignment.Center, "Y/N")
            lvw.TFAddColumn("FirstPickupLocation", "Origin", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstPickupDateInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
            lvw.TFAddColumn("LastDropoffLocation", "Destination", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("DataImportHistoryID", "EDI Import ID", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("DataImportFileName", "EDI File Name", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("LastEditUserName", "Edited By", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        ElseIf mintLoadGroupID > 0 Then
            mintPRONumberColumn = 4
            mintOrderNumberColumn = 17
            lvw.TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "ID")
            lvw.TFAddColumn("LoadGroupLoadStatus", "Processing Status", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstChargeBillToContactCode", "Customer", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostAgentContactCode", "Carrier", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostPRONumber", "Carr. PRO #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstFreightClass", "Class", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostTotalActualWeight", "Weight", 80, HorizontalAlignment.Center, _
                "Decimal(0)")
            lvw.TFAddColumn("LoadStatusDescription", "Load Status", 80, HorizontalAlignment.Center, "")
            lvw.TFAddColumn("FirstCostPaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center, "")
            lvw.TFAddColumn("FirstCostAudited", "Audited?", 80, HorizontalAlignment.Center, "Y/N")
            lvw.TFAddColumn("FirstPickupLocation", "Origin", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstPickupDateInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
            lvw.TFAddColumn("LastDropoffLocation", "Destination", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("ChargeOpenTotalAmount", "Open A/R", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("CostOpenTotalAmount", "Open A/P", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("ChargeReceiptTotalAmount", "Recd Amt", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("CostPaymentTotalAmount", "Paid Amt", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("FirstOrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("LoadGroupLoadMessage", "Processing Message", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("DataImportHistoryID", "EDI Import ID", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("DataImportFileName", "EDI File Name", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("LastEditUserName", "Edited By", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        Else
            ' For the search layout, LoadID 0 and Order # 1 are followed by contact, two amounts,
            ' customer and carrier, so Carr. PRO # lands at index 7.
            mintPRONumberColumn = 7
            mintOrderNumberColumn = 1
            lvw.TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Left, "ID")
            lvw.TFAddColumn("FirstOrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstOrderContactPersonName", "Order Contact", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("ChargeOpenTotalAmount", "Open A/R", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("CostOpenTotalAmount", "Open A/P", 80, HorizontalAlignment.Left, "Currency")
            lvw.TFAddColumn("FirstChargeBillToContactCode", "Customer", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostAgentContactCode", "Carrier", 50, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostPRONumber", "Carr. PRO #", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostBillableMileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(0)")
            lvw.TFAddColumn("AssignedToUserName", "Assigned", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("ServiceGuideTransitDays", "Est. Days", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstFreightClass", "Class", 80, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstCostTotalActualWeight", "Weight", 80, HorizontalAlignment.Center, _
                "Decimal(0)")
            lvw.TFAddColumn("LoadStatusDescription", "Load Status", 80, HorizontalAlignment.Center, "")
            lvw.TFAddColumn("FirstPickupLocation", "Origin", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("FirstPickupDateInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")
            lvw.TFAddColumn("LastDropoffLocation", "Destination", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("LastEditUserName", "Edited By", 100, HorizontalAlignment.Left, "")
            lvw.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
            lvw.TFAddColumn("DropoffPODDateTimeInt", "Delivered", 100, HorizontalAlignment.Center, "TFDateInt")
        End If
    End Sub
    ''' <summary>
    ''' Copies the order or PRO cell of the single selected row to the clipboard. Empty cells are
    ''' skipped, because Clipboard.SetText throws on an empty string.
    ''' </summary>
    Private Sub CopyColumn(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

            ' Reference comparison against the stored menu fields picks the column index, because
            ' both copy items share this handler.
            If sender Is Me.mmnuCopyOrderNumber Then
                If Me.tflvwResults.SelectedItems(0).SubItems(Me.mintOrderNumberColumn).Text <> "" Then
                    Clipboard.SetText(Me.tflvwResults.SelectedItems(0).SubItems(Me.mintOrderNumberColumn).Text)
                End If
            ElseIf sender Is Me.mmnuCopyPRONumber Then
                If Me.tflvwResults.SelectedItems(0).SubItems(Me.mintPRONumberColumn).Text <> "" Then
                    Clipboard.SetText(Me.tflvwResults.SelectedItems(0).SubItems(Me.mintPRONumberColumn).Text)
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Edits the payment status of the row's first carrier freight bill. Loads with several carrier
    ''' bills are refused, because only the first bill's ID is in the row. The row is refreshed only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub ChangePaymentStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub
            Dim dr As DataRow = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems.Item(0).Tag))

            If CBool(dr.Item("HasMultipleCarriers")) Then
                Throw New Exception("There are multiple carrier freight bills for this load. " & _
                    "Please open the load to edit.")
            End If


            Dim intLoadInvoiceID As Integer = CInt(dr.Item("FirstCostLoadInvoiceID"))
            Dim frmTemp As New frmLoadInvoicePaymentStatus
            frmTemp.LoadInvoiceID = intLoadInvoiceID
            frmTemp.ReturnForm = Me
            If frmTemp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                RefreshRow(Me.tflvwResults.SelectedItems(0))
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a load form for each selected row. What happens next depends on the sender menu's
    ''' text: open normally, print a BOL, or print a carrier rate confirmation. An exception in one
    ''' iteration ends the loop, and forms already shown stay open.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frmTemp As frmTFBase
        Dim itm As ListViewItem

        Try
            If Not Me.CanViewLoad Then Exit Sub

            For Each itm In Me.tflvwResults.SelectedItems
                intLoadID = CInt(Me.tflvwResults.GetItem(CStr(itm.Tag)).Item("LoadID"))

                frmTemp = New frmLoad()
                frmTemp.MdiParent = pfrmMDIMain
                CType(frmTemp, frmLoad).LoadID = intLoadID

                ' Reading LoadID back confirms the load form accepted the ID. A mismatch is
                ' treated as a failed load, and the hidden form is disposed without any message.
                If CType(frmTemp, frmLoad).LoadID = intLoadID Then
                    If CType(sender, MenuItem).Text = "Go to Bids" Then
                        If CType(frmTemp, frmLoad).lnkBids.Enabled Then
                            CType(frmTemp, frmLoad).lnkBids_LinkClicked(CType(frmTemp, frmLoad).lnkBids, _
                                New LinkLabelLinkClickedEventArgs(CType(frmTemp, frmLoad).lnkBids.Links(0)))
                            If CType(frmTemp, frmLoad).BidAccepted Then
                                frmTemp.Show()
                                frmTemp.Focus()
                            Else
                                frmTemp.Dispose()
                            End If
                        Else
                            Throw New Exception("Bids are not currently accessible for this load.")
                        End If
                    ElseIf CType(sender, MenuItem).Text = "Print BOL" Then
                        ' The form is disposed before throwing, so a form that was never shown is
                        ' not left behind. Both print actions need at least one carrier freight
                        ' bill.
                        If CType(frmTemp, frmLoad).tflvwCosts.Items.Count = 0 Then
                            frmTemp.Dispose()
                            Throw New Exception("There are no carrier freight bills on this load.")
                        End If

                        frmTemp.Show()
                        frmTemp.Focus()
                        ' Prints for the first carrier freight bill only, using the Tag of the
                        ' first row in the load form's cost list as its ID.
                        CType(frmTemp, frmLoad).PrintBOL(CInt(CType(frmTemp, frmLoad).tflvwCosts.Items(0).Tag))
                    ElseIf CType(sender, MenuItem).Text = "Print Carrier Rate Conf" Then
                        If CType(frmTemp, frmLoad).tflvwCosts.Items.Count = 0 Then
                            frmTemp.Dispose()
                            Throw New Exception("There are no carrier freight bills on this load.")
                        End If

                        frmTemp.Show()
                        frmTemp.Focus()
                        CType(frmTemp, frmLoad).PrintRateConfirmation("Cost", CInt( _
                            CType(frmTemp, frmLoad).tflvwCosts.Items(0).Tag))
                    Else
                        frmTemp.Show()
                    End If
                Else
                    frmTemp.Dispose()
                End If
            Next itm

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            itm = Nothing
            frmTemp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Opens the audit form for the first selected row, even when several rows are selected. It
    ''' passes the row's audit, first carrier invoice and load IDs.
    ''' </summary>
    Private Sub OpenAudit(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dr As DataRow = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag))
            If dr Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")
            Dim intLoadID As Integer = CInt(dr.Item("LoadID"))
            Dim intLoadInvoiceID As Integer = CInt(dr.Item("FirstCostLoadInvoiceID"))
            Dim intAuditID As Integer = CInt(dr.Item("AuditID"))
            Dim frmTemp As New frmAuditInvoice

            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.SetAuditInvoice(intAuditID, intLoadInvoiceID, intLoadID, False)
            frmTemp.Show()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    Private Sub CreateAudit(ByVal sender As Object, ByVal e As System.EventArgs)
        MsgBox("Coming Soon!")
    End Sub
    ''' <summary>
    ''' Removes the selected load from the current group and then reloads the group. DefaultButton2
    ''' makes No the default answer. The confirmation appears before the single-selection check, so
    ''' with zero or several rows selected a Yes does nothing.
    ''' </summary>
    Private Sub RemoveLoadFromLoadGroup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objLoad As BridaLin.ILoads

        Try
            If MsgBox("Are you sure you want to remove this load from the group?", _
                MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = _
                MsgBoxResult.No Then Exit Sub

            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub
            Dim dr As DataRow = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems.Item(0).Tag))

            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)

            If objLoad.RemoveLoadFromLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                mintLoadGroupID, CInt(dr.Item("LoadID")), pobjUser.UserName) Then Me.LoadGroupID = mintLoadGroupID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Stretches the frames, list and text boxes to the client area. The width and height sections
    ''' are each skipped while the form is narrower or shorter than its minimum size, leaving the
    ''' last layout. Errors in the layout are swallowed without a message.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal margins on both sides. For example, a client width of 1000 with the
                ' frame's Left at 8 gives a frame width of 984.
                Me.fraLoadGroup.Width = Me.ClientSize.Width - Me.fraLoadGroup.Left * 2
                Me.fraFilters.Width = Me.fraLoadGroup.Width
                Me.fraResults.Width = fraLoadGroup.Width
                Me.tflvwResults.Width = Me.fraResults.Width - Me.tflvwResults.Left * 2
                Me.panTotals.Width = Me.tflvwResults.Width
                ' The description and message boxes end 20 pixels before the refresh link. The
                ' load count box is then right-aligned to the message box, its label sits 5 pixels
                ' to its left, and the status combo stops 10 pixels before that label.
                Me.txtLoadGroupDescription.Width = Me.lnkRefresh.Left - 20 - Me.txtLoadGroupDescription.Left
                Me.txtLoadGroupMessage.Width = Me.lnkRefresh.Left - 20 - Me.txtLoadGroupMessage.Left
                Me.txtNumberOfLoads.Left = Me.txtLoadGroupMessage.Left + Me.txtLoadGroupMessage.Width _
                    - Me.txtNumberOfLoads.Width
                Me.lblNumberOfLoads.Left = Me.txtNumberOfLoads.Left - 5 - Me.lblNumberOfLoads.Width
                Me.cboLoadGroupStatus.Width = Me.lblNumberOfLoads.Left - 10 - Me.cboLoadGroupStatus.Left
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Me.fraResults.Height = Me.ClientSize.Height - Me.fraResults.Top - 8
                ' Leaves room below the list for the select links and the totals panel, with
                ' 8-pixel gaps. For example, with a frame height of 500, list top 20, totals 40
                ' and link 15, the result is 500-20-8-40-8-15-8 = 401.
                Me.tflvwResults.Height = Me.fraResults.Height - Me.tflvwResults.Top - 8 - Me.panTotals.Height - 8 _
                    - Me.lnkSelectAll.Height - 8
                Me.lnkSelectAll.Top = Me.tflvwResults.Top + Me.tflvwResults.Height + 8
                Me.lnkDeselectAll.Top = Me.lnkSelectAll.Top
                Me.panTotals.Top = Me.lnkSelectAll.Top + Me.lnkSelectAll.Height + 8
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Sets the main window's File commands and the row menu for the current selection. Delete is
    ''' enabled only in group mode. With zero or several rows selected, or a row missing from the
    ''' data table, every row menu item is hidden except Export Contents, an item not added in this
    ''' file.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Dim dr As DataRow
        Dim intAuditID As Integer

        Try
            With pfrmMDIMain
                .SetApplicationFunction("File.New", False)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", False)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", False)
                .SetApplicationFunction("File.Delete", mintLoadGroupID > 0)
            End With

            If Me.tflvwResults.SelectedItems.Count <> 1 Then
                For Each mnu As Object In Me.tflvwResults.ContextMenu.MenuItems
                    If mnu.Text <> "Export Contents" Then
                        mnu.Visible = False
                    End If
                Next mnu
            Else
                dr = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag))
                If dr Is Nothing Then
                    For Each mnu As Object In Me.tflvwResults.ContextMenu.MenuItems
                        If mnu.Text <> "Export Contents" Then
                            mnu.Visible = False
                        End If
                    Next mnu
                Else

                    ' Visibility is set only once InitializeForm has created the menu items, so a
                    ' call before that skips this block.
                    If Not Me.mmnuOpenLoad Is Nothing Then
                        Me.mmnuOpenLoad.Visible = Me.CanViewLoad
                        ' Removing from a group makes sense only in group mode, so this item is
                        ' also gated on mintLoadGroupID.
                        Me.mmnuRemoveLoad.Visible = Me.CanViewLoad And mintLoadGroupID > 0

                        intAuditID = CInt(Nz(dr.Item("AuditID"), 0))
                        ' Open Audit and Create Audit are mutually exclusive: a nonzero AuditID
                        ' shows the first, zero shows the second, each subject to its own
                        ' permission flag.
                        Me.mmnuOpenAudit.Visible = intAuditID <> 0 And Me.CanViewAudit
                        Me.mmnuCreateAudit.Visible = intAuditID = 0 And Me.CanCreateAudit
                        Me.mmnuOpenChargeFreightBill.Visible = Me.CanViewLoad
                        Me.mmnuOpenCostFreightBill.Visible = Me.CanViewLoad
                        Me.mmnuCancelDuplicateEDILoad.Visible = Me.CanDeleteLoad
                        Me.mmnuUpdatePRONumber.Visible = Me.CanEditLoad
                        Me.mmnuTFTrack.Visible = Me.CanEditLoad
                        Me.mmnuEditPickupsAndPODs.Visible = Me.CanEditLoad
                        Me.mmnuCopyOrderNumber.Visible = True
                        Me.mmnuCopyPRONumber.Visible = True
                        Me.mmnuChangePaymentStatus.Visible = True

                        Me.mmnuDispatchLoad.Visible = Me.CanEditLoad
                        Me.mmnuPrintBOL.Visible = Me.CanEditLoad
                        Me.mmnuPrintCarrierRateConfirmation.Visible = Me.CanEditLoad
                    End If

                    dr = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag))
                    ' Only the caption changes. A load whose status equals the Dispatched enum
                    ' value is offered as Un-Dispatch.
                    If CInt(dr.Item("LoadStatusID")) = BridaLin.clsTFEnums.LoadStatusID.Dispatched Then
                        mmnuDispatchLoad.Text = "Un-Dispatch"
                    Else
                        mmnuDispatchLoad.Text = "Dispatch"
                    End If

                End If
            End If

            Me.lnkUpdateLoadGroup.Enabled = Me.mintLoadGroupID > 0
            ' The doubled ampersand shows a literal ampersand in the caption instead of marking a
            ' mnemonic key.
            Me.fraResults.Text = CStr(IIf(Me.mintLoadGroupID > 0, _
                "Loads (drag && drop from load search or 'Open Loads' to add loads to this group)", "Loads"))
            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Clears Modified before the base class handles closing, so closing this form never depends on
    ''' unsaved-change state.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Me.Modified = False
        MyBase.OnClosing(e)
    End Sub
    ''' <summary>
    ''' Opens the group search dialog modally with this form as ReturnForm; nothing here reads a
    ''' result from it.
    ''' </summary>
    Private Sub lnkGetLoadGroup_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetLoadGroup.LinkClicked

        Dim frmTemp As frmLoadGroupSearch

        Try
            frmTemp = New frmLoadGroupSearch
            frmTemp.ReturnForm = Me
            frmTemp.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    Private Sub lnkRefresh_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked
        ' Assigning the current ID re-runs the LoadGroupID setter, which fetches the header and
        ' loads again.
        Me.LoadGroupID = Me.mintLoadGroupID
    End Sub
    ''' <summary>
    ''' Saves the header fields and then reloads. UpdateUI enables this link only in group mode. The
    ''' status is sent as the combo's Text, so the blank entry saves an empty status.
    ''' </summary>
    Private Sub lnkUpdateLoadGroup_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdateLoadGroup.LinkClicked

        Dim objLoad As BridaLin.ILoads

        Try
            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)
            objLoad.SaveLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mintLoadGroupID, _
                Me.txtLoadGroupDescription.Text, Me.cboLoadGroupStatus.Text, Me.txtLoadGroupMessage.Text, True, _
                pobjUser.UserName)
            Me.LoadGroupID = Me.mintLoadGroupID
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Adds each dropped load ID to the current group with the note "Added to Group", one service
    ''' call per ID, and then reloads. A failure partway through keeps the earlier additions and
    ''' skips the reload.
    ''' </summary>
    Private Sub tflvwResults_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
        tflvwResults.DragDrop
        Dim objLoads As BridaLin.ILoads
        Dim arrIDs() As Integer

        Try
            If e.Data.GetDataPresent("LoadDragDropFormat") Then
                arrIDs = DirectCast(e.Data.GetData("LoadDragDropFormat"), Integer())
            End If

            objLoads = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)

            For i As Integer = 0 To arrIDs.Length - 1
                objLoads.AddLoadToLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    mintLoadGroupID, arrIDs(i), "Added to Group", True, "", pobjUser.UserName)
            Next i

            Me.LoadGroupID = Me.mintLoadGroupID
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Allows Copy only for the custom load format. Other drags keep the default effect of none, so
    ''' DragDrop is not raised for them.
    ''' </summary>
    Private Sub tflvwResults_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles tflvwResults.DragEnter

        Try
            If e.Data.GetDataPresent("LoadDragDropFormat") Then
                e.Effect = DragDropEffects.Copy
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    Private Sub tflvwResults_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) _
        Handles tflvwResults.ItemCheck

        Try
            ' Populating is set during select-all and deselect-all, so the count is not
            ' recalculated for every item; those handlers call UpdateTotals once at the end.
            If Me.Populating Then Exit Sub
            UpdateTotals()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Checks every row with per-item totals suppressed. The Finally block refreshes the UI, clears
    ''' the flag and recounts once, even if checking fails partway.
    ''' </summary>
    Private Sub lnkSelectAll_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelectAll.LinkClicked

        Try
            Me.Populating = True

            With CType(Me.tflvwResults, ctlTFListview)
                For i As Integer = 0 To .Items.Count - 1
                    .Items(i).Checked = True
                Next i
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            Populating = False
            UpdateTotals()
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as select-all, but unchecks every row.
    ''' </summary>
    Private Sub lnkDeselectAll_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeselectAll.LinkClicked

        Try
            Me.Populating = True

            With CType(Me.tflvwResults, ctlTFListview)
                For i As Integer = 0 To .Items.Count - 1
                    .Items(i).Checked = False
                Next i
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            Populating = False
            UpdateTotals()
        End Try
    End Sub
    Private Sub UpdateTotals()
        ' Shows how many rows are checked. Closeout and group creation act on checked rows, not
        ' selected ones.
        Me.tfdecSelectedLoads.Value = Me.tflvwResults.TFCheckedCount
    End Sub
    ''' <summary>
    ''' Closes out the checked loads for A/R, A/P or both. In search mode it first creates a group
    ''' from those loads and switches the form to it. It refuses to run if a closeout window of the
    ''' same type for this group is already open. It then flags the loads, opens the A/R dialog and
    ''' then the A/P dialog, and reloads the group.
    ''' </summary>
    Private Sub lnkCloseout_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCloseout.LinkClicked
        Dim arrLoadIDs() As Integer
        Dim intLoadIDCount As Integer
        Dim dr As DataRow
        Dim objLoad As BridaLin.ILoads
        Dim frmCI As frmCreateInvoices
        Dim intLoadGroupID As Integer
        Dim strName As String

        Try
            If Me.tflvwResults.CheckedItems.Count = 0 Then _
                Throw New Exception("Please select at least one load to close out.")

            If Not (Me.chkAR.Checked Or Me.chkAP.Checked) Then _
                Throw New Exception("Please select A/R, A/P, or both to close out.")

            ' The array is sized to the checked count and filled in the order CheckedItems returns
            ' the rows.
            ReDim arrLoadIDs(Me.tflvwResults.CheckedItems.Count - 1)
            intLoadIDCount = 0

            For Each itm As Object In Me.tflvwResults.CheckedItems
                dr = Me.tflvwResults.GetItem(CStr(itm.Tag))

                arrLoadIDs(intLoadIDCount) = CInt(dr.Item("LoadID"))
                intLoadIDCount += 1
            Next itm

            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)

            If Me.mintLoadGroupID <= 0 Then
                Dim strToday As String = Date.Today.ToShortDateString()
                ' The name is the short date followed by " Accounting Closeout" and any filter
                ' codes. For example, with carrier ABC and no bill-to code, the suffix is "
                ' Accounting Closeout Carrier=ABC".
                strName = strToday & " Accounting Closeout"
                If Me.txtAgentContactCode.Text <> "" Then strName &= " Carrier=" & Me.txtAgentContactCode.Text
                If Me.txtBillToContactCode.Text <> "" Then strName &= " Bill To=" & Me.txtBillToContactCode.Text

                intLoadGroupID = objLoad.CreateLoadGroup(pRequestSettings, pobjUser.CompanyID, _
                    pobjUser.SubscriberID, strName, arrLoadIDs, pobjUser.UserName)
                ' Switching to the new group rebuilds the grid, but arrLoadIDs still holds the IDs
                ' collected before the switch, and these are sent below.
                Me.LoadGroupID = intLoadGroupID
                MsgBox("The select loads have been added to a load group named '" & strName & "' has been created.")
            End If

            ' Because of Option Compare Text, the form-name and invoice-type comparisons here
            ' ignore case.
            For Each frmTemp As frmTFBase In basFormUtilities.Forms
                If frmTemp.Name = "frmCreateInvoices" Then
                    If Me.chkAP.Checked AndAlso CType(frmTemp, frmCreateInvoices).LoadInvoiceType = "Cost" _
                        AndAlso CType(frmTemp, frmCreateInvoices).LoadGroupID = Me.mintLoadGroupID Then
                        Throw New Exception("An A/P closeout screen for this load group is already open.")
                    ElseIf Me.chkAR.Checked AndAlso CType(frmTemp, frmCreateInvoices).LoadInvoiceType = "Charge" _
                        AndAlso CType(frmTemp, frmCreateInvoices).LoadGroupID = Me.mintLoadGroupID Then
                        Throw New Exception("An A/R closeout screen for this load group is already open.")
                    End If
                End If
            Next frmTemp

            ' The count returned by the service replaces the local counter. Zero means the service
            ' flagged nothing, and that aborts before any dialog opens.
            intLoadIDCount = objLoad.UpdateLoadGroupLoads(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, Me.mintLoadGroupID, arrLoadIDs, "", "", Me.chkAR.Checked, Me.chkAP.Checked, _
                pobjUser.UserName)

            If intLoadIDCount = 0 Then Throw New Exception("No loads flagged for closeout.")

            If Me.chkAR.Checked Then
                frmCI = New frmCreateInvoices("Charge")
                frmCI.LoadGroupID = Me.mintLoadGroupID
                frmCI.ReturnForm = Me
                frmCI.chkApprovedOnly.Checked = False
                frmCI.chkDeliveredOnly.Checked = False
                frmCI.GetLoadInvoicesToCloseout()
                frmCI.optGroupByLoadInvoice.Checked = True
                ' Cancelling A/R leaves the whole routine: A/P is skipped and the group is not
                ' reloaded. The Finally block still disposes the dialog.
                If frmCI.ShowDialog(pfrmMDIMain) = DialogResult.Cancel Then
                    Exit Sub
                End If

                frmCI.Dispose()
            End If

            If Me.chkAP.Checked Then
                frmCI = New frmCreateInvoices("Cost")
                frmCI.LoadGroupID = Me.mintLoadGroupID
                frmCI.ReturnForm = Me
                frmCI.chkApprovedOnly.Checked = False
                frmCI.chkDeliveredOnly.Checked = False
                frmCI.GetLoadInvoicesToCloseout()
                frmCI.optGroupByLoadInvoice.Checked = True
                If frmCI.ShowDialog(pfrmMDIMain) = DialogResult.Cancel Then
                    ' Cancelling A/P cannot undo an A/R closeout that was already accepted, so the
                    ' user is warned when both were chosen.
                    If Me.chkAR.Checked Then
                        MsgBox("WARNING! You canceled A/P closeout but A/R closeout was not canceled.", _
                            MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    End If
                End If
                frmCI.Dispose()
            End If

            Me.LoadGroupID = Me.mintLoadGroupID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
            objLoad = Nothing
            If Not frmCI Is Nothing Then frmCI.Dispose()
            frmCI = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Sets a typed processing status on the checked loads of the current group and then reloads.
    ''' The link works only in group mode.
    ''' </summary>
    Private Sub lnkUpdateLoadGroupLoadStatuses_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpdateLoadGroupLoadStatuses.LinkClicked
        Dim arrLoadIDs() As Integer
        Dim intLoadIDCount As Integer
        Dim dr As DataRow
        Dim objLoad As BridaLin.ILoads
        Dim strProcessingStatus As String = ""

        Try
            If Me.mintLoadGroupID <= 0 Then Throw New Exception("This feature is under construction.")

            If Me.tflvwResults.CheckedItems.Count = 0 Then _
                Throw New Exception("Please select at least one load to update.")

            ReDim arrLoadIDs(Me.tflvwResults.CheckedItems.Count - 1)
            intLoadIDCount = 0

            For Each itm As Object In Me.tflvwResults.CheckedItems
                dr = Me.tflvwResults.GetItem(CStr(itm.Tag))

                arrLoadIDs(intLoadIDCount) = CInt(dr.Item("LoadID"))
                intLoadIDCount += 1
            Next itm

            ' InputBox returns an empty string on Cancel as well as on blank input, so both abort
            ' before any service call.
            strProcessingStatus = InputBox("Enter Processing Status")

            If strProcessingStatus = "" Then Exit Sub

            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)

            ' Empty note text and False closeout flags mean this call changes only the processing
            ' status, unlike the closeout call.
            intLoadIDCount = objLoad.UpdateLoadGroupLoads(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, _
                Me.mintLoadGroupID, arrLoadIDs, strProcessingStatus, "", False, False, pobjUser.UserName)

            If intLoadIDCount = 0 Then Throw New Exception("No loads updated.")

            Me.LoadGroupID = Me.mintLoadGroupID
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Sets the contact type before opening the search dialog, which gets this form as ReturnForm.
    ''' The Finally block disposes the dialog and refreshes the UI.
    ''' </summary>
    Private Sub lnkGetBillToContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToContactCode.LinkClicked
        Dim frmSearch As frmContactSearch

        Try
            Me.mstrContactType = "BillTo"
            frmSearch = New frmContactSearch
            frmSearch.MdiParent = Nothing
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmSearch.Dispose()
            UpdateUI()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the open-loads search with the current filters. Blank combo entries send ID 0, and
    ''' cleared contact filters send 0. The checked-count display is reset first, because the
    ''' rebinding replaces every row.
    ''' </summary>
    Private Sub lnkGetOpenLoads_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOpenLoads.LinkClicked

        Dim ds As DataSet

        Try
            Me.tfdecSelectedLoads.Value = 0

            Dim intPaymentStatusID As Integer = CType(Me.cboPaymentStatus.SelectedItem, _
                basStringUtils.ComboItem).ID
            Dim intServiceModeID As Integer = CType(Me.cboServiceMode.SelectedItem, basStringUtils.ComboItem).ID
            Dim intAssignedToSubscriberID As Integer = CType(Me.cboAssignedTo.SelectedItem, _
                basStringUtils.ComboItem).ID

            ds = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads).GetOpenLoads(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                Convert.ToInt32(Me.tfdecLoadID.Value), Me.mintBillToContactID, Me.mintAgentContactID, _
                Me.txtPRONumber.Text, intPaymentStatusID, intAssignedToSubscriberID, _
                intServiceModeID, Me.chkDeliveredOnly.Checked, pobjUser.UserName)
            ' Columns are rebuilt before binding. mintLoadGroupID is zero or below in this mode,
            ' so the search layout and its copy indexes apply.
            SetupColumnHeaders()
            Me.tflvwResults.SetDataTable(ds.Tables("LoadGroupLoads"), New String() {"LoadID"})

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If ds IsNot Nothing Then ds.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Only the bill-to box is wired to this handler, so the late-bound name check holds on every
    ''' call.
    ''' </summary>
    Private Sub TriggerTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtBillToContactCode.TextChanged
        If sender.name = "txtBillToContactCode" Then mbBillToCodeModified = True
    End Sub
    Private Sub TriggerTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtBillToContactCode.Enter
        If sender.name = "txtBillToContactCode" Then mbBillToCodeModified = False
    End Sub
    Private Sub txtAgentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtAgentContactCode.Enter
        ' Clearing the flag on Enter means tabbing through the box without typing skips the lookup
        ' in Leave.
        mbAgentCodeModified = False
    End Sub
    ''' <summary>
    ''' Runs a lookup only when the code was typed since Enter. An empty code clears the filter
    ''' without a lookup. An unknown code clears the filter and returns focus. The lookup by code uses
    ''' SearchContextSubscriberID, while the reload by ID uses SubscriberID.
    ''' </summary>
    Private Sub txtBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtBillToContactCode.Leave
        Dim dt As DataTable

        Try
            ' Skips the service call unless the code was edited since Enter.
            If Not mbBillToCodeModified Then Exit Sub

            If Trim(txtBillToContactCode.Text) = "" Then
                Me.mstrContactType = "BillTo"
                mintBillToContactID = 0
                txtBillToContactName.Text = ""
            Else
                dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                    BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, _
                    pobjUser.SearchContextSubscriberID, txtBillToContactCode.Text).Tables(0)

                If dt.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    txtBillToContactCode.Text = ""
                    txtBillToContactName.Text = ""
                    mintBillToContactID = 0
                    txtBillToContactCode.Focus()
                Else
                    Me.mstrContactType = "BillTo"
                    ' Goes through ContactID, which re-fetches by ID and rewrites the code box.
                    ' That rewrite raises TextChanged and sets the modified flag again.
                    Me.ContactID = CInt(dt.Rows(0).Item("ContactID"))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not dt Is Nothing Then dt.Dispose()
            ' Resetting here undoes the flag set by the code box rewrite above, so the next Leave
            ' does not repeat the lookup.
            mbBillToCodeModified = False
        End Try
    End Sub
    Private Sub lnkGetAgentContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentContactCode.LinkClicked
        Dim frmSearch As frmContactSearch

        Try
            Me.mstrContactType = "Agent"
            frmSearch = New frmContactSearch
            frmSearch.MdiParent = Nothing
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmSearch.Dispose()
            UpdateUI()
        End Try
    End Sub
    Private Sub txtAgentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtAgentContactCode.TextChanged

        ' Unlike the bill-to box, this flag copies the form's Modified value instead of setting
        ' True, and it ignores changes made while Populating. The Leave lookup therefore depends
        ' on Modified being set.
        If Not Me.Populating Then mbAgentCodeModified = Me.Modified
    End Sub
    ''' <summary>
    ''' Mirrors the bill-to Leave handler for the carrier box: a blank code clears the filter, an
    ''' unknown code clears it and returns focus, and a found code goes through ContactID.
    ''' </summary>
    Private Sub txtAgentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtAgentContactCode.Leave
        Dim dt As DataTable

        Try
            If Not mbAgentCodeModified Then Exit Sub

            If Trim(txtAgentContactCode.Text) = "" Then
                Me.mstrContactType = "Agent"
                mintAgentContactID = 0
                txtAgentContactName.Text = ""
            Else
                dt = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), _
                    BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, _
                    pobjUser.SearchContextSubscriberID, _
                    txtAgentContactCode.Text).Tables(0)

                If dt.Rows.Count = 0 Then
                    MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    txtAgentContactCode.Text = ""
                    txtAgentContactName.Text = ""
                    mintAgentContactID = 0
                    txtAgentContactCode.Focus()
                Else
                    Me.mstrContactType = "Agent"
                    Me.ContactID = CInt(dt.Rows(0).Item("ContactID"))
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If Not dt Is Nothing Then dt.Dispose()
            ' Reset for the same reason as the bill-to handler: the ContactID path rewrites the
            ' code box and raises TextChanged.
            mbAgentCodeModified = False
        End Try
    End Sub
    ''' <summary>
    ''' Edits the row's first customer or carrier freight bill in a modal dialog. The menu caption
    ''' chooses which, and loads with several bills of that kind are refused. The whole load is
    ''' fetched into a client object, the invoice row is found, and the load is saved after OK. The
    ''' grid row is refreshed only if the save succeeds.
    ''' </summary>
    Private Sub OpenLoadInvoice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As frmLoadInvoice
        Dim Load As BridaLin.ClientObjects.clsLoad
        Dim intLoadInvoiceID As Integer
        Dim intLoadID As Integer
        Dim arrLI() As DataRow
        Dim strError As String
        Dim strWarning As String

        Try
            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub
            Dim dr As DataRow = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag))

            intLoadID = CInt(dr.Item("LoadID"))
            If sender.text = "Open Customer Freight Bill" Then
                If CBool(dr.Item("HasMultipleCustomers")) Then
                    Throw New Exception("There are multiple customer freight bills for this load. " & _
                        "Please open the load to edit.")
                End If

                intLoadInvoiceID = CInt(dr.Item("FirstChargeLoadInvoiceID"))
            Else
                If CBool(dr.Item("HasMultipleCarriers")) Then
                    Throw New Exception("There are multiple carrier freight bills for this load. Please " & _
                        "open the load to edit.")
                End If

                intLoadInvoiceID = CInt(dr.Item("FirstCostLoadInvoiceID"))
            End If

            Load = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, _
                pobjUser.UserInfo, False, False)
            Load.LoadID = intLoadID
            ' The filter expression is built from the ID; an ID of 123 gives "LoadInvoiceID=123".
            ' Exactly one match is required.
            arrLI = Load.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceID=" & intLoadInvoiceID.ToString)
            If arrLI.Length <> 1 Then _
                Throw New Exception("Could not find invoice in load dataset.")
            ' The dialog is created with the invoice's own type read from the load data, not from
            ' the menu caption.
            frm = New frmLoadInvoice(arrLI(0).Item("LoadInvoiceType").ToString)
            frm.ReturnForm = Me
            frm.SetInvoiceDataRow(arrLI(0), Load)

            If frm.ShowDialog(pfrmMDIMain) <> DialogResult.OK Then Exit Sub
            If Not Load.SaveLoad(True, True, True, strError, strWarning, True) Then Exit Sub
            RefreshRow(Me.tflvwResults.SelectedItems(0))

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Load = Nothing
            If Not frm Is Nothing Then frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Cancels the selected load through the audits service. The confirmation text mentions
    ''' deleting audits when the row has a nonzero AuditID, and No is the default answer. A True
    ''' result refreshes the row; False becomes an error message.
    ''' </summary>
    Private Sub CancelDuplicateEDILoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim result As MsgBoxResult

        Try
            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub
            Dim dr As DataRow = Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag))
            Dim intLoadID As Integer = CInt(dr.Item("LoadID"))

            If CInt(Nz(dr.Item("AuditID"), 0)) = 0 Then
                result = MsgBox("Are you sure you want to cancel this load and all associated invoices?", _
                    MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            Else
                result = MsgBox("Are you sure you want to cancel this load and delete the associated audit(s)?", _
                    MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle)
            End If

            If result = MsgBoxResult.No Then Exit Sub

            ' A single-line If...Then...Else spread over continuation lines: success refreshes the
            ' row, and failure throws the message caught below.
            If DirectCast(pobjRemotingHelper.GetObject(Type.GetType( _
                "BridaLin.IAudits,BridaLin")), BridaLin.IAudits).CancelDuplicateEDILoad(pRequestSettings, _
                pobjUser.CompanyID, pobjUser.SubscriberID, _
                intLoadID, pobjUser.UserName) Then RefreshRow(Me.tflvwResults.SelectedItems(0)) _
            Else Throw New Exception("Cancellation process failed.")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Re-fetches one load and replaces its grid row. Group mode asks for that load within the
    ''' group; search mode calls GetOpenLoads with only the load ID set and zero or empty for the
    ''' other filters. The row is updated only when exactly one row comes back, otherwise the stale
    ''' row stays.
    ''' </summary>
    Private Sub RefreshRow(ByVal itm As ListViewItem)
        Dim intLoadID As Integer
        Dim ds As DataSet
        Dim objLoad As BridaLin.ILoads

        Try
            intLoadID = CInt(Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag)).Item("LoadID"))
            objLoad = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), _
                BridaLin.ILoads)

            If Me.mintLoadGroupID > 0 Then
                ds = objLoad.GetLoadGroupLoads(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    Me.mintLoadGroupID, intLoadID, pobjUser.UserName)
            Else
                ds = objLoad.GetOpenLoads(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    intLoadID, 0, 0, "", 0, 0, pobjUser.UserName)
            End If

            If ds.Tables("LoadGroupLoads").Rows.Count = 1 Then _
                Me.tflvwResults.UpdateRow(CStr(itm.Tag), ds.Tables("LoadGroupLoads").Rows(0))

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Creates a new group from the checked loads, named the same way as a search-mode closeout,
    ''' and switches the form to it. No closeout is started.
    ''' </summary>
    Private Sub lnkCreateLoadGroup_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateLoadGroup.LinkClicked
        Dim arrLoadIDs() As Integer
        Dim intLoadIDCount As Integer
        Dim dr As DataRow
        Dim frmCI As frmCreateInvoices
        Dim intLoadGroupID As Integer
        Dim strName As String

        Try
            If Me.tflvwResults.CheckedItems.Count = 0 _
                Then Throw New Exception("Please select at least one load to add to the load group.")

            ReDim arrLoadIDs(Me.tflvwResults.CheckedItems.Count - 1)
            intLoadIDCount = 0

            For Each itm As Object In Me.tflvwResults.CheckedItems
                dr = Me.tflvwResults.GetItem(CStr(itm.Tag))

                arrLoadIDs(intLoadIDCount) = CInt(dr.Item("LoadID"))
                intLoadIDCount += 1
            Next itm

            Dim objLoad As BridaLin.ILoads = DirectCast(pobjRemotingHelper.GetObject( _
                Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
            Dim strToday As String = Date.Today.ToShortDateString()
            strName = strToday & " Accounting Closeout"
            If Me.txtAgentContactCode.Text <> "" Then strName &= " Carrier=" & Me.txtAgentContactCode.Text
            If Me.txtBillToContactCode.Text <> "" Then strName &= " Bill To=" & Me.txtBillToContactCode.Text

            intLoadGroupID = objLoad.CreateLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                strName, arrLoadIDs, pobjUser.UserName)
            Me.LoadGroupID = intLoadGroupID

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dr = Nothing
            If Not frmCI Is Nothing Then frmCI.Dispose()
            frmCI = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the carrier freight bill images of the current group into a local folder the user
    ''' chooses. Each file is named after the last segment of its resource location, and existing
    ''' files are overwritten. The folder is then opened. Two images with the same file name
    ''' overwrite each other, but both are counted.
    ''' </summary>
    Private Sub lnkImages_LinkClicked(ByVal sender As System.Object, ByVal e As _
        System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImages.LinkClicked
        Dim objSystemUtilities As BridaLin.ISystemUtilities
        Dim ds As DataSet
        Dim dr As DataRow
        Dim intImageCount As Integer = 0
        Dim blnIsBusy As Boolean = True
        Dim arrBytes() As Byte
        Dim strImagesDirectory As String
        Dim fleImage As FileInfo
        Dim strTargetFileName As String
        Dim proc As Process
        Dim intTotalImages As Integer

        Try
            ds = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
                BridaLin.ILoadInvoices).GetLoadGroupImages(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, _
                mintLoadGroupID, "Load Invoice", "Cost", pobjUser.UserName)
            intTotalImages = ds.Tables(0).Rows.Count

            strImagesDirectory = InputBox(intTotalImages.ToString() _
                & " images found. Please enter the directory where you want to copy the images on your local machine:", _
                pstrMsgBoxTitle, "C:\LoadGroupImages")
            ' An empty answer, including Cancel, stops before anything is written.
            If strImagesDirectory = "" Then Exit Sub

            strImagesDirectory = strImagesDirectory.Trim()
            ' Appends a trailing backslash so the file name can be joined directly. The default
            ' C:\LoadGroupImages becomes C:\LoadGroupImages\.
            If strImagesDirectory.Substring(strImagesDirectory.Length - 1, 1) <> "\" Then strImagesDirectory &= "\"
            If Not Directory.Exists(strImagesDirectory) Then _
                Throw New Exception("Target directory does not exist. Please create.")

            blnIsBusy = True
            Cursor.Current = Cursors.WaitCursor

            objSystemUtilities = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), _
                BridaLin.ISystemUtilities)

            For Each dr In ds.Tables(0).Rows
                arrBytes = objSystemUtilities.GetFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                    dr.Item("ImageResourceLocation").ToString, pobjUser.UserName)
                ' FileInfo is used only to take the name part of the server path; a location
                ' ending in \123.tif gives 123.tif.
                fleImage = New FileInfo(dr.Item("ImageResourceLocation").ToString)
                strTargetFileName = strImagesDirectory & fleImage.Name
                If File.Exists(strTargetFileName) Then
                    File.Delete(strTargetFileName)
                End If
                Using fs As New FileStream(strTargetFileName, FileMode.Create)
                    fs.Write(arrBytes, 0, arrBytes.Length)
                    fs.Close()
                End Using
                intImageCount += 1
            Next dr

            blnIsBusy = False
            Cursor.Current = Cursors.Default

            MsgBox(intImageCount.ToString() & " images copied.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

            ' Starting a folder path through the shell opens it in a file browser window. Failures
            ' are rethrown to the outer handler for display.
            proc = New Process
            Try
                proc.StartInfo.FileName = strImagesDirectory
                proc.StartInfo.UseShellExecute = True
                proc.Start()
            Catch ex As Exception
                Throw ex
            Finally
                proc.Dispose()
            End Try

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If ds IsNot Nothing Then ds.Dispose()
            dr = Nothing
            ' blnIsBusy starts True, so the wait cursor is reset even when a failure happens
            ' before or during the download loop.
            If blnIsBusy Then Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Starts a copy drag carrying the selected items' Tags converted to integers, in the custom
    ''' format that DragDrop reads as load IDs. This lets loads be dragged into another group form.
    ''' </summary>
    Private Sub tflvwResults_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) _
        Handles tflvwResults.ItemDrag

        Dim arrIDs() As Integer
        Dim item As ListViewItem
        Dim iddoDragObject As DataObject
        Dim intIndex As Integer

        Try
            ReDim arrIDs(Me.tflvwResults.SelectedItems.Count - 1)
            intIndex = 0

            For Each item In Me.tflvwResults.SelectedItems
                arrIDs(intIndex) = CInt(item.Tag)
                intIndex += 1
            Next item

            iddoDragObject = New DataObject("LoadDragDropFormat", arrIDs)
            Me.tflvwResults.DoDragDrop(iddoDragObject, DragDropEffects.Copy)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the tracking dialog for the first selected row and refreshes that row after it closes,
    ''' whatever the dialog result.
    ''' </summary>
    Private Sub TrackLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frm As frmTrackLoad

        Try
            If Me.tflvwResults.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = CInt(Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag)).Item("LoadID"))

            frm = New frmTrackLoad
            frm.LoadID = intLoadID
            frm.ReturnForm = Me
            frm.ShowDialog()
            RefreshRow(Me.tflvwResults.SelectedItems(0))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose()
            frm = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected load into a load form that is never shown, requires at least one stop,
    ''' and calls DeliverStops. The row is refreshed on True, and the hidden form is always
    ''' disposed.
    ''' </summary>
    Private Sub EditPickupsAndPODs(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frm As frmLoad

        Try
            If Me.tflvwResults.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = CInt(Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag)).Item("LoadID"))


            frm = New frmLoad()
            frm.MdiParent = pfrmMDIMain
            frm.LoadID = intLoadID

            If frm.LoadID = intLoadID Then
                If frm.tflvwStops.Items.Count = 0 Then Throw New Exception("The selected load does not have any stops.")

                If frm.DeliverStops() Then RefreshRow(Me.tflvwResults.SelectedItems(0))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the tracking number on the row's first carrier freight bill. The prompt comes before
    ''' the selection check, and a zero invoice ID exits silently after the user has typed a value.
    ''' </summary>
    Private Sub UpdatePRONumber(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strPRO As String
        Dim intLoadInvoiceID As Integer

        Try
            strPRO = InputBox("Enter actual carrier tracking number:", pstrMsgBoxTitle)
            If strPRO = "" Then Exit Sub

            If Me.tflvwResults.SelectedItems.Count <> 1 Then Exit Sub

            intLoadInvoiceID = CInt(Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag)).Item( _
                "FirstCostLoadInvoiceID"))
            If intLoadInvoiceID = 0 Then Exit Sub

            If DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
                BridaLin.ILoadInvoices).UpdateLoadInvoicePRONumber(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, _
                intLoadInvoiceID, strPRO, pobjUser.UserName) Then
                RefreshRow(Me.tflvwResults.SelectedItems(0))
            Else
                Throw New Exception("Update failed.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Requires exactly one selected row. It loads that load into a hidden load form and dispatches
    ''' its first stop, using the Tag of the first row in the stops list as the stop ID, then
    ''' refreshes the row on success.
    ''' </summary>
    Private Sub DispatchLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim intLoadStopID As Integer
        Dim frm As frmLoad

        Try
            If Me.tflvwResults.SelectedItems.Count = 0 Then Exit Sub

            If Me.tflvwResults.SelectedItems.Count > 1 Then
                Throw New Exception("Cannot dispatch multiple loads. Please select one load.")
            End If

            intLoadID = CInt(Me.tflvwResults.GetItem(CStr(Me.tflvwResults.SelectedItems(0).Tag)).Item("LoadID"))

            frm = New frmLoad()
            frm.MdiParent = pfrmMDIMain
            frm.LoadID = intLoadID

            If frm.LoadID = intLoadID Then
                ' A load with no stops cannot be dispatched, so the loop stops with a message
                ' instead of reading Items(0).
                If frm.tflvwStops.Items.Count = 0 Then Throw New Exception("The selected load does not have any stops.")
                intLoadStopID = CInt(frm.tflvwStops.Items(0).Tag)

                If frm.DispatchStop(intLoadStopID) Then RefreshRow(Me.tflvwResults.SelectedItems(0))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frm Is Nothing Then frm.Dispose()
        End Try
    End Sub
#End Region
End Class
