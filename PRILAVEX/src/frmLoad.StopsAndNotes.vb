' Manages a load's stops and events on the load form. Adding, editing and deleting pickup and
' dropoff rows in the load's dataset goes through a modal stop dialog, and reordering stops
' happens in place. The same code lays out the tabs on resize, opens the POD and agent-contact
' dialogs, and adds or deletes load notes, tracking updates and dispatches through the remote
' ILoads service. The stop handlers share one pattern: AcceptScreenValues, then the dialog, then
' Modify and a refresh on OK or DataSet.RejectChanges on cancel, and finally PickStop(False) and
' UpdateUI. They share mobjLoad.LoadDataSet, the current stop row mobjDRStop and the Populating
' flag.
Option Compare Text
Option Explicit On

Imports System.Windows.Forms
Imports BridaLin
Imports BridaLin.ClientObjects
Imports Microsoft.VisualBasic

Partial Public Class frmLoad
    Inherits PRILAVEX.frmTFBase


#Region "Load Stop Event Procedures"
    ''' <summary>
    ''' Both add links run this handler, and the sender's name decides the stop type. The new row is
    ''' added to LoadStops before the dialog opens, so the dialog edits the live row and a cancel
    ''' depends on RejectChanges to take it out again.
    ''' </summary>
    Private Sub lnkLoadStopsAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopsAddDrop.LinkClicked, lnkLoadStopsAddPick.LinkClicked

		Dim objfrmStop As frmLoadStop

		Dim dr As DataRow
		Dim intLastItemIndex As Integer

		Try
			'Store changes from screen if any
			AcceptScreenValues()
			
			'***********Go through and create the new stop in the dataset
			'Save the index of the last row selected in the listbox
			If tflvwStops.SelectedItems.Count > 0 Then
				' Remembers the selection so it can be restored if the user cancels; -1 means
				' nothing was selected.
				intLastItemIndex = tflvwStops.SelectedItems.Item(0).Index
			Else
				intLastItemIndex = -1
			End If

            ' sender.name is resolved late-bound. A click on lnkLoadStopsAddPick gives "P", and
            ' the other link gives "D".
            dr = CreateNewStopRow(IIf(sender.name = "lnkLoadStopsAddPick", "P", "D"))

            mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Add(dr)

            'Set stop agent contact code if certain conditions met
            If Not dr.Item("StopSequence") > 1 Then
                SetStopAgentContactID(CInt(dr.Item("LoadStopScreenID")), CInt(basMain.Nz(mobjLoad.LoadDataRow("DefaultAgentContactID"), 0)), True)
            End If

			objfrmStop = New frmLoadStop
			objfrmStop.ReturnForm = Me
			objfrmStop.IsReadOnly = Me.IsReadOnly
			objfrmStop.SetStopDataRow(dr, mobjLoad.LoadDataSet)
            objfrmStop.Modify()

			' On OK the refreshed list is assumed to end with the new stop. For example, with 3
			' stops before the add, the list has 4 items and index 3 is selected and scrolled into
			' view.
			If objfrmStop.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                PromptForCarrierInvoiceAddition(dr)
                Modify()
                RefreshScreenFromLoadObject(False, True)
                ' The current-stop reference is dropped after the rebuild; PickStop in the Finally
                ' block runs after this.
                mobjDRStop = Nothing
                intLastItemIndex = tflvwStops.Items.Count - 1
                tflvwStops.Items(intLastItemIndex).Selected = True
                tflvwStops.SelectedItems.Item(0).EnsureVisible()
            Else
                'User cancelled so reject changes to dataset tables
                mobjLoad.LoadDataSet.RejectChanges()
                ' Reselects the remembered item only if one was selected before the add.
                If intLastItemIndex >= 0 Then
                    tflvwStops.Items.Item(intLastItemIndex).Selected = True
                    tflvwStops.SelectedItems.Item(0).EnsureVisible()
                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' The dialog variable is still Nothing if an exception happened before it was created,
            ' so it is checked before Dispose.
            If objfrmStop IsNot Nothing Then objfrmStop.Dispose()
            dr = Nothing
            PickStop(False)
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Also reached from tflvwStops_ItemActivate when the edit link is enabled. An Exit Sub inside
    ''' the Try still runs the Finally block, so PickStop and UpdateUI always execute.
    ''' </summary>
    Private Sub lnkLoadStopsEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopsEdit.LinkClicked

        Dim objfrmStop As frmLoadStop
        Dim dr As DataRow
        Dim intStopScreenID As Integer
        Dim intIndex As Integer

        Try
            'Store the changes here as well
            AcceptScreenValues()

			If Not CanEditLoadStops Then
				' return if we are not allowed to edit
				Exit Sub
			End If

            ' The list item's Tag holds the LoadStopScreenID, which Rows.Find uses as the
            ' LoadStops primary key. With no selection, SelectedItems(0) throws and the Catch
            ' reports the error.
            intStopScreenID = CType(tflvwStops.SelectedItems(0).Tag, Integer)
            intIndex = tflvwStops.SelectedItems(0).Index

            dr = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(intStopScreenID)

            objfrmStop = New frmLoadStop

            ' Read-only is only ever forced on here; otherwise the dialog keeps its own default.
            If Me.IsReadOnly Then objfrmStop.IsReadOnly = True
            objfrmStop.ReturnForm = Me
            objfrmStop.SetStopDataRow(dr, mobjLoad.LoadDataSet)
            If objfrmStop.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Modify()
                ' Screen values are accepted again after Modify so that the refresh below works
                ' from current values.
                AcceptScreenValues()
                RefreshScreenFromLoadObject(False, True)
            Else
                'User cancelled so reject changes to dataset tables
                mobjLoad.LoadDataSet.RejectChanges()
            End If
            ' Reselects by the old index, which assumes the edit did not change the number of
            ' stops.
            tflvwStops.Items(intIndex).Selected = True
            tflvwStops.Items(intIndex).EnsureVisible()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If objfrmStop IsNot Nothing Then objfrmStop.Dispose()
            dr = Nothing
            PickStop(False)
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the selected stop after a read-only check and a confirmation. Populating is raised
    ''' while the list and rows change so that selection events do not re-pick a stop half way
    ''' through.
    ''' </summary>
    Private Sub lnkLoadStopsDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopsDelete.LinkClicked

        Dim intIndex As Integer
        Dim strReadOnlyMessage As String
        Dim bOldPopulating As Boolean

        Try
            'Store the changes here as well
            AcceptScreenValues()

            'If nothing is selected, get out
            If mobjDRStop Is Nothing Or Not (tflvwStops.SelectedItems.Count = 1) Then Throw New Exception("No stop selected.")

            ' Guards against the current stop row and the list selection pointing at different
            ' stops, which would delete the wrong row.
            If CInt(mobjDRStop.Item("LoadStopScreenID")) <> CInt(tflvwStops.SelectedItems(0).Tag) Then Throw New Exception("Current stop does not match selection.")

			'Save the index of the selected item in the listbox, so we can select it again after the delete
			intIndex = tflvwStops.SelectedItems(0).Index
			' An empty string means the stop may be deleted. Any other text is the reason it may
			' not, and is shown through the Catch.
			strReadOnlyMessage = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjDRStop.Item("LoadStopScreenID")), "LoadStop", basMain.pobjUser.UserInfo)
			If strReadOnlyMessage <> "" Then
                Throw New Exception(strReadOnlyMessage)
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If mobjDRStop.Item("PickupOrDropoff") = "P" Then
                If MsgBox("Are you sure you want to delete this pickup?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            Else
                If MsgBox("Are you sure you want to delete this dropoff?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            Modify()
            ' The old flag is saved and then restored in Finally, so nested calls that already set
            ' Populating are not disturbed.
            bOldPopulating = Populating
            Populating = True

			'Remove the item's list item in the listview
			tflvwStops.Items(intIndex).Remove()

            'Mark the dataset row to be deleted
            mobjDRStop.Delete()
            mobjDRStop = Nothing


            ' RenumberStops closes the gap left in StopSequence before the screen is refreshed.
            RenumberStops()
            AcceptScreenValues()
            RefreshScreenFromLoadObject(False, True)
            If tflvwStops.Items.Count > 0 Then
                ' If the deleted item was last, the one before it is selected instead. For
                ' example, deleting index 3 of 4 stops leaves 3 items, so index 2 is selected.
                If intIndex > tflvwStops.Items.Count - 1 Then
                    tflvwStops.Items(intIndex - 1).Selected = True
                Else
                    tflvwStops.Items(intIndex).Selected = True
                End If
                tflvwStops.SelectedItems.Item(0).EnsureVisible()
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Populating = bOldPopulating
            PickStop(False)
            UpdateUI()
        End Try
    End Sub
#End Region

#Region "Load Stop Order Events"
    ''' <summary>
    ''' Both move buttons run this handler. It swaps the selected stop with its neighbour by
    ''' rewriting StopSequence on every row and list item, then sorts and renumbers. With no
    ''' selection, SelectedItems(0) throws and the Catch reports it.
    ''' </summary>
    Private Sub MoveStop(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadStopsMoveDown.Click, cmdLoadStopsMoveUp.Click

		Dim intItemIndex As Integer
		Dim i As Integer
		Dim intSelectedItemIndex As Integer
		Dim dr As DataRow

        Try
            intItemIndex = tflvwStops.SelectedItems(0).Index
            Select Case sender.name
                Case "cmdLoadStopsMoveUp"
                    ' The first stop cannot move up. Exit Sub still runs UpdateUI in Finally.
                    If intItemIndex = 0 Then Exit Sub
                    intSelectedItemIndex = intItemIndex - 1
                    ' Move up example: with 4 stops and index 2 selected, i=1 becomes 3, i=2
                    ' becomes 2, and i=0 and i=3 keep 1 and 4, so the two stops swap places.
                    For i = 0 To tflvwStops.Items.Count - 1
                        ' GetItem finds the dataset row by the item's Tag. A missing row aborts
                        ' the move before any more sequences change.
                        dr = tflvwStops.GetItem(CStr(tflvwStops.Items(i).Tag))
                        If dr Is Nothing Then Throw New Exception("Could not find stop in list's underlying dataset.")
                        If i = intItemIndex Then
                            tflvwStops.Items(i).Text = CStr(i)
                            dr("StopSequence") = i
                        ElseIf i = intItemIndex - 1 Then
                            tflvwStops.Items(i).Text = CStr(intItemIndex + 1)
                            dr("StopSequence") = intItemIndex + 1
                        Else
                            tflvwStops.Items(i).Text = CStr(i + 1)
                            dr("StopSequence") = i + 1
                        End If
                    Next
                Case "cmdLoadStopsMoveDown"
                    ' The last stop cannot move down.
                    If intItemIndex = tflvwStops.Items.Count - 1 Then Exit Sub
                    intSelectedItemIndex = intItemIndex + 1
                    ' Move down example: with 4 stops and index 1 selected, i=1 becomes 3, i=2
                    ' becomes 2, and the others get i+1.
                    For i = 0 To tflvwStops.Items.Count - 1
                        dr = tflvwStops.GetItem(CStr(tflvwStops.Items(i).Tag))
                        If dr Is Nothing Then Throw New Exception("Could not find stop in list's underlying dataset.")
                        If i = intItemIndex Then
                            tflvwStops.Items(i).Text = CStr(i + 2)
                            dr("StopSequence") = i + 2
                        ElseIf i = intItemIndex + 1 Then
                            tflvwStops.Items(i).Text = CStr(intItemIndex + 1)
                            dr("StopSequence") = intItemIndex + 1
                        Else
                            tflvwStops.Items(i).Text = CStr(i + 1)
                            dr("StopSequence") = i + 1
                        End If
                    Next
            End Select
            ' The sort must come before renumbering and redisplay so that the item at
            ' intSelectedItemIndex is the stop that was moved.
            tflvwStops.PerformSort("StopSequence", SortOrder.Ascending)
            RenumberStops()
            ' Load totals are synced because they can depend on stop order.
            Call mobjLoad.SyncLoadTotals(False)
            DisplayLoadStops()
			tflvwStops.Items(intSelectedItemIndex).Selected = True
			tflvwStops.Items(intSelectedItemIndex).EnsureVisible()

			Modify()
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
		End Try
    End Sub
#End Region

#Region "Load Stop-Order Events"
    ''' <summary>
    ''' Activating a stop in the list, for example with a double-click or Enter, acts as the edit
    ''' link. The event arguments are built from the link's first Link.
    ''' </summary>
    Private Sub tflvwStops_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwStops.ItemActivate
        If lnkLoadStopsEdit.Enabled Then
            lnkLoadStopsEdit_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkLoadStopsEdit.Links(0)))
        End If
    End Sub
#End Region

#Region "Load Stop Events"
	Protected Overrides Sub OnResize(ByVal e As EventArgs)
        ' Any exception during layout is swallowed by the empty Catch, so resizing never shows an
        ' error.
        Try
            MyBase.OnResize(e)
            ' Heights are recalculated only while the form is at least its minimum height; below
            ' that the controls keep their last layout.
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                'Tab control and links
                tabMain.Height = ClientSize.Height - panMainLinks.Height - 5 - tabMain.Top
                panMainLinks.Top = tabMain.Top + tabMain.Height

                'Load Stops tab
                fraStops.Height = pagStops.Height - 5 - tabStops.Height - 5 - fraStops.Top
                tabStops.Top = fraStops.Top + fraStops.Height + 5
                tflvwStops.Height = fraStops.Height - 5 - tflvwStops.Top

                'Orders tab
                Dim intExtraOrdersSpace As Integer
                ' 170 and 136 are the base heights of the orders frame and the order-stops frame,
                ' and the space left over is split evenly between them. Example: page height 600
                ' and fraOrders.Top 20 give 264 extra, so the frames become 302 and 268.
                intExtraOrdersSpace = pagOrders.Height - 5 - 136 - 5 - 170 - fraOrders.Top
                ' The division yields a Double that is rounded when assigned to the Integer
                ' Height, so an odd extra can round.
                fraOrders.Height = 170 + intExtraOrdersSpace / 2
                tflvwOrders.Height = fraOrders.Height - panOrderTotals.Height - 2 - tflvwOrders.Top

                panOrderTotals.Top = tflvwOrders.Top + tflvwOrders.Height
                fraOrderStops.Height = 136 + intExtraOrdersSpace / 2
                fraOrderStops.Top = fraOrders.Top + fraOrders.Height + 5
                tflvwOrderStops.Height = fraOrderStops.Height - tflvwOrderStops.Top - 8
                tflvwOrderStops.Top = optShowAllStops.Top + optShowAllStops.Height + 5

                'Invoices tab
                fraCharges.Height = (pagInvoices.Height - 5 - 5 - fraCharges.Top) / 2
                tflvwCharges.Height = fraCharges.Height - 5 - lnkAdjustCharge.Height - 5 - tflvwCharges.Top
                lnkAdjustCharge.Top = tflvwCharges.Height + tflvwCharges.Top + 5
                lnkPrintCharge.Top = lnkAdjustCharge.Top
                lnkPrintCustomerRateConfirmation.Top = lnkAdjustCharge.Top
                lnkGetChargeImages.Top = lnkAdjustCharge.Top
                lnkCreateChargeAdvance.Top = lnkAdjustCharge.Top
                lnkSalesReps.Top = lnkAdjustCharge.Top
                fraCosts.Top = fraCharges.Top + fraCharges.Height + 5
                fraCosts.Height = fraCharges.Height
                tflvwCosts.Height = fraCosts.Height - 5 - lnkAdjustCost.Height - 5 - tflvwCosts.Top
                lnkAdjustCost.Top = tflvwCosts.Height + tflvwCosts.Top + 5
                lnkPrintCost.Top = lnkAdjustCost.Top
                lnkPrintCarrierRateConfirmation.Top = lnkAdjustCost.Top
                lnkPrintCarrierBOL.Top = lnkAdjustCost.Top
                lnkGetCostImages.Top = lnkAdjustCost.Top
                lnkCreateCostAdvance.Top = lnkAdjustCost.Top

                'Events tab
                fraEvents.Height = pagEvents.Height - 5 - fraEvents.Top
                tflvwEvents.Height = fraEvents.Height - 5 - tflvwEvents.Top
                ' This repositions panMainLinks with a 5-pixel gap and overrides the earlier
                ' placement.
                panMainLinks.Top = tabMain.Top + tabMain.Height + 5

            End If
            ' Widths follow the same rule as heights, using the minimum width.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - fraMain.Left * 2
                tabMain.Width = fraMain.Width
                fraStops.Width = pagStops.Width - fraStops.Left * 2
                tflvwStops.Width = fraStops.Width - 2 - panStopButtons.Width - 4 - tflvwStops.Left
				panStopButtons.Left = tflvwStops.Left + tflvwStops.Width + 4
				tabStops.Width = fraStops.Width
                tflvwLoadStopOrders.Width = pagStopOrders.Width - 2 - panStopOrderButtons.Width - 2 - tflvwLoadStopOrders.Left
                panStopOrderButtons.Left = tflvwLoadStopOrders.Left + tflvwLoadStopOrders.Width + 2
                fraOrders.Width = pagOrders.Width - fraOrders.Left * 2
                tflvwOrders.Width = fraOrders.Width - 2 - panOrdersButtons.Width - 2 - tflvwOrders.Left
                panOrdersButtons.Left = tflvwOrders.Left + tflvwOrders.Width + 2
                panOrderTotals.Width = panOrdersButtons.Left + panOrdersButtons.Width - panOrderTotals.Left
                fraOrderStops.Width = fraOrders.Width
                tflvwOrderStops.Width = fraOrderStops.Width - tflvwOrderStops.Left * 2
                fraCharges.Width = pagInvoices.Width - fraCharges.Left * 2
                tflvwCharges.Width = fraCharges.Width - panChargesButtons.Width - tflvwCharges.Left - 5
                panChargesButtons.Left = tflvwCharges.Left + tflvwCharges.Width
                fraCosts.Width = fraCharges.Width
                tflvwCosts.Width = fraCosts.Width - panCostsButtons.Width - tflvwCosts.Left - 5
                panCostsButtons.Left = tflvwCosts.Left + tflvwCosts.Width
                fraComments.Width = pagEvents.Width - fraComments.Left * 2
                txtComments.Width = fraComments.Width - txtComments.Left * 2
                fraEvents.Width = fraComments.Width
                tflvwEvents.Width = fraEvents.Width - 2 - panNoteButtons.Width - 2 - tflvwEvents.Left
                panNoteButtons.Left = tflvwEvents.Left + tflvwEvents.Width + 2
                panMainLinks.Width = tabMain.Width
                lnkLoadStopOrderItems.Left = tflvwOrderStops.Left + tflvwOrderStops.Width - lnkLoadStopOrderItems.Width

                'Deal with the links since the image I sliced is not large enough
                lnkBids.Left = lnkDriversEquipment.Left + lnkDriversEquipment.Width + 10
                lnkLoadAssign.Left = lnkBids.Left + lnkBids.Width + 10
                lnkDispatch.Left = lnkLoadAssign.Left + lnkLoadAssign.Width + 10
                lnkPOD.Left = lnkDispatch.Left + lnkDispatch.Width + 10
                lnkToggleLoadCanceled.Left = lnkPOD.Left + lnkPOD.Width + 10
                lnkAllocateCosts.Left = lnkToggleLoadCanceled.Left + lnkToggleLoadCanceled.Width + 10
            End If


        Catch ex As Exception
        End Try
	End Sub
	Private Sub tflvwStops_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwStops.SelectedIndexChanged
		' Selection changes made while the list is being populated or changed by code are ignored.
		If Not Populating Then
			PickStop(True)
			UpdateUI()
		End If
	End Sub
    ''' <summary>
    ''' The POD dialog edits the whole load dataset. A cancel rolls back every pending change in it.
    ''' </summary>
    Private Sub lnkPOD_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPOD.LinkClicked
        Dim frmPods As frmLoadPODs

        Try
            AcceptScreenValues()

            frmPods = New frmLoadPODs
            frmPods.IsReadOnly = Me.IsReadOnly
            frmPods.ReturnForm = Me
            frmPods.SetLoadDataSet(mobjLoad.LoadDataSet)
            If frmPods.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                Me.Modify()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If frmPods IsNot Nothing Then frmPods.Dispose()
            UpdateUI()
        End Try

    End Sub
#End Region

#Region "Comments Events"
    ''' <summary>
    ''' Both agent code links run this handler. mstrContactType records whether the search is for
    ''' the load's default agent or the current stop's agent, and the search dialog gets this form
    ''' as its ReturnForm.
    ''' </summary>
    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetDefaultAgentCode.LinkClicked, lnkGetStopAgentCode.LinkClicked

        Dim frmContactSearch As frmContactSearch
        Dim intEquipmentTypeID As Integer
        Dim dr, drOrder As DataRow
        Dim strAgentCode As String

        Try
            If sender.Name = "lnkGetDefaultAgentCode" Then
                mstrContactType = "DefaultAgent"
                intEquipmentTypeID = 0
                strAgentCode = basMain.Nz(mobjLoad.LoadDataRow("DefaultAgentContactCode"))
            Else
                mstrContactType = "StopAgent"
                strAgentCode = mstrStopAgentContactCode

                ' The stop agent search is filtered by equipment type. The combo selection wins;
                ' otherwise the type comes from the stop's orders.
                intEquipmentTypeID = 0
                If cboEquipmentType.SelectedItem Is Nothing Then
                    ' mobjDRStop must be set here. Orders with a zero or null type are skipped.
                    ' For example, types 5, 0 and 5 give 5, while 5 and 7 give 0 (no filter).
                    For Each dr In mobjDRStop.GetChildRows("LoadStopsToLoadStopOrders")
                        drOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(dr.Item("LoadOrderScreenID"))
                        If drOrder Is Nothing Then Throw New Exception("Could not find an order in the underlying data table.")
                        If basMain.Nz(drOrder.Item("EquipmentTypeID"), 0) <> 0 Then
                            If intEquipmentTypeID = 0 Then
                                intEquipmentTypeID = CType(drOrder.Item("EquipmentTypeID"), Integer)
                            Else
                                ' Compares an Integer with an Object value, which is resolved at
                                ' run time.
                                If intEquipmentTypeID <> drOrder.Item("EquipmentTypeID") Then
                                    intEquipmentTypeID = 0
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                Else
                    intEquipmentTypeID = CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID
                End If

            End If

            frmContactSearch = New frmContactSearch
            frmContactSearch.ReturnForm = Me
            frmContactSearch.ContactCode = strAgentCode
            frmContactSearch.ContactType = "Agent"
            frmContactSearch.EquipmentTypeID = intEquipmentTypeID

            ' The dialog result is not checked here.
            frmContactSearch.ShowDialog(basMain.pfrmMDIMain)


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If frmContactSearch IsNot Nothing Then frmContactSearch.Dispose()
            UpdateUI()
        End Try

    End Sub
#End Region

#Region "Event Events"
    ''' <summary>
    ''' Adds a Note event. After OK, the date, time and comments are read from this form's event
    ''' fields and saved through the remote ILoads service.
    ''' </summary>
    Private Sub lnkAddNote_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNote.LinkClicked
        Dim frmGeneric As frmGenericEvent
        Try
            frmGeneric = New frmGenericEvent("Load")
            frmGeneric.ReturnForm = Me

            Dim intEventTypeID As Integer = clsTFEnums.EventTypeID.Note
            frmGeneric.EventTypeID = CType(intEventTypeID, clsTFEnums.EventTypeID)
            If frmGeneric.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' A note carries no order ID (0) and no location, so the location arguments are
                ' empty strings.
                Call CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).SaveLoadEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, CInt(mobjLoad.LoadDataRow("LoadID")), 0, 0, intEventTypeID, mintEventDate, mstrEventTime, 0, "", "", "", "", "", mstrEventComments, basMain.pobjUser.UserName)

                'Tell the sub to refresh the entire grid
                GetLoadEvents()
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If frmGeneric IsNot Nothing Then frmGeneric.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Adds a Tracking event. One server call is made for each order ID in mintEventLoadOrderIDs,
    ''' each with the same date, time, location and comments.
    ''' </summary>
    Private Sub lnkAddTracking_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddTracking.LinkClicked
        Dim frmLocation As frmLocationEvent

        Try
            frmLocation = New frmLocationEvent(mobjLoad.LoadDataSet.Tables("LoadOrders"), "Load")
            Dim i As Integer
            Dim intEventTypeID As Integer = clsTFEnums.EventTypeID.Tracking
            frmLocation.EventTypeID = CType(intEventTypeID, clsTFEnums.EventTypeID)
            frmLocation.ReturnForm = Me
            If frmLocation.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                ' Goes from 0 to UBound, so every element of mintEventLoadOrderIDs is saved.
                For i = 0 To UBound(mintEventLoadOrderIDs)
                    Call CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).SaveLoadEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, CInt(mobjLoad.LoadDataRow("LoadID")), 0, mintEventLoadOrderIDs(i), intEventTypeID, mintEventDate, mstrEventTime, 0, mstrLocationDescription, mstrLocationCity, mstrLocationState, mstrLocationZip, mstrLocationCountry, mstrEventComments, basMain.pobjUser.UserName)
                Next

                'Tell the sub to refresh the entire grid
                GetLoadEvents()
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If frmLocation IsNot Nothing Then frmLocation.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected load event on the server. Only notes, tracking updates and dispatches
    ''' can be deleted; any other type is reported through the Catch.
    ''' </summary>
    Private Sub lnkDeleteNote_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteNote.LinkClicked

        Dim result As MsgBoxResult
        Dim objLoad As ILoads
        Dim dr As DataRow

        Try
            ' Exits unless exactly one event is selected.
            If tflvwEvents.SelectedItems.Count <> 1 Then Exit Sub

            dr = tflvwEvents.GetItem(CStr(tflvwEvents.SelectedItems(0).Tag))
			If dr.Item("EventTypeID") = clsTFEnums.EventTypeID.Note Then
				result = MsgBox("Are you sure you want to delete the selected note?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle)
			ElseIf dr.Item("EventTypeID") = clsTFEnums.EventTypeID.Tracking Then
				result = MsgBox("Are you sure you want to delete the selected tracking update?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle)
			ElseIf dr.Item("EventTypeID") = clsTFEnums.EventTypeID.Dispatched Then
				result = MsgBox("Are you sure you want to delete the dispatch?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle)
			Else
				Throw New Exception("Events of type '" & dr.Item("EventTypeDescription") & "' cannot be deleted.")
			End If

            ' result is always set at this point, because the only other branch throws.
            If result = MsgBoxResult.No Then Exit Sub

            objLoad = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads)

			objLoad.DeleteLoadEvent(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, dr.Item("LoadEventID"), basMain.pobjUser.UserName)
			' Deleting a dispatch asks the server to recompute the load status, and the user is
			' told the screen will not show it until the load is refreshed.
			If dr.Item("EventTypeID") = clsTFEnums.EventTypeID.Dispatched Then
				objLoad.UpdateLoadStatus(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mobjLoad.LoadID, basMain.pobjUser.UserName)
				MsgBox("Load status may have been changed but will not be reflected until the load is refreshed.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
			End If

			' The item is removed from the list locally after the server delete, without reloading
			' the events.
			tflvwEvents.SelectedItems(0).Remove()

		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
            objLoad = Nothing
            dr = Nothing
            UpdateUI()
        End Try

    End Sub
#End Region

End Class
