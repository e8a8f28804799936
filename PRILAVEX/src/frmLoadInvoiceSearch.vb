' Builds an invoice search from the quick-search controls and a user-built list of extra filters,
' sends them to a remote filter session as XML, and loads the matching invoices into a results
' list view. Search runs when the results tab is selected while Modified is set, or on F5. It
' starts the fetch asynchronously and spins a DoEvents loop until SearchComplete sets the shared
' mbSearchComplete and mobjDSSearch fields, using a per-search token to drop stale callbacks. The
' search context given to the constructor ("Subscriber" or "Audit") decides the columns, the
' second quick-search panel, the fixed filters and which invoice form opens. Context-menu items
' act on the selected result rows, and UpdateUI shows them by selection count and permission.
Option Compare Text
Option Explicit On

''' <summary>
''' Modified drives re-searching throughout this class: filter edits, contact changes and F5 set it,
''' and tabMain_SelectedIndexChanged calls Search only while it is set.
''' </summary>
Friend Class frmLoadInvoiceSearch
    Inherits frmTFBase

    ''' <summary>
    ''' Tab indexes of tabMain, compared in OnKeyPress, the F5 handler and the tab change handler.
    ''' </summary>
    Private Const TAB_FILTERS As Integer = 0
    Private Const TAB_RESULTS As Integer = 1

    ''' <summary>
    ''' Selects which contact slot the ContactID setter fills, "BillTo" or "Agent". Callers must set
    ''' it before assigning ContactID. Any other value leaves both slots unchanged.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' Bill-to contact chosen for the quick search; 0 means none.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' Set by TextChanged and cleared on Enter, so txtContactCode_Leave only looks the code up when
    ''' the text changed while the box had focus.
    ''' </summary>
    Private mbBillToCodeModified As Boolean

    ''' <summary>
    ''' Agent contact, kept with the same rules as the bill-to pair above.
    ''' </summary>
    Private mintAgentContactID As Integer
    Private mbAgentCodeModified As Boolean

    ''' <summary>
    ''' Read only in InitializeForm, which runs inside the constructor, so it decides the Open Load
    ''' menu item only if it is already True at that point.
    ''' </summary>
    Private mbCanViewLoad As Boolean
    ''' <summary>
    ''' Makes OnActivated focus the PRO box on the first activation only.
    ''' </summary>
    Private mbActivated As Boolean

    ''' <summary>
    ''' One-based Collection of clsQueryFilter objects built by the Add Filter links. Its order
    ''' matches the rows of tflvwFilters, so row Index + 1 is the collection index used by edit and
    ''' delete.
    ''' </summary>
    Private mcolMoreFilters As Collection

    ''' <summary>
    ''' Either "Subscriber" or "Audit"; the constructor rejects any other value.
    ''' </summary>
    Private mstrSearchContext As String

    Public WriteOnly Property CanViewLoad() As Boolean
        Set(ByVal value As Boolean)
            mbCanViewLoad = value
        End Set
    End Property

    ''' <summary>
    ''' Together with mbCanCreateCustomerInvoice, this gates the Create Adjustment Invoice menu item
    ''' in UpdateUI.
    ''' </summary>
    Private mbCanCreateCarrierInvoice As Boolean
    Public WriteOnly Property CanCreateCustomerInvoice() As Boolean
        Set(ByVal Value As Boolean)
            mbCanCreateCustomerInvoice = Value
        End Set
    End Property

    Private mbCanCreateCustomerInvoice As Boolean
    Public WriteOnly Property CanCreateCarrierInvoice() As Boolean
        Set(ByVal Value As Boolean)
            mbCanCreateCarrierInvoice = Value
        End Set
    End Property

    ''' <summary>
    ''' Context-menu items created in InitializeForm. mmnuCreateAdjustmentInvoice exists only in the
    ''' Audit context, which is why UpdateUI checks each item for Nothing.
    ''' </summary>
    Private mmnuCreateAdjustmentInvoice As MenuItem
    Private mmnuPrintFreightBill As MenuItem
    Private mmnuTFTrack As MenuItem
    Private mmnuCreateLoadGroup As MenuItem
    Private mmnuAddToLoadGroup As MenuItem
    Private mmnuQuickAudit As MenuItem

    Public ReadOnly Property SearchContext() As String
        Get
            SearchContext = mstrSearchContext
        End Get
    End Property

    ''' <summary>
    ''' The context is validated before InitializeComponent, so an invalid value throws before any
    ''' controls exist. Option Compare Text makes the check case-insensitive: "audit" passes.
    ''' </summary>
    Public Sub New(ByVal strSearchContext As String)
        MyBase.New()

        mcolMoreFilters = New Collection()
        mstrSearchContext = strSearchContext

        If mstrSearchContext <> "Subscriber" And mstrSearchContext <> "Audit" Then
            Throw New Exception("Invalid search context specified for invoice search screen.")
        End If

        InitializeComponent()

        ' Must follow the assignment of mstrSearchContext, because InitializeForm branches on it
        ' for the captions, the menu items and the panels.
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Shows each context-menu item by selection and permission. Create Adjustment Invoice needs
    ''' exactly one selected row plus either an A/R option with the customer permission or an A/P
    ''' option with the carrier permission. For example, Audited A/P checked, carrier permission
    ''' granted and two rows selected hides it.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Dim bAuditedAR_Brokerage As Boolean


        ' True for either A/R option; the same test picks "Bill As" versus "Carrier" for the
        ' filter link and the results column header.
        bAuditedAR_Brokerage = (optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked)
        ' Only allow this option if user selected single invoice.
        If Not mmnuCreateAdjustmentInvoice Is Nothing Then _
        mmnuCreateAdjustmentInvoice.Visible = _
            (((bAuditedAR_Brokerage And mbCanCreateCustomerInvoice) _
                Or _
              ((optAuditedAP.Checked Or optUnauditedBrokerageAP.Checked Or optUnauditedNonBrokerageAP.Checked) And mbCanCreateCarrierInvoice)) _
            And _
                tflvwInvoices.SelectedItems.Count = 1)
        ' Only allow this option if user selected single invoice.
        If Not mmnuTFTrack Is Nothing Then _
        mmnuTFTrack.Visible = (tflvwInvoices.SelectedItems.Count = 1)
        ' Only allow this option if user selected single invoice.
        If Not mmnuPrintFreightBill Is Nothing Then _
        mmnuPrintFreightBill.Visible = (tflvwInvoices.SelectedItems.Count = 1)

        ' Keeps the link text in step with the AgentContactName column header set in
        ' SetupColumnHeaders.
        lnkAddCarrierFilter.Text = CStr(IIf(optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked, "Bill As", "Carrier"))

        ' The group and quick-audit items take any number of selected rows, unlike the single-row
        ' items above.
        If Not mmnuCreateLoadGroup Is Nothing Then _
        mmnuCreateLoadGroup.Visible = (tflvwInvoices.SelectedItems.Count > 0)

        If Not mmnuAddToLoadGroup Is Nothing Then _
        mmnuAddToLoadGroup.Visible = (tflvwInvoices.SelectedItems.Count > 0)

        If Not mmnuQuickAudit Is Nothing Then _
        mmnuQuickAudit.Visible = (tflvwInvoices.SelectedItems.Count > 0)

        MyBase.UpdateUI()
    End Sub

    ''' <summary>
    ''' Resolves a contact ID into the code and name boxes of the slot chosen by mstrContactType. A
    ''' nonzero ID is looked up remotely, and an ID with no record is reported and treated as 0,
    ''' which clears both boxes. The Finally block always sets Modified and calls UpdateUI, even
    ''' when the lookup throws.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal value As Integer)
            Dim objContacts As BridaLin.IContacts
            Dim dtContacts As DataTable

            Try
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                If value <> 0 Then
                    ' Only reached for a nonzero ID, so dtContacts is always filled whenever the
                    ' Else branches below read Rows(0).
                    dtContacts = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, False).Tables(0)

                    If dtContacts.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

                        ' Resetting to 0 sends the Select into its clearing branch, so Rows(0) of
                        ' the empty table is never read.
                        value = 0
                    End If
                End If

                Select Case mstrContactType
                    Case "BillTo"
                        mintBillToContactID = value

                        If mintBillToContactID = 0 Then
                            Me.txtBillToCode.Text = ""
                            Me.txtBillToName.Text = ""
                        Else
                            Me.txtBillToCode.Text = Nz(dtContacts.Rows(0).Item("ContactCode"))
                            Me.txtBillToName.Text = Nz(dtContacts.Rows(0).Item("ContactName"))
                        End If
                    Case "Agent"
                        mintAgentContactID = value

                        If mintAgentContactID = 0 Then
                            Me.txtAgentCode.Text = ""
                            Me.txtAgentName.Text = ""
                        Else
                            Me.txtAgentCode.Text = Nz(dtContacts.Rows(0).Item("ContactCode"))
                            Me.txtAgentName.Text = Nz(dtContacts.Rows(0).Item("ContactName"))
                        End If
                End Select

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                ' Set even when the lookup failed or cleared the contact, so the next switch to
                ' the results tab searches again.
                Modified = True
                If Not dtContacts Is Nothing Then dtContacts.Dispose()
                objContacts = Nothing
                Cursor.Current = System.Windows.Forms.Cursors.Default

                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the filter list from mcolMoreFilters. It calls SetupColumnHeaders first, which
    ''' reruns TFClear and re-adds the four columns, then adds one row per filter: group name,
    ''' description with column, operator, and the values joined as text. Each filter's Value is an
    ''' Object array.
    ''' </summary>
    Private Sub PopulateFilterList()

        Dim lvwItem As ListViewItem

        Try
            tflvwFilters.BeginUpdate()

            SetupColumnHeaders("tflvwFilters")

            Dim intFilter As Integer
            Dim intArrayIndex As Integer
            Dim strFilterValue As String

            For intFilter = 1 To mcolMoreFilters.Count

                With CType(mcolMoreFilters.Item(intFilter), BridaLin.clsQueryFilter)
                    lvwItem = tflvwFilters.Items.Add(.QueryFilterGroupName)
                    lvwItem.SubItems.Add(.QueryFilterDescription & " - " & .ColumnDescription)
                    lvwItem.SubItems.Add(.OperatorDescription)

                    ' Date filters hold integer dates (see the IntValue written in Search),
                    ' converted back here. Any element that converts to Date.MinValue is skipped.
                    ' For three elements whose middle one converts to Date.MinValue, the text is
                    ' "first, third".
                    If .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate Then
                        strFilterValue = ""

                        If ConvertIntegerToDate(CInt(CType(.Value, Object())(0))) <> Date.MinValue Then _
                            strFilterValue = FormatDateTime(ConvertIntegerToDate(CInt(CType(.Value, Object())(0))), DateFormat.ShortDate)

                        If CType(.Value, Object()).Length > 1 Then
                            For intArrayIndex = 1 To CType(.Value, Object()).Length - 1
                                If ConvertIntegerToDate(CInt(CType(.Value, Object())(intArrayIndex))) <> Date.MinValue Then
                                    ' The separator is added only after text already exists, so a
                                    ' skipped first element leaves no leading comma.
                                    If strFilterValue <> "" Then strFilterValue = strFilterValue & ", "

                                    strFilterValue = strFilterValue & FormatDateTime(ConvertIntegerToDate(CInt(CType(.Value, Object())(intArrayIndex))), DateFormat.ShortDate)
                                End If
                            Next
                        End If
                    Else
                        ' Non-date values are joined with ", ", so {"A1", "B2"} shows as "A1, B2".
                        ' Element 0 must exist; indexing an empty array throws into the Catch
                        ' below.
                        strFilterValue = CStr(CType(.Value, Object())(0))

                        If CType(.Value, Object()).Length > 1 Then
                            For intArrayIndex = 1 To CType(.Value, Object()).Length - 1
                                strFilterValue = strFilterValue & (", " & CType(.Value, Object())(intArrayIndex))
                            Next
                        End If
                    End If

                    lvwItem.SubItems.Add(strFilterValue)
                End With

            Next

            tflvwFilters.EndUpdate()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            lvwItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Defines the columns for one of the two list views, chosen by name; any other name does
    ''' nothing. Invoice columns are given as field name, header, width, alignment and an optional
    ''' format. The Audit context adds four payment and batch columns. The AgentContactName header
    ''' follows the A/R options at the moment of the call, which is why Search calls this again
    ''' before binding results.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)
        Select Case strListview
            Case "tflvwInvoices"
                With tflvwInvoices
                    .TFClear()

                    .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Left)
                    .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("LoadID", "Load ID", 80, HorizontalAlignment.Center, "ID")
                    .TFAddColumn("OrderNumber", "Order #", 80, HorizontalAlignment.Left)
                    .TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left)
                    .TFAddColumn("AgentContactName", CType(IIf(optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked, "Bill As", "Carrier"), String), 120, HorizontalAlignment.Left)
                    .TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("OriginLocation", "Origin", 80, HorizontalAlignment.Left)
                    .TFAddColumn("DestinationLocation", "Dest.", 80, HorizontalAlignment.Left)
                    If mstrSearchContext = "Audit" Then
                        .TFAddColumn("PaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center)
                        .TFAddColumn("AuditBatchID", "Batch ID", 80, HorizontalAlignment.Center, "ID")
                        .TFAddColumn("PayReferenceNumber", "Pymt Ref #", 80, HorizontalAlignment.Center)
                        .TFAddColumn("PayDateInt", "Pymt Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    End If

                    .TFAddColumn("InvoiceStatus", "Inv. Status", 100, HorizontalAlignment.Center)
                    .TFAddColumn("MethodOfPayment", "Payment", 80, HorizontalAlignment.Center)
                    .TFAddColumn("PaymentTerms", "Terms", 60, HorizontalAlignment.Center)
                    .TFAddColumn("TotalActualWeight", "Actual Wt.", 100, HorizontalAlignment.Center, "Decimal(1)")
                    .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left)
                    .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
                End With

            Case "tflvwFilters"
                With tflvwFilters
                    .TFClear()
                    ' Edit and delete map row Index + 1 to mcolMoreFilters, so the rows must stay
                    ' in collection order; sorting is turned off here.
                    .CanSort = False

                    .TFAddColumn("Category", 100, HorizontalAlignment.Left)
                    .TFAddColumn("Filter", 100, HorizontalAlignment.Left)
                    .TFAddColumn("Type", 80, HorizontalAlignment.Left)
                    .TFAddColumn("Value", 200, HorizontalAlignment.Left)
                End With
        End Select
    End Sub

    ''' <summary>
    ''' State shared between Search on the UI thread and SearchComplete on the callback thread.
    ''' mobjSearchToken identifies the latest search; a callback carrying any other token is
    ''' ignored.
    ''' </summary>
    Private mbSearchComplete As Boolean
    Private mobjDSSearch As DataSet
    Private mobjSearchToken As Object

    ''' <summary>
    ''' Callback for the asynchronous GetFilteredLoadInvoices call. It recovers the delegate from
    ''' the AsyncResult and calls EndInvoke, which returns the DataSet or rethrows the
    ''' business-object exception into the Catch. Only a callback whose AsyncState is the current
    ''' token stores its result. mbSearchComplete is set last, after mobjDSSearch, because Search's
    ''' wait loop ends as soon as the flag turns True.
    ''' </summary>
    Public Sub SearchComplete(ByVal ar As System.IAsyncResult)

        'SearchComplete is called by the runtime when the bo completes.s
        Dim objAsync As clsAsyncBOCalls.GetFilteredLoadInvoicesDelegate

        Try
            objAsync = CType(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, clsAsyncBOCalls.GetFilteredLoadInvoicesDelegate)
            'get the resultset from the async process
            Dim objDS As DataSet = objAsync.EndInvoke(ar)
            ' EndInvoke runs before this check, so every started call is ended even when its
            ' result is discarded.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            mobjDSSearch = objDS
            mbSearchComplete = True

            ' Remembers the PRO text for the pipe-key shortcut in txtPRONumber_KeyDown.
            pstrLastPROSearched = Me.txtPRONumber.Text.Trim
        Catch ex As Exception
            ' Failures of stale searches are also dropped silently.
            If ar.AsyncState IsNot mobjSearchToken Then Exit Sub
            basErrorHandler.ShowErrorMsg(ex, False)

            ' A failure still completes the wait, with no DataSet, so Search exits without
            ' touching the current results.
            mobjDSSearch = Nothing
            mbSearchComplete = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs the whole search in stages. It collects filters from both quick-search panels, then
    ''' adds the context filter, the load status filter and the invoice-type filters, then appends
    ''' the user's extra filters. Each filter is serialized to XML, and ApplyFilters turns the set
    ''' into a filter session ID. The rows for that session are fetched asynchronously while a
    ''' progress form is shown, then bound to tflvwInvoices, and the caption reports the row count.
    ''' </summary>
    Public Sub Search()
        Dim objFilterSessions As BridaLin.IFilterSessions
        Dim strXMLFilters As String()
        Dim intFilter As Integer
        Dim lngFilterSessionID As Long
        Dim dsInvoices As DataSet
        Dim intMaxResults As Integer
        Dim objDelegate As clsAsyncBOCalls.GetFilteredLoadInvoicesDelegate
        Dim objAsyncCallback As System.AsyncCallback = Nothing

        Dim frmSearchProgress As New frmSearchProgress

        Dim intMinutesOffsetFromUTC As Integer

        Dim colFilters As New Collection
        Dim intIndex As Integer
        Dim strInvoiceType As String

        Dim objPanel As Panel
        Dim objControl As Control
        Dim bUseField As Boolean
        Dim arr() As String

        Dim objFilterValue As Object()
        Dim eDataType As BridaLin.clsQueryFilter.FilterDataType

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            ' Passed with the filters to ApplyFilters.
            intMinutesOffsetFromUTC = CInt(BridaLin.ClientObjects.clsDataFunctions.GetUTCOffset(DateInterval.Hour))


            '--------------------------------------------------------------------------------
            'Add query filters starting with the QuickSearch tab
            '--------------------------------------------------------------------------------

            'Loop through both panels on the quick search tab and add filters as necessary
            Do
                ' The first pass takes panQuickSearch1 and the second takes panQuickSearch2, after
                ' which the Loop Until ends. Controls are tested for Enabled, not Visible, so the
                ' second panel, hidden in the Subscriber context, is still scanned, though only
                ' fields holding values add filters.
                If objPanel Is Nothing Then
                    objPanel = panQuickSearch1
                ElseIf objPanel.Name = "panQuickSearch1" Then
                    objPanel = panQuickSearch2
                End If

                For Each objControl In objPanel.Controls
                    ' A control's Tag holds "Category\Column\Operator". Controls with an empty Tag
                    ' are not search fields.
                    If objControl.Enabled And objControl.Tag <> "" Then
                        bUseField = False
                        ' Each filter gets its own new one-element array.
                        ReDim objFilterValue(0)

                        ' Each control type decides for itself whether it holds a value. A decimal
                        ' box counts when its text is non-empty. A date box counts when IsDate
                        ' accepts it, and it is sent as the integer IntValue. A text box counts
                        ' when it has non-blank text, sent untrimmed. A combo counts at an index
                        ' above 0, since index 0 is the blank entry added in InitializeForm.
                        If TypeOf objControl Is ctlTFDecimal Then
                            If CType(objControl, ctlTFDecimal).Text <> "" Then
                                bUseField = True
                                eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                                objFilterValue(0) = CType(objControl, ctlTFDecimal).Value
                            End If
                        ElseIf TypeOf objControl Is ctlTFDate Then
                            If IsDate(CType(objControl, ctlTFDate).Value) Then
                                bUseField = True
                                eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtDate
                                objFilterValue(0) = CType(objControl, ctlTFDate).IntValue
                            End If
                        ElseIf TypeOf objControl Is TextBox Then
                            If Trim(objControl.Text) <> "" Then
                                bUseField = True
                                eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                objFilterValue(0) = objControl.Text
                            End If
                        ElseIf TypeOf objControl Is ComboBox Then
                            If CType(objControl, ComboBox).SelectedIndex > 0 Then
                                bUseField = True

                                ' A ComboItem sends its numeric ID; any other item sends its text.
                                If TypeOf CType(objControl, ComboBox).SelectedItem Is basStringUtils.ComboItem Then
                                    eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                                    objFilterValue(0) = CType(CType(objControl, ComboBox).SelectedItem, basStringUtils.ComboItem).ID
                                Else
                                    eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                    objFilterValue(0) = CType(objControl, ComboBox).SelectedItem.ToString()
                                End If
                            End If
                        End If

                        If bUseField Then
                            ' The Tag must split into at least three parts; arr(0) to arr(2)
                            ' become the category, column and operator.
                            arr = Split(CType(objControl.Tag, String), "\")

                            'Special handling for PRO number field.
                            If objControl.Name = "txtPRONumber" Then
                                'If user has specified multiple PROs to search for
                                If objControl.Text = "(multi)" Then
                                    eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                    ' "(multi)" is the placeholder written by the
                                    ' PRONumberSearchList setter. The stored PRO array replaces
                                    ' the single value and the operator becomes IN, so PROs {"A1",
                                    ' "B2"} yield one IN filter with two values.
                                    objFilterValue = mstrPRONumberSearchList
                                    arr(2) = "IN"
                                Else
                                    eDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                                    objFilterValue(0) = objControl.Text
                                End If

                            End If

                            colFilters.Add(New BridaLin.clsQueryFilter)
                            ' Items are added and then fetched back by Count, which is always the
                            ' one just added.
                            With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                                .QueryFilterCategory = arr(0)
                                .ColumnName = arr(1)
                                .Operator = arr(2)
                                .Value = objFilterValue
                                .ColumnDataType = eDataType
                            End With
                        End If
                    End If
                Next
            Loop Until objPanel.Name = "panQuickSearch2"

            '--------------------------------------------------------------------------------
            'If this is subscriber load search, then restrict to subscriber loads only.
            '--------------------------------------------------------------------------------
            colFilters.Add(New BridaLin.clsQueryFilter)
            With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                ReDim objFilterValue(0)

                ' Audit searches filter on IsAudited: 1 for either Audited option, 0 for the three
                ' unaudited ones. Subscriber searches keep only subscriber loads.
                If mstrSearchContext = "Audit" Then
                    .QueryFilterCategory = "LoadInvoice"
                    .ColumnName = "IsAudited"
                    objFilterValue(0) = IIf(optAuditedAR.Checked Or optAuditedAP.Checked, 1, 0)
                Else
                    .QueryFilterCategory = "Load"
                    .ColumnName = "IsSubscriberLoad"
                    objFilterValue(0) = 1
                End If

                .Operator = "="
                .Value = objFilterValue
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With

            '--------------------------------------------------------------------------------
            'Only display loads that are still active
            '--------------------------------------------------------------------------------
            colFilters.Add(New BridaLin.clsQueryFilter)
            With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                ReDim objFilterValue(0)

                .QueryFilterCategory = "Load"
                .ColumnName = "LoadStatusID"
                .Operator = "<>"
                objFilterValue(0) = "5"
                .Value = objFilterValue
                .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
            End With

            '--------------------------------------------------------------------------------
            'Add invoice type to filter
            '--------------------------------------------------------------------------------

            If optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked Then
                strInvoiceType = "Customer Invoice"
            Else
                strInvoiceType = "Carrier Invoice"
            End If

            '--------------------------------------------------------------------------------
            '  Add new filter to restrict loads/invoices based on selected invoice type filter
            '--------------------------------------------------------------------------------
            If mstrSearchContext = "Audit" Then
                If optUnauditedBrokerageAR.Checked Then
                    colFilters.Add(New BridaLin.clsQueryFilter)
                    With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                        ReDim objFilterValue(0)

                        .QueryFilterCategory = "LoadInvoice"
                        .ColumnName = "InvoiceStatus"
                        .Operator = "="
                        objFilterValue(0) = "Closed"
                        .Value = objFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                    End With
                    colFilters.Add(New BridaLin.clsQueryFilter)
                    With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                        ReDim objFilterValue(0)

                        .QueryFilterCategory = "Load"
                        .ColumnName = "LoadTypeID"
                        .Operator = "="
                        objFilterValue(0) = "1"
                        .Value = objFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                    End With

                ElseIf optUnauditedBrokerageAP.Checked Then
                    colFilters.Add(New BridaLin.clsQueryFilter)
                    With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                        ReDim objFilterValue(0)

                        .QueryFilterCategory = "LoadInvoice"
                        .ColumnName = "InvoiceStatus"
                        .Operator = "="
                        objFilterValue(0) = "Open"
                        .Value = objFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                    End With
                    colFilters.Add(New BridaLin.clsQueryFilter)
                    With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                        ReDim objFilterValue(0)

                        .QueryFilterCategory = "Load"
                        .ColumnName = "LoadTypeID"
                        .Operator = "="
                        objFilterValue(0) = "1"
                        .Value = objFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                    End With
                ElseIf optUnauditedNonBrokerageAP.Checked Then
                    colFilters.Add(New BridaLin.clsQueryFilter)
                    With CType(colFilters.Item(colFilters.Count), BridaLin.clsQueryFilter)
                        ReDim objFilterValue(0)

                        .QueryFilterCategory = "Load"
                        .ColumnName = "LoadTypeID"
                        .Operator = "<>"
                        objFilterValue(0) = "1"
                        .Value = objFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtNumber
                    End With
                End If
            End If

            '--------------------------------------------------------------------------------
            'Finally, append the contents of the filter listview
            '--------------------------------------------------------------------------------
            For intFilter = 1 To mcolMoreFilters.Count
                ' User filters go last, after the fixed ones.
                colFilters.Add(mcolMoreFilters.Item(intFilter))
            Next


            '--------------------------------------------------------------------------------
            'Stringify the filters before calling the BO
            '--------------------------------------------------------------------------------
            ReDim strXMLFilters(colFilters.Count - 1)

            For intIndex = 1 To colFilters.Count
                strXMLFilters(intIndex - 1) = CType(colFilters(intIndex), BridaLin.clsQueryFilter).GetXML()
            Next

            '--------------------------------------------------------------------------------------------------------------------------
            'Convert this synchronous BO call into an asynchronous one.  Use a delegate to make the BO call on a seperate thread
            'then wait until that call is complete before unlocking the screen thread.
            '--------------------------------------------------------------------------------------------------------------------------

            objFilterSessions = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IFilterSessions,BridaLin")), BridaLin.IFilterSessions)
            ' A company-wide search passes 0 as the subscriber ID; otherwise the user's subscriber
            ' limits the session.
            If optSearchInCompany.Checked Then
                lngFilterSessionID = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, 0, 0, strInvoiceType, strXMLFilters, pobjUser.UserName, intMinutesOffsetFromUTC)
            Else
                lngFilterSessionID = objFilterSessions.ApplyFilters(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, strInvoiceType, strXMLFilters, pobjUser.UserName, intMinutesOffsetFromUTC)
            End If

            ' The flag is reset and a new token created before BeginInvoke, so a late callback
            ' from an earlier search carries a different token and is dropped.
            mbSearchComplete = False
            mobjSearchToken = New Object

            objDelegate = New clsAsyncBOCalls.GetFilteredLoadInvoicesDelegate(AddressOf New clsAsyncBOCalls().GetFilteredLoadInvoices)
            objAsyncCallback = AddressOf SearchComplete
            ' The token travels as AsyncState, which SearchComplete compares with mobjSearchToken.
            objDelegate.BeginInvoke(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, lngFilterSessionID, objAsyncCallback, mobjSearchToken)

            With frmSearchProgress
                .MdiParent = pfrmMDIMain
                .ReturnForm = Me
                .Show()
                .Focus()
                .StartProgressBar()

                ' DoEvents keeps the UI, including the progress form's cancel, responsive while
                ' the UI thread waits. The loop ends when the callback completes or the user
                ' cancels.
                Do
                    Application.DoEvents()
                Loop While mbSearchComplete = False AndAlso .Canceled = False
                .Close()
            End With


            ' A cancel or a failed fetch leaves the previous results and caption in place.
            If mbSearchComplete = False OrElse mobjDSSearch Is Nothing Then
                Exit Sub
            End If

            dsInvoices = mobjDSSearch


            ' MaxResults is an optional table. When it or its row is missing, the exception is
            ' swallowed and the value stays 0, so the caption omits the maximum.
            intMaxResults = 0
            Try
                ' Show maximum number of search results as reported by BO and possibly exceeded.
                intMaxResults = CInt(Nz(dsInvoices.Tables("MaxResults").Rows(0).Item("MaxResults"), 0))
            Catch ex As Exception
            End Try

            With tflvwInvoices
                SetupColumnHeaders("tflvwInvoices")

                ' LoadID, LoadInvoiceID and AuditID are read later from rows fetched with GetItem
                ' by item Tag, so the result table must carry all three.
                .SetDataTable(dsInvoices.Tables(0), New String() {"LoadID", "LoadInvoiceID", "AuditID"})

                If mstrSearchContext = "Audit" Then
                    ' With one row in the Audit context and MaxResults 500, the caption becomes
                    ' "Search Audits (1 audit found, 500 max)".
                    Me.Text = "Search Audits (" & CStr(dsInvoices.Tables(0).Rows.Count) & CType(IIf(dsInvoices.Tables(0).Rows.Count = 1, " audit", " audits"), String) & " found"
                Else
                    Me.Text = "Search Freight Bills (" & CStr(dsInvoices.Tables(0).Rows.Count) & CType(IIf(dsInvoices.Tables(0).Rows.Count = 1, " Freight Bill", " Freight Bills"), String) & " found"
                End If

                If intMaxResults = 0 Then
                    Me.Text = Me.Text & ")"
                Else
                    Me.Text = Me.Text & ", " & intMaxResults & " max)"
                End If


                ' Modified is cleared only when rows came back, so an empty result searches again
                ' on the next switch to the results tab.
                If .Items.Count > 0 Then
                    .Items(0).Selected = True

                    tflvwInvoices.Focus()

                    Modified = False
                End If

            End With

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objControl = Nothing
            objPanel = Nothing
            colFilters = Nothing
            objFilterValue = Nothing
            objFilterSessions = Nothing

            If Not dsInvoices Is Nothing Then dsInvoices.Dispose()

            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' PRO numbers for the multi-PRO search. The setter writes the "(multi)" placeholder that
    ''' Search checks for, and lnkSearchMultiPROs prefills its dialog from this array.
    ''' </summary>
    Private mstrPRONumberSearchList() As String
    Public WriteOnly Property PRONumberSearchList() As String()
        Set(ByVal Value As String())
            mstrPRONumberSearchList = Value
            Me.txtPRONumber.Text = "(multi)"

        End Set
    End Property
    ''' <summary>
    ''' One-time setup run from the constructor. It sets captions and the invoice-type frame by
    ''' context, and checks Audited A/P when it is enabled, otherwise Audited A/R. It then builds
    ''' the context menu, wires every Add Filter link to one handler, and in the Audit context shows
    ''' the second panel and fills the payment combos. Populating is True during setup, and Modified
    ''' is cleared at the end, so the initial values never count as a change.
    ''' </summary>
    Private Sub InitializeForm()

        Dim objLookups As BridaLin.ILookups
        Dim dtLookups As DataTable
        Dim drLookups As DataRow


        Try
            TFInitializeForm()

            Populating = True

            SetupColumnHeaders("tflvwInvoices")
            SetupColumnHeaders("tflvwFilters")

            'Needed to adjust these for High DPI systems
            Me.tfdecInvoiceAmount.Text = ""
            Me.tfdecAuditBatchGroupID.Text = ""


            If mstrSearchContext = "Audit" Then
                Me.Text = "Search Audits"
                Me.fraInvoiceType.Height = 111
                optAuditedAP.Text = "Audited A/P"
                optAuditedAR.Text = "Audited A/R"
                If optAuditedAP.Enabled Then
                    optAuditedAP.Checked = True
                Else
                    optAuditedAR.Checked = True
                End If
            Else
                Me.Text = "Search Freight Bills"
                Me.fraInvoiceType.Height = 44
                optAuditedAP.Text = "Carrier Bills"
                optAuditedAR.Text = "Customer Bills"
                If optAuditedAP.Enabled Then
                    optAuditedAP.Checked = True
                Else
                    optAuditedAR.Checked = True
                End If
            End If

            mmnuPrintFreightBill = tflvwInvoices.ContextMenu.MenuItems.Add("Print Invoice", New EventHandler(AddressOf PrintInvoice))
            ' Open Load is added only in the Subscriber context, and only when mbCanViewLoad is
            ' already True here.
            If mbCanViewLoad And mstrSearchContext = "Subscriber" Then tflvwInvoices.ContextMenu.MenuItems.Add("Open Load", New EventHandler(AddressOf OpenLoad))

            If mstrSearchContext = "Audit" Then
                ' Only the Audit context gets this item, matching the Audit branch of
                ' OpenLoadInvoice.
                mmnuCreateAdjustmentInvoice = tflvwInvoices.ContextMenu.MenuItems.Add("Create Adjustment Invoice", New EventHandler(AddressOf CreateAdjustmentInvoice))
            End If

            mmnuTFTrack = tflvwInvoices.ContextMenu.MenuItems.Add("TFTrack™", New EventHandler(AddressOf TrackLoadInvoice))
            mmnuCreateLoadGroup = tflvwInvoices.ContextMenu.MenuItems.Add("Create Load Group", New EventHandler(AddressOf CreateLoadGroup))
            mmnuAddToLoadGroup = tflvwInvoices.ContextMenu.MenuItems.Add("Add To Load Group", New EventHandler(AddressOf AddToLoadGroup))
            mmnuQuickAudit = tflvwInvoices.ContextMenu.MenuItems.Add("Quick Audit", New EventHandler(AddressOf QuickAudit))


            ' Every filter link shares lnkAddFilter_LinkClicked, which takes the new filter's
            ' group name from the clicked link's text.
            AddHandler lnkAddGeneralFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddInvoiceFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddCarrierFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddBillToFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddShipperFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddConsigneeFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddStopFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddOrderItemFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddChargeDetailsFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked
            AddHandler lnkAddAuditInfoFilter.LinkClicked, AddressOf lnkAddFilter_LinkClicked


            If mstrSearchContext = "Audit" Then
                panQuickSearch2.Visible = True
                lnkAddAuditInfoFilter.Visible = True

                objLookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)

                'Setup the payment status combo.
                dtLookups = objLookups.GetPaymentStatuses(pRequestSettings).Tables(0)
                With cboPaymentStatus
                    .Items.Clear()
                    ' A blank ComboItem with ID 0 sits at index 0 and means "no filter", because
                    ' Search ignores SelectedIndex 0.
                    .Items.Add(New basStringUtils.ComboItem("", 0))

                    For Each drLookups In dtLookups.Rows
                        .Items.Add(New basStringUtils.ComboItem(CStr(drLookups("PaymentStatus")), CInt(drLookups("PaymentStatusID"))))
                    Next

                    .SelectedIndex = 0
                End With

                'Setup the payment status reason combo.
                dtLookups = objLookups.GetPaymentStatusReasons(pRequestSettings).Tables(0)
                With cboPaymentStatusReason
                    .Items.Clear()
                    .Items.Add(New basStringUtils.ComboItem("", 0))

                    For Each drLookups In dtLookups.Rows
                        .Items.Add(New basStringUtils.ComboItem(CStr(drLookups("PaymentStatusReason")), CInt(drLookups("PaymentStatusReasonID"))))
                    Next

                    .SelectedIndex = 0
                End With
            Else
                panQuickSearch2.Visible = False
                lnkAddAuditInfoFilter.Visible = False
            End If

            ' Applies the layout once, including the quick-search frame height that depends on the
            ' context.
            OnResize(New System.EventArgs)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objLookups = Nothing
            If Not dtLookups Is Nothing Then dtLookups.Dispose()
            drLookups = Nothing

            Populating = False
            Modified = False
        End Try

    End Sub

    ''' <summary>
    ''' Opens the tracking dialog modally for the first selected row's load and invoice, and
    ''' disposes it afterwards even when an error is shown.
    ''' </summary>
    Private Sub TrackLoadInvoice(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim drItem As DataRow
        Dim intLoadID As Integer
        Dim intLoadInvoiceID As Integer
        Dim dlgTrackLoad As frmTrackLoad

        Try
            If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub

            drItem = tflvwInvoices.GetItem(CStr(tflvwInvoices.SelectedItems(0).Tag))

            If drItem Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")

            intLoadID = CInt(drItem("LoadID"))
            intLoadInvoiceID = CInt(drItem("LoadInvoiceID"))

            dlgTrackLoad = New frmTrackLoad
            dlgTrackLoad.LoadID = intLoadID
            dlgTrackLoad.TrackLoadInvoice(intLoadInvoiceID)
            dlgTrackLoad.ReturnForm = Me

            dlgTrackLoad.ShowDialog()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If dlgTrackLoad IsNot Nothing Then dlgTrackLoad.Dispose()
            dlgTrackLoad = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Written while frmLoadGroupSearch runs with this form as its ReturnForm. AddToLoadGroup
    ''' zeroes it first, so a value still 0 after the dialog means no group was chosen.
    ''' </summary>
    Public WriteOnly Property LoadGroupID() As Integer
        Set(ByVal Value As Integer)
            Me.mintLoadGroupID = Value
        End Set
    End Property
    Private mintLoadGroupID As Integer
    ''' <summary>
    ''' Creates a new load group from the selected rows. A blank description, including a cancelled
    ''' InputBox, aborts. Each selected row adds its LoadID, so two selected invoices of the same
    ''' load put that ID in the array twice, and the array is sent as built. The new group opens in
    ''' its own MDI child.
    ''' </summary>
    Private Sub CreateLoadGroup(ByVal Sender As Object, ByVal e As EventArgs)
        Dim strDescription As String
        Dim intLoadGroupID As Integer
        Dim intLoadIDArr() As Integer
        Dim intIndex As Integer

        Dim drItem As DataRow
        Dim lviItem As ListViewItem

        Try
            If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub

            strDescription = InputBox("Please enter a description for the load group:", pstrMsgBoxTitle)

            If strDescription = "" Then Exit Sub

            ReDim intLoadIDArr(tflvwInvoices.SelectedItems.Count - 1)
            intIndex = 0
            For Each lviItem In tflvwInvoices.SelectedItems
                drItem = tflvwInvoices.GetItem(CStr(lviItem.Tag))
                intLoadIDArr(intIndex) = CInt(drItem("LoadID"))
                intIndex = intIndex + 1
            Next
            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
                intLoadGroupID = .CreateLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strDescription, intLoadIDArr, pobjUser.UserName)
            End With

            Dim frmLoadGroup As New frmLoadGroup
            frmLoadGroup.MdiParent = pfrmMDIMain
            frmLoadGroup.LoadGroupID = intLoadGroupID
            frmLoadGroup.Show()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            drItem = Nothing
            lviItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Adds the loads of the selected rows to a group picked in frmLoadGroupSearch, then shows that
    ''' group. An open frmLoadGroup with the same LoadGroupID is reused; otherwise a new one is
    ''' created. A False return from AddLoadsToLoadGroup becomes an exception, so no form is shown.
    ''' </summary>
    Private Sub AddToLoadGroup(ByVal Sender As Object, ByVal e As EventArgs)
        Dim intLoadIDArr() As Integer
        Dim intIndex As Integer
        Dim drItem As DataRow
        Dim lviItem As ListViewItem
        Dim frmLoadGroup As frmLoadGroup

        Try
            If tflvwInvoices.SelectedItems.Count = 0 Then Exit Sub

            mintLoadGroupID = 0
            Dim frmLoadGroupSearch As New frmLoadGroupSearch()
            frmLoadGroupSearch.ReturnForm = Me
            frmLoadGroupSearch.ShowDialog(pfrmMDIMain)

            If mintLoadGroupID = 0 Then Exit Sub


            ReDim intLoadIDArr(tflvwInvoices.SelectedItems.Count - 1)
            intIndex = 0
            For Each lviItem In tflvwInvoices.SelectedItems
                drItem = tflvwInvoices.GetItem(CStr(lviItem.Tag))
                intLoadIDArr(intIndex) = CInt(drItem("LoadID"))
                intIndex = intIndex + 1
            Next
            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin")), BridaLin.ILoads)
                If Not .AddLoadsToLoadGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadGroupID, intLoadIDArr, "Added to Group", True, "", pobjUser.UserName) Then
                    Throw New Exception("Add to load group failed for an undetermined reason.")
                End If
            End With
            'Check if need to create new instance or find existing
            Dim bFound As Boolean = False
            Dim objForm As Form
            ' Open forms are matched by Name and LoadGroupID; the cast is safe because the Name
            ' test comes first under AndAlso.
            For Each objForm In basFormUtilities.Forms
                If objForm.Name = "frmLoadGroup" AndAlso CType(objForm, frmLoadGroup).LoadGroupID = mintLoadGroupID Then
                    frmLoadGroup = CType(objForm, frmLoadGroup)
                    bFound = True
                    Exit For
                End If
            Next

            If bFound = False Then
                frmLoadGroup = New frmLoadGroup()
                frmLoadGroup.MdiParent = pfrmMDIMain
            End If

            frmLoadGroup.LoadGroupID = mintLoadGroupID
            frmLoadGroup.Show()
            frmLoadGroup.Focus()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            frmLoadGroup = Nothing
            drItem = Nothing
            lviItem = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Audits each selected carrier invoice in turn. A row is skipped when it already has an
    ''' AuditID or its load already holds an audit for the invoice. Otherwise the load is opened,
    ''' AuditLoadInvoice is called, the audit is approved or held by amount, and the load is saved.
    ''' Any exception stops the loop, so loads saved earlier stay saved and no summary appears.
    ''' </summary>
    Private Sub QuickAudit(ByVal Sender As Object, ByVal e As EventArgs)
        Dim drItem As DataRow
        Dim lviItem As ListViewItem
        Dim intCreatedAudits As Integer = 0
        Dim intPreviouslyAudited As Integer = 0
        Dim intFailedAudits As Integer = 0
        Dim intHeldAudits As Integer = 0
        Dim objLoad As BridaLin.ClientObjects.clsLoad
        Dim intLoadID As Integer
        Dim intLoadInvoiceID As Integer
        Dim intLoadInvoiceScreenID As Integer = 0
        Dim drAudit As DataRow
        Dim drLoadInvoice As DataRow
        Dim decCarrierAmount As Decimal
        Dim decContractAmount As Decimal
        Dim bAudit As Boolean
        Dim intQuickAuditOverchargeAaudtNum As Integer = 1
        Dim strErrorLoc As String
        Dim strErrorDesc As String
        Dim drLoadAudit As DataRow

        Try
            If tflvwInvoices.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            For Each lviItem In tflvwInvoices.SelectedItems
                drItem = tflvwInvoices.GetItem(CStr(lviItem.Tag))

                ' The search row is checked first, and the load's own Audits table below, because
                ' the result rows can be older than the load data.
                If Nz(drItem("AuditID"), 0) <> 0 Then
                    intPreviouslyAudited += 1
                    Continue For
                End If

                intLoadID = CInt(drItem("LoadID"))
                intLoadInvoiceID = CInt(drItem("LoadInvoiceID"))

                objLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, True, False)
                objLoad.LoadID = intLoadID
                objLoad.GetWriteLock(False)
                'Be sure it is not already audited
                If objLoad.LoadDataSet.Tables("Audits").Select("LoadInvoiceID=" & intLoadInvoiceID.ToString).Length > 0 Then
                    intPreviouslyAudited += 1
                    Continue For
                End If
                ' The search row gives LoadInvoiceID, but the load data set is keyed by
                ' LoadInvoiceScreenID, so the screen ID is found by scanning LoadInvoices.
                For Each drItem In objLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If drItem("LoadInvoiceID") = intLoadInvoiceID Then
                        intLoadInvoiceScreenID = CInt(drItem("LoadInvoiceScreenID"))
                        Exit For
                    End If
                Next
                If intLoadInvoiceScreenID = 0 Then Throw New Exception("Could not find invoice in load data set.")

                drLoadInvoice = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                If drLoadInvoice Is Nothing Then Throw New Exception("Could not find invoice in load data set.")
                ' Only "Cost" invoices can be quick-audited; any other type stops the whole run.
                If drLoadInvoice("LoadInvoiceType").ToString <> "Cost" Then Throw New Exception("Quick audit currently supports carrier invoices only.")

                objLoad.LoadDataRow("IsAuditLoad") = True
                drLoadAudit = Nothing
                bAudit = objLoad.AuditLoadInvoice(intLoadInvoiceScreenID, drLoadAudit, False, False)

                ' When AuditLoadInvoice returns False, the payment status is left alone, but
                ' SaveLoad below still runs, and a successful save still counts as created.
                If bAudit = True Then
                    For Each drItem In objLoad.LoadDataSet.Tables("Audits").Rows
                        If drItem("LoadInvoiceScreenID") = intLoadInvoiceScreenID Then
                            drAudit = drItem
                            Exit For
                        End If
                    Next

                    If drAudit Is Nothing Then Throw New Exception("Could not find audit in load data set.")

                    decCarrierAmount = CDec(Nz(drAudit("CarrierAmount"), 0))
                    decContractAmount = CDec(Nz(drAudit("ContractAmount"), 0))

                    bAudit = False
                    ' Approval needs the carrier amount at or under the contract amount, or an
                    ' overcharge below intQuickAuditOverchargeAaudtNum (1) as a fraction of the
                    ' contract. For example, contract 200 and carrier 350 give 150 / 200 = 0.75,
                    ' so the audit is approved; carrier 450 gives 1.25, so it is held. Any carrier
                    ' amount over a contract amount of 0 is held.
                    If decCarrierAmount <= decContractAmount Then
                        bAudit = True
                    ElseIf decContractAmount <> 0 AndAlso ((decCarrierAmount - decContractAmount) / decContractAmount) < intQuickAuditOverchargeAaudtNum Then
                        bAudit = True
                    End If
                    If bAudit Then
                        ' Approval pays the carrier's figures in full: each charge of this audit
                        ' gets its carrier amount as the pay amount, and the audit's PayAmount
                        ' becomes its CarrierAmount.
                        For Each drItem In objLoad.LoadDataSet.Tables("AuditCharges").Select("AuditScreenID=" & drAudit("AuditScreenID").ToString)
                            drItem("PayChargeAmount") = drItem("CarrierChargeAmount")
                        Next

                        drAudit("PayAmount") = drAudit("CarrierAmount")
                        drLoadInvoice("PaymentStatusID") = BridaLin.clsTFEnums.PaymentStatus.Approved
                    Else
                        intHeldAudits += 1
                        drLoadInvoice("PaymentStatusID") = BridaLin.clsTFEnums.PaymentStatus.Hold
                    End If
                End If

                ' Held audits are saved too, so they count as created as well as held. With three
                ' rows selected, one already audited, one held and one approved, and both saves
                ' succeeding, the summary reads 2 created, 1 on hold, 0 failed, 1 previously
                ' audited.
                If objLoad.SaveLoad(True, True, True, strErrorLoc, strErrorDesc, True) Then
                    intCreatedAudits += 1
                Else
                    intFailedAudits += 1
                End If
            Next

            MsgBox(intCreatedAudits.ToString & " audit(s) created, " & intHeldAudits & " audit(s) put on hold, " & intFailedAudits & " audit(s) failed, " & intPreviouslyAudited.ToString & " invoice(s) were previously audited." & vbCrLf & "Press F5 to refresh search results.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            drItem = Nothing
            lviItem = Nothing
            objLoad = Nothing
            drAudit = Nothing
            drLoadInvoice = Nothing
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new extra filter and edits it in frmQueryFilter. On OK it is appended to
    ''' mcolMoreFilters, which marks the search modified and redraws the list; on cancel it is
    ''' discarded. UpdateUI runs either way.
    ''' </summary>
    Private Sub lnkAddFilter_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim frmQueryFilter As frmQueryFilter
        Dim objQueryFilter As BridaLin.clsQueryFilter

        Try
            frmQueryFilter = New frmQueryFilter()
            objQueryFilter = New BridaLin.clsQueryFilter()
            ' The new filter takes its invoice side from the options that choose Search's invoice
            ' type and its group name from the clicked link's text.
            objQueryFilter.QueryFilterContext = IIf(optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked, "Customer", "Carrier") & " Invoice"
            objQueryFilter.QueryFilterGroupName = sender.text

            frmQueryFilter.ReturnForm = Me
            frmQueryFilter.SetQueryFilter(objQueryFilter)

            If frmQueryFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modified = True
                mcolMoreFilters.Add(objQueryFilter)

                PopulateFilterList()
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If frmQueryFilter IsNot Nothing Then frmQueryFilter.Dispose()
            objQueryFilter = Nothing
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Opens the first selected row's invoice. It does not check the selection count itself;
    ''' UpdateUI and the list's activation supply the row. The Audit context opens frmAuditInvoice
    ''' and passes the adjustment flag; the Subscriber context opens frmLoadInvoice and ignores the
    ''' flag.
    ''' </summary>
    Private Sub OpenLoadInvoice(ByVal bCreateAdjustmentInvoice As Boolean)

        Dim drItem As DataRow
        Dim objActiveForm As frmTFBase
        Dim intLoadID As Integer
        Dim intLoadInvoiceID As Integer
        Dim intAuditID As Integer

        Try
            drItem = tflvwInvoices.GetItem(CStr(tflvwInvoices.SelectedItems(0).Tag))

            If drItem Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")

            intLoadID = CInt(drItem("LoadID"))
            intLoadInvoiceID = CInt(drItem("LoadInvoiceID"))
            intAuditID = CInt(drItem("AuditID"))

            If mstrSearchContext = "Audit" Then
                objActiveForm = New frmAuditInvoice
                objActiveForm.MdiParent = pfrmMDIMain
                CType(objActiveForm, frmAuditInvoice).SetAuditInvoice(intAuditID, intLoadInvoiceID, intLoadID, bCreateAdjustmentInvoice)
            Else
                ' Either A/R option (Customer Bills) opens the "Charge" side and every other option
                ' opens "Cost". PrintInvoice makes the same choice.
                If optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked Then
                    objActiveForm = New frmLoadInvoice("Charge")
                Else
                    objActiveForm = New frmLoadInvoice("Cost")
                End If

                objActiveForm.MdiParent = pfrmMDIMain
                CType(objActiveForm, frmLoadInvoice).SetLoadInvoice(intLoadID, intLoadInvoiceID)
            End If

            objActiveForm.Show()

            If TypeOf objActiveForm Is frmAuditInvoice Then CType(objActiveForm, frmAuditInvoice).txtPRONumber.Focus()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the first selected invoice, choosing "Charge" or "Cost" by the same A/R test as
    ''' OpenLoadInvoice.
    ''' </summary>
    Private Sub PrintInvoice(ByVal sender As Object, ByVal e As EventArgs)
        Dim intLoadInvoiceID As Integer

        Try
            intLoadInvoiceID = CInt(tflvwInvoices.GetItem(CStr(tflvwInvoices.SelectedItems(0).Tag))("LoadInvoiceID"))
            pfrmMDIMain.PrintLoadInvoices(intLoadInvoiceID, CStr(IIf(optAuditedAR.Checked Or optUnauditedBrokerageAR.Checked, "Charge", "Cost")), True)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Requires exactly one selected row. It focuses an open frmLoad already showing that LoadID,
    ''' or opens a new one.
    ''' </summary>
    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim drItem As DataRow
        Dim intLoadID As Integer
        Dim objForm As Form
        Dim bFound As Boolean

        Try
            If tflvwInvoices.SelectedItems.Count <> 1 Then Exit Sub

            drItem = tflvwInvoices.GetItem(CStr(tflvwInvoices.SelectedItems(0).Tag))

            If drItem Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")

            intLoadID = CInt(drItem("LoadID"))

            bFound = False
            For Each objForm In basFormUtilities.Forms
                If objForm.Name = "frmLoad" Then
                    If CType(objForm, frmLoad).LoadID = intLoadID Then
                        objForm.Focus()
                        bFound = True

                        Exit For
                    End If
                End If
            Next

            If Not bFound Then
                objForm = New frmLoad
                objForm.MdiParent = pfrmMDIMain
                CType(objForm, frmLoad).LoadID = intLoadID
                objForm.Show()
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objForm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the tabs, filter panel and list views, but only while ResizeFormWidth and
    ''' ResizeFormHeight are at least the minimum size. The quick-search frame is taller in the
    ''' Audit context to fit the second panel. Any layout exception is ignored.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                tabMain.Width = Me.ClientSize.Width - (tabMain.Left * 2)

                panMoreFilters.Left = fraQuickSearch.Left
                panMoreFilters.Width = pagFilters.Width - (panMoreFilters.Left * 2)

                ' Centers the label within the panel using its current width, before the label is
                ' widened below.
                lblMoreFilters.Left = CInt(panMoreFilters.Left + (panMoreFilters.Width / 2) - (lblMoreFilters.Width / 2))
                lnkClearMoreFilters.Left = lblMoreFilters.Left + lblMoreFilters.Width + 2
                lblMoreFilters.Width = panMoreFilters.Width
                tflvwFilters.Width = panMoreFilters.Width - (tflvwFilters.Left)

                tflvwInvoices.Width = pagResults.Width - (tflvwInvoices.Left * 2)

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                tabMain.Height = Me.ClientSize.Height - tabMain.Top - 8

                If (mstrSearchContext = "Audit") Then
                    fraQuickSearch.Height = 195
                Else
                    fraQuickSearch.Height = 146
                End If

                lblMoreFilters.Top = fraQuickSearch.Top + fraQuickSearch.Height + 5
                lnkClearMoreFilters.Top = lblMoreFilters.Top + 2
                panMoreFilters.Top = lblMoreFilters.Top + 17
                panMoreFilters.Height = pagFilters.Height - panMoreFilters.Top - 5

                tflvwFilters.Height = panMoreFilters.Height - 1 - tflvwFilters.Top
                panAddFilter.Height = tflvwFilters.Height

                tflvwInvoices.Height = pagResults.Height - tflvwInvoices.Top - 5
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Activating a result row opens its invoice without the adjustment flag.
    ''' </summary>
    Private Sub tflvwInvoices_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwInvoices.ItemActivate
        OpenLoadInvoice(False)
    End Sub

    ''' <summary>
    ''' Both "get code" links open the contact search. The sender's name sets mstrContactType so a
    ''' later ContactID assignment fills the right slot. A sender matching neither name keeps the
    ''' previous type.
    ''' </summary>
    Private Sub lnkContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked, lnkGetBillToCode.LinkClicked
        Dim frmContactSearch As frmContactSearch

        Try
            frmContactSearch = New frmContactSearch

            frmContactSearch.ReturnForm = Me

            If sender.name = "lnkGetBillToCode" Then
                mstrContactType = "BillTo"
            ElseIf sender.name = "lnkGetAgentCode" Then
                mstrContactType = "Agent"
            End If

            frmContactSearch.ContactType = mstrContactType
            frmContactSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Modified is cleared before the base class handles closing.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        Modified = False

        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Clearing the flag on Enter means only edits made during this focus visit trigger a lookup on
    ''' Leave.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Enter, txtAgentCode.Enter

        If sender.name = "txtBillToCode" Then
            mbBillToCodeModified = False

        ElseIf sender.name = "txtAgentCode" Then
            mbAgentCodeModified = False
        End If
    End Sub

    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.TextChanged, txtAgentCode.TextChanged
        If sender.name = "txtBillToCode" Then
            mbBillToCodeModified = True

        ElseIf sender.name = "txtAgentCode" Then
            mbAgentCodeModified = True
        End If
    End Sub

    ''' <summary>
    ''' On leaving a changed code box, the code is resolved. A blank code clears the contact through
    ''' ContactID = 0. An unknown code is reported, zeroes the ID, empties the box and returns focus
    ''' to it. A found code passes its ContactID to the ContactID setter, which looks the contact up
    ''' again and fills in the name.
    ''' </summary>
    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToCode.Leave, txtAgentCode.Leave
        Dim dtContact As DataTable
        Dim bModified As Boolean
        Dim strContactType As String
        Dim txtContactCode As TextBox

        Try
            If sender.name = "txtBillToCode" Then
                bModified = mbBillToCodeModified
                strContactType = "BillTo"
                txtContactCode = Me.txtBillToCode

            ElseIf sender.name = "txtAgentCode" Then
                bModified = mbAgentCodeModified
                strContactType = "Agent"
                txtContactCode = Me.txtAgentCode

            End If

            If bModified Then

                If Trim(txtContactCode.Text) = "" Then
                    mstrContactType = strContactType
                    ContactID = 0

                Else
                    ' Lookup by code uses SearchContextSubscriberID, while the ContactID setter's
                    ' lookup by ID uses SubscriberID.
                    dtContact = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts) _
                          .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtContactCode.Text)).Tables(0)

                    If dtContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)

                        If sender.name = "txtBillToCode" Then
                            mintBillToContactID = 0
                        ElseIf sender.name = "txtAgentCode" Then
                            mintAgentContactID = 0
                        End If

                        txtContactCode.Text = ""
                        txtContactCode.Focus()
                    Else
                        mstrContactType = strContactType
                        ContactID = CInt(dtContact.Rows(0).Item("ContactID"))
                    End If
                End If
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Me.mbBillToCodeModified = False

            If Not dtContact Is Nothing Then dtContact.Dispose()
        End Try
    End Sub


    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        If Not mbActivated Then
            mbActivated = True

            txtPRONumber.Focus()
        End If

        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' Enter on the filters tab switches to the results tab, where the tab change handler searches
    ''' if Modified is set. Enter is swallowed on either tab.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        'TF-1631.  Don't jump back to the search tab when enter 
        'key is pressed and user is viewing search results.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            If tabMain.SelectedIndex = TAB_FILTERS Then
                tabMain.SelectedIndex = TAB_RESULTS

            End If
        End If
    End Sub


    ''' <summary>
    ''' Entering the filters tab clears Modified, so returning to results searches only if something
    ''' changed meanwhile. Both tabs then get a fresh layout and menu state.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        If tabMain.SelectedIndex = TAB_FILTERS Then
            Modified = False
        ElseIf tabMain.SelectedIndex = TAB_RESULTS Then
            If Modified Then Search()
        End If
        Me.OnResize(e)
        Me.UpdateUI()
    End Sub

    ''' <summary>
    ''' Clears the quick-search frame but restores the scope option and the unaudited A/R choice,
    ''' then sets Audited A/P last.
    ''' </summary>
    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Dim bSearchInCompany As Boolean
        Dim bUnauditedAR_Brokerage As Boolean


        bSearchInCompany = optSearchInCompany.Checked
        bUnauditedAR_Brokerage = optUnauditedBrokerageAR.Checked

        ClearFields(fraQuickSearch)

        If bSearchInCompany Then optSearchInCompany.Checked = True Else optSearchInSubscriber.Checked = True

        If bUnauditedAR_Brokerage Then optUnauditedBrokerageAR.Checked = True Else optUnauditedNonBrokerageAP.Checked = True

        optAuditedAP.Checked = True
    End Sub

    ''' <summary>
    ''' The For bound is read once, so Remove(1) runs Count times and leaves the collection empty.
    ''' </summary>
    Private Sub lnkClearMoreFilters_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearMoreFilters.LinkClicked
        Dim intFilter As Integer

        For intFilter = 1 To mcolMoreFilters.Count
            mcolMoreFilters.Remove(1)
        Next

        Modified = True
        PopulateFilterList()
    End Sub

    ''' <summary>
    ''' F5 on the filters tab forces Modified and switches tabs, which triggers the search; on the
    ''' results tab it searches directly.
    ''' </summary>
    Private Sub frmLoadInvoiceSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            If tabMain.SelectedIndex = TAB_FILTERS Then
                Modified = True
                tabMain.SelectedIndex = TAB_RESULTS
            Else
                Search()
            End If
        End If
    End Sub

    Private Sub CreateAdjustmentInvoice(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenLoadInvoice(True)
    End Sub

    ''' <summary>
    ''' The selected filter is copied into a new object for editing, so a cancelled dialog leaves
    ''' the stored filter unchanged. On OK the edited fields are written back into the same
    ''' collection item, found again by row Index + 1.
    ''' </summary>
    Private Sub tflvwFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFilters.ItemActivate
        Dim frmQueryFilter As frmQueryFilter
        Dim objQueryFilter As BridaLin.clsQueryFilter

        Try
            objQueryFilter = New BridaLin.clsQueryFilter

            With CType(mcolMoreFilters.Item(tflvwFilters.SelectedItems(0).Index + 1), BridaLin.clsQueryFilter)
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

            frmQueryFilter = New frmQueryFilter
            frmQueryFilter.ReturnForm = Me
            frmQueryFilter.SetQueryFilter(objQueryFilter)

            If frmQueryFilter.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                With CType(mcolMoreFilters.Item(tflvwFilters.SelectedItems(0).Index + 1), BridaLin.clsQueryFilter)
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
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objQueryFilter = Nothing
            If frmQueryFilter IsNot Nothing Then frmQueryFilter.Dispose()

            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Delete removes the one selected filter, found by row Index + 1, and redraws the list.
    ''' </summary>
    Private Sub tflvwFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFilters.KeyUp
        If e.KeyCode = Keys.Delete Then
            If tflvwFilters.SelectedItems.Count = 1 Then
                mcolMoreFilters.Remove(tflvwFilters.SelectedItems(0).Index + 1)
                Modified = True

                PopulateFilterList()
            End If
        End If
    End Sub

    Private Sub txtPRONumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPRONumber.KeyDown
        ' The pipe key recalls the last PRO stored by SearchComplete, and SuppressKeyPress keeps
        ' the pipe character out of the box.
        If e.KeyValue = Keys.OemPipe AndAlso pstrLastPROSearched.Trim() <> "" Then
            txtPRONumber.Text = pstrLastPROSearched
            e.SuppressKeyPress = True
        End If
    End Sub


    ''' <summary>
    ''' Opens the multi-PRO dialog prefilled with the current list. This handler does not store the
    ''' list itself; on OK it only marks the search modified and refreshes the menus.
    ''' </summary>
    Private Sub lnkSearchMultiPROs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSearchMultiPROs.LinkClicked
        Dim dlg As frmLoadInvoicePRONumberSearch
        Try
            dlg = New frmLoadInvoicePRONumberSearch
            dlg.txtPRONumbers.Lines = mstrPRONumberSearchList
            dlg.ReturnForm = Me

            dlg.ShowDialog()

            If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                Modified = True
                Me.UpdateUI()
            End If

            txtPRONumber.Focus()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If dlg IsNot Nothing Then dlg.Dispose()
        End Try

    End Sub
End Class
