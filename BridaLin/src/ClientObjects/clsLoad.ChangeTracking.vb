' Keeps track of pending changes in the load's in-memory DataSet, mobjDSLoad. IDs of deleted child
' records go into per-table mcolDelete collections, either through AddDeletedRecord or by
' GetDeletedRecords scanning rows in the Deleted state, and ClearDeleteCollections empties them.
' The two DataSet event handlers flag edited rows through a Modified column and keep
' LoadStopOrderItems rows in step with order items and stops, while LoadSet_ResetChangedRecords
' turns the Modified flags back off. SetOrderContactID checks workflow and customer PRO
' restrictions before copying contact details onto an order row, and it reports failures as a
' returned message rather than an exception.
Imports TFLBO
Imports BridaLin.ClientObjects
Namespace ClientObjects
	Partial Public Class clsLoad
		Inherits clsClientObject
		Implements ICloneable

		''' <summary>
		''' Empties every delete-ID collection. The bare Catch discards any exception raised by
		''' Clear, so callers never see an error from this method.
		''' </summary>
		Public Sub ClearDeleteCollections()
			Try
				mcolDeleteLoadStops.Clear()
				mcolDeleteLoadInvoices.Clear()
				mcolDeleteLoadInvoiceCharges.Clear()
				mcolDeleteLoadInvoiceSalesReps.Clear()
				mcolDeleteLoadOrders.Clear()
				mcolDeleteLoadOrderItems.Clear()
				mcolDeleteLoadStopOrders.Clear()
				mcolDeleteLoadInvoiceCodes.Clear()
				mcolDeleteLoadInvoiceAdjustments.Clear()
				mcolDeleteAuditCharges.Clear()

			Catch
			End Try
		End Sub

		''' <summary>
		''' Queues one record ID under the collection named by strRecordType, with the ID used as
		''' both item and key. A name not listed raises "Invalid record type for delete.", which the
		''' Catch rethrows to the caller.
		''' </summary>
		Public Sub AddDeletedRecord(strRecordType As String, intID As Integer)
			Try
				Select Case strRecordType
					Case "LoadStops"
						mcolDeleteLoadStops.Add(intID, intID)
					Case "LoadInvoices"
						mcolDeleteLoadInvoices.Add(intID, intID)
					Case "LoadInvoiceCharges"
						mcolDeleteLoadInvoiceCharges.Add(intID, intID)
					Case "LoadInvoiceSalesReps"
						mcolDeleteLoadInvoiceSalesReps.Add(intID, intID)
					Case "LoadOrders"
						mcolDeleteLoadOrders.Add(intID, intID)
					Case "LoadOrderItems"
						mcolDeleteLoadOrderItems.Add(intID, intID)
					Case "LoadStopOrders"
						mcolDeleteLoadStopOrders.Add(intID, intID)
					Case "LoadInvoiceCodes"
						mcolDeleteLoadInvoiceCodes.Add(intID, intID)
					Case "LoadInvoiceAdjustments"
						mcolDeleteLoadInvoiceAdjustments.Add(intID, intID)
					Case "AuditCharges"
						mcolDeleteAuditCharges.Add(intID, intID)
					Case Else
						Throw (New Exception("Invalid record type for delete."))
				End Select
			Catch ex As Exception
				Throw ex
			End Try
		End Sub

		''' <summary>
		''' Collects the primary keys of deleted rows from each child table into the matching
		''' mcolDelete collection. Calling it again without ClearDeleteCollections queues the same
		''' IDs a second time.
		''' </summary>
		Public Sub GetDeletedRecords()
			Dim intID As Integer
			Dim arrDeletedRecords As DataRow()

			Try
				' A Deleted row's fields can be read only through DataRowVersion.Original, which
				' is why every loop passes it. Nz turns a null ID into 0, and rows whose ID is 0
				' are skipped.
				arrDeletedRecords = mobjDSLoad.Tables("LoadStops").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadStopID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadStops.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadOrders").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadOrderID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadOrders.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadOrderItems").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadOrderItemID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadOrderItems.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadStopOrders").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadStopOrderID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadStopOrders.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadInvoices").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadInvoiceID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadInvoices.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadInvoiceCharges").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadInvoiceChargeID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadInvoiceCharges.Add(intID, intID)
				Next

				arrDeletedRecords = mobjDSLoad.Tables("LoadInvoiceSalesReps").Select(Nothing, Nothing, DataViewRowState.Deleted)
				For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
					intID = Nz(arrDeletedRecords(intCounter)("LoadInvoiceSalesRepID", DataRowVersion.Original), 0)
					If intID <> 0 Then mcolDeleteLoadInvoiceSalesReps.Add(intID, intID)
				Next
				' The invoice code, adjustment and audit charge tables are scanned only when the
				' mbIncludeAuditTables field is True.
				If mbIncludeAuditTables = True Then
					arrDeletedRecords = mobjDSLoad.Tables("LoadInvoiceCodes").Select(Nothing, Nothing, DataViewRowState.Deleted)
					For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
						intID = Nz(arrDeletedRecords(intCounter)("LoadInvoiceCodeID", DataRowVersion.Original), 0)
						If intID <> 0 Then mcolDeleteLoadInvoiceCodes.Add(intID, intID)
					Next

					arrDeletedRecords = mobjDSLoad.Tables("LoadInvoiceAdjustments").Select(Nothing, Nothing, DataViewRowState.Deleted)
					For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
						intID = Nz(arrDeletedRecords(intCounter)("LoadInvoiceAdjustmentID", DataRowVersion.Original), 0)
						If intID <> 0 Then mcolDeleteLoadInvoiceAdjustments.Add(intID, intID)
					Next

					arrDeletedRecords = mobjDSLoad.Tables("AuditCharges").Select(Nothing, Nothing, DataViewRowState.Deleted)
					For intCounter As Integer = 0 To arrDeletedRecords.Length - 1
						intID = Nz(arrDeletedRecords(intCounter)("AuditChargeID", DataRowVersion.Original), 0)
						If intID <> 0 Then mcolDeleteAuditCharges.Add(intID, intID)
					Next
				End If
			Catch ex As Exception
				Throw ex
			Finally
			End Try
		End Sub

		''' <summary>
		''' Sets Modified = True on a row whenever one of its columns changes, with some exceptions.
		''' The outer guard leaves out Modified itself, so writing the flag on the last line does
		''' not trigger another round of flagging. It also leaves out the workflow status columns.
		''' The inner Select leaves out count and derived columns for each table. For example, a
		''' change to PickupCount on a LoadOrders row exits early, but InvoiceCount on a
		''' LoadInvoices row still marks that row modified, because that table has no case here.
		''' </summary>
		Public Sub LoadSet_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs)
			Try
				If e.Column.ColumnName <> "Modified" And e.Column.ColumnName <> "WorkflowStatusID" And e.Column.ColumnName <> "WorkflowStatusDescription" Then
					Select Case e.Row.Table.TableName
						Case Is = "LoadStops"
							If e.Column.ColumnName = "InvoiceCount" Then Exit Sub
						Case Is = "LoadOrders"
							Select Case e.Column.ColumnName
								Case "PickupCount", "DropoffCount", "InvoiceCount", "IsUS"
									Exit Sub
								Case Else
							End Select
						Case Is = "LoadOrderItems"
							Select Case e.Column.ColumnName
								Case "PickupCount", "DropoffCount"
									Exit Sub
								Case Else
							End Select
						Case Else
					End Select

					e.Row("Modified") = True
				End If
			Catch ex As Exception
				Throw ex
			End Try
		End Sub

		''' <summary>
		''' Cascades row deletes and additions into the link tables. When a LoadOrderItems row is
		''' deleted, the LoadStopOrderItems rows with the same LoadOrderItemScreenID are deleted
		''' too. When a LoadStops row is deleted, each of its LoadStopOrders rows is deleted after
		''' that stop order's own LoadStopOrderItems rows.
		''' </summary>
		Public Sub LoadSet_RowChanged(sender As Object, e As DataRowChangeEventArgs)
			Dim objDRLoad As DataRow
			Dim objDRTemp As DataRow
			Dim objDRLoadOrders As DataRow()
			Dim objDRLoadOrderItems As DataRow()

			Try
				If e.Action = DataRowAction.Delete Then
					Select Case e.Row.Table.TableName
						Case "LoadOrderItems"
							' The filter is built by joining the screen ID as text onto the column
							' name, so the value is compared as a number.
							objDRLoadOrderItems = e.Row.Table.DataSet.Tables("LoadStopOrderItems").Select("LoadOrderItemScreenID=" & e.Row("LoadOrderItemScreenID").ToString)
							For intCounter As Integer = 0 To UBound(objDRLoadOrderItems)
								objDRLoadOrderItems(intCounter).Delete()
							Next
						Case "LoadStops"
							objDRLoadOrders = e.Row.Table.DataSet.Tables("LoadStopOrders").Select("LoadStopScreenID=" & e.Row("LoadStopScreenID").ToString)
							For Each objDRLoad In objDRLoadOrders
								objDRLoadOrderItems = e.Row.Table.DataSet.Tables("LoadStopOrderItems").Select("LoadStopOrderScreenID=" & objDRLoad("LoadStopOrderScreenID").ToString)
								For intCounter As Integer = 0 To UBound(objDRLoadOrderItems)
									objDRLoadOrderItems(intCounter).Delete()
								Next
								objDRLoad.Delete()
							Next
					End Select
				ElseIf e.Action = DataRowAction.Add Then
					' Adding an order item creates one LoadStopOrderItems row for each live
					' LoadStopOrders row of the same order, so every stop on that order gets the
					' item. For example, an order with one pickup stop order and one dropoff stop
					' order produces two new rows.
					Select Case e.Row.Table.TableName
						Case "LoadOrderItems"
							For Each objDRLoad In e.Row.Table.DataSet.Tables("LoadStopOrders").Rows
								If objDRLoad.RowState <> DataRowState.Deleted AndAlso objDRLoad("LoadOrderScreenID") = e.Row("LoadOrderScreenID") Then
									objDRTemp = e.Row.Table.DataSet.Tables("LoadStopOrderItems").NewRow
									objDRTemp("LoadStopOrderID") = objDRLoad("LoadStopOrderID")
									objDRTemp("LoadStopOrderScreenID") = objDRLoad("LoadStopOrderScreenID")
									' The new item has no stored ID yet, so the link row starts at
									' 0 and relies on LoadOrderItemScreenID to point back to the
									' item.
									objDRTemp("LoadOrderItemID") = 0
									objDRTemp("LoadOrderItemScreenID") = e.Row("LoadOrderItemScreenID")
									e.Row.Table.DataSet.Tables("LoadStopOrderItems").Rows.Add(objDRTemp)
								End If
							Next
					End Select
				End If
			Catch ex As Exception
				Throw ex
			End Try
		End Sub

		''' <summary>
		''' Clears the Modified flag on every row that is not deleted in the listed tables; a
		''' deleted row's fields cannot be written. Because LoadSet_ColumnChanged ignores the
		''' Modified column, these writes do not set the flag again. The audit-related tables,
		''' including Audits, depend on the bIncludeAuditTables argument, not on
		''' mbIncludeAuditTables.
		''' </summary>
		Public Sub LoadSet_ResetChangedRecords(Optional bIncludeAuditTables As Boolean = False)
			Dim objDataRow As DataRow

			Try
				For Each objDataRow In mobjDSLoad.Tables("Loads").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				For Each objDataRow In mobjDSLoad.Tables("LoadStops").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				For Each objDataRow In mobjDSLoad.Tables("LoadOrders").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				For Each objDataRow In mobjDSLoad.Tables("LoadOrderItems").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				For Each objDataRow In mobjDSLoad.Tables("LoadInvoices").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				For Each objDataRow In mobjDSLoad.Tables("LoadInvoiceCharges").Rows
					If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
				Next

				If bIncludeAuditTables = True Then
					For Each objDataRow In mobjDSLoad.Tables("Audits").Rows
						If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
					Next

					For Each objDataRow In mobjDSLoad.Tables("AuditCharges").Rows
						If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
					Next

					For Each objDataRow In mobjDSLoad.Tables("LoadInvoiceAdjustments").Rows
						If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
					Next

					For Each objDataRow In mobjDSLoad.Tables("LoadInvoiceCodes").Rows
						If objDataRow.RowState <> DataRowState.Deleted Then objDataRow("Modified") = False
					Next
				End If
			Catch ex As Exception
				Throw ex
			End Try
		End Sub

		''' <summary>
		''' Assigns or clears an order's contact and returns "" on success or an error message on
		''' failure. Every exception, including the rule checks thrown below, ends up in the Catch
		''' and becomes the return value, so callers must test the string.
		''' </summary>
		Public Function SetOrderContactID(objDRLoadOrder As DataRow, intOrderContactID As Integer) As String
			Dim objDataTable As DataTable
			Dim objContacts As IContacts
			Dim objDRLoadInvoiceOrder As DataRow
			Dim strStatus As String
			Dim intScreenID As Integer

			Try
				' The contacts service is created through mobjObjectActivator each time this
				' method is called.
				objContacts = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
				intScreenID = objDRLoadOrder("LoadOrderScreenID")

				'1) Is order in workflow?
				If Not mobjDSLoad.Tables("LoadOrders").Rows.Find(intScreenID) Is Nothing Then
					strStatus = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, intScreenID, "LoadOrder", mobjUserInfo)
					If strStatus <> "" Then Throw (New Exception(strStatus))
				End If

				'2) Has order been added to any customer PROs?
				For Each objDRLoadInvoiceOrder In mobjDSLoad.Tables("LoadInvoiceOrders").Rows
					' Any LoadInvoiceOrders row that is not deleted and references this order
					' blocks the change.
					If objDRLoadInvoiceOrder.RowState <> DataRowState.Deleted AndAlso objDRLoadInvoiceOrder("LoadOrderScreenID") = intScreenID Then
						Throw (New Exception("This order has already been added to one or more customer PROs." & vbCrLf &
											  "To change the order contact, you must first remove it from the PRO."))
					End If
				Next

				' A contact ID of 0 and a contact that is not found both clear only the ID,
				' parent, code and name fields. The contact person fields keep their previous
				' values.
				If intOrderContactID = 0 Then
					objDRLoadOrder("OrderContactID") = 0
					objDRLoadOrder("ParentOrderContactID") = 0
					objDRLoadOrder("OrderContactCode") = ""
					objDRLoadOrder("OrderContactName") = ""
				Else
					objDataTable = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intOrderContactID, False).Tables(0)

					If objDataTable.Rows.Count = 0 Then
						objDRLoadOrder("OrderContactID") = 0
						objDRLoadOrder("ParentOrderContactID") = 0
						objDRLoadOrder("OrderContactCode") = ""
						objDRLoadOrder("OrderContactName") = ""
					Else
						objDRLoadOrder("OrderContactID") = objDataTable.Rows(0)("ContactID")
						objDRLoadOrder("ParentOrderContactID") = objDataTable.Rows(0)("ParentContactID")
						objDRLoadOrder("OrderContactCode") = objDataTable.Rows(0)("ContactCode")
						objDRLoadOrder("OrderContactName") = objDataTable.Rows(0)("ContactName")
						objDRLoadOrder("OrderContactPersonName") = objDataTable.Rows(0)("ContactPersonName")
						objDRLoadOrder("OrderContactPersonPhone") = objDataTable.Rows(0)("ContactPersonPhone")
						objDRLoadOrder("OrderContactPersonFax") = objDataTable.Rows(0)("ContactPersonFax")
						objDRLoadOrder("OrderContactPersonEmail") = objDataTable.Rows(0)("ContactPersonEmail")
						' These are column DefaultValue settings, so they apply to every
						' LoadOrderItems row added afterwards, not only to this order's rows. A
						' null DefaultFreightClass becomes 0D.
						mobjDSLoad.Tables("LoadOrderItems").Columns("ItemDescription").DefaultValue = Nz(objDataTable.Rows(0)("DefaultCommodity"))
						mobjDSLoad.Tables("LoadOrderItems").Columns("FreightClass").DefaultValue = CDec(Nz(objDataTable.Rows(0)("DefaultFreightClass"), 0))
					End If
				End If

				strStatus = ""
			Catch ex As Exception
				strStatus = ex.Message
			Finally
				objContacts = Nothing
				If Not objDataTable Is Nothing Then objDataTable.Dispose()
				objDataTable = Nothing
				objDRLoadOrder = Nothing
				objDRLoadInvoiceOrder = Nothing

				SetOrderContactID = strStatus
			End Try

		End Function

		''' <summary>
		''' Overload that takes a screen ID. It finds the order row by the LoadOrders primary key
		''' and passes it to the row-based overload. A missing row is reported as a message, not
		''' thrown.
		''' </summary>
		Public Function SetOrderContactID(intLoadOrderScreenID As Integer, intOrderContactID As Integer) As String
			Dim objDRLoadOrder As DataRow

			Try
				objDRLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)
				If objDRLoadOrder Is Nothing Then Throw (New Exception("Unable to locate order row in underlying datatable."))
				SetOrderContactID = SetOrderContactID(objDRLoadOrder, intOrderContactID)
			Catch ex As Exception
				SetOrderContactID = ex.Message
			Finally
				objDRLoadOrder = Nothing
			End Try
		End Function
	End Class
End Namespace
