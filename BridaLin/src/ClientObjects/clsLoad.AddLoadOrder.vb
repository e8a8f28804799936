' Copies an existing load order, with its items and accessorials, into this load's in-memory
' dataset, or reports which load an order already belongs to. Both methods get an ILoadOrders
' object from mobjObjectActivator and fetch the order using the shared request settings, the
' user's company ID and the subscriber ID. AddLoadOrderToLoad rejects orders already on a load and
' renews the caller's write lock for orders with a nonzero ID. It then builds a new order row,
' copies the columns with some values overridden, and rebuilds the child rows under the new screen
' ID. Stops are created last. Callers must already hold a write lock on any saved order they add.
Imports BridaLin.ClientObjects

Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

#Region "Member Variables"

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Gives the LoadID from the order's first LoadOrders row. A null LoadID becomes 0, so 0
        ''' means the order is on no load. An order that cannot be found raises an exception instead
        ''' of returning a value.
        ''' </summary>
        Public Function GetLoadOrderLoadID(ByVal intLoadOrderID As Integer) As Integer

            Dim objLoadOrders As ILoadOrders
            Dim dsOrder As DataSet = Nothing

            Try

                objLoadOrders = CType(mobjObjectActivator.GetObject(System.Type.GetType _
                ("BridaLin.ILoadOrders,BridaLin")), ILoadOrders)

                dsOrder = objLoadOrders.GetLoadOrder(mRequestSettings, mobjUserInfo.CompanyID, _
                 mintSubscriberID, intLoadOrderID)

                If dsOrder.Tables("LoadOrders").Rows.Count = 0 Then
                    Throw New System.Exception("Could not retrieve order from database.")
                End If
                Return CInt(clsStringFunctions.Nz(dsOrder.Tables("LoadOrders").Rows(0)("LoadID"), 0))
            Catch exc As Exception
                Throw exc
            Finally
                ' The fetched DataSet is disposed on every path, including when the lookup or the
                ' row check throws.
                If (dsOrder IsNot Nothing) Then dsOrder.Dispose()
            End Try

        End Function

        ''' <summary>
        ''' Returns True on success and reports every failure as an exception, never as False.
        ''' </summary>
        Public Function AddLoadOrderToLoad(ByVal intLoadOrderID As Integer, ByVal lngLOWriteLockID As Long) As Boolean

            Dim dsOriginalLoadOrder As DataSet = Nothing
            Dim rowOriginalLoadOrder, rowNewLoadOrder As DataRow
            Dim colOriginalLoadOrder As DataColumn = Nothing
            Dim rowOriginalLoadOrderItem, rowNewLoadOrderItem As DataRow
            Dim intSequence As Integer
            Dim objSysUtils As ISystemUtilities
            Dim objLoadOrders As ILoadOrders

            Try

                objLoadOrders = CType(mobjObjectActivator.GetObject(System.Type.GetType _
                 ("BridaLin.ILoadOrders,BridaLin")), ILoadOrders)

                dsOriginalLoadOrder = objLoadOrders.GetLoadOrder(mRequestSettings, mobjUserInfo.CompanyID, _
                 mintSubscriberID, intLoadOrderID)

                If dsOriginalLoadOrder.Tables("LoadOrders").Rows.Count = 0 Then
                    Throw New System.Exception("Could not retrieve order from database.")
                End If

                ' A null LoadID is read as 0 through Nz and counts as unassigned. Any other value
                ' stops the method before anything is added to mobjDSLoad.
                If clsStringFunctions.Nz(dsOriginalLoadOrder.Tables("LoadOrders").Rows(0)("LoadID"), 0) <> 0 Then
                    Throw New System.Exception("This order has already been added to a load.")
                End If

                rowOriginalLoadOrder = dsOriginalLoadOrder.Tables("LoadOrders").Rows(0)

                ' Lock renewal is skipped when LoadOrderID is 0, so lngLOWriteLockID is checked
                ' and used only for orders with a nonzero ID.
                If rowOriginalLoadOrder("LoadOrderID") <> 0 Then
                    If lngLOWriteLockID = 0 Then Throw New System.Exception("No write lock was specified for the order.")

                    objSysUtils = CType(mobjObjectActivator.GetObject(System.Type.GetType _
                     ("BridaLin.ISystemUtilities,BridaLin")), ISystemUtilities)

                    'Renew our write lock on the order
                    Try
                        If (Not objSysUtils.RenewWriteLock(mRequestSettings, "Load Order", _
                         CType(rowOriginalLoadOrder("LoadOrderID"), Integer), lngLOWriteLockID)) Then

                            Throw New System.Exception("Failed to renew write lock on order.")

                        End If

                    Catch exc As Exception
                        lngLOWriteLockID = 0
                        ' Every renewal failure, including a False result from RenewWriteLock, is
                        ' rethrown with the underlying reason appended on a new line.
                        Throw New System.Exception("Could not renew your write lock for this order for the " & _
                         "following reason:" & ControlChars.NewLine & exc.Message)
                    End Try

                End If

                rowNewLoadOrder = CreateNewOrderRow(0, String.Empty, String.Empty)

                'Handle necessary field defaults
                AddOrderToLoad(rowNewLoadOrder)
                ' The screen ID is read after AddOrderToLoad has run. The copy loop below skips
                ' the LoadOrderScreenID column, so this value is kept and the item and accessorial
                ' rows are tied to it.
                NewLoadOrderScreenID = CType(clsStringFunctions.Nz(rowNewLoadOrder("LoadOrderScreenID"), 0), Integer)

                ' Special instructions that are not blank after trimming are appended to the
                ' load's Comments on a new line. For example, Comments "Fragile" plus instructions
                ' "Call first" become "Fragile", a new line, then "Call first".
                If Trim$(CType(clsStringFunctions.Nz(rowOriginalLoadOrder("SpecialInstructions")), String)) <> String.Empty Then
                    If clsStringFunctions.Nz(LoadDataRow("Comments")) = String.Empty Then
                        LoadDataRow("Comments") = clsStringFunctions.Nz(rowOriginalLoadOrder("SpecialInstructions"))
                    Else
                        LoadDataRow("Comments") &= ControlChars.NewLine & clsStringFunctions.Nz(rowOriginalLoadOrder("SpecialInstructions"))
                    End If
                End If

                'Copy all the mapped columns from the original load order to the new load row
                With rowNewLoadOrder

                    ' The loop walks the columns of the source table, so every source column must
                    ' also exist in the new row, otherwise the Item assignment throws.
                    For Each colOriginalLoadOrder In rowOriginalLoadOrder.Table.Columns
                        Select Case colOriginalLoadOrder.ColumnName
                            Case "Modified"
                                .Item(colOriginalLoadOrder.ColumnName) = False
                            Case "OrderSequence"
                                ' The sequence is the number of rows in the load's LoadOrders
                                ' table at this point; for example, 3 rows give 3.
                                .Item(colOriginalLoadOrder.ColumnName) = mobjDSLoad.Tables("LoadOrders").Rows.Count
                            Case "OrderSourceTypeID"
                                .Item(colOriginalLoadOrder.ColumnName) = clsTFEnums.OrderSourceTypeID.SystemIntegration
                            Case "OrderSourceDescription"
                                .Item(colOriginalLoadOrder.ColumnName) = "Manual entry"
                            Case "LoadOrderScreenID"
                                Continue For
                            Case "PickupCount", "DropoffCount", "InvoiceCount"
                                ' Count columns are reset to empty strings instead of being copied
                                ' from the source.
                                .Item(colOriginalLoadOrder.ColumnName) = ""
                            Case "LoadID"
                                ' Links the copied order to this load rather than to the source
                                ' order's LoadID.
                                .Item(colOriginalLoadOrder.ColumnName) = LoadID
                            Case Else
                                .Item(colOriginalLoadOrder.ColumnName) = rowOriginalLoadOrder(colOriginalLoadOrder.ColumnName)
                        End Select
                    Next

                End With

                intSequence = 0

                ' Items are copied in source order and deleted rows are skipped. The remaining
                ' items are renumbered from 1 without gaps, so if the second of three items is
                ' deleted, the other two get 1 and 2.
                For Each rowOriginalLoadOrderItem In dsOriginalLoadOrder.Tables("LoadOrderItems").Rows

                    If rowOriginalLoadOrderItem.RowState = DataRowState.Deleted Then Continue For

                    intSequence += 1

                    rowNewLoadOrderItem = CreateNewOrderItemRow(NewLoadOrderScreenID)

                    'Copy all the mapped items from the original load order item to the new item row
                    With rowNewLoadOrderItem

                        For Each colOriginalLoadOrder In dsOriginalLoadOrder.Tables("LoadOrderItems").Columns
                            ' Skipping this column keeps the screen ID passed to
                            ' CreateNewOrderItemRow instead of the source order's ID.
                            If colOriginalLoadOrder.ColumnName = "LoadOrderScreenID" Then Continue For
                            .Item(colOriginalLoadOrder.ColumnName) = rowOriginalLoadOrderItem(colOriginalLoadOrder.ColumnName)
                        Next

                        ' Set after the column copy so the new number replaces any ItemSequence
                        ' copied from the source.
                        .Item("ItemSequence") = intSequence

                    End With

                    mobjDSLoad.Tables("LoadOrderItems").Rows.Add(rowNewLoadOrderItem)

                Next

                intSequence = 0

                ' Accessorials are copied the same way as items: deleted rows are skipped and the
                ' new screen ID is kept.
                For Each rowOriginalLoadOrderItem In dsOriginalLoadOrder.Tables("LoadOrderAccessorials").Rows

                    If rowOriginalLoadOrderItem.RowState = DataRowState.Deleted Then Continue For

                    intSequence += 1

                    rowNewLoadOrderItem = CreateNewOrderAccessorialRow(NewLoadOrderScreenID)

                    'Copy all the mapped items from the original load order item to the new item row
                    With rowNewLoadOrderItem

                        For Each colOriginalLoadOrder In dsOriginalLoadOrder.Tables("LoadOrderAccessorials").Columns
                            If colOriginalLoadOrder.ColumnName = "LoadOrderScreenID" Then Continue For
                            .Item(colOriginalLoadOrder.ColumnName) = rowOriginalLoadOrderItem(colOriginalLoadOrder.ColumnName)
                        Next

                    End With

                    mobjDSLoad.Tables("LoadOrderAccessorials").Rows.Add(rowNewLoadOrderItem)

                Next

                ' Runs only after the order and all its child rows are in mobjDSLoad.
                CreateStopsForLoadOrder(rowNewLoadOrder)

                Return True

            Catch exc As Exception
                Throw exc
            Finally
                objSysUtils = Nothing
                ' Disposed in the Finally block, so it is released whether the copy succeeds or
                ' throws.
                If (dsOriginalLoadOrder IsNot Nothing) Then dsOriginalLoadOrder.Dispose()
                rowOriginalLoadOrder = Nothing
                rowNewLoadOrder = Nothing
                If (colOriginalLoadOrder IsNot Nothing) Then colOriginalLoadOrder.Dispose()
                rowOriginalLoadOrderItem = Nothing
                rowNewLoadOrderItem = Nothing
            End Try

        End Function

#End Region

    End Class

End Namespace
