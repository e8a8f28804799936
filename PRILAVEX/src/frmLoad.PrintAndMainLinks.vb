' Event handlers and helpers on the load screen that act on the load held in mobjLoad, whose
' LoadDataSet keeps the LoadStops, LoadOrders and LoadInvoices tables keyed by screen IDs stored
' in the list view item Tags. Most handlers follow one path: pull pending screen edits into the
' data set, check that the needed rows are saved, open a modal child form with ReturnForm set to
' this form, then call Modify or RejectChanges depending on the dialog result. Each child form is
' disposed in Finally, and UpdateUI usually runs last so link states follow the new data. Errors
' surface through ShowErrorMsg rather than propagating. Option Compare Text makes every string =
' and <> here case-insensitive.
Option Compare Text

Imports BridaLin
Imports System.Math

Partial Public Class frmLoad
    Inherits frmTFBase

    ''' <summary>
    ''' Shows one event's text in a note dialog, always reading the event fresh from the server
    ''' rather than from the list view row. The text is the description plus " - " and the comments
    ''' when comments are present, for example "Delivered" and "dock 4" become "Delivered - dock 4".
    ''' </summary>
    Private Sub tflvwEvents_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwEvents.ItemActivate
        Dim objLoad As ILoads
        Dim rowEvent As DataRow
        Dim intLoadEventID As Integer
        Dim dsEvent As DataSet
        Dim frmEvent As frmEvent
        Dim strEventDescription As String

        Try
            ' The item's Tag is the key that GetItem uses to return the backing row; only its
            ' LoadEventID is used, before rowEvent is replaced with the server copy.
            rowEvent = tflvwEvents.GetItem(CStr(tflvwEvents.SelectedItems.Item(0).Tag))
            intLoadEventID = Convert.ToInt32(rowEvent("LoadEventID"))

            ' The ILoads service comes from pobjRemotingHelper by assembly-qualified type name,
            ' and every call passes the request settings plus the user's company and subscriber
            ' IDs.
            objLoad = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)
            dsEvent = objLoad.GetLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadEventID)

            ' An empty result is raised as an error so the Catch block reports it to the user
            ' instead of failing on Rows(0).
            If dsEvent.Tables(0).Rows.Count = 0 Then Throw New Exception("Event not found.")
            rowEvent = dsEvent.Tables(0).Rows(0)

            frmEvent = New PRILAVEX.frmEvent
            strEventDescription = Nz(rowEvent("EventDescription"))
            If Nz(rowEvent("Comments")) <> "" Then strEventDescription &= " - " & Nz(rowEvent("Comments"))
            frmEvent.DisplayNote(strEventDescription)
            frmEvent.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not dsEvent Is Nothing Then dsEvent.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the Delete key to the same handlers the delete links use, and only while that link is
    ''' enabled, so any rule that disables a link also blocks the key. The sender passed on is the
    ''' list view, and the event args are built from the link's first Link.
    ''' </summary>
    Private Sub LoadScreenListView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        tflvwStops.KeyUp, tflvwOrders.KeyUp, _
        tflvwCosts.KeyUp, tflvwCharges.KeyUp, _
        tflvwOrderStops.KeyUp, tflvwLoadStopOrders.KeyUp, _
        tflvwEvents.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' sender is Object, so Name is resolved late-bound; with Option Compare Text the case
            ' labels match the control name without regard to case.
            Select Case sender.Name
                Case "tflvwStops"
                    If lnkLoadStopsDelete.Enabled Then
                        lnkLoadStopsDelete_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkLoadStopsDelete.Links(0)))
                    End If
                Case "tflvwLoadStopOrders"
                    If lnkLoadStopOrdersDelete.Enabled Then
                        lnkLoadStopOrdersDelete_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkLoadStopOrdersDelete.Links(0)))
                    End If
                Case "tflvwOrders"
                    If lnkLoadOrdersDelete.Enabled Then
                        lnkLoadOrdersDelete_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkLoadOrdersDelete.Links(0)))
                    End If
                Case "tflvwOrderStops"
                    ' The order stops list has no delete link of its own, so the key goes to a
                    ' helper that checks for Delete again itself.
                    tflvwOrderStops_KeyUp(sender, e)
                Case "tflvwCharges"
                    If lnkDeleteCharge.Enabled Then
                        ' Charges and costs share one delete handler and differ only in which
                        ' link's Link is passed in the event args.
                        lnkDeleteInvoice_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeleteCharge.Links(0)))
                    End If
                Case "tflvwCosts"
                    If lnkDeleteCost.Enabled Then
                        lnkDeleteInvoice_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeleteCost.Links(0)))
                    End If
                Case "tflvwEvents"
                    If lnkDeleteNote.Enabled Then
                        lnkDeleteNote_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeleteNote.Links(0)))
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Removes the link between the selected order and the selected stop after confirmation. Both
    ''' lists must have a selection; their Tags are the screen IDs used as primary keys for
    ''' Rows.Find. The link is first looked up from the stop side, then deleted from the order side.
    ''' </summary>
    Private Sub tflvwOrderStops_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim intLoadOrderScreenID As Integer
        Dim intLoadStopScreenID As Integer
        Dim bFound As Boolean
        Dim row As DataRow
        Dim child As DataRow

        Try
            If e.KeyCode = Keys.Delete Then
                'Make sure both an order and a stop have been selected.
                If tflvwOrders.SelectedItems.Count = 0 Then Exit Sub
                If tflvwOrderStops.SelectedItems.Count = 0 Then Exit Sub

                'Find the relationship we are looking to delete.
                intLoadOrderScreenID = CInt(tflvwOrders.SelectedItems(0).Tag)
                intLoadStopScreenID = CInt(tflvwOrderStops.SelectedItems(0).Tag)

                row = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(intLoadStopScreenID)
                bFound = False
                For Each child In row.GetChildRows("LoadStopsToLoadStopOrders")
                    ' The RowState test comes first with AndAlso because reading a field of a
                    ' Deleted row raises an exception.
                    If child.RowState <> DataRowState.Deleted AndAlso child("LoadOrderScreenID") = intLoadOrderScreenID Then
                        bFound = True
                        Exit For
                    End If
                Next child
                If Not bFound Then Throw New Exception("Unable to remove this order from this stop." & _
                    "  This order does not appear on this order.")

                'Ask the user if they are sure they want to delete.
                If MsgBox("Are you sure you want to remove this order from this stop?", _
                    MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

                'Remove it from the local temp dataset.
                row = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
                If row Is Nothing Then Throw New Exception("Order not found in underlying data table.")
                ' Deletes only the first live child row under the order that points at the chosen
                ' stop.
                For Each child In row.GetChildRows("LoadOrdersToLoadStopOrders")
                    If child.RowState <> DataRowState.Deleted AndAlso child("LoadStopScreenID") = intLoadStopScreenID Then
                        child.Delete()
                        Exit For
                    End If
                Next child
                ' After the delete, screen values are taken in, PickOrder(False) redraws the
                ' order's details, and Modified marks the load as unsaved.
                AcceptScreenValues()

                PickOrder(False)
                Modified = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            child = Nothing
            ' Runs even after the Exit Sub paths inside Try, so the links are refreshed whatever
            ' the outcome.
            UpdateUI()
        End Try
    End Sub

    Private Sub optDisplayEvents_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optShowTracking.CheckedChanged, _
        optShowNotes.CheckedChanged, optShowAllEvents.CheckedChanged
        ' The three event filter options share this handler; the guard stops option changes made
        ' while the form is being filled or not yet initialized from triggering a reload of
        ' events.
        If Not Populating And mbInitialized Then GetLoadEvents()
    End Sub

    ''' <summary>
    ''' Opens the BOL print form for one freight bill identified by its screen ID. The bill must
    ''' already be saved: a null LoadInvoiceID reads as 0 and fails, as does a row whose Modified
    ''' flag is True. Once the dialog closes, whatever its result, the screen is refreshed from the
    ''' load object, and on OK the load reports are printed again if mstrPrintReports is set.
    ''' </summary>
    Public Sub PrintBOL(ByVal intLoadInvoiceScreenID As Integer)
        Dim intLoadInvoiceID As Integer
        Dim row As DataRow
        Dim frmPrintBOL As frmPrintBOL
        Dim result As DialogResult

        Try
            'Cash current invoice ID.
            row = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            If row Is Nothing Then Throw New Exception("Could not find selected freight bill in underlying datatable.")

            intLoadInvoiceID = Nz(row("LoadInvoiceID"), 0)
            ' Or evaluates both sides; both reads are safe on a found row, so the order does not
            ' matter.
            If intLoadInvoiceID = 0 Or CBool(Nz(row("Modified"), False)) Then
                Throw New Exception("Please save your changes before printing.")
            End If

            'Display form.
            frmPrintBOL = New frmPrintBOL
            frmPrintBOL.ReturnForm = Me
            frmPrintBOL.SetLoadInvoice(intLoadInvoiceID, mobjLoad)
            result = frmPrintBOL.ShowDialog()

            'Refresh load because report entries may have been changed.
            RefreshScreenFromLoadObject(False, True)

            'Print reports again to get updated stop sequence.
            If result = System.Windows.Forms.DialogResult.OK Then
                If Not mstrPrintReports Is Nothing Then
                    PrintLoad(False)
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            row = Nothing
            If Not frmPrintBOL Is Nothing Then frmPrintBOL.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The sender picks the source list: the carrier BOL link reads the costs list and any other
    ''' sender reads the charges list. Exactly one selected item is required; otherwise nothing
    ''' happens.
    ''' </summary>
    Private Sub lnkPrintBOL_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkPrintCarrierBOL.LinkClicked
        Dim intLoadInvoiceScreenID As Integer

        Try
            If sender Is lnkPrintCarrierBOL Then
                If tflvwCosts.SelectedItems.Count <> 1 Then Exit Sub
                intLoadInvoiceScreenID = CInt(tflvwCosts.SelectedItems(0).Tag)
            Else
                If tflvwCharges.SelectedItems.Count <> 1 Then Exit Sub
                intLoadInvoiceScreenID = CInt(tflvwCharges.SelectedItems(0).Tag)
            End If
            PrintBOL(intLoadInvoiceScreenID)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the load print form with a rate confirmation preselected for one saved freight bill,
    ''' using the same saved-row check as PrintBOL. A type of "Cost" selects the carrier report and
    ''' any other value selects the customer report. The email script is set before LoadID and the
    ''' report choice, and on OK the load reports are printed again.
    ''' </summary>
    Public Sub PrintRateConfirmation(ByVal strLoadInvoiceType As String, ByVal intLoadInvoiceScreenID As Integer)
        Dim intLoadInvoiceID As Integer
        Dim row As DataRow
        Dim frmPrintLoad As frmPrintLoad

        Try
            'Cash current invoice ID.
            row = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            If row Is Nothing Then Throw New Exception("Could not find selected freight bill in underlying datatable.")

            intLoadInvoiceID = Nz(row("LoadInvoiceID"), 0)
            If intLoadInvoiceID = 0 Or CBool(Nz(row("Modified"), False)) Then
                Throw New Exception("Please save your changes before printing.")
            End If

            'Display form.
            frmPrintLoad = New frmPrintLoad
            frmPrintLoad.ReturnForm = Me
            SetPrintLoadEmailScript(frmPrintLoad)
            frmPrintLoad.LoadID = mobjLoad.LoadDataRow("LoadID")
            If strLoadInvoiceType = "Cost" Then
                frmPrintLoad.SelectReport("Carrier Rate Confirmation", intLoadInvoiceID)
            Else
                frmPrintLoad.SelectReport("Customer Rate Confirmation", intLoadInvoiceID)
            End If

            'Print reports again to get updated stop sequence.
            If frmPrintLoad.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                PrintLoad(False)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            row = Nothing
            If Not frmPrintLoad Is Nothing Then frmPrintLoad.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Maps the clicked link to a list and an invoice type: the carrier link uses costs and "Cost",
    ''' and the customer link uses charges and "Charge". Exactly one selected item is required.
    ''' </summary>
    Private Sub lnkPrintRateConfirmation_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles _
        lnkPrintCarrierRateConfirmation.LinkClicked, lnkPrintCustomerRateConfirmation.LinkClicked

        Dim intLoadInvoiceScreenID As Integer
        Dim strLoadInvoiceType As String
        Dim tflvwSource As ctlTFListview

        Try
            If sender Is lnkPrintCarrierRateConfirmation Then
                tflvwSource = tflvwCosts
                strLoadInvoiceType = "Cost"
            Else
                tflvwSource = tflvwCharges
                strLoadInvoiceType = "Charge"
            End If
            If tflvwSource.SelectedItems.Count <> 1 Then Exit Sub
            intLoadInvoiceScreenID = CInt(tflvwSource.SelectedItems(0).Tag)
            PrintRateConfirmation(strLoadInvoiceType, intLoadInvoiceScreenID)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkDriversEquipment_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkDriversEquipment.LinkClicked
        Dim frmLoadAssign As frmLoadAssign

        Try
            'Accept current form values.
            AcceptScreenValues()

            'Make sure the user isn't assigning unsaved stops.
            If mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count = 0 Then Throw New Exception("There are no stops on this load.")
            ' Select uses a DataTable filter expression; any stop row whose Modified column is
            ' True blocks assignment until the load is saved.
            If mobjLoad.LoadDataSet.Tables("LoadStops").Select("Modified=True").Length > 0 Then Throw New Exception("You have modified stops on this load.  Please save before proceeding to driver and equipment assigments.")

            frmLoadAssign = New frmLoadAssign
            frmLoadAssign.IsReadOnly = IsReadOnly
            frmLoadAssign.ReturnForm = Me
            frmLoadAssign.SetLoadObject(mobjLoad)
            frmLoadAssign.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmLoadAssign Is Nothing Then frmLoadAssign.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the image form for the first selected freight bill in the charges or costs list,
    ''' depending on which link was clicked. A bill with no LoadInvoiceID reads as 0 and is
    ''' rejected, since images attach to a saved invoice ID.
    ''' </summary>
    Private Sub lnkGetChargeImages_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkGetChargeImages.LinkClicked, lnkGetCostImages.LinkClicked
        Dim intLoadInvoiceID As Integer
        Dim frmImages As frmImages

        Try
            If sender Is lnkGetChargeImages Then
                If tflvwCharges.SelectedItems.Count = 0 Then Exit Sub
                intLoadInvoiceID = Nz(tflvwCharges.GetItem(CStr(tflvwCharges.SelectedItems(0).Tag))("LoadInvoiceID"), 0)
            Else
                If tflvwCosts.SelectedItems.Count = 0 Then Exit Sub
                intLoadInvoiceID = Nz(tflvwCosts.GetItem(CStr(tflvwCosts.SelectedItems(0).Tag))("LoadInvoiceID"), 0)
            End If
            If intLoadInvoiceID = 0 Then Throw New Exception("You must save your changes before adding images.")

            frmImages = New frmImages
            frmImages.SetObject("Load Invoice", intLoadInvoiceID)
            frmImages.ShowDialog()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmImages Is Nothing Then frmImages.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the equipment type combo into the current stop row. No selection stores 0. The column
    ''' is written only when the value actually differs, so choosing the same item again leaves the
    ''' row's state unchanged. The Populating guard keeps programmatic fills of the combo from
    ''' writing back, and Deleted rows are skipped because they cannot be edited.
    ''' </summary>
    Private Sub cboEquipmentType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEquipmentType.SelectedIndexChanged
        If Not Populating AndAlso Not mobjDRStop Is Nothing Then
            With mobjDRStop
                If .RowState <> DataRowState.Deleted Then
                    If cboEquipmentType.SelectedItem Is Nothing Then
                        If Nz(.Item("EquipmentTypeID"), 0) <> 0 Then
                            .Item("EquipmentTypeID") = 0
                        End If

                    Else
                        If Nz(.Item("EquipmentTypeID"), 0) <> CType(cboEquipmentType.SelectedItem, ComboItem).ID Then
                            .Item("EquipmentTypeID") = CType(cboEquipmentType.SelectedItem, ComboItem).ID
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub lnkCancelLoad_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkToggleLoadCanceled.LinkClicked
        Try
            ToggleLoadCanceled()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' On disposal of an existing load, releases its write lock and clears its delete collections;
    ''' loads still being added skip both. The reference is dropped in Finally even if either call
    ''' fails.
    ''' </summary>
    Private Sub frmLoad_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If Not AddNew And Not mobjLoad Is Nothing Then
                mobjLoad.ReleaseWriteLock(False)
                mobjLoad.ClearDeleteCollections()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not mobjLoad Is Nothing Then mobjLoad = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Opens bids for a carrier cost freight bill. Every cost row must either be saved or have an
    ''' agent contact. SelectCostLoadInvoice then returns the chosen bill's screen ID, with 0
    ''' meaning nothing was chosen. An unsaved choice requires saving the whole load first, after
    ''' which the bill is located again by its new ID. mbBidAccepted is reset at the start of each
    ''' attempt.
    ''' </summary>
    Public Sub lnkBids_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkBids.LinkClicked
        Dim frmBids As frmBids
        Dim intLoadInvoiceScreenID As Integer
        Dim intLoadInvoiceID As Integer
        Dim row As DataRow

        Try
            mbBidAccepted = False

            If Not lnkBids.Enabled Then Throw New Exception("Bids are not currently available for this load.")
            If Modified Then AcceptScreenValues()

            'Ensure all changes have been saved.
            For Each row In mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'")
                ' A cost row counts as pending when it has neither a LoadInvoiceID nor an
                ' AgentContactID, and either value alone lets it pass.
                If Nz(row("LoadInvoiceID"), 0) = 0 AndAlso Nz(row("AgentContactID"), 0) = 0 Then Throw New Exception("Please save changes to your load before proceeding to bids.")
            Next

            'Make sure an uncancelled freight bill is available.
            intLoadInvoiceScreenID = SelectCostLoadInvoice(False)
            If intLoadInvoiceScreenID = 0 Then Exit Sub

            'Save if necessary.
            row = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
            intLoadInvoiceID = Nz(row("LoadInvoiceID"), 0)
            If intLoadInvoiceID = 0 Then
                If MsgBox("Your load must be saved before proceeding to bids. Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    ' Declining rejects every unaccepted change in the whole load data set, not
                    ' just the freight bill.
                    mobjLoad.LoadDataSet.RejectChanges()
                    Exit Sub
                End If

                If Not Modified Then Modify()
                ' Modify is called first so SaveLoad sees the load as changed; a failed or
                ' cancelled save ends the click quietly.
                If Not SaveLoad(True) Then Exit Sub

                For Each row In mobjLoad.LoadDataSet.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'")
                    ' Saving assigns server IDs, so the newest agent-less cost bill is taken to be
                    ' the one just saved: for example, with rows 101 (agent 5), 102 (no agent) and
                    ' 105 (no agent), the loop starts from 0 and ends on 105 and that row's screen
                    ' ID.
                    If Nz(row("AgentContactID"), 0) = 0 AndAlso Nz(row("LoadInvoiceID"), 0) > intLoadInvoiceID Then
                        intLoadInvoiceID = Nz(row("LoadInvoiceID"), 0)
                        intLoadInvoiceScreenID = Nz(row("LoadInvoiceScreenID"), 0)
                    End If
                Next row
                If intLoadInvoiceID = 0 Then Throw New Exception("Could not find newly created freight bill in underlying data set.")

            End If

            frmBids = New frmBids
            frmBids.IsReadOnly = IsReadOnly
            frmBids.ReturnForm = Me
            frmBids.SetLoadObject(mobjLoad, intLoadInvoiceScreenID)
            frmBids.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmBids Is Nothing Then frmBids.Dispose()
            UpdateUI()
        End Try
    End Sub

    Friend Sub lnkLoadAssign_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkLoadAssign.LinkClicked
        Try
            ' The permission check comes before AssignCarrier, which is called here with 0 and an
            ' empty string.
            If Not CanAssignCarrier Then Throw New Exception("You do not have the necessary permissions to assign a carrier.")
            AssignCarrier(0, "")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Property LoadInvoiceScreenID() As Integer
        Get
            ' Backing value is mintLoadInvoiceScreenID; nothing here reads or writes it beyond
            ' this property.
            Return mintLoadInvoiceScreenID
        End Get
        Set(ByVal Value As Integer)
            mintLoadInvoiceScreenID = Value
        End Set
    End Property

    Public ReadOnly Property ShowRouterForm() As Boolean
        Get
            Return mbShowRouterForm
        End Get
    End Property

    Private Sub lnkLoadStopOrderItems_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrderItems.LinkClicked
        Dim frmLoadStopOrderItems As frmLoadStopOrderItems

        Try
            ' Edits on the screen are moved into the data set before the child form works on that
            ' same data set. On OK the load is marked modified; on cancel RejectChanges rolls back
            ' every unaccepted change in it.
            AcceptScreenValues()
            frmLoadStopOrderItems = New frmLoadStopOrderItems
            frmLoadStopOrderItems.IsReadOnly = IsReadOnly
            frmLoadStopOrderItems.ReturnForm = Me
            frmLoadStopOrderItems.SetLoadDataSet(mobjLoad.LoadDataSet)
            If frmLoadStopOrderItems.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modify()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmLoadStopOrderItems Is Nothing Then frmLoadStopOrderItems.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkAllocateCosts_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkAllocateCosts.LinkClicked
        Dim frmLoadInvoiceCostAllocation As frmLoadInvoiceCostAllocation

        Try
            ' Screen values are taken in only when the form is marked modified.
            If Modified Then AcceptScreenValues()
            frmLoadInvoiceCostAllocation = New frmLoadInvoiceCostAllocation
            frmLoadInvoiceCostAllocation.IsReadOnly = IsReadOnly
            frmLoadInvoiceCostAllocation.SetLoadObject(mobjLoad)
            If frmLoadInvoiceCostAllocation.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' AcceptChanges makes the allocation permanent in the data set: rows become
                ' Unchanged and Deleted rows are removed, so a later RejectChanges cannot undo it.
                ' Modify then flags the load for saving.
                mobjLoad.LoadDataSet.AcceptChanges()
                Modify()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmLoadInvoiceCostAllocation Is Nothing Then frmLoadInvoiceCostAllocation.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Creates an AR advance from a charge or an AP advance from a cost. Charges need exactly one
    ''' selected item, while costs take the first of any selection. The bill must be saved and its
    ''' server copy must have an InvoiceStatus of "Open", compared without case.
    ''' </summary>
    Private Sub lnkCreateAdvance_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkCreateCostAdvance.LinkClicked, lnkCreateChargeAdvance.LinkClicked
        Dim frmARAdvance As frmARAdvance
        Dim frmAPAdvance As frmAPAdvance
        Dim row As DataRow
        Dim intLoadInvoiceID As Integer
        Dim dsLoadInvoice As DataSet

        Try
            If sender Is lnkCreateChargeAdvance Then
                If tflvwCharges.SelectedItems.Count <> 1 Then Exit Sub
                row = tflvwCharges.GetItem(CStr(tflvwCharges.SelectedItems(0).Tag))
            Else
                If tflvwCosts.SelectedItems.Count = 0 Then Exit Sub
                row = tflvwCosts.GetItem(CStr(tflvwCosts.SelectedItems(0).Tag))
            End If

            intLoadInvoiceID = CInt(row("LoadInvoiceID"))
            If intLoadInvoiceID = 0 Then Throw New Exception("You cannot create an advance for this freight bill until it has been saved.")

            dsLoadInvoice = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetLoadInvoice(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadInvoiceID)
            ' The status is read from a fresh server fetch of the invoice, not from the cached row
            ' on screen.
            If dsLoadInvoice.Tables("LoadInvoices").Rows(0)("InvoiceStatus") <> "Open" Then Throw New Exception("You cannot create an advance for this freight bill because it has been closed out.")

            Dim result As DialogResult
            If sender Is lnkCreateChargeAdvance Then
                frmARAdvance = New frmARAdvance
                frmARAdvance.LoadInvoiceID = CInt(row("LoadInvoiceID"))
                ' AR advances are tied to the bill-to contact and AP advances to the agent contact
                ' of the same freight bill.
                frmARAdvance.BillToContactID = CInt(row("BillToContactID"))
                frmARAdvance.ReturnForm = Me
                result = frmARAdvance.ShowDialog(pfrmMDIMain)
            Else
                frmAPAdvance = New frmAPAdvance
                frmAPAdvance.LoadInvoiceID = CInt(row("LoadInvoiceID"))
                frmAPAdvance.AgentContactID = CInt(row("AgentContactID"))
                frmAPAdvance.ReturnForm = Me
                result = frmAPAdvance.ShowDialog(pfrmMDIMain)
            End If

            If result = DialogResult.OK Then
                ' The advance changes the bill's balance on the server only; the screen is not
                ' reloaded, so the message tells the user when the new balance will appear.
                MsgBox("Balance change will be reflected the next time the load is refreshed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmARAdvance Is Nothing Then frmARAdvance.Dispose()
            If Not dsLoadInvoice Is Nothing Then dsLoadInvoice.Dispose()
            row = Nothing
            If Not frmARAdvance Is Nothing Then frmARAdvance.Dispose()
            If Not frmAPAdvance Is Nothing Then frmAPAdvance.Dispose()
        End Try
    End Sub

    Private Sub lnkUpdateWorkflowStatus_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkUpdateWorkflowStatus.LinkClicked
        Try
            ' Workflow status needs a saved load, so new loads are refused before the menu opens.
            If mobjLoad.AddNew Then Throw New Exception("Load must be saved before workflow status can be updated.")
            ' The context menu opens at the link's center; CInt rounds halves to even, so a link
            ' 121 by 20 pixels gives 60.5 and 10, which become (60, 10).
            lnkUpdateWorkflowStatus.ContextMenu.Show(lnkUpdateWorkflowStatus, New Drawing.Point(CInt(lnkUpdateWorkflowStatus.Width / 2), CInt(lnkUpdateWorkflowStatus.Height / 2)))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

End Class
