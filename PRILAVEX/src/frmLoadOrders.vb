' Lists the load's orders that are not yet attached to one stop or one invoice, and lets the user
' pick orders to attach. The caller sets ReturnForm and then calls one of the two
' SetOrderDataRowFor methods; that call records the context and the screen ID, then fills the
' list. OK passes each selected order back to ReturnForm. New Order creates an order on the load
' through frmLoad and records it in mcolLoadOrdersAdded, so Cancel can take it back out of the
' LoadOrders table. Option Compare Text makes the context string checks case-insensitive.
Option Compare Text

Public Class frmLoadOrders
	Inherits frmTFBase

	Private mintLoadStopScreenID As Integer
	Private mintLoadInvoiceScreenID As Integer
	''' <summary>
	''' The context decides which screen ID, which child relation and which ReturnForm type the rest
	''' of the form uses.
	''' </summary>
	Private mstrFormContext As String ' Can be "Stop" or "Invoice"

	Private mobjLoad As BridaLin.ClientObjects.clsLoad
	Private mintLoadID As Integer

	''' <summary>
	''' Holds only orders created through New Order whose child dialog returned OK.
	''' </summary>
	Private mcolLoadOrdersAdded As Collection ' Used to handle clean up at time of form cancel

	Private Const SUBITEM_TOTALPALLETS As Integer = 3
	Private Const SUBITEM_TOTALPIECES As Integer = 4
	Private Const SUBITEM_TOTALMILEAGE As Integer = 5
	Private Const SUBITEM_TOTALACTUALWEIGHT As Integer = 6
	Private Const SUBITEM_TOTALDIMWEIGHT As Integer = 7
	Private Const SUBITEM_TOTALCUBE As Integer = 8

	Public Sub New()
		InitializeComponent()
		Me.InitializeForm()
	End Sub
	''' <summary>
	''' Populating is set to True here and is not reset anywhere in this form.
	''' </summary>
	Public Sub SetOrderDataRowForInvoice(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)
		Try
			Me.mstrFormContext = "Invoice"
			MyBase.Populating = True
			' If the Loads table is empty, Rows(0) throws and the catch shows the error, so the
			' list is never filled.
			Me.mintLoadID = CInt(objLoad.LoadDataSet.Tables("Loads").Rows(0)("LoadID"))
			Me.mobjLoad = objLoad
			Me.mintLoadInvoiceScreenID = intLoadInvoiceScreenID
			DisplayLoadOrders()
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		End Try
	End Sub
	Public Sub SetOrderDataRowForStop(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadStopScreenID As Integer)
		Try
			Me.mstrFormContext = "Stop"
			MyBase.Populating = True
			Me.mintLoadID = CInt(objLoad.LoadDataRow("LoadID"))
			Me.mobjLoad = objLoad
			Me.mintLoadStopScreenID = intLoadStopScreenID
			DisplayLoadOrders()
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		End Try
	End Sub
	Private Sub DisplayLoadOrders()
		Dim pdtbAvailableOrders As DataTable
		Dim prowLoadOrder As DataRow
		Dim prowNewOrder As DataRow
		Dim pblnExists As Boolean = False
		Dim parrExisting() As DataRow
		Dim parrChildRows() As DataRow
		Dim prowChildRow As DataRow

		Try
			' Re-Sync the summary totals (just in case)
			Me.mobjLoad.SyncLoadTotals(False)

			If Me.mstrFormContext = "Stop" Then
				' Find looks up by the table's primary key, so this depends on the screen ID being
				' that key. If no row matches, Find returns Nothing, GetChildRows throws, and the
				' catch below reports it. Only the array for the current context is assigned, and
				' only that array is read in the loop.
				parrExisting = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(Me.mintLoadStopScreenID).GetChildRows("LoadStopsToLoadStopOrders")
			ElseIf Me.mstrFormContext = "Invoice" Then
				parrChildRows = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(Me.mintLoadInvoiceScreenID).GetChildRows("LoadInvoicesToLoadInvoiceOrders")
			End If

			' Clone copies the schema without any rows, so filtering into it leaves LoadOrders
			' untouched.
			pdtbAvailableOrders = mobjLoad.LoadDataSet.Tables("LoadOrders").Clone

			' Loop through all loadorders and add any that are not assigned
			For Each prowLoadOrder In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
				pblnExists = False

				If Me.mstrFormContext = "Stop" Then
					For Each prowChildRow In parrExisting
						' For example, if the stop already holds orders with screen IDs 1 and 3
						' and the load has 1, 2 and 3, only order 2 reaches the list.
						If prowChildRow("LoadOrderScreenID") = prowLoadOrder("LoadOrderScreenID") Then
							pblnExists = True
							Exit For
						End If
					Next
				ElseIf Me.mstrFormContext = "Invoice" Then
					For Each prowChildRow In parrChildRows
						If prowChildRow("LoadOrderScreenID") = prowLoadOrder("LoadOrderScreenID") Then
							pblnExists = True
							Exit For
						End If
					Next
				End If

				If Not pblnExists Then
					prowNewOrder = pdtbAvailableOrders.NewRow

					' Copying ItemArray gives the clone its own row with the same values.
					prowNewOrder.ItemArray = prowLoadOrder.ItemArray
					pdtbAvailableOrders.Rows.Add(prowNewOrder)
				End If
			Next

			' Add the columns to the listview and insert data into listview
			With tflvwLoadOrders
				SetupColumnHeaders()
				' lnkOk later reads each selected item's Tag as this LoadOrderScreenID key.
				.SetDataTable(pdtbAvailableOrders, New String() {"LoadOrderScreenID"})
			End With
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		Finally
			' Runs whether or not filling succeeded.
			If Not pdtbAvailableOrders Is Nothing Then pdtbAvailableOrders.Dispose()
			pdtbAvailableOrders = Nothing
			prowNewOrder = Nothing
			prowLoadOrder = Nothing
			parrExisting = Nothing
		End Try
	End Sub
	''' <summary>
	''' Clears first, because DisplayLoadOrders runs again after each new order and would otherwise
	''' add the columns twice.
	''' </summary>
	Private Sub SetupColumnHeaders()
		With tflvwLoadOrders
			.TFClear()
			.TFAddColumn("OrderContactName", "Ordered By", 120, HorizontalAlignment.Left, "")
			.TFAddColumn("OrderNumber", "Order Number", 80, HorizontalAlignment.Center, "")
			.TFAddColumn("EquipmentTypeDescription", "Equipment", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("TotalPallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("Mileage", "Mileage", 60, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("TotalActualWeight", "Actual Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("TotalDimWeight", "Dim Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
			.TFAddColumn("DropoffRequestedDateTimeBeginInt", "Dropoff Req.", 80, HorizontalAlignment.Center, "TFDateInt")
			.TFAddColumn("PickupCount", "Picked", 60, HorizontalAlignment.Center, "")
			.TFAddColumn("DropoffCount", "Dropped", 60, HorizontalAlignment.Center, "")
			.TFAddColumn("InvoiceCount", "Invoiced", 60, HorizontalAlignment.Center, "")
		End With
	End Sub
	''' <summary>
	''' OK needs at least one selection. New Order appears only for stops, because its handler casts
	''' ReturnForm to frmLoad.
	''' </summary>
	Public Overrides Sub UpdateUI()
		MyBase.UpdateUI()
		lnkOk.Enabled = tflvwLoadOrders.SelectedItems.Count > 0
		Me.lnkNewOrder.Visible = Me.mstrFormContext = "Stop"
	End Sub
	Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Dim prowLoadOrder As DataRow

		Try
			' Remove any Load Orders that were added but then canceled
			For Each prowLoadOrder In mcolLoadOrdersAdded
				mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Remove(prowLoadOrder)
			Next

			MyBase.Modified = False
			Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		Finally
			prowLoadOrder = Nothing
		End Try
	End Sub
	Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Dim prowLoadOrder As DataRow
		Dim prowLoadStop As DataRow
		Dim prowLoadInvoice As DataRow
		Dim prowNewOrder As DataRow
		Dim pintLoadStopID As Integer
		Dim pintLoadInvoiceID As Integer
		Dim pintLoadOrderScreenID As Integer
		Dim pintLoadOrderID As Integer

		Try
			' A linear scan by screen ID. The invoice ID stays 0 when there is no invoice screen
			' ID or no row matches.
			If Me.mintLoadInvoiceScreenID <> 0 Then
				For Each prowLoadInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
					If prowLoadInvoice("LoadInvoiceScreenID") = Me.mintLoadInvoiceScreenID Then
						pintLoadInvoiceID = CInt(prowLoadInvoice("LoadInvoiceID"))
						Exit For
					End If
				Next
			End If

			' Get a link back to the object via the screen
			For Each objTVListItem As ListViewItem In tflvwLoadOrders.SelectedItems
				pintLoadOrderScreenID = CInt(objTVListItem.Tag)

				' In the Stop branch, the row matched here is the one passed to AddOrderToStop.
				For Each prowLoadOrder In mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
					If prowLoadOrder("LoadOrderScreenID") = pintLoadOrderScreenID Then
						pintLoadOrderID = CInt(prowLoadOrder("LoadOrderID"))
						Exit For
					End If
				Next

				For Each prowLoadStop In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
					If prowLoadStop("LoadStopScreenID") = Me.mintLoadStopScreenID Then
						pintLoadStopID = CInt(prowLoadStop("LoadStopID"))
						Exit For
					End If
				Next

				If Me.mstrFormContext = "Invoice" Then
					prowNewOrder = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow
					prowNewOrder.Item("LoadInvoiceScreenID") = Me.mintLoadInvoiceScreenID
					prowNewOrder.Item("LoadInvoiceID") = pintLoadInvoiceID
					' The count covers the whole LoadInvoiceOrders table, not just this invoice.
					' With four rows already present, the new row gets 5.
					prowNewOrder.Item("OrderSequence") = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Count + 1
					prowNewOrder.Item("LoadOrderScreenID") = pintLoadOrderScreenID
					prowNewOrder.Item("LoadInvoiceID") = pintLoadInvoiceID
					prowNewOrder.Item("LoadOrderID") = pintLoadOrderID

					' NewRow only creates a detached row with the table's schema, and this form
					' never adds it to the table itself.
					CType(ReturnForm, frmLoadInvoice).AddOrderToInvoice(prowNewOrder)
				ElseIf Me.mstrFormContext = "Stop" Then
					' The load's own LoadOrders row is passed, not a copy.
					CType(ReturnForm, frmLoad).AddOrderToStop(prowLoadOrder)
				End If
			Next

			' Modified is cleared before DialogResult is set, which ends the modal dialog.
			MyBase.Modified = False
			Me.DialogResult = Windows.Forms.DialogResult.OK
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		End Try
	End Sub
	Private Sub tflvwLoadOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoadOrders.ItemActivate
		' Activating an item, such as by double-click, runs the same path as clicking OK, using
		' lnkOk's first link.
		lnkOk_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkOk.Links(0)))
	End Sub
	Private Sub InitializeForm()
		MyBase.TFInitializeForm()
		' Instantiate the new collection of Orders added here
		mcolLoadOrdersAdded = New Collection

		' Set the FORM size
		Me.Width = 500
		Me.Height = 208

		' MultiSelect lets one OK attach several orders.
		tflvwLoadOrders.MultiSelect = True
	End Sub
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		' Release object variables
		mobjLoad = Nothing
		' Cancel has already used the collection by the time the form closes.
		mcolLoadOrdersAdded = Nothing

		MyBase.OnClosed(e)
	End Sub
	Private Sub lnkNewOrder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewOrder.LinkClicked
		Dim frmLoadOrder As frmLoadOrder
		Dim prowNewLoadVendorOrder As DataRow
		Try
			Dim prowLoadStop As DataRow
			Dim pintStopContactID As Integer = 0
			Dim pstrStopContactCode As String = ""
			Dim pstrStopContactName As String = ""

			' Create a New Load Order record, set default values
			' Add to the collection of new Orders that haven't been saved yet
			If Me.mintLoadStopScreenID <> 0 Then
				' When the stop is found, its contact becomes the new order's default contact.
				' Each value passes through Nz with a 0 or empty-string fallback.
				prowLoadStop = Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(Me.mintLoadStopScreenID)
				If prowLoadStop IsNot Nothing Then
					pintStopContactID = CInt(Nz(prowLoadStop("StopContactID"), 0))
					pstrStopContactCode = CStr(Nz(prowLoadStop("StopContactCode"), ""))
					pstrStopContactName = CStr(Nz(prowLoadStop("StopContactName"), ""))
				End If
			End If

			' The row joins the load before the child dialog opens, so frmLoadOrder edits an order
			' that already belongs to the load. The Else branch below undoes this if the dialog is
			' not confirmed.
			prowNewLoadVendorOrder = CType(ReturnForm, frmLoad).CreateNewOrderRow(pintStopContactID, pstrStopContactCode, pstrStopContactName)

			' Add the Newly created row to the list of rows for which Orders have been added
			CType(ReturnForm, frmLoad).AddOrderToLoad(prowNewLoadVendorOrder)

			frmLoadOrder = New frmLoadOrder
			frmLoadOrder.ReturnForm = Me
			frmLoadOrder.SetOrderDataRow(prowNewLoadVendorOrder, Me.mobjLoad)
			frmLoadOrder.Modify()

			' On OK the list is rebuilt and its last item is selected. This relies on the new
			' order being listed last.
			If frmLoadOrder.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
				CType(ReturnForm, frmLoad).PromptForCustomerInvoiceAddition(prowNewLoadVendorOrder)

				Me.Modified = True
				' List the available Orders again
				Me.DisplayLoadOrders()

				'Set selected to the newly added order
				tflvwLoadOrders.Items(tflvwLoadOrders.Items.Count - 1).Selected = True

				' Add it to the collection used to clean up in case the form cancels
				mcolLoadOrdersAdded.Add(prowNewLoadVendorOrder)
			Else
				CType(ReturnForm, frmLoad).RemoveOrderFromLoad(prowNewLoadVendorOrder)
			End If
		Catch excUpdate As Exception
			basErrorHandler.ShowErrorMsg(excUpdate, False)
		Finally
			' Runs on every path, so the OK link reflects the new selection, and the child dialog
			' is disposed.
			UpdateUI()
			prowNewLoadVendorOrder = Nothing
			If Not frmLoadOrder Is Nothing Then frmLoadOrder.Dispose()
			frmLoadOrder = Nothing
		End Try
	End Sub
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				' Keeps an 8-pixel right margin. For example, a client width of 500 and an OK link
				' 60 wide give lnkOk.Left = 432, and the list then ends 8 pixels before 432.
				lnkOk.Left = Me.ClientRectangle.Width - 8 - lnkOk.Width
				tflvwLoadOrders.Width = lnkOk.Left - 8 - tflvwLoadOrders.Left
				lnkCancel.Left = lnkOk.Left
				lnkNewOrder.Left = lnkOk.Left
			End If
			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				tflvwLoadOrders.Height = Me.ClientRectangle.Height - tflvwLoadOrders.Top - 8
				' Bottom-aligns the New Order link with the list.
				lnkNewOrder.Top = tflvwLoadOrders.Top + tflvwLoadOrders.Height - lnkNewOrder.Height
			End If
		Catch excResize As Exception
			'Don't report an error because it may disrupt the form shutdown logic.
		End Try
	End Sub
End Class
