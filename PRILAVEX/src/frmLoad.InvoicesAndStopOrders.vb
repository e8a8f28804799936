' Event handlers on the load form for editing, deleting and printing freight-bill charges and
' costs, for dragging orders onto stops, and for adding, editing and removing orders on the
' current stop. Most handlers follow the same order of calls: AcceptScreenValues pulls screen
' edits into mobjLoad.LoadDataSet, a modal child form edits a DataRow found through the ScreenID
' stored in the list item's Tag, and on OK the form calls Modify and refreshes itself from the
' dataset. A non-empty string from GetRowReadOnlyStatus is shown to the user and opens the child
' form read-only. Errors, including ones thrown to report validation failures, go to
' basErrorHandler.ShowErrorMsg. Option Compare Text makes every string comparison here, such as
' sender names and the "P" stop flag, case-insensitive.
Option Compare Text

Partial Public Class frmLoad
	Inherits PRILAVEX.frmTFBase

#Region "Declarations"

#End Region

#Region "Methods to maniuplate and create windows forms variables"

#Region "Charges"

	''' <summary>
	''' Handles both the charge and the cost edit links. The sender's name picks the list and the
	''' invoice type, and the dialog result decides whether the dataset changes are kept or rolled
	''' back.
	''' </summary>
	Private Sub lnkEditInvoice_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditCharge.LinkClicked, lnkEditCost.LinkClicked
		Dim intSelectedItemIndex As Integer
		Dim objfrmInvoice As frmLoadInvoice
		Dim intLoadInvoiceScreenID As Integer
		Dim drLoadInvoice As DataRow
		Dim tflvwCurrent As ctlTFListview
		Dim strInvoiceType As String
		Dim strReturn As String
		Try
			' sender is typed Object, so .name is resolved late. Any sender not named
			' lnkEditCharge is treated as the cost link.
			If sender.name = "lnkEditCharge" Then
				tflvwCurrent = tflvwCharges
				strInvoiceType = "Charge"
			Else
				tflvwCurrent = tflvwCosts
				strInvoiceType = "Cost"
			End If

			' With no selection, SelectedItems(0) throws and the error goes to Catch. The index is
			' kept because the refresh below rebuilds the list items.
			intSelectedItemIndex = tflvwCurrent.SelectedItems(0).Index
			' Tag holds the LoadInvoiceScreenID, which is the key Rows.Find uses on the
			' LoadInvoices table.
			intLoadInvoiceScreenID = tflvwCurrent.SelectedItems(0).Tag

			drLoadInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

			If strInvoiceType = "Cost" Then
				' Nz turns a null AgentContactID into 0, so a cost with no carrier never reaches
				' the invoice form.
				If basMain.Nz(drLoadInvoice("AgentContactID"), 0) = 0 Then
					Throw New Exception("No carrier has been assigned to this freight bill." & vbNewLine & "Click 'Assign' to assign one now.")
				End If
			End If

			'Get the updated values from form
			AcceptScreenValues()

			objfrmInvoice = New frmLoadInvoice(strInvoiceType)

			If IsReadOnly Then
				objfrmInvoice.IsReadOnly = True
			Else
				' A non-empty result does not block the edit. The reason is shown and the form
				' opens read-only instead.
				strReturn = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadInvoiceScreenID, "LoadInvoice", basMain.pobjUser.UserInfo)
				If strReturn <> "" Then
					MsgBox(strReturn, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, basMain.pstrMsgBoxTitle)
					objfrmInvoice.IsReadOnly = True
				End If
			End If

			objfrmInvoice.ReturnForm = Me

			' The invoice form gets the live row and the load object, so its edits land directly
			' in the shared dataset.
			objfrmInvoice.SetInvoiceDataRow(drLoadInvoice, mobjLoad)

			If objfrmInvoice.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				Modify()
				AcceptScreenValues()
				RefreshScreenFromLoadObject(False, True)
			Else
				' RejectChanges works on the whole LoadDataSet. It rolls back every pending change
				' since the last AcceptChanges, not only the ones made in the dialog.
				mobjLoad.LoadDataSet.RejectChanges()
			End If

			' The item is reselected by its old position in the rebuilt list. An index out of
			' range throws and is reported by Catch.
			tflvwCurrent.Items(intSelectedItemIndex).Selected = True

			tflvwCurrent.Items(intSelectedItemIndex).EnsureVisible()
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			' The null-conditional call skips Dispose when an exception was thrown before the form
			' was created.
			objfrmInvoice?.Dispose()
			drLoadInvoice = Nothing
			tflvwCurrent = Nothing
			' UpdateUI runs in Finally, so link states are refreshed after success, cancel or
			' error alike.
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkDeleteInvoice_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteCharge.LinkClicked, lnkDeleteCost.LinkClicked
		Dim intSelectedItemIndex As Integer
		Dim intLoadInvoiceScreenID As Integer
		Dim strResults As String
		Dim tflvwCurrent As ctlTFListview
		Try
			If sender.name = "lnkDeleteCharge" Then
				tflvwCurrent = tflvwCharges
			Else
				tflvwCurrent = tflvwCosts
			End If

			intSelectedItemIndex = tflvwCurrent.SelectedItems(0).Index
			intLoadInvoiceScreenID = tflvwCurrent.SelectedItems(0).Tag

			' DefaultButton2 makes No the default answer, so pressing Enter does not delete. Exit
			' Sub inside Try still runs the Finally block.
			If MsgBox("Are you sure you want to delete this PRO?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

			' RemoveInvoiceFromLoad reports failure as a non-empty string. It is rethrown so the
			' shared Catch displays it.
			strResults = RemoveInvoiceFromLoad(intLoadInvoiceScreenID)

			If strResults <> "" Then
				Throw New Exception(strResults)
			End If

			'Modify the screen
			Modify()
			AcceptScreenValues()
			RefreshScreenFromLoadObject(False, True)

			' Example: with 3 rows and index 2 deleted, 2 rows remain, 2 > 1, so row 1 is
			' selected. Deleting index 0 of 3 selects the new row 0. An empty list leaves nothing
			' selected.
			If tflvwCurrent.Items.Count > 0 Then
				'tell it a row to highlight after the actual active row is deleted
				If intSelectedItemIndex > tflvwCurrent.Items.Count - 1 Then
					tflvwCurrent.Items(intSelectedItemIndex - 1).Selected = True
				Else
					tflvwCurrent.Items(intSelectedItemIndex).Selected = True
				End If
				tflvwCurrent.SelectedItems(0).EnsureVisible()
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			tflvwCurrent = Nothing
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkPrintInvoice_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPrintCharge.LinkClicked, lnkPrintCost.LinkClicked
		Dim intSelectedItemIndex As Integer
		Dim intLoadInvoiceID As Integer
		Dim tflvwCurrent As ctlTFListview
		Dim strInvoiceType As String
		Try
			If sender.name = "lnkPrintCharge" Then
				tflvwCurrent = tflvwCharges
				strInvoiceType = "Charge"
			Else
				tflvwCurrent = tflvwCosts
				strInvoiceType = "Cost"
			End If

			' The variable first holds the screen ID from Tag. After the row lookup it is reused
			' for the stored LoadInvoiceID.
			intLoadInvoiceID = tflvwCurrent.SelectedItems(0).Tag

			'Get the Invoice DataRow to find out the LoadInvoiceID
			Dim drLoadInvoice As System.Data.DataRow = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceID)
			If drLoadInvoice Is Nothing Then
				Throw New Exception("Could not find freight biill in underlying data table.")
			End If

			' Printing goes by LoadInvoiceID, not the screen ID. A null or 0 value stops the print
			' with the "not saved" message.
			intLoadInvoiceID = basMain.Nz(drLoadInvoice("LoadInvoiceID"), 0)
			If intLoadInvoiceID = 0 Then
				Throw New Exception("This freight bill cannot be printed until it has been saved.")
			End If

			' Unsaved edits only produce a warning; printing still goes ahead with the stored ID.
			If Modified Then
				MsgBox("Warning: Unsaved changes to this freight bill will not be reflected.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
			End If

			basMain.pfrmMDIMain.PrintLoadInvoices(intLoadInvoiceID, strInvoiceType, True)
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			tflvwCurrent = Nothing
		End Try
	End Sub

#End Region

#Region "Orders"

	''' <summary>
	''' Starts a drag from the orders list on the left button. The selected order's screen ID is
	''' wrapped in a clsLoadOrderDragDrop under the custom format name that the DragEnter, DragOver
	''' and DragDrop handlers check for.
	''' </summary>
	Private Sub tflvwOrders_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwOrders.MouseDown
		Dim objData As System.Windows.Forms.DataObject
		Dim objLoadOrderDragDrop As clsLoadOrderDragDrop
		Try
			If e.Button = MouseButtons.Left Then
				'Don't initiate if there is nothing selected
				If tflvwOrders.SelectedItems.Count = 0 Then Exit Sub

				objLoadOrderDragDrop = New clsLoadOrderDragDrop
				objLoadOrderDragDrop.LoadOrderScreenID = CInt(tflvwOrders.SelectedItems(0).Tag)

				objData = New DataObject("LoadOrderDragDropFormat", objLoadOrderDragDrop)
				' Only Move is offered, which matches the effect the stop list sets when the
				' custom format arrives.
				tflvwOrders.DoDragDrop(objData, DragDropEffects.Move)
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			objLoadOrderDragDrop = Nothing
			objData = Nothing
		End Try
	End Sub

	Private Sub tflvwOrderStops_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwOrderStops.DragEnter
		Try
			' Only data in the custom format is given the Move effect. Other dragged data gets no
			' effect assigned here.
			If e.Data.GetDataPresent("LoadOrderDragDropFormat") Then
				e.Effect = DragDropEffects.Move
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' The target stop is taken from the list's selection, which DragOver sets to the item under
	''' the pointer, not from the drop coordinates.
	''' </summary>
	Private Sub tflvwOrderStops_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwOrderStops.DragDrop
		Dim intLoadStopScreenID As Integer
		Dim intLoadOrderScreenID As Integer
		Dim drLoadStopOrder As System.Data.DataRow
		Dim strResults As String
		Dim intIndex As Integer
		Try
			If e.Data.GetDataPresent("LoadOrderDragDropFormat") Then
				' A read-only form ignores the drop silently. A missing permission is reported as
				' an error instead.
				If IsReadOnly Then Exit Sub
				If mbAllowOrderDragDrop = False Then
					Throw New Exception("Unable to drop because you do not have the ability to complete this operation.")
				End If

				If tflvwOrderStops.SelectedItems.Count = 0 Then
					Exit Sub
				End If

				Modify()

				Dim objDragDrop As clsLoadOrderDragDrop

				' GetData returns Object, and the assignment to clsLoadOrderDragDrop is converted
				' late.
				objDragDrop = e.Data.GetData("LoadOrderDragDropFormat")

				intLoadOrderScreenID = objDragDrop.LoadOrderScreenID

				intLoadStopScreenID = CInt(tflvwOrderStops.SelectedItems(0).Tag)

				intIndex = tflvwOrderStops.SelectedItems(0).Index

				'find out if the order has been modified, after the modify() was called
				strResults = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadStopScreenID, "LoadStop", basMain.pobjUser.UserInfo)

				If strResults <> "" Then
					Throw New Exception(strResults)
				End If

				'Validate to see if this order is already on this stop
				For Each drLoadStopOrder In mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows
					' Deleted rows are skipped because reading their current field values throws.
					If drLoadStopOrder.RowState = DataRowState.Deleted Then Continue For
					' Both comparisons are evaluated, since And does not short-circuit. Stop 5
					' already linked to order 12 rejects a second link of 12 to 5, but order 12
					' may still go on another stop.
					If drLoadStopOrder("LoadStopScreenID") = intLoadStopScreenID And drLoadStopOrder("LoadOrderScreenID") = intLoadOrderScreenID Then
						Throw New Exception("You cannot add this order to this stop because the order already exists on the stop.")
					End If
				Next

				' The new link row is built from the two screen IDs and added through
				' AddLoadStopOrder before the screen is refreshed.
				drLoadStopOrder = CreateNewStopOrderRow(intLoadStopScreenID, intLoadOrderScreenID)

				AddLoadStopOrder(drLoadStopOrder, Nothing)

				Modify()
				AcceptScreenValues()
				RefreshScreenFromLoadObject(False, True)

				' The list is rebuilt by the refresh, so the drop target is reselected by its
				' saved index.
				tflvwOrderStops.Items(intIndex).Selected = True

				tflvwOrderStops.Items(intIndex).EnsureVisible()
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
		End Try
	End Sub

	Private Sub tflvwOrderStops_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tflvwOrderStops.DragOver
		Dim objPt As System.Drawing.Point
		Dim objItem As System.Windows.Forms.ListViewItem
		Try
			If e.Data.GetDataPresent("LoadOrderDragDropFormat") Then
				' DragEventArgs carries screen coordinates, so they are converted to the list's
				' client coordinates before the hit test.
				objPt = tflvwOrderStops.PointToClient(New Point(e.X, e.Y))
				objItem = tflvwOrderStops.GetItemAt(objPt.X, objPt.Y)

				' Over blank space the effect is None, which refuses the drop. Over an item, that
				' item is selected so DragDrop can read it from SelectedItems.
				If objItem Is Nothing Then
					e.Effect = DragDropEffects.None
				Else
					objItem.EnsureVisible()
					objItem.Selected = True

					e.Effect = DragDropEffects.Move
				End If
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			objItem = Nothing
		End Try
	End Sub

#End Region

#Region "Stops: Notes: Orders on Stops"

	''' <summary>
	''' Owner-draws each tab header centred in its bounds in black. The StringFormat is disposed in
	''' Finally.
	''' </summary>
	Private Sub tabMain_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tabMain.DrawItem
		Dim objSF As New System.Drawing.StringFormat
		Dim strHeader As String
		Dim objRectangle As RectangleF
		Try
			strHeader = tabMain.TabPages(e.Index).Text

			objRectangle = e.Bounds

			objSF.Alignment = StringAlignment.Center
			objSF.LineAlignment = StringAlignment.Center

			If (e.State And DrawItemState.Selected) <> 0 Then
				e.Graphics.DrawString(strHeader, e.Font, Brushes.Black, objRectangle, objSF)
			Else
				e.Graphics.DrawString(strHeader, e.Font, Brushes.Black, objRectangle, objSF)
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objSF Is Nothing) Then objSF.Dispose()
			objSF = Nothing
		End Try
	End Sub

	Private Sub tabStops_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabStops.SelectedIndexChanged
		' Switching stop tabs calls OnResize so the form's resize handling runs again for the
		' newly shown page.
		OnResize(New EventArgs())
	End Sub

	''' <summary>
	''' Opens the contact persons form for the current stop's carrier. A missing stop row, or a null
	''' or 0 AgentContactID, is reported as "No carrier has been specified".
	''' </summary>
	Private Sub lnkGetAgentContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentContact.LinkClicked
		Dim objfrm As frmContactPersons
		Dim intAgentContactID As Integer
		Try
			If mobjDRStop Is Nothing Then
				intAgentContactID = 0
			Else
				intAgentContactID = basMain.Nz(mobjDRStop("AgentContactID"), 0)
			End If

			If intAgentContactID = 0 Then
				Throw New Exception("No carrier has been specified.")
			End If

			objfrm = New frmContactPersons

			objfrm.ReturnForm = Me
			objfrm.ContactID = intAgentContactID
			objfrm.ContactPersonName = txtAgentContactPersonName.Text

			objfrm.ShowDialog(basMain.pfrmMDIMain)
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objfrm Is Nothing) Then objfrm.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkLoadStopOrdersAddNew_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrdersAddNew.LinkClicked
		Dim drHeader As System.Data.DataRow
		Dim intDateInt As Integer
		Dim strTime As String
		Dim objfrm As frmLoadOrder
		Try
			'get data from screen
			AcceptScreenValues()

			' The new order row is prefilled from the current stop's contact ID, code and name. A
			' null contact ID becomes 0.
			drHeader = CreateNewOrderRow(CInt(basMain.Nz(mobjDRStop("StopContactID"), 0)), basMain.Nz(mobjDRStop("StopContactCode")), basMain.Nz(mobjDRStop("StopName")))

			' The order is added to the load before the dialog opens, so the dialog edits a row
			' already in the dataset. On cancel, RemoveOrderFromLoad takes it back out.
			AddOrderToLoad(drHeader)

			If datPickupOrDropoffDate.IntValue = Nothing Then
				'no date default into the stop area on load, so default on the order
				drHeader("PickupRequestedDateTimeBeginInt") = basMain.ConvertDateToInteger(Today)
				drHeader("DropoffRequestedDateTimeBeginInt") = basMain.ConvertDateToInteger(Today)
			Else
				If mobjDRStop("PickupOrDropoff") = "P" Then
					'if defaulting on a pick up, default the pick up for today and drop off for tomorrow
					drHeader("PickupRequestedDateTimeBeginInt") = datPickupOrDropoffDate.IntValue
					' DateAdd rolls over month ends, so a pickup on the last day of a month gets
					' its drop-off on the 1st of the next month.
					drHeader("DropoffRequestedDateTimeBeginInt") = basMain.ConvertDateToInteger(DateAdd(DateInterval.Day, 1, datPickupOrDropoffDate.Value))
				Else
					'if defaulting on a drop off, default the drop off for today and pick up for yesterday
					drHeader("PickupRequestedDateTimeBeginInt") = basMain.ConvertDateToInteger(DateAdd(DateInterval.Day, -1, datPickupOrDropoffDate.Value))
					drHeader("DropoffRequestedDateTimeBeginInt") = datPickupOrDropoffDate.IntValue
				End If
			End If

			' A blank begin time leaves both requested-time fields as CreateNewOrderRow set them.
			If timPickupOrDropoffTimeBegin.Value <> "" Then
				drHeader("PickupRequestedDateTimeBeginTime") = timPickupOrDropoffTimeBegin.Value
			End If

			If timPickupOrDropoffTimeBegin.Value <> "" Then
				drHeader("DropoffRequestedDateTimeBeginTime") = timPickupOrDropoffTimeBegin.Value
			End If

			objfrm = New frmLoadOrder

			objfrm.ReturnForm = Me
			objfrm.SetOrderDataRow(drHeader, mobjLoad)
			' The child form is put into its modified state before it is shown, since the row it
			' edits is new.
			objfrm.Modify()

			If objfrm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				' After OK, the stop's date and time fields on screen are taken back from the side
				' of the order that matches the stop type ("P" uses the pickup fields), so edits
				' made in the dialog flow back to the stop.
				PromptForCustomerInvoiceAddition(drHeader)

				If mobjDRStop("PickupOrDropoff") = "P" Then
					intDateInt = basMain.Nz(drHeader("PickupRequestedDateTimeBeginInt"), Nothing)
					strTime = basMain.Nz(drHeader("PickupRequestedDateTimeBeginTime"))
				Else
					intDateInt = basMain.Nz(drHeader("DropoffRequestedDateTimeBeginInt"), Nothing)
					strTime = basMain.Nz(drHeader("DropoffRequestedDateTimeBeginTime"))
				End If
				datPickupOrDropoffDate.IntValue = intDateInt

				timPickupOrDropoffTimeBegin.Value = strTime

				' The order is linked to the stop only after the dialog is confirmed.
				AddOrderToStop(drHeader)

				AcceptScreenValues()
				RefreshStopsAndOrders()

				Modified = True
			Else
				RemoveOrderFromLoad(drHeader)
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objfrm Is Nothing) Then objfrm.Dispose()
			UpdateUI()
			drHeader = Nothing
		End Try
	End Sub

	Private Sub lnkLoadStopOrdersAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrdersAdd.LinkClicked
		Dim objfrm As frmLoadOrders

		Try
			'get data from screen
			AcceptScreenValues()

			objfrm = New frmLoadOrders

			objfrm.ReturnForm = Me

			' The orders form is scoped to the current stop through its LoadStopScreenID. A cancel
			' changes nothing on this form.
			objfrm.SetOrderDataRowForStop(mobjLoad, mobjDRStop("LoadStopScreenID"))
			objfrm.Modify()

			If objfrm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				Modified = True

				AcceptScreenValues()

				RefreshStopsAndOrders()
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objfrm Is Nothing) Then objfrm.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkLoadStopOrdersDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrdersDelete.LinkClicked
		Dim intLoadStopOrderScreenID As Integer
		Dim drLoadStopOrder As System.Data.DataRow
		Try
			' Exactly one selected row is required. Otherwise the handler does nothing, apart from
			' UpdateUI in Finally.
			If tflvwLoadStopOrders.SelectedItems.Count <> 1 Then
				Exit Sub
			End If
			intLoadStopOrderScreenID = CInt(tflvwLoadStopOrders.SelectedItems(0).Tag)

			drLoadStopOrder = mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Find(intLoadStopOrderScreenID)

			If MsgBox("Are you sure you want to remove this order from this stop?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

			' Delete marks the link row as deleted, or removes it outright if it was added and
			' never accepted. Only the stop-order link goes; the order row stays in the load.
			drLoadStopOrder.Delete()

			AcceptScreenValues()
			RefreshStopsAndOrders()
			Modified = True
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			drLoadStopOrder = Nothing
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkLoadStopOrdersEdit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrdersEdit.LinkClicked
		Dim objfrm As frmLoadOrder
		Dim intLoadStopOrderScreenID As Integer
		Dim drLoadStopOrder As System.Data.DataRow
		Dim intLoadOrderScreenID As Integer
		Dim drLoadOrder As System.Data.DataRow
		Try
			'get the values from the screen
			AcceptScreenValues()

			' There is no selection check here. An empty selection throws and is reported by
			' Catch; ItemActivate also routes here.
			intLoadStopOrderScreenID = CInt(tflvwLoadStopOrders.SelectedItems(0).Tag)

			drLoadStopOrder = mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Find(intLoadStopOrderScreenID)

			intLoadOrderScreenID = CInt(drLoadStopOrder("LoadOrderScreenID"))
			' The selected item is a stop-order link, so its LoadOrderScreenID is used to reach
			' the order row that the form edits.
			drLoadOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

			objfrm = New frmLoadOrder
			If IsReadOnly Then
				objfrm.IsReadOnly = True
			Else
				Dim strReturn As String

				' The read-only check is made on the order row itself, not on the stop.
				strReturn = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadOrderScreenID, "LoadOrder", basMain.pobjUser.UserInfo)
				If strReturn <> "" Then
					MsgBox(strReturn, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, basMain.pstrMsgBoxTitle)
					objfrm.IsReadOnly = True
				End If
			End If

			objfrm.ReturnForm = Me

			objfrm.SetOrderDataRow(drLoadOrder, mobjLoad)

			If objfrm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				Modify()
				AcceptScreenValues()
				RefreshStopsAndOrders()
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			drLoadOrder = Nothing
			If Not (objfrm Is Nothing) Then objfrm.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkLoadStopOrdersEditItems_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadStopOrdersEditItems.LinkClicked
		Dim intLoadStopOrderScreenID As Integer
		Dim drLoadStopOrder As DataRow
		Dim intLoadOrderScreenID As Integer
		Dim drLoadOrder As DataRow
		Dim drStopOrderItems() As DataRow
		Dim objfrm As frmLoadOrderItems

		Try
			If tflvwLoadStopOrders.SelectedItems.Count <> 1 Then
				Exit Sub
			End If

			intLoadStopOrderScreenID = CInt(tflvwLoadStopOrders.SelectedItems(0).Tag)

			drLoadStopOrder = mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Find(intLoadStopOrderScreenID)

			intLoadOrderScreenID = CInt(drLoadStopOrder("LoadOrderScreenID"))

			drLoadOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
			' The items shown are only those linked to this stop-order, reached through the
			' LoadStopOrdersToLoadStopOrderItems relation.
			drStopOrderItems = drLoadStopOrder.GetChildRows("LoadStopOrdersToLoadStopOrderItems")

			objfrm = New frmLoadOrderItems
			objfrm.ReturnForm = Me

			If IsReadOnly Then
				objfrm.IsReadOnly = True
			Else
				Dim strReturn As String

				' Here the read-only check uses the current stop row, because the items belong to
				' the stop-order link.
				strReturn = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjDRStop("LoadStopScreenID")), "LoadStop", basMain.pobjUser.UserInfo)

				If strReturn <> "" Then
					MsgBox(strReturn, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, basMain.pstrMsgBoxTitle)
					objfrm.IsReadOnly = True
				End If
			End If

			' The form gets the order row, this link's item rows, the whole items table and the
			' link's screen ID.
			objfrm.SetOrderDataRow(drLoadOrder, drStopOrderItems, mobjLoad.LoadDataSet.Tables("LoadStopOrderItems"), intLoadStopOrderScreenID)

			If objfrm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				Modify()
				' On OK the stop and order lists are refreshed from the dataset, without calling
				' AcceptScreenValues first.
				RefreshStopsAndOrders()
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objfrm Is Nothing) Then
				objfrm.Dispose()
			End If
			UpdateUI()
		End Try
	End Sub

	Private Sub tflvwLoadStopOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoadStopOrders.ItemActivate
		' Activating a row reuses the edit link's handler, passing that link's first Link in the
		' event args.
		lnkLoadStopOrdersEdit_LinkClicked(lnkLoadStopOrdersEdit, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkLoadStopOrdersEdit.Links.Item(0)))
	End Sub

	Private Sub tflvwOrders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwOrders.SelectedIndexChanged
		' The Populating check stops selection events raised while the lists are being filled from
		' re-entering PickOrder.
		If Populating Then Exit Sub
		PickOrder(False)
		UpdateUI()
	End Sub

	Private Sub optOrderStops_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optShowOrderStops.CheckedChanged, optShowAllStops.CheckedChanged
		' The radio buttons switch between showing the stops of the picked order and all stops.
		' They are ignored until a load and its row are bound.
		If mobjLoad Is Nothing OrElse mobjLoad.LoadDataRow Is Nothing Then Exit Sub
		If Populating Then Exit Sub
		PickOrder(False)
		UpdateUI()
	End Sub

	Private Sub tflvwOrderStops_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwOrderStops.ItemActivate
		Dim intLoadStopScreenID As Integer
		Dim drLoadStop As DataRow
		Dim objfrm As frmLoadStop
		Dim intListViewSelectedIndex As Integer

		Try
			' Without CanEditLoadStops, activating a stop does nothing. IsReadOnly below only
			' limits the stop form once it opens.
			If Not CanEditLoadStops Then Exit Sub

			intLoadStopScreenID = CInt(tflvwOrderStops.SelectedItems(0).Tag)
			intListViewSelectedIndex = tflvwOrderStops.SelectedItems(0).Index

			drLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(intLoadStopScreenID)

			'Get the values from the screen
			AcceptScreenValues()

			objfrm = New frmLoadStop
			If IsReadOnly Then
				objfrm.IsReadOnly = True
			End If

			objfrm.ReturnForm = Me
			objfrm.SetStopDataRow(drLoadStop, mobjLoad.LoadDataSet)

			'Show the form
			If objfrm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
				Modify()
				AcceptScreenValues()
				RefreshScreenFromLoadObject(False, True)
			Else
				' As with invoices, a cancel rolls back all pending changes in the load's dataset.
				mobjLoad.LoadDataSet.RejectChanges()
			End If

			tflvwOrderStops.Items(intListViewSelectedIndex).Selected = True
			tflvwOrderStops.Items(intListViewSelectedIndex).EnsureVisible()
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			If Not (objfrm Is Nothing) Then objfrm.Dispose()
			drLoadStop = Nothing
			' PickOrder runs in Finally, so the order and stop lists are re-filtered after OK,
			' cancel or error.
			PickOrder(False)
			UpdateUI()
		End Try
	End Sub

#End Region

#End Region

End Class
