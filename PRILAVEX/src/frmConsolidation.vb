' Runs a dispatch board as an MDI child form: the user searches quotes, load orders and loads
' through remote service interfaces, each result set fills its own list view, and the user acts on
' selections through context menus, double-clicks and drag-and-drop onto the loads list. Quote
' actions build a hidden frmQuote, load the selected quote into it, check that it really loaded,
' and then attach it to a new or existing load. The four contact filters share one path: Enter
' clears a per-box modified flag, TextChanged sets it, and Leave resolves a changed code and
' assigns ContactID. ContactID uses mstrContactType to pick which of the four ID/code pairs and
' text boxes to update. The load and contact search dialogs get this form as ReturnForm, while the
' public LoadID and ContactID properties accept values from outside the form. Option Compare Text
' makes every string match in this form case-insensitive, including the Select Case tests on
' control names and contact types.
Option Compare Text

Imports BridaLin

Partial Public Class frmConsolidation
    Inherits PRILAVEX.frmTFBase

    '----------------------------------------------
    'Data Members
    '----------------------------------------------
    Private mintQuoteOrderContactID As Integer
    ''' <summary>
    ''' Last contact code accepted for the quote filter; Leave and the ContactID setter put it back
    ''' in the text box when a lookup fails.
    ''' </summary>
    Private mstrQuoteOrderContactCode As String
    ''' <summary>
    ''' Set by TextChanged and cleared by Enter, so Leave runs a contact lookup only when the user
    ''' edited the box during this visit.
    ''' </summary>
    Private mbQuoteOrderContactCodeModified As Boolean

    ''' <summary>
    ''' Contact ID sent to GetDispatchBoardLoadOrders as the order filter; 0 means no contact is
    ''' chosen.
    ''' </summary>
    Private mintOrderOrderContactID As Integer
    Private mstrOrderOrderContactCode As String
    Private mbOrderOrderContactCodeModified As Boolean

    ''' <summary>
    ''' Names the filter ("Quote", "Order", "Load" or "LoadAgent") that the next ContactID
    ''' assignment updates; Leave and the search links set it before any value is written.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' Load picked in the load search dialog, written through the LoadID property;
    ''' AddToExistingLoad resets it to 0 before opening the dialog, so 0 afterwards means no load
    ''' was chosen.
    ''' </summary>
    Private mintLoadID As Integer

    ''' <summary>
    ''' Order contact and agent contact IDs passed to GetDispatchBoardLoads as filters; 0 leaves a
    ''' filter unset.
    ''' </summary>
    Private mintLoadOrderContactID As Integer
    Private mintLoadAgentContactID As Integer
    Private mstrLoadOrderContactCode As String
    Private mbLoadOrderContactCodeModified As Boolean
    Private mstrLoadAgentContactCode As String
    Private mbLoadAgentContactCodeModified As Boolean

    'Popup menu data members
    Private mmnuOpenQuote As MenuItem
    ''' <summary>
    ''' Each menu item stays Nothing when its permission flag was False during InitializeForm, which
    ''' is why UpdateUI checks for Nothing before touching it.
    ''' </summary>
    Private mmnuOpenOrder As MenuItem
    Private mmnuCreateNewLoad As MenuItem
    Private mmnuAddToExistingLoad As MenuItem
    Private mmnuOpenLoad As MenuItem
    Private mmnuMarkAsDelivered As MenuItem

    'list indexes
    Private Const SUBITEM_LOADSTATUSDESCRIPTION As Integer = 1

    '------------------------------------------------------------------
    'Permissions
    '------------------------------------------------------------------
    Public CanViewCustomerOrder As Boolean
    ''' <summary>
    ''' InitializeForm reads each permission flag once to decide whether to create the matching
    ''' context menu item; changing a flag later has no effect on items already built or skipped.
    ''' </summary>
    Public CanViewLoadOrder As Boolean
    Public CanCreateLoadFromCustomerOrder As Boolean
    Public CanImportCustomerOrder As Boolean
    Public CanViewLoad As Boolean
    Public CanEditLoad As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before InitializeForm, because InitializeForm fills the
    ''' designer-created combo box and attaches items to the list views' context menus.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Dispatch Board"
        End Get
    End Property

    ''' <summary>
    ''' Builds the form's starting state: base initialization first, then empty column layouts for
    ''' all three lists, the load type filter, and the permitted context menu items. Any exception
    ''' is reported through ShowErrorMsg, and every step after the failing one is skipped.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtbl As DataTable
        Dim drow As DataRow

        Try
            MyBase.TFInitializeForm()

            SetupColumnHeaders("Quotes")
            SetupColumnHeaders("Orders")
            SetupColumnHeaders("Loads")

            ' Reads the load types for the user's company and subscriber; only the first table of
            ' the returned DataSet is used.
            dtbl = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)).GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboLoadType
                .Items.Clear()
                ' The blank first entry has ID 0, so choosing it, like choosing nothing, sends
                ' load type 0 from lnkSearchLoads.
                .Items.Add(New ComboItem("", 0))
                For Each drow In dtbl.Rows
                    .Items.Add(New ComboItem(CStr(drow("LoadTypeDescription")), CInt(drow("LoadTypeID"))))
                Next
                ' The check runs after the loop, so with no rows the combo holds only the blank
                ' entry. The throw then skips all context menu creation and the MultiSelect
                ' setting below.
                If dtbl.Rows.Count = 0 Then
                    Throw New Exception("There are no load types in the Load Types table.  Please contact a system administrator.")
                End If
            End With

            ' The quotes list can get up to three items (open, create load, add to load), the
            ' orders list one, and the loads list two.
            If CanViewCustomerOrder Then
                mmnuOpenQuote = tflvwQuotes.ContextMenu.MenuItems.Add("Open Quote", AddressOf OpenQuote)
            End If
            If CanViewLoadOrder Then
                mmnuOpenOrder = tflvwOrders.ContextMenu.MenuItems.Add("Open Order", AddressOf OpenOrder)
            End If
            If CanCreateLoadFromCustomerOrder Then
                mmnuCreateNewLoad = tflvwQuotes.ContextMenu.MenuItems.Add("Create New Load", AddressOf CreateNewLoad)
            End If
            If CanImportCustomerOrder Then
                mmnuAddToExistingLoad = tflvwQuotes.ContextMenu.MenuItems.Add("Add To Existing Load", AddressOf AddToExistingLoad)
            End If
            If CanViewLoad Then
                mmnuOpenLoad = tflvwLoads.ContextMenu.MenuItems.Add("Open Load", AddressOf OpenLoad)
            End If
            If CanEditLoad Then
                mmnuMarkAsDelivered = tflvwLoads.ContextMenu.MenuItems.Add("Mark As Delivered", AddressOf MarkLoadAsDelivered)
            End If

            ' Multi-select lets OpenQuote and CreateNewLoad act on several quotes at once.
            ' AddToExistingLoad still uses only the first selected quote, and dragging needs
            ' exactly one selected.
            tflvwQuotes.MultiSelect = True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The lookup table is disposed whether or not the load types filled correctly.
            If dtbl IsNot Nothing Then dtbl.Dispose()
            dtbl = Nothing
            drow = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Attaches every selected quote to one load using a hidden frmQuote per quote; no quote form
    ''' is ever shown. Example: with quotes 10, 11 and 12 selected, quote 10 calls
    ''' AddQuoteToLoad(0), which returns a new load ID such as 500, and quotes 11 and 12 call
    ''' AddQuoteToLoad(500). If quote 10 fails to load, intLoadID stays 0, so quote 11 becomes the
    ''' one that creates the load.
    ''' </summary>
    Private Sub CreateNewLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQuoteID As Integer
        Dim frmTemp As frmQuote
        Dim intLoadID As Integer
        Dim litem As ListViewItem

        Try
            ' With nothing selected the command does nothing, including when it is called while
            ' the menu item is hidden.
            If tflvwQuotes.SelectedItems.Count = 0 Then Exit Sub

            For Each litem In tflvwQuotes.SelectedItems
                intQuoteID = CInt(litem.Tag)
                ' The first selected quote that loads is added with load ID 0, meaning a new load,
                ' and its returned ID is used for every later quote in the selection. All selected
                ' quotes therefore end up on one load.
                If intLoadID = 0 Then
                    frmTemp = New frmQuote()
                    frmTemp.MdiParent = pfrmMDIMain
                    frmTemp.SetQuoteID(intQuoteID, False)
                    ' SetQuoteID is followed by a check that QuoteID matches the requested ID; a
                    ' mismatch means the quote did not load, and that quote is skipped.
                    If frmTemp.QuoteID = intQuoteID Then
                        intLoadID = frmTemp.AddQuoteToLoad(0)
                    End If
                    ' Each temporary quote form is disposed right after its quote is attached, so
                    ' only one exists at a time.
                    frmTemp.Dispose()
                Else
                    frmTemp = New frmQuote()
                    frmTemp.MdiParent = pfrmMDIMain
                    frmTemp.SetQuoteID(intQuoteID, False)
                    If frmTemp.QuoteID = intQuoteID Then
                        frmTemp.AddQuoteToLoad(intLoadID)
                    End If
                    frmTemp.Dispose()
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds only the first selected quote to a load chosen in a modal load search dialog. While the
    ''' dialog is open, the public LoadID setter is the only way mintLoadID can change, and the
    ''' dialog holds this form as ReturnForm.
    ''' </summary>
    Private Sub AddToExistingLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmTemp As frmQuote
        Dim intQuoteID As Integer
        Dim frmSearch As frmLoadSearch

        Try
            If tflvwQuotes.SelectedItems.Count = 0 Then Exit Sub

            intQuoteID = CInt(tflvwQuotes.SelectedItems(0).Tag)

            ' Clearing the field first stops an ID from an earlier search being reused when the
            ' user closes the dialog without choosing.
            mintLoadID = 0
            frmSearch = New frmLoadSearch()
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)

            ' Still 0 means no load was picked, so the quote is left untouched.
            If mintLoadID = 0 Then Exit Sub

            frmTemp = New frmQuote()
            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.SetQuoteID(intQuoteID, False)
            ' The quote is attached only when the hidden form confirms it loaded the requested ID.
            If frmTemp.QuoteID = intQuoteID Then
                frmTemp.AddQuoteToLoad(mintLoadID)
            Else
                frmTemp.Dispose()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The Finally block disposes the temporary forms on every path, including the early
            ' exit when no load was chosen.
            If frmTemp IsNot Nothing Then frmTemp.Dispose()
            If frmSearch IsNot Nothing Then frmSearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens each selected quote as a visible MDI child. A form whose QuoteID does not match after
    ''' SetQuoteID is disposed instead of shown, so a quote that fails to load leaves no empty
    ''' window. The sender and e arguments are not read, which lets ItemActivate call this with
    ''' placeholder arguments.
    ''' </summary>
    Private Sub OpenQuote(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intQuoteID As Integer
        Dim frmTemp As frmQuote
        Dim litem As ListViewItem

        Try
            If tflvwQuotes.SelectedItems.Count = 0 Then Exit Sub

            For Each litem In tflvwQuotes.SelectedItems
                intQuoteID = CInt(litem.Tag)

                frmTemp = New frmQuote()
                frmTemp.MdiParent = pfrmMDIMain
                frmTemp.SetQuoteID(intQuoteID, False)
                If frmTemp.QuoteID = intQuoteID Then
                    frmTemp.Show()
                Else
                    frmTemp.Dispose()
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Opens each selected load order in its own frmLoadOrder window. The list item Tag is
    ''' converted with CInt and used as the load order ID, and the ID read back after SetLoadOrder
    ''' decides whether to show or dispose the form.
    ''' </summary>
    Private Sub OpenOrder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intLoadOrderID As Integer
        Dim frmTemp As frmLoadOrder
        Dim litem As ListViewItem
        Try
            If tflvwOrders.SelectedItems.Count = 0 Then Exit Sub

            For Each litem In tflvwOrders.SelectedItems
                intLoadOrderID = CInt(litem.Tag)

                frmTemp = New frmLoadOrder()
                frmTemp.MdiParent = pfrmMDIMain
                frmTemp.SetLoadOrder(intLoadOrderID, False)
                If frmTemp.LoadOrderID = intLoadOrderID Then
                    frmTemp.Show()
                Else
                    frmTemp.Dispose()
                End If
            Next
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Opens only the first selected load. Assigning frmLoad.LoadID makes the form load that
    ''' record, and reading the property back confirms the load worked before the form is shown.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frmTemp As frmLoad
        Try
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = CInt(tflvwLoads.SelectedItems(0).Tag)

            frmTemp = New frmLoad()
            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.LoadID = intLoadID
            If frmTemp.LoadID = intLoadID Then
                frmTemp.Show()
            Else
                frmTemp.Dispose()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected load into a hidden frmLoad and asks it to deliver the load's stops. When
    ''' DeliverStops returns True, the new status is copied into the visible status cell and into
    ''' the list's backing DataRow, so the two stay in step without a new search.
    ''' </summary>
    Private Sub MarkLoadAsDelivered(ByVal sender As System.Object, ByVal e As EventArgs)
        Dim intLoadID As Integer
        Dim frmTemp As frmLoad
        Dim strText As String
        Dim drow As DataRow
        Try
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            intLoadID = CInt(tflvwLoads.SelectedItems(0).Tag)

            frmTemp = New frmLoad()
            frmTemp.MdiParent = pfrmMDIMain
            frmTemp.LoadID = intLoadID
            If frmTemp.LoadID = intLoadID Then
                ' A load with no stops is rejected with a message through ShowErrorMsg, and
                ' DeliverStops is never called.
                If frmTemp.tflvwStops.Items.Count = 0 Then
                    Throw New Exception("The selected load does not have any stops.")
                Else
                    If frmTemp.DeliverStops() Then
                        ' Nz gives a fallback when the status column is null; the status ID below
                        ' falls back to 0.
                        strText = Nz(frmTemp.LoadObject.LoadDataRow("LoadStatusDescription"))
                        ' Index 1 is the Status column, because SetupColumnHeaders("Loads") adds
                        ' LoadID first and LoadStatusDescription second.
                        tflvwLoads.SelectedItems(0).SubItems(SUBITEM_LOADSTATUSDESCRIPTION).Text = strText
                        ' The backing row is found by the load ID converted to text, and it gets
                        ' both the status ID and the description.
                        drow = tflvwLoads.GetItem(CStr(intLoadID))
                        drow("LoadStatusID") = Nz(frmTemp.LoadObject.LoadDataRow("LoadStatusID"), 0)
                        drow("LoadStatusDescription") = strText
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The hidden load form is disposed whether delivery succeeded, failed or was never
            ' tried.
            If frmTemp IsNot Nothing Then frmTemp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns of one list view, chosen by the name "Quotes", "Orders" or
    ''' "Loads"; any other name changes nothing. Each TFAddColumn call takes the data column name,
    ''' header text, width in pixels, alignment and a format tag such as "ID", "TFDateInt",
    ''' "Integer", "Decimal(2)" or "TFDateTime". Each search handler calls this again before binding
    ''' new data.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strControl As String)
        Try
            Select Case strControl
                Case "Quotes"

                    With tflvwQuotes
                        .TFClear()
                        ' The Quote ID column uses the same CustomerOrderID column that
                        ' lnkSearchQuotes passes to SetDataTable as the key.
                        .TFAddColumn("CustomerOrderID", "Quote ID", 60, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("OrderNumber", "Order #", 75, HorizontalAlignment.Left, "")
                        .TFAddColumn("OrderContactName", "Ordered By", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("ShipperCity", "Origin", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Requested", 150, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("ConsigneeCity", "Destination", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("CostAgentContactName", "Tentative Carrier", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("NumberOfBids", "# Bids", 50, HorizontalAlignment.Center, "Integer")
                        .TFAddColumn("LockUserName", "Locked By", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("SpecialInstructions", "Special Instructions", 200, HorizontalAlignment.Left, "")
                    End With

                Case "Orders"
                    With tflvwOrders
                        .TFClear()
                        .TFAddColumn("OrderNumber", "Order #", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("OrderContactName", "Ordered By", 100, HorizontalAlignment.Left, "")

                        .TFAddColumn("PickupRequestedLocation", "Pickup Location", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("PickupRequestedDateTimeBeginInt", "Pickup Date", 80, HorizontalAlignment.Center, "TFDateInt")

                        .TFAddColumn("DropoffRequestedLocation", "Delivery Location", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("DropoffRequestedDateTimeBeginInt", "Deliv. Date", 80, HorizontalAlignment.Center, "TFDateInt")

                        .TFAddColumn("LoadOrderStatus", "Status", 80, HorizontalAlignment.Center, "")

                        .TFAddColumn("EquipmentTypeDescription", "Equipment Type", 100, HorizontalAlignment.Left, "")
                        ' Load ID appears here with the "ID" tag, but the list is keyed by
                        ' LoadOrderID in lnkSearchOrders, and OpenOrder reads the item Tag as a
                        ' load order ID.
                        .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")

                        .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(2)")

                        .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
                    End With
                Case "Loads"
                    With tflvwLoads
                        .TFClear()
                        .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
                        ' This column must stay second (index 1), because MarkLoadAsDelivered
                        ' writes the new status into subitem SUBITEM_LOADSTATUSDESCRIPTION.
                        .TFAddColumn("LoadStatusDescription", "Status", 100, HorizontalAlignment.Center, "")
                        .TFAddColumn("FirstStop", "Origin", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("FirstPickupDateTimeInt", "First Pickup", 150, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("LastStop", "Destination", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("NumberOfStops", "Stops", 80, HorizontalAlignment.Center, "Integer")
                        .TFAddColumn("TotalActualWeight", "Act.Weight", 100, HorizontalAlignment.Center, "Decimal(2)")
                        .TFAddColumn("DefaultAgentContactName", "Default Carrier", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("FirstBillToContactName", "First Customer", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("CreatedUserName", "Created By", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
                    End With
            End Select
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Moving the splitter changes the heights of panTop and panBottom without resizing the form,
    ''' so OnResize is run by hand to refit the tab control, the frame and the lists.
    ''' </summary>
    Private Sub spltrMain_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spltrMain.SplitterMoved
        Me.OnResize(New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Gets quotes using the Loaded radio button, the chosen order contact ID (0 for none) and the
    ''' shipper and consignee state texts as filters. The headers are rebuilt before the table is
    ''' bound with CustomerOrderID as the key column.
    ''' </summary>
    Private Sub lnkSearchQuotes_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchQuotes.LinkClicked
        Dim dtblGrid As DataTable
        Try
            dtblGrid = (DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ICustomerOrders,BridaLin")), BridaLin.ICustomerOrders)).GetDispatchBoardOrders(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, radLoaded.Checked, mintQuoteOrderContactID, txtQuoteShipperState.Text, txtQuoteConsigneeState.Text).Tables(0)
            With tflvwQuotes
                SetupColumnHeaders("Quotes")
                .SetDataTable(dtblGrid, New String() {"CustomerOrderID"})
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtblGrid IsNot Nothing Then dtblGrid.Dispose()
            dtblGrid = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Gets load orders filtered by the order contact ID and the two state texts, then binds them
    ''' keyed by LoadOrderID. A failure is reported and the list keeps its new empty columns only if
    ''' SetupColumnHeaders already ran.
    ''' </summary>
    Private Sub lnkSearchOrders_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchOrders.LinkClicked
        Dim dtblGrid As DataTable
        Try
            dtblGrid = (DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders)).GetDispatchBoardLoadOrders(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintOrderOrderContactID, txtOrderShipperState.Text, txtOrderConsigneeState.Text).Tables(0)
            With tflvwOrders
                SetupColumnHeaders("Orders")
                .SetDataTable(dtblGrid, New String() {"LoadOrderID"})
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtblGrid IsNot Nothing Then dtblGrid.Dispose()
            dtblGrid = Nothing
        End Try
    End Sub

#Region " Contact Methods "

    ''' <summary>
    ''' Resolves a contact code typed into any of the four contact boxes. sender.name is resolved
    ''' late-bound at run time, and mstrContactType is set before ContactID is assigned because the
    ''' setter relies on it. Example: leaving the box with "X1" when no contact has that code throws
    ''' "Invalid contact code", the box reverts to the last accepted code, focus returns to it, and
    ''' the stored contact ID does not change.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuoteOrderContactCode.Leave, txtOrderOrderContactCode.Leave, txtLoadOrderContactCode.Leave, txtLoadAgentContactCode.Leave
        Dim dtblTemp As DataTable
        Dim strOldContactCode As String
        Dim txtbox As ctlTFTextBox

        Try
            txtbox = CType(sender, ctlTFTextBox)

            Select Case sender.name
                Case "txtQuoteOrderContactCode"
                    ' An unchanged box returns at once, so tabbing through a filter never triggers
                    ' a remote lookup.
                    If mbQuoteOrderContactCodeModified = False Then Return
                    mstrContactType = "Quote"
                    strOldContactCode = mstrQuoteOrderContactCode
                Case "txtOrderOrderContactCode"
                    If mbOrderOrderContactCodeModified = False Then Return
                    mstrContactType = "Order"
                    strOldContactCode = mstrOrderOrderContactCode
                Case "txtLoadOrderContactCode"
                    If mbLoadOrderContactCodeModified = False Then Return
                    mstrContactType = "Load"
                    strOldContactCode = mstrLoadOrderContactCode
                Case "txtLoadAgentContactCode"
                    If mbLoadAgentContactCodeModified = False Then Return
                    mstrContactType = "LoadAgent"
                    strOldContactCode = mstrLoadAgentContactCode
            End Select

            ' A blank or all-whitespace box clears the filter by assigning ContactID 0.
            If Trim(CType(sender, TextBox).Text) = "" Then
                ContactID = 0
            Else
                ' The code lookup is scoped by SearchContextSubscriberID, while the ContactID
                ' setter then reads the contact again by ID using SubscriberID.
                dtblTemp = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(CType(sender, TextBox).Text)).Tables(0)
                If dtblTemp.Rows.Count = 0 Then
                    Throw (New Exception("Invalid contact code."))
                End If
                ' Only the first matching row is used when a code returns several rows.
                ContactID = CInt(dtblTemp.Rows(0)("ContactID"))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            If txtbox IsNot Nothing Then
                ' The box is reset to the code saved before the change and gets focus back, so the
                ' text and the stored ID stay in step.
                txtbox.Text = strOldContactCode
                txtbox.Focus()
            End If
        Finally
            If dtblTemp IsNot Nothing Then dtblTemp.Dispose()
            txtbox = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the flag on entry means only edits made during this visit count. Text written by
    ''' code in the ContactID setter also fires TextChanged and sets the flag, and the next Enter
    ''' clears it again.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuoteOrderContactCode.Enter, txtOrderOrderContactCode.Enter, txtLoadOrderContactCode.Enter, txtLoadAgentContactCode.Enter
        Select Case sender.name
            Case "txtQuoteOrderContactCode"
                mbQuoteOrderContactCodeModified = False
            Case "txtOrderOrderContactCode"
                mbOrderOrderContactCodeModified = False
            Case "txtLoadOrderContactCode"
                mbLoadOrderContactCodeModified = False
            Case "txtLoadAgentContactCode"
                mbLoadAgentContactCodeModified = False
        End Select
    End Sub

    ''' <summary>
    ''' Any text change, typed or set by code, marks the matching box as modified for the next
    ''' Leave.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQuoteOrderContactCode.TextChanged, txtOrderOrderContactCode.TextChanged, txtLoadOrderContactCode.TextChanged, txtLoadAgentContactCode.TextChanged
        Select Case sender.name
            Case "txtQuoteOrderContactCode"
                mbQuoteOrderContactCodeModified = True
            Case "txtOrderOrderContactCode"
                mbOrderOrderContactCodeModified = True
            Case "txtLoadOrderContactCode"
                mbLoadOrderContactCodeModified = True
            Case "txtLoadAgentContactCode"
                mbLoadAgentContactCodeModified = True
        End Select
    End Sub

    ''' <summary>
    ''' Stores a contact ID, together with the contact's code, into whichever filter mstrContactType
    ''' names, and shows the code in that filter's box. It is public so a contact search dialog
    ''' holding this form as ReturnForm can write to it. Example: with mstrContactType "Order" and
    ''' Value 42 returning a row with code "X1", mintOrderOrderContactID becomes 42 and the order
    ''' box shows "X1".
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            Dim dtblTemp As DataTable
            Dim cTxtBox As ctlTFTextBox
            Dim strOldContactCode As String
            Dim blnPopulating As Boolean

            Try
                ' The previous Populating value is saved and restored in Finally instead of being
                ' reset to False, so a call made while the form is already populating leaves it
                ' populating.
                blnPopulating = Populating
                Populating = True
                Select Case mstrContactType
                    Case "Quote"
                        cTxtBox = txtQuoteOrderContactCode
                        strOldContactCode = mstrQuoteOrderContactCode
                    Case "Order"
                        cTxtBox = txtOrderOrderContactCode
                        strOldContactCode = mstrOrderOrderContactCode
                    Case "Load"
                        cTxtBox = txtLoadOrderContactCode
                        strOldContactCode = mstrLoadOrderContactCode
                    Case "LoadAgent"
                        cTxtBox = txtLoadAgentContactCode
                        strOldContactCode = mstrLoadAgentContactCode
                End Select
                ' A remote lookup by ID runs even for Value 0; the row count below decides whether
                ' the contact exists.
                dtblTemp = (CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                ' An ID with no matching contact is treated like 0, so every field for that filter
                ' and its text box are cleared.
                If dtblTemp.Rows.Count = 0 Then Value = 0
                Select Case mstrContactType
                    Case "Quote"
                        mintQuoteOrderContactID = Value
                        If Value > 0 Then
                            mstrQuoteOrderContactCode = CStr(dtblTemp.Rows(0)("ContactCode"))
                            ' The ID read back from the row replaces the incoming value; the code
                            ' comes from the same row.
                            mintQuoteOrderContactID = CInt(dtblTemp.Rows(0)("ContactID"))
                            txtQuoteOrderContactCode.Text = mstrQuoteOrderContactCode
                        Else
                            mstrQuoteOrderContactCode = ""
                            mintQuoteOrderContactID = 0
                            txtQuoteOrderContactCode.Text = ""
                        End If
                    Case "Order"
                        mintOrderOrderContactID = Value
                        If Value > 0 Then
                            mstrOrderOrderContactCode = CStr(dtblTemp.Rows(0)("ContactCode"))
                            mintOrderOrderContactID = CInt(dtblTemp.Rows(0)("ContactID"))
                            txtOrderOrderContactCode.Text = mstrOrderOrderContactCode
                        Else
                            mstrOrderOrderContactCode = ""
                            mintOrderOrderContactID = 0
                            txtOrderOrderContactCode.Text = ""
                        End If
                    Case "Load"
                        mintLoadOrderContactID = Value
                        If Value > 0 Then
                            mstrLoadOrderContactCode = CStr(dtblTemp.Rows(0)("ContactCode"))
                            mintLoadOrderContactID = CInt(dtblTemp.Rows(0)("ContactID"))
                            txtLoadOrderContactCode.Text = mstrLoadOrderContactCode
                        Else
                            mstrLoadOrderContactCode = ""
                            mintLoadOrderContactID = 0
                            txtLoadOrderContactCode.Text = ""
                        End If
                    Case "LoadAgent"
                        mintLoadAgentContactID = Value
                        If Value > 0 Then
                            mstrLoadAgentContactCode = CStr(dtblTemp.Rows(0)("ContactCode"))
                            mintLoadAgentContactID = CInt(dtblTemp.Rows(0)("ContactID"))
                            txtLoadAgentContactCode.Text = mstrLoadAgentContactCode
                        Else
                            mstrLoadAgentContactCode = ""
                            mintLoadAgentContactID = 0
                            txtLoadAgentContactCode.Text = ""
                        End If
                End Select

            Catch ex As Exception
                ' On failure the box shows the previously accepted code again, but the stored ID
                ' fields may already be partly updated.
                If cTxtBox IsNot Nothing Then cTxtBox.Text = strOldContactCode
                ShowErrorMsg(ex, False)
            Finally
                If dtblTemp IsNot Nothing Then dtblTemp.Dispose()
                cTxtBox = Nothing
                Populating = blnPopulating
                ' UpdateUI runs after every assignment, successful or not, so the menu item
                ' visibility reflects the current state.
                UpdateUI()
            End Try
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Public link for the load search dialog: AddToExistingLoad reads this field after the dialog
    ''' closes.
    ''' </summary>
    Public Property LoadID() As Integer
        Get
            LoadID = mintLoadID
        End Get
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets loads filtered by the Needs a Carrier check box, the load type, the order contact and
    ''' the agent contact, then binds them keyed by LoadID.
    ''' </summary>
    Private Sub lnkSearchLoads_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchLoads.LinkClicked
        Dim dtblGrid As DataTable
        Dim intLoadTypeID As Integer
        Try
            ' With no selection the load type stays 0, which is the same value as the blank combo
            ' entry.
            If cboLoadType.SelectedItem IsNot Nothing Then intLoadTypeID = CType(cboLoadType.SelectedItem, ComboItem).ID
            dtblGrid = (DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)).GetDispatchBoardLoads(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, chkNeedsACarrier.Checked, intLoadTypeID, mintLoadOrderContactID, mintLoadAgentContactID).Tables(0)
            With tflvwLoads
                SetupColumnHeaders("Loads")
                .SetDataTable(dtblGrid, New String() {"LoadID"})
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtblGrid IsNot Nothing Then dtblGrid.Dispose()
            dtblGrid = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens the contact search dialog for one of the four filters. mstrContactType is set first,
    ''' so a contact the dialog returns through ContactID lands in the right filter, and the box's
    ''' current text is passed in as the starting code.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkQuoteOrderContactCode.LinkClicked, lnkOrderOrderContactCode.LinkClicked, lnkLoadOrderContactCode.LinkClicked, lnkLoadAgentContactCode.LinkClicked
        Dim frmSearch As frmContactSearch
        Dim strContactCode As String
        Dim strContactType As String

        Try
            frmSearch = New frmContactSearch()

            Select Case sender.name
                Case "lnkQuoteOrderContactCode"
                    mstrContactType = "Quote"
                    strContactCode = txtQuoteOrderContactCode.Text
                Case "lnkOrderOrderContactCode"
                    mstrContactType = "Order"
                    strContactCode = txtOrderOrderContactCode.Text
                Case "lnkLoadOrderContactCode"
                    mstrContactType = "Load"
                    strContactCode = txtLoadOrderContactCode.Text
                Case "lnkLoadAgentContactCode"
                    mstrContactType = "LoadAgent"
                    strContactCode = txtLoadAgentContactCode.Text
                    ' Only the agent filter sets a contact type; the other three links pass
                    ' strContactType still uninitialized to the dialog.
                    strContactType = "Agent"
            End Select

            frmSearch.ReturnForm = Me
            frmSearch.ContactCode = strContactCode
            frmSearch.ContactType = strContactType
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog is disposed after ShowDialog returns or after an error.
            If frmSearch IsNot Nothing Then frmSearch.Dispose()
        End Try

    End Sub

#Region " Drag Drop Data "

    ''' <summary>
    ''' A left-button press with exactly one quote selected starts a drag carrying a
    ''' clsQuoteDragDrop under the custom "CustomerOrderDragDropFormat". With several quotes
    ''' selected no drag starts. DoDragDrop does not return until the drop finishes or is cancelled.
    ''' </summary>
    Private Sub tflvwQuotes_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwQuotes.MouseDown
        Dim objDragDrop As clsQuoteDragDrop
        Dim dragData As DataObject

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If tflvwQuotes.SelectedItems.Count <> 1 Then
                    Exit Sub
                End If

                'create a new instance of a drag drop object
                objDragDrop = New clsQuoteDragDrop()

                'assign the quote ID to be dragged
                objDragDrop.QuoteID = CInt(tflvwQuotes.SelectedItems(0).Tag)
                'initialize the dragData object
                dragData = New DataObject("CustomerOrderDragDropFormat", objDragDrop)
                'call the DoDragDrop method to initiate the drag drop of the objDragDrop object
                Call tflvwQuotes.DoDragDrop(dragData, DragDropEffects.Move)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDragDrop = Nothing
            dragData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the quote drag for load orders, carrying a clsLoadOrderDragDrop under
    ''' "LoadOrderDragDropFormat"; only a single selected order can be dragged.
    ''' </summary>
    Private Sub tflvwOrders_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwOrders.MouseDown
        Dim objDragDrop As clsLoadOrderDragDrop
        Dim dragData As DataObject

        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If tflvwOrders.SelectedItems.Count <> 1 Then
                    Exit Sub
                End If

                'create a new instance of a drag drop object
                objDragDrop = New clsLoadOrderDragDrop()

                'assign the load order ID to be dragged
                objDragDrop.LoadOrderID = CInt(tflvwOrders.SelectedItems(0).Tag)
                'initialize the dragData object
                dragData = New DataObject("LoadOrderDragDropFormat", objDragDrop)
                'call the DoDragDrop method to initiate the drag drop of the objDragDrop object
                Call tflvwOrders.DoDragDrop(dragData, DragDropEffects.Move)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDragDrop = Nothing
            dragData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Handles a drop onto the loads list. The target is the currently selected load, which
    ''' DragOver selects under the cursor while a quote is dragged. After the user confirms, a
    ''' hidden frmQuote loads the quote and attaches it to that load.
    ''' </summary>
    Private Sub tflvwLoads_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwLoads.DragDrop
        Dim intQuoteID As Integer
        Dim intLoadID As Integer
        Dim frmTemp As frmQuote
        Try
            If e.Data.GetDataPresent("CustomerOrderDragDropFormat") Then
                ' With no load selected the drop is ignored, with no prompt shown.
                If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub
                intQuoteID = CType(e.Data.GetData("CustomerOrderDragDropFormat"), clsQuoteDragDrop).QuoteID
                intLoadID = CInt(tflvwLoads.SelectedItems(0).Tag)
                If MsgBox("Are you sure you want to add this quote to this load?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    frmTemp = New frmQuote()
                    frmTemp.MdiParent = pfrmMDIMain
                    frmTemp.SetQuoteID(intQuoteID, False)
                    If frmTemp.QuoteID = intQuoteID Then
                        frmTemp.AddQuoteToLoad(intLoadID)
                    Else
                        frmTemp.Dispose()
                    End If
                End If
            ElseIf e.Data.GetDataPresent("LoadOrderDragDropFormat") Then
                If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub
                intQuoteID = CType(e.Data.GetData("LoadOrderDragDropFormat"), clsLoadOrderDragDrop).LoadOrderID
                intLoadID = CInt(tflvwLoads.SelectedItems(0).Tag)
                If MsgBox("Are you sure you want to add this order to this load?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then

                    Throw New Exception("This feature has not yet been completed.")

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Disposes any temporary quote form, whether the quote was added or the user declined.
            If frmTemp IsNot Nothing Then frmTemp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Allows a Move drop when the data carries either custom format. Any other data leaves Effect
    ''' unchanged, so those drags are not offered a drop here.
    ''' </summary>
    Private Sub tflvwLoads_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwLoads.DragEnter
        Try
            If e.Data.GetDataPresent("CustomerOrderDragDropFormat") Then
                'Ok, this is a drag drop of an available Quote; allow the user to drop it here
                e.Effect = DragDropEffects.Move
            ElseIf e.Data.GetDataPresent("LoadOrderDragDropFormat") Then
                'Ok, this is a drag drop of an available Load Order; allow the user to drop it here
                e.Effect = DragDropEffects.Move
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' While a quote is dragged, selects the load under the cursor so DragDrop can read it as the
    ''' target. Outside any item the effect becomes None. Load order drags are not handled here and
    ''' keep the effect set in DragEnter.
    ''' </summary>
    Private Sub tflvwLoads_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwLoads.DragOver
        '-----
        'only select the item under the mouse if we are actually dragging
        '-----
        Dim DragToPoint As Point
        Dim dragItem As ListViewItem

        Try
            If e.Data.GetDataPresent("CustomerOrderDragDropFormat") = True Then
                'let's see if there the user is dragging over a listview item
                DragToPoint = tflvwLoads.PointToClient(New Point(e.X, e.Y))
                ' e.X and e.Y are screen coordinates; they are converted to list coordinates
                ' before hit-testing.
                dragItem = tflvwLoads.GetItemAt(DragToPoint.X, DragToPoint.Y)
                If dragItem Is Nothing Then
                    'not dragging over a list view item, change the cursor to a "NO" symbol and escape
                    e.Effect = DragDropEffects.None
                    Return
                End If

                'user is dragging over a data list item, show it as being selected
                dragItem.EnsureVisible()
                ' Selecting the hovered item is what tells DragDrop which load to use;
                ' EnsureVisible scrolls it into view first.
                dragItem.Selected = True
                'enable the drop-able cursor
                e.Effect = DragDropEffects.Move
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dragItem = Nothing
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Runs the base resize first, then stretches the tab control, the loads frame and the two list
    ''' views to fill their containers. Each dimension is updated only when ResizeFormHeight or
    ''' ResizeFormWidth is at least the form's minimum size. Example: panTop height 300 with
    ''' tabSources.Top 4 gives tabSources height 292, and tflvwQuotes height becomes 292 minus its
    ''' Top minus 28. Exceptions are swallowed with no message.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Subtracting Top times two keeps an equal margin above and below each container. The
            ' fixed 28 and 4 subtract extra space below the quotes and loads lists.
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                '------------------------------------------------------------
                'resize tabSources and pagQuotes and pagOrders container
                '------------------------------------------------------------
                tabSources.Height = panTop.Height - (tabSources.Top * 2)

                '------------------------------------------------------------------------------------------------------------------
                'panBottom controls:  fraLoads
                '------------------------------------------------------------------------------------------------------------------
                fraLoads.Height = panBottom.Height - (fraLoads.Top * 2)

                '-------------------------------------------------------------------------------------------------
                'pagQuotes controls: tflvwQuotes
                '-------------------------------------------------------------------------------------------------
                tflvwQuotes.Height = tabSources.Height - tflvwQuotes.Top - 28

                '-------------------------------------------------------------------------------------------------
                'fraLoads controls:  tflvwLoads
                '-------------------------------------------------------------------------------------------------
                tflvwLoads.Height = fraLoads.Height - tflvwLoads.Top - 4
            End If

            ' Widths follow the same rule as heights, using Left times two for equal side margins;
            ' the quotes list loses 8 more pixels.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                '------------------------------------------------------------
                'resize tabSources and pagQuotes and pagOrders container
                '------------------------------------------------------------
                tabSources.Width = panTop.Width - (tabSources.Left * 2)

                '------------------------------------------------------------------------------------------------------------------
                'panBottom controls:  fraLoads
                '------------------------------------------------------------------------------------------------------------------
                fraLoads.Width = panBottom.Width - (fraLoads.Left * 2)

                '-------------------------------------------------------------------------------------------------
                'pagQuotes controls: tflvwQuotes
                '-------------------------------------------------------------------------------------------------
                tflvwQuotes.Width = tabSources.Width - (tflvwQuotes.Left * 2) - 8

                '-------------------------------------------------------------------------------------------------
                'fraLoads controls:  tflvwLoads
                '-------------------------------------------------------------------------------------------------
                tflvwLoads.Width = fraLoads.Width - (tflvwLoads.Left * 2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking or pressing Enter on an item reuses the menu handlers, which ignore their
    ''' sender and event arguments. This route runs even when the matching menu item was never
    ''' created.
    ''' </summary>
    Private Sub tflvwQuotes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwQuotes.ItemActivate
        OpenQuote(New Object(), New System.EventArgs())
    End Sub

    Private Sub tflvwOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwOrders.ItemActivate
        OpenOrder(New Object, New EventArgs)
    End Sub

    Private Sub tflvwLoads_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoads.ItemActivate
        OpenLoad(New Object(), New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Shows each context menu item only while its list has a selection. Items left as Nothing
    ''' because of missing permissions are skipped, and the Open Order item is not toggled here. The
    ''' base UpdateUI runs last.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        If mmnuOpenQuote IsNot Nothing Then
            mmnuOpenQuote.Visible = tflvwQuotes.SelectedItems.Count > 0
        End If
        If mmnuCreateNewLoad IsNot Nothing Then
            mmnuCreateNewLoad.Visible = tflvwQuotes.SelectedItems.Count > 0
        End If
        If mmnuAddToExistingLoad IsNot Nothing Then
            mmnuAddToExistingLoad.Visible = tflvwQuotes.SelectedItems.Count > 0
        End If

        If mmnuOpenLoad IsNot Nothing Then
            mmnuOpenLoad.Visible = tflvwLoads.SelectedItems.Count > 0
        End If
        If mmnuMarkAsDelivered IsNot Nothing Then
            mmnuMarkAsDelivered.Visible = tflvwLoads.SelectedItems.Count > 0
        End If

        MyBase.UpdateUI()
    End Sub

End Class
