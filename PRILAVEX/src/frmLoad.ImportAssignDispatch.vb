' Adds orders, quotes, invoices and stops to the load held in mobjLoad, and runs the dispatch,
' carrier-assignment and pickup/delivery dialogs for it. Most public members forward to mobjLoad
' and report exceptions with ShowErrorMsg rather than throwing. Importing and dispatching refuse
' to start while the screen is Modified, and a successful import is saved at once. The pickup and
' delivery flows push screen values into the data set first and call RejectChanges when their
' dialog is cancelled. After a child dialog returns OK, its result is read from fields of this
' form (mintLoadOrderID, mintQuoteID, mintLoadInvoiceScreenID, the mintEvent/mstrEvent fields, and
' the stop IDs and mileage stored by SetLoadStopsArray), so those fields must be filled before the
' dialog closes.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmLoad
    Inherits frmTFBase


#Region " Constructors & Destructors "
#End Region

#Region " Private Member Variables "

    'Used when dispatching

    'Used to return a path when importing stops to bid
#End Region

#Region " Public Declares "
    ''' <summary>
    ''' Offers to link an order to an editable, non-deleted invoice billed to the order's contact.
    ''' Only the first such invoice is offered. Nothing changes if there is no match or the user
    ''' answers No, and errors are only shown, never returned.
    ''' </summary>
    Public Sub PromptForCustomerInvoiceAddition(ByVal objDROrder As DataRow)
        Dim objDRInv As DataRow
        Dim intInvoiceScreenID As Integer
        Dim strPRONumber As String
        Dim objDRInvOrd As DataRow
        Dim intLoadOrderScreenID As Integer
        Dim intOrderContactID As Integer

        Try
            intLoadOrderScreenID = CInt(objDROrder("LoadOrderScreenID"))
            intOrderContactID = CInt(objDROrder("OrderContactID"))

            'Loop through invoices to see if bill customer freight bill exists
            intInvoiceScreenID = 0
            For Each objDRInv In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                ' Deleted rows are skipped before any column is read, because reading the current
                ' values of a deleted DataRow throws.
                If objDRInv.RowState <> DataRowState.Deleted AndAlso objDRInv("BillToContactID") = intOrderContactID Then
                    ' An empty string from GetRowReadOnlyStatus means the invoice is editable. Any
                    ' other text marks it locked, so it is passed over and the search goes on to
                    ' the next row.
                    If clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(objDRInv("LoadInvoiceScreenID")), "LoadInvoice", pobjUser.UserInfo) = "" Then
                        'Found one
                        intInvoiceScreenID = CInt(objDRInv("LoadInvoiceScreenID"))
                        ' The PRO number is only set on a match, and it is only used when
                        ' intInvoiceScreenID ends above 0.
                        strPRONumber = Nz(objDRInv("PRONumber"))
                        Exit For
                    End If
                End If
            Next

            If intInvoiceScreenID > 0 Then
                ' A blank PRO or order number is shown as "(blank)", so the question never has an
                ' empty gap.
                If MsgBox("Customer " & objDROrder("OrderContactCode") & " has a freight bill (PRO #: " & IIf(strPRONumber = "", "(blank)", strPRONumber) & ") on this load.  Would you like to add order " & IIf(objDROrder("OrderNumber") = "", "(blank)", objDROrder("OrderNumber")) & " to this PRO?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then

                    'Add a link between this invoice and the order
                    objDRInvOrd = CreateInvoiceOrderRow(intInvoiceScreenID, intLoadOrderScreenID)
                    ' The link row is only added to the in-memory LoadInvoiceOrders table; nothing
                    ' in this method saves it.
                    mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(objDRInvOrd)

                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDRInv = Nothing
            objDRInvOrd = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Forwards straight to mobjLoad with no error handling, so exceptions reach the caller.
    ''' </summary>
    Public Function AddOrderToLoad(ByVal objDROrder As DataRow) As Boolean
        Return mobjLoad.AddOrderToLoad(objDROrder)
    End Function

    ''' <summary>
    ''' Finds the stop first, so a missing stop fails before mobjLoad is changed. On success the
    ''' date picker is refreshed from the stop's begin date. After an exception the error is shown
    ''' and the Boolean default, False, is returned.
    ''' </summary>
    Public Function AddLoadStopOrder(ByVal objDRLoadStopOrder As DataRow, Optional ByVal colItems As Collection = Nothing) As Boolean
        Dim objDRStop As DataRow

        Try
            'Find stop row for information update
            objDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(objDRLoadStopOrder("LoadStopScreenID")))
            ' Rows.Find searches on the LoadStops primary key and returns Nothing when no row
            ' matches; that case is turned into an exception here.
            If objDRStop Is Nothing Then Throw New Exception("Unable to find stop row in data table.")

            If mobjLoad.AddLoadStopOrder(objDRLoadStopOrder, colItems) Then

                'Set load appt date to order's date
                If Nz(objDRStop("PickupOrDropoff")) = "P" Then
                    If datPickupOrDropoffDate.Enabled Then datPickupOrDropoffDate.IntValue = objDRStop("PickupOrDropoffDateTimeBeginInt")
                Else
                    If datPickupOrDropoffDate.Enabled Then datPickupOrDropoffDate.IntValue = objDRStop("PickupOrDropoffDateTimeBeginInt")
                End If

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDRStop = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Adds an order to the current stop, mobjDRStop, in up to two passes. The first call passes
    ''' False. If mobjLoad refuses and supplies a message, the user is asked, and on Yes the call is
    ''' repeated with True. Afterwards the stop's equipment type, times and length are copied back
    ''' to the screen.
    ''' </summary>
    Public Function AddOrderToStop(ByRef objDROrder As DataRow) As Boolean
        Dim strMessage As String
        Dim intOrigStopEquipTypeID As Integer
        Dim objItem As ComboItem

        Try
            strMessage = ""
            ' The equipment type is captured before the add, so a change made by mobjLoad can be
            ' detected and shown in the combo. DBNull counts as 0.
            intOrigStopEquipTypeID = Nz(mobjDRStop("EquipmentTypeID"), 0)
            If mobjLoad.AddOrderToStop(mobjDRStop, objDROrder, False, strMessage) = False Then
                If strMessage <> "" Then
                    ' DefaultButton2 makes No the default, so pressing Enter declines the add and
                    ' returns False.
                    If MsgBox(strMessage, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Return False
                    Else
                        ' The retry passes True as the third argument. If it still returns False,
                        ' the exception below is shown and False is returned.
                        If Not mobjLoad.AddOrderToStop(mobjDRStop, objDROrder, True, strMessage) Then Throw New Exception("Add order failed for an unknown reason.")
                    End If
                End If
            End If

            'Set equipment type
            If intOrigStopEquipTypeID <> Nz(mobjDRStop("EquipmentTypeID"), 0) Then
                ' Only an enabled combo is updated, and items are matched by ComboItem.ID. If no
                ' item matches, the current selection stays.
                If cboEquipmentType.Enabled Then
                    For Each objItem In cboEquipmentType.Items
                        If objItem.ID = Nz(mobjDRStop("EquipmentTypeID"), 0) Then
                            cboEquipmentType.SelectedItem = objItem
                            Exit For
                        End If
                    Next
                End If
            End If

            'Set load appt date to order's date
            If datPickupOrDropoffDate.Enabled Then datPickupOrDropoffDate.IntValue = mobjDRStop("PickupOrDropoffDateTimeBeginInt")
            ' Each control is refreshed from the stop row only when it is enabled. Null times
            ' become an empty value and a null length becomes 0.
            If timPickupOrDropoffTimeBegin.Enabled Then timPickupOrDropoffTimeBegin.Value = Nz(mobjDRStop("PickupOrDropoffDateTimeBeginTime"))
            If timPickupOrDropoffTimeEnd.Enabled Then timPickupOrDropoffTimeEnd.Value = Nz(mobjDRStop("PickupOrDropoffDateTimeEndTime"))
            If tfdecTotalLength.Enabled Then tfdecTotalLength.Value = Nz(mobjDRStop("TotalLength"), 0)

            Return True

        Catch ex As Exception
            ' Any failure, including a refused retry, is shown to the user and reported as False.
            ShowErrorMsg(ex, False)
            Return False
        Finally
            objItem = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The row-creation wrappers forward to mobjLoad. On an exception they show the error and end
    ''' without a Return, so the caller gets Nothing and must check for it.
    ''' </summary>
    Public Function CreateNewOrderRow(Optional ByVal intOrderContactID As Integer = 0, Optional ByVal strOrderContactCode As String = "", Optional ByVal strOrderContactName As String = "") As DataRow
        Try
            Return mobjLoad.CreateNewOrderRow(intOrderContactID, strOrderContactCode, strOrderContactName)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as CreateNewOrderRow: on error the message is shown and Nothing is returned.
    ''' </summary>
    Public Function CreateNewStopRow(ByVal strPickupOrDropoff As String) As DataRow
        Try
            Return mobjLoad.CreateNewStopRow(strPickupOrDropoff)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as CreateNewOrderRow: on error the message is shown and Nothing is returned.
    ''' </summary>
    Public Function CreateNewOrderItemRow(ByVal intLoadOrderScreenID As Integer) As DataRow
        Try
            Return mobjLoad.CreateNewOrderItemRow(intLoadOrderScreenID)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Errors come back as the returned string, the exception's message, instead of a message box.
    ''' Otherwise the caller gets whatever mobjLoad returns.
    ''' </summary>
    Public Function RemoveInvoiceFromLoad(ByVal intLoadInvoiceScreenID As Integer) As String
        Try
            Return mobjLoad.RemoveInvoiceFromLoad(intLoadInvoiceScreenID)
        Catch ex As Exception
            RemoveInvoiceFromLoad = ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Event handler that lets the user pick a load order and merges it into this load while
    ''' holding a server write lock on that order.
    ''' </summary>
    Private Sub ImportLoadOrder(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmLoadOrderSearch As frmLoadOrderSearch
        Dim objSystemUtilities As ISystemUtilities
        Dim lngWriteLockID As Long
        Dim blnResult As Boolean
        Dim strError As String

        Try
            frmLoadOrderSearch = Nothing
            lngWriteLockID = 0
            blnResult = False
            strError = ""

            Try
                ' Importing needs a clean screen, because a successful import saves the whole load
                ' at once.
                If Modified Then Throw New Exception("Please save your changes before importing an order.")

                frmLoadOrderSearch = New frmLoadOrderSearch()

                ' ReturnForm lets the search dialog report back. The chosen order is then read
                ' from mintLoadOrderID.
                frmLoadOrderSearch.ReturnForm = Me
                If frmLoadOrderSearch.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                    objSystemUtilities = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    Try
                        ' The lock is taken before the merge and released in Finally whether the
                        ' merge succeeds or throws. A lock ID of 0 means no lock was obtained, so
                        ' nothing is released.
                        lngWriteLockID = objSystemUtilities.GetWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, False, pobjUser.UserName)
                        blnResult = mobjLoad.AddLoadOrderToLoad(mintLoadOrderID, lngWriteLockID)
                    Catch ex As Exception
                        blnResult = False
                        strError = ex.Message
                    Finally
                        If lngWriteLockID <> 0 Then
                            objSystemUtilities.ReleaseWriteLock(pRequestSettings, lngWriteLockID, False)
                        End If
                    End Try

                    If blnResult Then
                        ' A successful merge is saved at once. If SaveLoad returns False, the
                        ' screen is redrawn from the load object instead.
                        If Not SaveLoad(False) Then
                            RefreshScreenFromLoadObject(True, True)
                        End If
                    Else
                        ' An error captured from the lock or merge is re-raised with its own
                        ' message; a plain False result gets a generic message.
                        If strError = "" Then
                            Throw New Exception("Adding order to load failed for an unknown reason.")
                        Else
                            Throw New Exception(strError)
                        End If
                    End If
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' Runs on every path, so the dialog is disposed and the UI state is refreshed even
                ' after an error.
                If frmLoadOrderSearch IsNot Nothing Then frmLoadOrderSearch.Dispose()
                UpdateUI()
            End Try
        Catch ex As Exception
            ' The outer handler catches anything thrown by the inner Finally, such as Dispose or
            ' UpdateUI.
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ImportLoadOrder, but no write lock is taken. The quote is loaded from
    ''' mintQuoteID after the search dialog returns OK.
    ''' </summary>
    Private Sub ImportQuote(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmQuoteSearch As frmQuoteSearch
        Dim blnResult As Boolean
        Dim strError As String

        Try
            blnResult = False
            strError = ""

            Try
                If Modified Then Throw New Exception("Please save your changes before importing a quote.")

                frmQuoteSearch = New frmQuoteSearch()

                frmQuoteSearch.ReturnForm = Me
                If frmQuoteSearch.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

                    Try
                        ' A clsQuote is built with only QuoteID set and is passed to
                        ' AddQuoteToLoad with both flags True.
                        Dim objQuote As New clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)
                        objQuote.QuoteID = mintQuoteID
                        blnResult = mobjLoad.AddQuoteToLoad(objQuote, True, True)
                    Catch ex As Exception
                        blnResult = False
                        strError = ex.Message
                    End Try

                    ' On success the load is saved at once. If the save fails, the screen is
                    ' redrawn from the load object.
                    If blnResult Then
                        If Not SaveLoad(False) Then
                            RefreshScreenFromLoadObject(True, True)
                        End If
                    Else
                        If strError = "" Then
                            Throw New Exception("Adding quote to load failed for an unknown reason.")
                        Else
                            Throw New Exception(strError)
                        End If
                    End If
                End If
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If frmQuoteSearch IsNot Nothing Then frmQuoteSearch.Dispose()
                UpdateUI()
            End Try
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other row-creation wrappers, this one rethrows, so the caller must handle errors.
    ''' </summary>
    Public Function CreateNewInvoiceRow(ByVal strLoadInvoiceType As String) As DataRow
        Try
            Return mobjLoad.CreateNewInvoiceRow(strLoadInvoiceType)
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Plain flag backed by mbAllowOrderDragDrop; no other logic is attached here.
    ''' </summary>
    Public Property AllowOrderDragDrop() As Boolean
        Get
            AllowOrderDragDrop = mbAllowOrderDragDrop
        End Get
        Set(ByVal Value As Boolean)
            mbAllowOrderDragDrop = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps drag-and-drop onto the stops list in step with the base read-only state.
    ''' </summary>
    Friend Overrides Property IsReadOnly() As Boolean
        Get
            Return MyBase.IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            MyBase.IsReadOnly = value
            ' A read-only load refuses drops onto the stops list; an editable one accepts them.
            tflvwStops.AllowDrop = Not value
        End Set
    End Property

    ''' <summary>
    ''' Toggles dispatch for one stop. A Dispatched load gets a DispatchCanceled event, an Assigned
    ''' load gets a Dispatched event, and any other status is refused. The event details come from
    ''' frmLoadEvent, are sent to the server through ILoads, and LoadID is then reassigned from
    ''' mobjLoad.
    ''' </summary>
    Public Function DispatchStop(ByVal intLoadStopScreenID As Integer) As Boolean
        Dim frmLoadEvent As frmLoadEvent
        Dim objLoads As ILoads
        Dim blnUndispatching As Boolean
        Dim intEventTypeID As Integer

        Try
            blnUndispatching = False
            ' A null status becomes 0, which matches neither case, so it is refused with the
            ' exception below.
            If Nz(mobjLoad.LoadDataRow("LoadStatusID"), 0) = clsTFEnums.LoadStatusID.Dispatched Then
                blnUndispatching = True
            ElseIf Nz(mobjLoad.LoadDataRow("LoadStatusID"), 0) = clsTFEnums.LoadStatusID.Assigned Then
                blnUndispatching = False
            Else
                Throw New Exception("Status must be assigned or dispatched.")
            End If

            ' The status check comes first, so a wrong status is reported even when there are
            ' unsaved edits.
            If Modified Then
                If blnUndispatching Then
                    Throw New Exception("Please save your changes before canceling dispatch.")
                Else
                    Throw New Exception("Please save your changes before dispatching.")
                End If
            End If

            ' The dialog gets the stops table and the chosen stop's screen ID. EventTypeID below
            ' tells it which event it is recording.
            frmLoadEvent = New frmLoadEvent(mobjLoad.LoadDataSet.Tables("LoadStops"), intLoadStopScreenID)
            If blnUndispatching Then
                intEventTypeID = clsTFEnums.EventTypeID.DispatchCanceled 'Undispatch
            Else
                intEventTypeID = clsTFEnums.EventTypeID.Dispatched 'Scheduled delivery
            End If

            frmLoadEvent.EventTypeID = intEventTypeID
            frmLoadEvent.ReturnForm = Me
            If frmLoadEvent.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                'Save to database
                objLoads = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoads,BridaLin"))
                ' The server call uses mintEventLoadStopID, mintEventDate, mstrEventTime and
                ' mstrEventComments, not intLoadStopScreenID, so the dialog must have set them
                ' before returning OK.
                If blnUndispatching Then
                    'Call function to undispatch
                    objLoads.UndispatchLoadStop(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEventLoadStopID, mintEventDate, mstrEventTime, mstrEventComments, pobjUser.UserName)
                Else
                    objLoads.DispatchLoadStop(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintEventLoadStopID, mintEventDate, mstrEventTime, mstrEventComments, pobjUser.UserName)
                End If

                'Reload stops from db
                LoadID = mobjLoad.LoadID

                DispatchStop = True
            Else
                DispatchStop = False
            End If

        Catch ex As Exception
            ' Errors are shown and False is returned; no reload happens in that case.
            ShowErrorMsg(ex, False)
            Return False
        Finally
            If frmLoadEvent IsNot Nothing Then frmLoadEvent.Dispose()
            objLoads = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Event-handler overload. It acts only when exactly one stop is selected, takes the stop's
    ''' screen ID from the list item's Tag, and ignores the Boolean result.
    ''' </summary>
    Private Sub DispatchStop(ByVal sender As Object, ByVal e As System.EventArgs)
        If tflvwStops.SelectedItems.Count = 1 Then
            DispatchStop(CInt(tflvwStops.SelectedItems(0).Tag))
        End If
    End Sub

    ''' <summary>
    ''' Stores the stop screen IDs and mileage that SelectCostLoadInvoice uses to create a cost
    ''' invoice. The array reference is kept, not copied.
    ''' </summary>
    Public Sub SetLoadStopsArray(ByVal intLoadStopScreenIDs() As Integer, ByVal decMileage As Decimal)
        mintLoadStopScreenIDs = intLoadStopScreenIDs
        mdecMileage = decMileage
    End Sub

    ''' <summary>
    ''' Finds or creates the cost invoice for a carrier, marks the screen modified, then opens the
    ''' shipment router as an MDI child and hides this form. "SUPPRESS_ROUTER" skips the router and
    ''' returns True after the checks. Exceptions are rethrown to the caller.
    ''' </summary>
    Public Function AssignCarrier(ByVal intLoadInvoiceScreenID As Integer, Optional ByVal strRouterTabToSelect As String = "") As Boolean
        Dim frmBidStops As frmBidStops = Nothing
        Dim frmShipmentRouter As frmShipmentRouter = Nothing
        Dim objDRInvoice As DataRow
        Dim strReadOnlyStatus As String
        Dim blnWasUnmodified As Boolean

        Try
            blnWasUnmodified = False
            If Not CanAssignCarrier Then Throw New Exception("You do not have the necessary permissions to assign a carrier.")
            If IsReadOnly Then Throw New Exception("Load is read-only.")

            ' DoEvents lets the wait cursor appear before the slower work below.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()

            ' The flag is set only when the screen had no pending edits.
            ' Pending edits are pushed into the data set now, so the RejectChanges calls below
            ' also discard them.
            If Modified Then
                AcceptScreenValues()
            Else
                blnWasUnmodified = True
            End If

            ' A screen ID of 0 means the caller did not choose an invoice, so one is picked or
            ' created here. A result of 0 means the user cancelled, and all data-set changes are
            ' rolled back.
            If intLoadInvoiceScreenID = 0 Then
                intLoadInvoiceScreenID = SelectCostLoadInvoice(True)
                If intLoadInvoiceScreenID = 0 Then
                    mobjLoad.LoadDataSet.RejectChanges()

                    Return False
                End If

                'Give the user a warning if the carrier is already selected
                objDRInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
                ' An AgentContactID above 0 means a carrier is already on the bill, so the user
                ' must confirm the reassignment.
                If Nz(objDRInvoice("AgentContactID"), 0) > 0 Then
                    If MsgBox("The carrier freight bill on this load is assigned to " & Nz(objDRInvoice("AgentContactName")) & "." & ControlChars.NewLine & "Are you sure you want to reassign it?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                        Return False
                    End If
                End If
            End If

            ' Modify is only called when the screen was clean before, so an already-modified
            ' screen keeps its state.
            If blnWasUnmodified Then
                Modify()
            End If

            ' A locked invoice rolls back the data set and raises the lock reason as the error
            ' message.
            strReadOnlyStatus = clsDataFunctions.GetRowReadOnlyStatus(Me.LoadDataSet, intLoadInvoiceScreenID, "LoadInvoice", pobjUser.UserInfo)
            If strReadOnlyStatus <> "" Then
                mobjLoad.LoadDataSet.RejectChanges()
                Throw New Exception(strReadOnlyStatus)
            End If

            ' The router gets the load's current write lock ID and the chosen invoice. Visible
            ' passes whether this form was showing before it is hidden.
            If strRouterTabToSelect <> "SUPPRESS_ROUTER" Then
                frmShipmentRouter = New frmShipmentRouter(mobjLoad.WriteLockID)
                frmShipmentRouter.MdiParent = pfrmMDIMain
                frmShipmentRouter.ReturnForm = Me

                frmShipmentRouter.SetLoadObject(mobjLoad, intLoadInvoiceScreenID, Visible)

                ' Only these two tab names are acted on; any other value leaves the router on its
                ' default tab. Opening on Existing Bids also refreshes the bid list.
                Select Case strRouterTabToSelect
                    Case "New Bid Request"
                        frmShipmentRouter.tabMain.SelectedTab = frmShipmentRouter.pagNewBidRequest
                    Case "Existing Bids"
                        frmShipmentRouter.tabMain.SelectedTab = frmShipmentRouter.pagBids
                        frmShipmentRouter.RefreshBids()
                End Select
                ' This form is hidden while the router shows, and the router keeps it as
                ' ReturnForm.
                Me.Hide()

                frmShipmentRouter.Show()
            End If

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            If frmBidStops IsNot Nothing Then frmBidStops.Dispose()
            ' The router is shown modeless, so it is not disposed here; only the local reference
            ' is dropped.
            frmShipmentRouter = Nothing
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Chooses a cost invoice. One cost invoice with as many stops as the load is used directly.
    ''' With none and bAutoCreate set, one is created from stops picked in frmBidStops. Otherwise
    ''' the user picks from frmLoadInvoices. Returns 0 on cancel, and also after an error, since the
    ''' Catch returns nothing.
    ''' </summary>
    Private Function SelectCostLoadInvoice(ByVal bAutoCreate As Boolean) As Integer
        Dim objDRInvoice As DataRow
        Dim intCostInvoiceCount As Integer
        Dim intLoadInvoiceScreenID As Integer
        Dim objSelectFrm As frmBidStops
        Dim objDRStops As DataRow()
        Dim objDRInvStops As DataRow()
        Dim frmLoadInvoices As frmLoadInvoices

        Try
            intCostInvoiceCount = 0
            ' Counts non-deleted "Cost" invoices and remembers the screen ID of the last one. That
            ' ID is only used when the count is 1.
            For Each objDRInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If objDRInvoice.RowState <> DataRowState.Deleted Then
                    If Nz(objDRInvoice("LoadInvoiceType")) = "Cost" Then
                        intCostInvoiceCount += 1
                        intLoadInvoiceScreenID = Nz(objDRInvoice("LoadInvoiceScreenID"), 0)
                    End If
                End If
            Next

            If intCostInvoiceCount = 1 Then
                'Check to see if the invoice matches the stops selected
                objDRInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

                ' Select() with no filter returns the current, non-deleted stop rows.
                objDRStops = mobjLoad.LoadDataSet.Tables("LoadStops").Select()
                objDRInvStops = objDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

                ' Only counts are compared, not which stops. For example, 3 load stops and 3
                ' linked invoice stops return that invoice, but 2 linked stops fall through to the
                ' picker.
                If objDRStops.Length = objDRInvStops.Length Then
                    'Same number of stops; bid this invoice
                    Return intLoadInvoiceScreenID
                End If
            End If

            ' With no cost invoice and bAutoCreate False, control falls through to the picker
            ' dialog.
            If intCostInvoiceCount = 0 Then
                'Create a cost invoice that matches the pickups
                If bAutoCreate Then
                    objSelectFrm = New frmBidStops(CStr(mobjLoad.LoadDataRow("SystemOfMeasurement")))

                    objSelectFrm.ReturnForm = Me
                    objSelectFrm.SetLoadDataSet(mobjLoad.LoadDataSet)
                    ' When AutoPickStops returns True, no dialog is shown. Otherwise the dialog is
                    ' shown, and Cancel returns 0.
                    If objSelectFrm.AutoPickStops() = False Then
                        If objSelectFrm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.Cancel Then
                            Return 0
                        End If
                    End If

                    ' The invoice covers the stop IDs in mintLoadStopScreenIDs and is dated today.
                    ' If a nonzero ID comes back, its BillableMileage is then set to mdecMileage.
                    intLoadInvoiceScreenID = mobjLoad.CreateCostInvoice(0, 0, mintLoadStopScreenIDs, ConvertDateToInteger(Today), "", Nothing, 0, "", False)

                    'Set the mileage; this is slightly hackish
                    If intLoadInvoiceScreenID <> 0 Then mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)("BillableMileage") = mdecMileage

                    Return intLoadInvoiceScreenID
                End If
            End If

            'Prompt to pick a cost invoice
            frmLoadInvoices = New frmLoadInvoices("Cost")

            ' After OK, the chosen invoice is read from mintLoadInvoiceScreenID.
            frmLoadInvoices.ReturnForm = Me
            frmLoadInvoices.SetLoadObject(mobjLoad)
            If frmLoadInvoices.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Return mintLoadInvoiceScreenID
            Else
                Return 0
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDRInvoice = Nothing
            objDRInvStops = Nothing
            If frmLoadInvoices IsNot Nothing Then frmLoadInvoices.Dispose()
            If objSelectFrm IsNot Nothing Then objSelectFrm.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Opens frmLoadPODs on the pickups tab over the live data set. OK saves the load. Cancel calls
    ''' RejectChanges, which also discards screen edits already pushed into the data set, so the
    ''' user is warned first.
    ''' </summary>
    Public Function PickupStops() As Boolean
        Dim frmLoadPODs As frmLoadPODs

        Try
            If Modified Then
                If MsgBox("Your changes will be saved. Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Return False
                End If

                ' Screen edits go into the data set before the dialog opens, so the dialog sees
                ' them and the later save or rollback covers them.
                AcceptScreenValues()
            End If

            frmLoadPODs = New frmLoadPODs
            ' A read-only load opens the dialog read-only too.
            frmLoadPODs.IsReadOnly = Me.IsReadOnly
            frmLoadPODs.ReturnForm = Me
            frmLoadPODs.SetLoadDataSet(mobjLoad.LoadDataSet)
            frmLoadPODs.SetActiveTab("PICKUPS", True)

            If frmLoadPODs.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' Modify runs before SaveLoad, so the save treats the dialog's edits as changes.
                Modify()
                Return SaveLoad(True)
            Else
                mobjLoad.LoadDataSet.RejectChanges()
                Return False
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            If frmLoadPODs IsNot Nothing Then frmLoadPODs.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same flow as PickupStops, but the dialog opens on the PODS tab.
    ''' </summary>
    Public Function DeliverStops() As Boolean
        Dim frmLoadPODs As frmLoadPODs

        Try
            If Modified Then
                If MsgBox("Your changes will be saved. Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Return False
                End If

                AcceptScreenValues()
            End If

            frmLoadPODs = New frmLoadPODs
            frmLoadPODs.IsReadOnly = Me.IsReadOnly
            frmLoadPODs.ReturnForm = Me
            frmLoadPODs.SetLoadDataSet(mobjLoad.LoadDataSet)
            frmLoadPODs.SetActiveTab("PODS", True)

            ' OK marks the screen modified and saves; any other result rolls back every unsaved
            ' change in the data set.
            If frmLoadPODs.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modify()
                Return SaveLoad(True)
            Else
                mobjLoad.LoadDataSet.RejectChanges()
                Return False
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            If frmLoadPODs IsNot Nothing Then frmLoadPODs.Dispose()
        End Try
    End Function

#End Region

End Class
