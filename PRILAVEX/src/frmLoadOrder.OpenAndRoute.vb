Option Compare Text
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports BridaLin.ClientObjects

Partial Public Class frmLoadOrder
    Inherits frmTFBase

#Region "Member Declarations"

#End Region

#Region "Public Methods and Properties"

    Public Sub SetLoadOrder(ByVal intLoadOrderID As Integer, ByVal bIgnoreOpenRouteScreen As Boolean)

        Dim frmOrderLoop As Form
        Dim ds As DataSet
        Dim dr As DataRow
        Dim dc As DataColumn
        Dim oDataRow As DataRow
        Dim bPopulating As Boolean
        Dim oTopDataRow As DataRow
        Dim objSystemUtilities As BridaLin.ISystemUtilities
        Dim bForceCleanup As Boolean = False

        Try

            ' The previous Populating value is saved and restored in Finally, so a nested call
            ' leaves the outer call's state intact and setting controls here is not taken as user
            ' edits.
            bPopulating = Populating
            Populating = True

            'check to see if order is already open

            If intLoadOrderID <> 0 And intLoadOrderID <> mintLoadOrderID Then
                ' Skipped when the ID is 0 or already loaded on this form. A match on another
                ' order form, or on a router unless bIgnoreOpenRouteScreen is set, disposes this
                ' form and aborts.
                For Each frmOrderLoop In basFormUtilities.Forms
                    If frmOrderLoop.Name = "frmLoadOrder" Then
                        'One of our load order screens - Check the LoadOrderID
                        If CType(frmOrderLoop, frmLoadOrder).LoadOrderID = intLoadOrderID Then
                            Me.Dispose()
                            Throw New Exception("This order is already open.")
                        End If
                    ElseIf frmOrderLoop.Name = "frmShipmentRouter" And Not bIgnoreOpenRouteScreen Then
                        'One of our load assignment screens

                        If CType(frmOrderLoop, frmShipmentRouter).LoadOrderID = intLoadOrderID Then
                            Me.Dispose()
                            Throw New Exception("This order is already open.")
                        End If
                    End If
                Next
            End If

            ds = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders).GetLoadOrder(pRequestSettings, pobjUser.CompanyID, _
             pobjUser.SearchContextSubscriberID, intLoadOrderID)

            If ds.Tables("LoadOrders").Rows.Count = 0 Then
                Throw New System.Exception("Could not retrieve order from database.")
            End If

            ' An order already attached to a load cannot be reopened here. PerformRouting checks
            ' the same rule again before assigning a carrier.
            If Nz(ds.Tables("LoadOrders").Rows(0)("LoadID"), 0) <> 0 Then
                Throw New System.Exception("This order has already been added to a load.")
            End If

            oTopDataRow = ds.Tables("LoadOrders").Rows(0)

            'OK - everything looks good. Create our load object
            'This object will provide the data structure to collect all of our order data (there is no actual
            'load_order record, only a load_order_screen record, which is not saved, but is used to
            'create load, loadstop, loadorder and loadorderitem records.
            If Not mobjLoad Is Nothing Then
                mobjLoad = Nothing
            End If
            ' Each call builds a new load object, so nothing from a previously loaded order
            ' carries over.
            mobjLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)

            'It's simpler just to build our own load object that will be saved later than to
            'try to save all of the individual bits of information (i.e. customer order, load order effective dates, etc.)
            'to the database and then try to retrieve everything when we actually save.
            mobjLoad.LoadID = 0
            mobjLoad.SubscriberID = oTopDataRow("SubscriberID")

            'Create a new order screen object
            dr = mobjLoad.CreateNewOrderRow(0, "", "")

            'Add our new order screen object to our load object so that the new order screen object
            'becomes part of the load object.
            mobjLoad.AddOrderToLoad(dr)

            'Now that we've added our order screen object, copy all of the values from the order object
            'to the order screen object.
            For Each dc In ds.Tables("LoadOrders").Columns
                ' Columns are copied by name, so every column of LoadOrders must also exist on the
                ' order screen row.
                dr.Item(dc.ColumnName) = oTopDataRow(dc.ColumnName)
            Next

            For Each oTopDataRow In ds.Tables("LoadOrderItems").Rows
                oDataRow = mobjLoad.CreateNewOrderItemRow(dr.Item("LoadOrderScreenID"))

                For Each dc In ds.Tables("LoadOrderItems").Columns
                    ' LoadOrderScreenID is skipped so the item keeps the link to the new screen
                    ' row instead of the value read from the database.
                    If dc.ColumnName <> "LoadOrderScreenID" Then
                        oDataRow.Item(dc.ColumnName) = oTopDataRow.Item(dc.ColumnName)
                    End If
                Next

                mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Add(oDataRow)
            Next

            If ds.Tables("LoadOrderCustomerOrders").Rows.Count = 0 Then
                mintQuoteID = 0
            Else
                ' Only the first customer order row is read. A nonzero ID later makes the form
                ' read-only.
                mintQuoteID = ds.Tables("LoadOrderCustomerOrders").Rows(0)("CustomerOrderID")
            End If

            For Each oTopDataRow In ds.Tables("LoadOrderAccessorials").Rows
                oDataRow = mobjLoad.CreateNewOrderAccessorialRow(dr.Item("LoadOrderScreenID"))

                For Each dc In ds.Tables("LoadOrderAccessorials").Columns
                    If dc.ColumnName <> "LoadOrderScreenID" Then
                        oDataRow.Item(dc.ColumnName) = oTopDataRow.Item(dc.ColumnName)
                    End If
                Next

                mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(oDataRow)
            Next

            ' Accepting here marks the loaded rows as unchanged, so they do not look like new
            ' additions when the load is saved.
            mobjLoad.LoadDataSet.AcceptChanges()

            mcolDeleteLoadOrderItems.Clear()

            If intLoadOrderID <> 0 Then
                'Get a write lock
                objSystemUtilities = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)
                Try
                    ' Failure to lock leaves the form read-only and rethrows with the server's
                    ' reason. A lock ID of 0 means no lock is held, which ToggleLoadOrderCanceled
                    ' rejects.
                    mlngWriteLockID = objSystemUtilities.GetWriteLock(pRequestSettings, "Load Order", intLoadOrderID, True, pobjUser.UserName)
                Catch oEx As Exception
                    mlngWriteLockID = 0
                    Me.IsReadOnly = True
                    Throw New System.Exception(String.Concat("Unfortunately you will not be able to modify this record for the following reason:" & _
                     vbNewLine, oEx.Message))
                End Try
            End If

            'Add all of the existing information from our orders to the Order object on the screen
            'This will put a proper data relation between the customer and the load in the object so that
            'if a user adds a contact, the information gets placed on the customer table, etc.
            Call SetOrderDataRow(dr, mobjLoad)

            mbStandalone = True

            If Not Me.IsReadOnly Then
                ' This can only turn read-only on. It never clears a read-only state set by a
                ' failed lock.
                Me.IsReadOnly = (mintQuoteID <> 0)
            End If

            SetScreenCaption()

        Catch ex As Exception

            ' On failure UpdateUI and OnResize are skipped, since the form may already have been
            ' disposed above.
            bForceCleanup = True
            Throw ex

        Finally
            frmOrderLoop = Nothing
            If ds IsNot Nothing Then ds.Dispose()
            dr = Nothing
            If dc IsNot Nothing Then dc.Dispose()
            objSystemUtilities = Nothing
            Populating = bPopulating
            If Not bForceCleanup Then
                UpdateUI()
                OnResize(New System.EventArgs)
            End If
        End Try

    End Sub

    Public Function PerformRouting() As Boolean

        Dim bForceCleanup As Boolean = False

        Dim frmRouter As frmShipmentRouter
        Dim strMethodOfPayment As String
        Dim intBillAsContactID As Integer
        Dim intLoadInvoiceScreenID As Integer
        Dim aryDRDeletedLoadSpotRateRecords() As DataRow

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'Check to make sure that the order hasn't been read-in as read-only
            If Me.IsReadOnly Then
                Throw New System.Exception("Order is read-only.")
            End If

            If Nz(mobjDRLoadOrder("LoadID"), 0) <> 0 Then
                Throw New System.Exception("This order has already been added to a load.")
            End If

            If Not lnkRoute.Enabled Then
                Throw New System.Exception("Assign Carrier function is not currently available for this order.")
            End If

            ' Pending screen values are pushed into the data rows first, so validation and routing
            ' see what the user entered.
            If Me.Modified Then
                Call AcceptScreenValues()
            End If

            If Not ValidateLoadOrder() Then
                ' ValidateLoadOrder has already shown its message, so this simply stops.
                Exit Function
            End If

            ' Deleted records are gathered before changes are accepted, because accepting removes
            ' the deleted rows from the tables.
            mobjLoad.GetDeletedRecords()
            mobjLoad.LoadDataSet.AcceptChanges()

            If mobjLoad.LoadDataRow("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.Brokerage Then
                strMethodOfPayment = "3P"
                ' For third-party loads, billing uses the user's preference for that load type,
                ' keyed as "K" plus the ID, e.g. "K1". The order's own contacts are not used.
                intBillAsContactID = CType(pobjUser.LoadTypePreferences("K" & mobjLoad.LoadDataRow("LoadTypeID")), BridaLin.ClientObjects.clsUserLoadTypePreference).BillAsContactID
            Else
                strMethodOfPayment = Nz(mobjDRLoadOrder("MethodOfPayment"))
                'Use OrderContactID for BillToContactID if BillToContactID in mobjDRLoadOrder is null
                intBillAsContactID = Nz(mobjDRLoadOrder("BillToContactID"), 0)
                ' Billing falls back to the order contact. If both are 0 or null, routing is
                ' refused.
                If intBillAsContactID = 0 Then
                    intBillAsContactID = Nz(mobjDRLoadOrder("OrderContactID"), 0)
                End If
                If intBillAsContactID = 0 Then
                    Throw New System.Exception("You cannot use the Assign Carrier screen without entering an order contact.")
                End If
            End If

            mobjLoad.NewLoadOrderScreenID = mobjDRLoadOrder("LoadOrderScreenID")
            ' Stops and totals are set up before the cost invoice is created.
            mobjLoad.CreateStopsForLoadOrder(mobjDRLoadOrder)

            mobjLoad.SyncLoadTotals(False)

            ' The invoice spans the first pickup and last dropoff stops and takes its date from
            ' the requested pickup begin value.
            intLoadInvoiceScreenID = mobjLoad.CreateCostInvoice(intBillAsContactID, 0, _
             New Integer() {Convert.ToInt32(mobjDRLoadOrder("FirstPickupLoadStopScreenID")), Convert.ToInt32(mobjDRLoadOrder("LastDropoffLoadStopScreenID"))}, _
             Convert.ToInt32(mobjDRLoadOrder("PickupRequestedDateTimeBeginInt")), strMethodOfPayment, aryDRDeletedLoadSpotRateRecords, 0, "", False)

            'Set our mileage on the load invoice
            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)("BillableMileage") = tfdecMileage.Value

            'PORT Added mlngWriteLockID to prevent lock from being released when form is disposed
            frmRouter = New frmShipmentRouter(mlngWriteLockID)
            ' ReturnForm lets the router come back to this hidden form instead of a new one.
            frmRouter.MdiParent = pfrmMDIMain
            frmRouter.ReturnForm = Me
            Call frmRouter.SetLoadObject(mobjLoad, intLoadInvoiceScreenID, Me.Visible)

            ' The form is hidden rather than closed, so it remains available as the router's
            ' ReturnForm.
            Me.Hide()
            frmRouter.Show()

            Return True

        Catch ex As Exception

            bForceCleanup = True

            Call ShowErrorMsg(ex, False)
            Return False

        Finally

            If bForceCleanup Then
                ' Only on failure is the router disposed. On success the reference is dropped and
                ' the router stays open.
                If frmRouter IsNot Nothing Then
                    frmRouter.Dispose()
                End If
            Else
                frmRouter = Nothing
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End Try

    End Function

    Public Function ToggleLoadOrderCanceled(ByVal intOldLoadOrderStatusID As Integer, ByVal intNewLoadOrderStatusID As Integer) As Boolean

        Dim bNewCanceled As Boolean
        Dim objSystemUtilities As BridaLin.ISystemUtilities

        Try

            If Not mbStandalone Then
                Throw New System.Exception("Cannot change status of an order on a load.")
            End If

            If Me.Modified Then
                Throw New System.Exception("You must save your changes before changing the order status.")
            End If

            ' The status shown must still match the expected old status, so a stale screen cannot
            ' change an order someone else already changed.
            If CInt(Nz(mobjDRLoadOrder("LoadOrderStatusID"), 0)) <> intOldLoadOrderStatusID Then
                Throw New System.Exception("Order is not in expected status. Please refresh your screen.")
            End If

            ' Exactly one side of the toggle must be Canceled. Any other pair of statuses is
            ' refused.
            If intOldLoadOrderStatusID = BridaLin.clsTFEnums.LoadOrderStatusID.Canceled Then
                bNewCanceled = True
            ElseIf intNewLoadOrderStatusID = BridaLin.clsTFEnums.LoadOrderStatusID.Canceled Then
                bNewCanceled = False
            Else
                Throw New System.Exception("Old or new status must be canceled to toggle canceled status.")
            End If

            If mlngWriteLockID = 0 Then
                Throw New System.Exception("No write lock specified on order.")
            End If

            'We've already got a write lock on our Load - Attempt to refresh

            objSystemUtilities = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)
            Try
                ' The lock is renewed before the status change, so the change is not made after
                ' the lock has been lost.
                If objSystemUtilities.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) = False Then
                    Throw New System.Exception("Renew write lock failed.")
                End If
            Catch ex As Exception
                'Our lock has expired and we can't get a new one.
                Throw New System.Exception("Unfortunately your changes could not be saved for the following reason:" & vbNewLine & ex.Message)
            End Try

            With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILoadOrders,BridaLin")), BridaLin.ILoadOrders)
                .CancelLoadOrder(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintLoadOrderID, bNewCanceled, pobjUser.UserName)
            End With

            ' The lock is released only after the status change succeeds.
            objSystemUtilities.ReleaseWriteLock(pRequestSettings, mlngWriteLockID, True) 'PORT

            Return True

        Catch ex As Exception

            Call ShowErrorMsg(ex, False)
            Return False

        Finally
            objSystemUtilities = Nothing
        End Try

    End Function

#End Region

#Region "Private Methods and Properties"

    Private Function ValidateLoadOrder() As Boolean

        Try

            ' The first failed check throws and is reported as a message, so the user sees one
            ' problem at a time.
            If mintOrderContactID = 0 Then
                Throw New Exception("Please specify the ordered by contact.")
            End If

            If cboEquipmentType.SelectedItem Is Nothing Then
                Throw New Exception("Please select required equipment type.")
            End If

            ' Origin and destination are required only for a standalone order.
            If mbStandalone Then
                If txtPickupRequestedAddress.Text = "" Then
                    Throw New Exception("Please enter origin information.")
                End If
                If txtDropoffRequestedAddress.Text = "" Then
                    Throw New Exception("Please enter destination information.")
                End If
            End If

            If Not CheckOrderNumber() Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
            Return False
        End Try

    End Function

    Private Sub SetScreenCaption()

        Dim bPopulating As Boolean

        Try

            bPopulating = Populating
            Populating = True

            If mbStandalone Then
                If Me.AddNew Then
                    Me.Text = "New Order"
                Else
                    ' The caption reads like "Unrouted Order #1042 - " plus the status, with "
                    ' (Read Only)" appended when that applies.
                    Me.Text = "Unrouted Order #" & txtOrderNumber.Text

                    'Add the load order status to the caption
                    If Not mobjDRLoadOrder Is Nothing Then
                        Me.Text = Me.Text & " - " & Nz(mobjDRLoadOrder("LoadOrderStatus"))
                    End If
                End If
            Else
                Me.Text = "Order"
            End If

            'Finally, add read only message to caption
            Me.Text = Me.Text & IIf(Me.IsReadOnly, " (Read Only)", "")

        Catch
        Finally
            Populating = bPopulating
        End Try

    End Sub

#End Region

#Region "Windows Form Designer generated code "

#End Region


End Class
