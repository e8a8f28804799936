Option Compare Text

Imports BridaLin.ClientObjects

Partial Public Class frmLoad
    Inherits frmTFBase

#Region " Class variables"

#End Region

#Region " Controls"

#End Region

#Region " Class methods that do not need to be complete to test"

    Public Overrides Sub Modify()
        Try
            ' Only an existing, unedited record that is not already read-only renews its write
            ' lock, so this happens once, on the first edit. Any later Modify call skips it
            ' because Modified or IsReadOnly is then true.
            If (AddNew = False) AndAlso Not (Modified Or IsReadOnly) Then
                'ensure the existing record is not being edited by some other user before proceeding
                Try
                    'obtain a new write lock
                    If mobjLoad.RenewWriteLock = False Then Throw New Exception("Renew write lock failed.")
                Catch Excep As Exception
                    ' If the lock fails, the form is marked read-only instead of cancelling the
                    ' edit. IsReadOnly also stops the renewal being tried again on later edits.
                    ' MyBase.Modify below still runs.
                    IsReadOnly = True
                    Text = Text & " (Read Only)"
                    MsgBox("You will not be able to save changes to this record for the following reason:" & vbNewLine & _
                           Excep.Message, , pstrMsgBoxTitle)
                End Try
            End If 'If not write locked

            'Set flag and set row state to modified

            MyBase.Modify()

            'mark load as Modified in order to cause load
            'to be saved if user clicks its save button
            If Not mobjLoad.LoadDataRow Is Nothing Then mobjLoad.LoadDataRow("Modified") = True

        Catch Excep As Exception
            ' Errors are shown but not rethrown, so callers cannot tell whether Modify succeeded.
            ShowErrorMsg(Excep, False)
        End Try
    End Sub

    Public Sub ConnectRequestShipment()
        Dim objFrm As frmMessageRequestShipment

        Try
            ' Both checks throw into the handler below, so the dialog never opens for an unsaved
            ' or modified load. The dialog receives only the saved LoadID.
            If AddNew = True Then Throw New Exception("You cannot Connect! with an unsaved load.")
            If Modified = True Then Throw New Exception("Please save the current record before using Connect!.")
            objFrm = New frmMessageRequestShipment
            objFrm.LoadID = CInt(mobjLoad.LoadDataRow("LoadID"))
            objFrm.ReturnForm = Me
            objFrm.ShowDialog()

        Catch Excep As Exception
            ShowErrorMsg(Excep, False)

        End Try

    End Sub


    Private Sub RenumberStops()
        Dim intStopID As Integer
        Dim drLoadStop As DataRow
        Dim intI As Integer

        Try
            With tflvwStops
                ' The listview order defines the stop sequence, numbered from 1. The stop in the
                ' third row gets StopSequence 3.
                For intI = 0 To .Items.Count - 1
                    'retrieve StopID that is associated with this listview item
                    intStopID = CInt(.Items(intI).Tag)

                    'retrieve datarow associated with this StopID
                    drLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find _
                        (intStopID)
                    ' Each item's Tag must hold the primary key of LoadStops, because Rows.Find
                    ' searches only on that key.
                    If drLoadStop Is Nothing Then Throw New Exception _
                        ("Cannot find a stop in the underlying data table.")

                    'Set stop sequence
                    If IsDBNull(drLoadStop("StopSequence")) Then
                        drLoadStop("StopSequence") = intI + 1
                    Else
                        ' The value is written only when it differs, so stops already in the right
                        ' place are not assigned again.
                        If drLoadStop("StopSequence") <> intI + 1 Then _
                             drLoadStop("StopSequence") = intI + 1
                    End If

                    'Update sequence number shown in listview
                    .Items(intI).Text = drLoadStop("StopSequence")
                Next
            End With 'tflvwStops
        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        Finally
            drLoadStop = Nothing

        End Try

    End Sub

    Private Sub DisplayLoadInvoices(strLoadInvoiceType As String)
        Dim drLoadInvoice As DataRow
        Dim dtPseudoLoadInvoices As DataTable
        Dim drPseudoLoadInvoice As DataRow
        Dim drsLoadInvoices As DataRow()
        Dim tflvwCurrent As ctlTFListview

        Try
            ' While the form is populating, totals are not recomputed here; the totals already on
            ' the load are displayed.
            If Populating = False Then
                'Update totals so that we have the latest information
                'about load charge and cost and their respective balances.
                'These totals are needed for the displays below and a subsequent
                'call to the same function from an overridden version of populate()
                'will not succeed since there are pending changes to the underlying tables.
                mobjLoad.SyncLoadTotals(False)
            End If

            'Retrieve all load invoices associated with this load
            'in the data set 
            drsLoadInvoices = mobjLoad.LoadDataRow.GetChildRows _
                ("LoadsToLoadInvoices")

            'Set a reference to the appropriate tab to correspond
            'to the load invoice type selected in the function call below
            If strLoadInvoiceType = "Charge" Then
                ' The comparison is case-insensitive under Option Compare Text. Any type other
                ' than "Charge" goes to the costs listview.
                tflvwCurrent = tflvwCharges
            Else
                tflvwCurrent = tflvwCosts
            End If

            With tflvwCurrent
                'Set up column headers
                SetupColumnHeaders(.Name)
                'Create a pseudo load invoice table with only the
                'load invoices of the invoice type selected in the
                'function call below
                If drsLoadInvoices.Length > 0 Then
                    ' Clone copies only the schema. The rows added below are detached copies made
                    ' through ItemArray, so the listview never holds rows of the real invoice
                    ' table. If the load has invoices but none of this type, the empty clone is
                    ' bound and the listview is cleared. If the load has no invoices at all,
                    ' SetDataTable is not called.
                    dtPseudoLoadInvoices = drsLoadInvoices(0).Table.Clone

                    For Each drLoadInvoice In drsLoadInvoices
                        ' This is also a case-insensitive text comparison, so "charge" would match
                        ' as well.
                        If drLoadInvoice("LoadInvoiceType") = _
                            strLoadInvoiceType Then

                            drPseudoLoadInvoice = dtPseudoLoadInvoices.NewRow
                            drPseudoLoadInvoice.ItemArray = drLoadInvoice.ItemArray
                            dtPseudoLoadInvoices.Rows.Add(drPseudoLoadInvoice)
                        End If 'desired load invoice type
                    Next 'drLoadInvoice

                    .SetDataTable(dtPseudoLoadInvoices, "LoadInvoiceScreenID")

                Else
                    .Items.Clear()
                End If 'drsLoadInvoices.Length>0
            End With 'tflvwCurrent

            'Display load invoice totals
            lblTotalChargesData.Text = Format(mobjLoad.TotalCharges, "Currency")
            ' "Currency" formatting follows the current culture's currency symbol and decimal
            ' places.
            lblTotalCostsData.Text = Format(mobjLoad.TotalCosts, "Currency")
            lblTotalChargeBalanceData.Text = Format(mobjLoad.TotalChargeBalance, "Currency")
            lblTotalCostBalanceData.Text = Format(mobjLoad.TotalCostBalance, "Currency")

            'Resize listviews
            OnResize(New EventArgs)

        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        Finally
            drLoadInvoice = Nothing
            drsLoadInvoices = Nothing
            ' UpdateUI is in Finally, so the button states are refreshed even when an error
            ' occurred above.
            UpdateUI() 'set appropriate command button status


        End Try

    End Sub

    Private Sub AcceptScreenValues()
        Dim drLoad As DataRow
        Dim drStop As DataRow

        Try
            ' Screen values are copied only while the form is marked modified. The two calls after
            ' this block always run.
            If Modified = True Then
                'Accept values of this form's fields
                With mobjLoad
                    drLoad = .LoadDataRow
                    ' Row states are reset by AcceptChanges below, so this column is what still
                    ' marks the load as needing a save.
                    drLoad("Modified") = True
                    If cboLoadType.SelectedItem Is Nothing = True Then
                        ' When no load type is selected, 0 is stored as LoadTypeID.
                        drLoad("LoadTypeID") = 0
                    Else
                        drLoad("LoadTypeID") = CType(cboLoadType.SelectedItem, basStringUtils.ComboItem).ID
                    End If
                    drLoad("Comments") = txtComments.Text.Trim
                    drLoad("WorkflowStatusNotes") = txtWorkflowStatusNotes.Text.Trim()
                    drLoad = Nothing

                    'Load stop
                    If mobjDRStop Is Nothing = False Then
                        drStop = mobjDRStop
                        ' Reading the fields of a row in Deleted state throws, so a stop deleted
                        ' while it was shown is skipped.
                        If drStop.RowState <> DataRowState.Deleted Then
                            ' Each field is assigned only when the screen value differs from the
                            ' stored one, so unchanged fields are left alone.
                            If Nz(drStop("AgentContactPersonName")) <> _
                                txtAgentContactPersonName.Text Then _
                                drStop("AgentContactPersonName") = _
                                    txtAgentContactPersonName.Text
                            If Nz(drStop("AgentContactPersonPhone")) <> _
                                tfphoAgentContactPersonPhone.Text Then _
                                drStop("AgentContactPersonPhone") = _
                                    tfphoAgentContactPersonPhone.Text
                            If Nz(drStop("AgentContactPersonFax")) <> _
                                tfphoAgentContactPersonFax.Text Then _
                                drStop("AgentContactPersonFax") = _
                                    tfphoAgentContactPersonFax.Text
                            If Nz(drStop("AgentContactPersonEmail")) <> _
                                txtAgentContactPersonEmail.Text Then _
                                drStop("AgentContactPersonEmail") = _
                                    txtAgentContactPersonEmail.Text
                            ' A change to the date sets both the begin and the end date to the
                            ' same value. The end date is not compared on its own.
                            If Nz(drStop("PickupOrDropoffDateTimeBeginInt"), Nothing) <> _
                                datPickupOrDropoffDate.IntValue Then
                                drStop("PickupOrDropoffDateTimeBeginInt") = _
                                    datPickupOrDropoffDate.IntValue
                                drStop("PickupOrDropoffDateTimeEndInt") = _
                                    datPickupOrDropoffDate.IntValue
                            End If
                            If Nz(drStop("PickupOrDropoffDateTimeBeginTime")) <> _
                                timPickupOrDropoffTimeBegin.Value Then _
                                drStop("PickupOrDropoffDateTimeBeginTime") = _
                                    timPickupOrDropoffTimeBegin.Value
                            If Nz(drStop("PickupOrDropoffDateTimeEndTime")) <> _
                                timPickupOrDropoffTimeEnd.Value Then _
                                drStop("PickupOrDropoffDateTimeEndTime") = _
                                    timPickupOrDropoffTimeEnd.Value
                            If Nz(drStop("PickupOrDropoffIsScheduled"), False) <> _
                                chkPickupOrDropoffIsScheduled.Checked Then _
                                    drStop("PickupOrDropoffIsScheduled") = _
                                        chkPickupOrDropoffIsScheduled.Checked
                            If Nz(drStop("AppointmentNumber")) <> _
                                txtAppointmentNumber.Text Then _
                                drStop("AppointmentNumber") = _
                                    txtAppointmentNumber.Text
                            If Nz(drStop("BOLOrNotificationSent"), False) <> _
                                chkBOLOrNotificationSent.Checked Then _
                                drStop("BOLOrNotificationSent") = _
                                    chkBOLOrNotificationSent.Checked

                            If Nz(drStop("Comments")) <> _
                                txtSpecialInstructions.Text Then _
                                drStop("Comments") = _
                                txtSpecialInstructions.Text
                            ' When no equipment type is selected, 0 is stored, and only if the row
                            ' does not already hold 0.
                            If cboEquipmentType.SelectedItem Is Nothing Then
                                If Nz(drStop("EquipmentTypeID"), 0) <> 0 Then _
                                    drStop("EquipmentTypeID") = 0
                            Else
                                If Nz(drStop("EquipmentTypeID"), 0) <> _
                                    CType(cboEquipmentType.SelectedItem, _
                                    basStringUtils.ComboItem).ID Then _
                                    drStop("EquipmentTypeID") = _
                                       CType(cboEquipmentType.SelectedItem, _
                                       basStringUtils.ComboItem).ID
                            End If
                            If Nz(drStop("TotalLength"), 0) <> _
                                tfdecTotalLength.Value Then _
                                    drStop("TotalLength") = _
                                        tfdecTotalLength.Value
                        End If 'Stop not deleted
                        drStop = Nothing
                    End If 'Stop exists

                End With 'mobjLoad
            End If 'Modified
            ' This must run before AcceptChanges. AcceptChanges removes rows in Deleted state and
            ' resets every other row to Unchanged.
            mobjLoad.GetDeletedRecords()
            mobjLoad.LoadDataSet.AcceptChanges()

        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        End Try

    End Sub

    Private Sub PickStop(Optional bAcceptScreenValues As Boolean = True)
        Dim intStopID As Integer
        Dim objComboItem As basStringUtils.ComboItem
        Dim bHoldPopulating As Boolean
        Dim strStopReadOnlyStatus As String

        Try
            ' Populating is held on while the fields are filled. It is restored in Finally to its
            ' previous value, which also covers the early Return below.
            bHoldPopulating = Populating
            Populating = True

            If mobjLoad Is Nothing = True Then Return

            ' The edits are accepted before mobjDRStop is replaced, so they land in the stop that
            ' was shown before, not the newly picked one.
            If bAcceptScreenValues = True Then
                'Accept screen values
                AcceptScreenValues()
            End If

            If tflvwStops.SelectedItems.Count = 0 Then
                'No stop selected, so clear all fields
                mbStopReadOnly = False
                ' With no stop selected, mobjDRStop becomes Nothing. AcceptScreenValues then skips
                ' the stop fields, and DisplayLoadStopOrders shows an empty list.
                mintStopAgentContactID = 0
                pagStopDetails.Text = "(No Stop Selected)"
                mobjDRStop = Nothing
                ClearFields(pagStopDetails)
            Else 'valid item selected
                'Store the currently selected stop's ID 
                'and the corresponding stop's read-only status
                intStopID = CType(tflvwStops.SelectedItems(0).Tag, Integer)
                strStopReadOnlyStatus = clsDataFunctions. _
                GetRowReadOnlyStatus(mobjLoad.LoadDataSet, _
                intStopID, "LoadStop", pobjUser.UserInfo)
                'Set read-only status of load stop
                mbStopReadOnly = (strStopReadOnlyStatus <> String.Empty) Or _
                    IsReadOnly

                'Now retrieve stop datarow and use it to fill up
                'screen fields
                mobjDRStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find _
                    (intStopID)
                If mobjDRStop Is Nothing = True Then Throw New Exception _
                    ("Selected stop not found in underlying data set.")

                With mobjDRStop
                    mintStopAgentContactID = Nz(.Item("AgentContactID"), 0)
                    mstrStopAgentContactCode = Nz(.Item("AgentContactCode"))
                    txtStopAgentCode.Text = mstrStopAgentContactCode
                    txtStopAgentName.Text = Nz(.Item("AgentContactName"))
                    txtAgentContactPersonName.Text = _
                        Nz(.Item("AgentContactPersonName"))
                    tfphoAgentContactPersonPhone.SetValue( _
                        Nz(.Item("AgentContactPersonPhone")), _
                        Nz(mobjDRStop("AgentContactCountry")))
                    tfphoAgentContactPersonFax.SetValue( _
                        Nz(.Item("AgentContactPersonFax")), _
                        Nz(mobjDRStop("AgentContactCountry")))
                    txtAgentContactPersonEmail.Text = _
                        Nz(.Item("AgentContactPersonEmail"))

                    'Label pickup or dropoff details based on
                    'whether this stop represents a dropoff or a pickup
                    If .Item("PickupOrDropoff") = "P" Then
                        'Current stop is a pickup
                        pagStopDetails.Text = "Pickup Details-" & _
                            Nz(.Item("StopCity"))
                        pagStopOrders.Text = "Orders on this Pickup"
                        lblPickupOrDropoffDate.Text = "Sched. Pickup:"
                        chkBOLOrNotificationSent.Text = "BOL Sent?"
                    Else
                        'Current stop is a dropoff
                        pagStopDetails.Text = "Dropoff Details-" & _
                            Nz(.Item("StopCity"))
                        pagStopOrders.Text = "Orders on this Dropoff"
                        lblPickupOrDropoffDate.Text = "Sched. Dropoff:"
                        chkBOLOrNotificationSent.Text = "Notif. Sent?"
                    End If
                    'Now set the pickup or dropoff date and time fields
                    datPickupOrDropoffDate.IntValue = _
                            .Item("PickupOrDropoffDateTimeBeginInt")
                    timPickupOrDropoffTimeBegin.Value = Nz(.Item _
                        ("PickupOrDropoffDateTimeBeginTime"))
                    timPickupOrDropoffTimeEnd.Value = Nz(.Item _
                        ("PickupOrDropoffDateTimeEndTime"))

                    'Set pickup or dropoff scheduled status
                    chkPickupOrDropoffIsScheduled.Checked = CBool(Nz(.Item _
                        ("PickupOrDropoffIsScheduled"), False))
                    chkBOLOrNotificationSent.Checked = CBool(Nz(.Item _
                    ("BOLOrNotificationSent"), False))

                    txtSpecialInstructions.Text = _
                        Nz(.Item("Comments"))
                    txtAppointmentNumber.Text = Nz(.Item("AppointmentNumber"))

                    'Set equipment type
                    cboEquipmentType.SelectedItem = Nothing
                    For Each objComboItem In cboEquipmentType.Items
                        If objComboItem.ID = Nz(.Item("EquipmentTypeID"), 0) Then
                            cboEquipmentType.SelectedItem = objComboItem
                            Exit For
                        End If
                    Next 'objComboItem

                    tfdecTotalLength.Value = CDec(Nz(.Item("TotalLength"), 0))

                End With 'mobjDRStop

            End If 'selected item > 0


            'Now retrieve the orders picked up or dropped off at this stop
            'and display them
            DisplayAgentContactPersonInfo()
            ' This runs after mobjDRStop is set or cleared, because it builds the order list from
            ' that row.
            DisplayLoadStopOrders()

            mbStopAgentContactCodeModified = False

        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        Finally
            Populating = bHoldPopulating

        End Try

    End Sub

    Private Sub PickOrder(Optional bAcceptScreenValues As Boolean = True)
        Dim intOrderID As Integer
        Dim drOrder As DataRow
        Dim dtTemp As DataTable
        Dim drLoadStopOrder As DataRow
        Dim drParentStop As DataRow
        Dim drPseudoStop As DataRow

        Try
            If bAcceptScreenValues = True Then
                'Accept screen values
                AcceptScreenValues()
            End If 'accept screen values

            ' With no order selected, the order-stops listview is emptied when order stops are
            ' requested. Otherwise it shows all of the load's stops.
            If tflvwOrders.SelectedItems.Count = 0 Then
                'No order selected, so clear all fields
                'By the same token, clear all load order stops as well
                If optShowOrderStops.Checked = True Then
                    tflvwOrderStops.Items.Clear()
                Else
                    dtTemp = mobjLoad.LoadDataSet.Tables("LoadStops")
                    SetupColumnHeaders("tflvwOrderStops")
                    ' This binds the real LoadStops table, not a copy.
                    tflvwOrderStops.SetDataTable(dtTemp, "LoadStopScreenID")
                End If

            Else 'an order is currently selected
                'Now retrieve order datarow and use it to retrieve
                'all parent and child stops which are in turn
                'used to populate the stop listview
                intOrderID = tflvwOrders.SelectedItems(0).Tag
                drOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find _
                    (intOrderID)
                If drOrder Is Nothing = True Then Throw New Exception _
                    ("Selected order not found in underlying data set.")

                'Next, determine whether we are to display order stops
                'or just stops and display the appropriate table of
                'stops in the listview.
                'NB We create a pseudo stop table to avoid stop stop
                'sequence renumbering
                If optShowOrderStops.Checked = True Then
                    'Create a cloned copy of the stops table
                    'and then populate it with those LoadStop
                    'datarows associated with drOrder via a LoadOrder datarow
                    'whose drOrder.ID = LoadOrder.LoadOrderID
                    'and LoadStop.LoadStopID = LoadOrder.LoadStopID
                    Dim drsChildOrderStops As DataRow() = drOrder.GetChildRows("LoadOrdersToLoadStopOrders")

                    ' The copies are added to a clone, so this order-specific view never changes
                    ' the real stops or their sequence.
                    dtTemp = mobjLoad.LoadDataSet.Tables("LoadStops").Clone
                    For Each drLoadStopOrder In drsChildOrderStops
                        ' LoadStops is searched by LoadStopScreenID, its primary key. Every
                        ' stop-order row must point to an existing stop, or the whole display is
                        ' aborted.
                        drParentStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drLoadStopOrder("LoadStopScreenID"))
                        If drParentStop Is Nothing = True Then Throw _
                            New Exception("Stop not found in underlying data table.")
                        'Clone parent order's stops into pseudostop
                        'data table
                        drPseudoStop = dtTemp.NewRow
                        drPseudoStop.ItemArray = drParentStop.ItemArray
                        dtTemp.Rows.Add(drPseudoStop)
                    Next 'drLoadStopOrder
                Else
                    ' Showing all stops binds the real table, as in the no-order case above.
                    dtTemp = mobjLoad.LoadDataSet.Tables("LoadStops")
                End If 'show order-specific stops or all stops

                SetupColumnHeaders("tflvwOrderStops")
                tflvwOrderStops.SetDataTable(dtTemp, "LoadStopScreenID")

            End If 'valid item selected


        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        Finally
            drOrder = Nothing
            dtTemp = Nothing
            drLoadStopOrder = Nothing
            drParentStop = Nothing
            drPseudoStop = Nothing
        End Try

    End Sub

    Private Sub DisplayLoadStops()
        Dim drStops As DataRow()

        Try
            If Populating = False Then
                'Update totals so that we have the latest information
                'about load charge and cost and their respective balances.
                'These totals are needed for a subsequent call to the same
                'function from an overridden version of populate()
                'will not succeed since there are pending changes to the underlying tables.
                mobjLoad.SyncLoadTotals(False)
            End If
            'Retrieve all stops associated with this load
            drStops = mobjLoad.LoadDataRow.GetChildRows _
                ("LoadsToLoadStops")

            With tflvwStops
                'Set up column headers
                SetupColumnHeaders("tflvwStops")
                ' The rows are bound first and then sorted by StopSequence. RenumberStops depends
                ' on this listview order.
                .SetDataTable(drStops, "LoadStopScreenID")

                'Loads are presented in sequence order
                tflvwStops.PerformSort("StopSequence", SortOrder.Ascending)
            End With


        Catch Excep As Exception
            ShowErrorMsg(Excep, False)
        Finally
            drStops = Nothing
            UpdateUI()
        End Try
    End Sub

    Private Sub DisplayLoadStopOrders()
        Dim drLoadStopOrder As DataRow
        Dim drLoadOrder As DataRow
        Dim dtLoadStopOrders As DataTable
        Dim drPseudoLoadStopOrder As DataRow

        Try
            ' Unlike the other display routines, totals are synced here even while populating. A
            ' False result aborts before the listview is rebuilt, so the old rows stay visible.
            If mobjLoad.SyncLoadTotals(False) = False Then Throw New Exception _
                ("An error occurred computing load totals.")

            'Create a pseudo load stop table that will contain the distinct collection
            'of orders at the currently selected stop
            dtLoadStopOrders = New DataTable
            dtLoadStopOrders.Columns.Add(New DataColumn("LoadStopOrderScreenID", Type.GetType("System.Int32")))
            dtLoadStopOrders.Columns.Add(New DataColumn("LoadOrderScreenID", Type.GetType("System.Int32")))
            dtLoadStopOrders.Columns.Add(New DataColumn("OrderContactName", Type.GetType("System.String")))
            dtLoadStopOrders.Columns.Add(New DataColumn("OrderNumber", Type.GetType("System.String")))
            dtLoadStopOrders.Columns.Add(New DataColumn("EquipmentTypeDescription", Type.GetType("System.String")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopPallets", Type.GetType("System.Decimal")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopPieces", Type.GetType("System.Decimal")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopActualWeight", Type.GetType("System.Decimal")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopDimWeight", Type.GetType("System.Decimal")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopCube", Type.GetType("System.Decimal")))
            dtLoadStopOrders.Columns.Add(New DataColumn("StopMileage", Type.GetType("System.Decimal")))

            'populate the pseudo load stop data table with the required information
            'from the underlying real load stop order-order-load stop chain
            If mobjDRStop Is Nothing = False Then
                Dim drsLoadStopOrders As DataRow() = mobjDRStop.GetChildRows("LoadStopsToLoadStopOrders")

                For Each drLoadStopOrder In drsLoadStopOrders
                    'load stop
                    'order
                    drLoadOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(drLoadStopOrder("LoadOrderScreenID"))
                    If drLoadOrder Is Nothing = True Then Throw New Exception("Load order not found in underlying data table.")

                    'translate load stop-order-order-load stop information to
                    'pseudo stop-order information
                    drPseudoLoadStopOrder = dtLoadStopOrders.NewRow
                    drPseudoLoadStopOrder("LoadStopOrderScreenID") = drLoadStopOrder("LoadStopOrderScreenID")
                    drPseudoLoadStopOrder("LoadOrderScreenID") = drLoadOrder("LoadOrderScreenID")
                    drPseudoLoadStopOrder("OrderContactName") = drLoadOrder("OrderContactName")
                    drPseudoLoadStopOrder("OrderNumber") = drLoadOrder("OrderNumber")
                    drPseudoLoadStopOrder("EquipmentTypeDescription") = _
                          drLoadOrder("EquipmentTypeDescription")
                    drPseudoLoadStopOrder("StopPallets") = drLoadStopOrder("StopPallets")
                    drPseudoLoadStopOrder("StopPieces") = drLoadStopOrder("StopPieces")
                    drPseudoLoadStopOrder("StopActualWeight") = drLoadStopOrder("StopActualWeight")
                    drPseudoLoadStopOrder("StopDimWeight") = drLoadStopOrder("StopDimWeight")
                    drPseudoLoadStopOrder("StopCube") = drLoadStopOrder("StopCube")
                    drPseudoLoadStopOrder("StopMileage") = drLoadStopOrder("StopMileage")
                    dtLoadStopOrders.Rows.Add(drPseudoLoadStopOrder)
                Next 'drLoadStopOrder
            End If 'mobjDRStop exists

            'Finally display the generated rows in the listview
            SetupColumnHeaders("tflvwLoadStopOrders")
            ' Rows are keyed by LoadStopOrderScreenID, so each row of the list is one stop-order
            ' link, not one order.
            tflvwLoadStopOrders.SetDataTable(dtLoadStopOrders, "LoadStopOrderScreenID")
            'Set first item as selected
            If tflvwLoadStopOrders.Items.Count > 0 Then tflvwLoadStopOrders.Items(0).Selected = True

            'Sync differences between stop totals and totals computed from line details orders
            UpdateLoadStopTotals()


        Catch Excep As Exception
            ShowErrorMsg(Excep, False)

        Finally
            drLoadStopOrder = Nothing
            drLoadOrder = Nothing
            drPseudoLoadStopOrder = Nothing

        End Try

    End Sub

#End Region

End Class
