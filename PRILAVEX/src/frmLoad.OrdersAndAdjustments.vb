' Adds, edits and deletes a load's orders, and adds or adjusts its charge and cost freight bills.
' Each handler first checks that the load or row is editable, then calls AcceptScreenValues and
' changes rows in the shared mobjLoad.LoadDataSet. It then opens a modal child form on the row. On
' OK the handler calls Modify and refreshes the screen from the load object; on cancel it calls
' RejectChanges on the whole dataset and restores the earlier list selection. Errors reach
' ShowErrorMsg, and the Finally blocks dispose the dialog and call UpdateUI on every path. Option
' Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports BridaLin.ClientObjects

Partial Public Class frmLoad
    Inherits frmTFBase

    ''' <summary>
    ''' Creates a new order row, defaults its dates and contact from the load's stops, and opens it
    ''' in the order editor. If this leaves a lone order on a two-stop load with no stop links, the
    ''' user is offered a link from the order to both stops.
    ''' </summary>
    Private Sub lnkLoadOrdersAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadOrdersAdd.LinkClicked
        Dim frmLoadOrder As frmLoadOrder
        Dim dRowOrder As DataRow
        Dim intLoadStopScreenID As Integer
        Dim intSelectedIndex As Integer
        Dim strErrMsg As String
        Dim dRowLoadStopFirstPickup As DataRow
        Dim dRowLoadStopLastDropoff As DataRow

        Try

            ' Check if this load is editable
            strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(Nz(mobjLoad.LoadDataRow("LoadID"), 0)), "Load", pobjUser.UserInfo)
            ' A non-empty message means the load is locked for this user; throwing sends the
            ' message to the Catch, which shows it, before anything is changed.
            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            ' The current selection is remembered so it can be restored if the dialog is
            ' cancelled, because the rejected changes and refresh lose it.
            If tflvwOrders.SelectedItems.Count > 0 Then
                intSelectedIndex = tflvwOrders.SelectedItems.Item(0).Index
            Else
                intSelectedIndex = -1
            End If

            'Accept the changes
            AcceptScreenValues()

            'Create order line
            dRowOrder = CreateNewOrderRow(0, "", "")

            'Add the order row now
            AddOrderToLoad(dRowOrder)

            'Set up default order values from load (if this is the first order that we are adding)
            For Each dRowLoadStopFirstPickup In mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff = 'P'", "StopSequence")
                ' Only the earliest pickup stop by StopSequence is used, because the loop exits
                ' after its first row. If that stop has no begin date, the order's pickup fields
                ' keep whatever CreateNewOrderRow gave them.
                If Nz(dRowLoadStopFirstPickup.Item("PickupOrDropoffDateTimeBeginInt"), 0) <> 0 Then
                    dRowOrder.Item("PickupRequestedDateTimeBeginInt") = Nz(dRowLoadStopFirstPickup.Item("PickupOrDropoffDateTimeBeginInt"), 0)
                    dRowOrder.Item("PickupRequestedDateTimeBeginTime") = Nz(dRowLoadStopFirstPickup.Item("PickupOrDropoffDateTimeBeginTime"))
                    dRowOrder.Item("PickupRequestedDateTimeEndTime") = Nz(dRowLoadStopFirstPickup.Item("PickupOrDropoffDateTimeEndTime"))
                End If
                If Nz(dRowLoadStopFirstPickup.Item("PickupOrDropoffDateTimeBeginInt"), 0) <> 0 Then
                    ' The dropoff date defaults to one calendar day after the pickup date. This is
                    ' only a fallback, because the next loop overwrites it whenever the load has
                    ' any dropoff stop.
                    dRowOrder.Item("DropoffRequestedDateTimeBeginInt") = ConvertDateToInteger(DateAdd(DateInterval.Day, 1, ConvertIntegerToDate(CInt(Nz(dRowOrder.Item("PickupRequestedDateTimeBeginInt"), 0)))))
                End If
                Exit For
            Next

            ' Sorting by StopSequence descending makes the first row the last dropoff. Its begin
            ' date is written even when it is null, which becomes 0 through Nz and replaces the
            ' one-day default.
            For Each dRowLoadStopLastDropoff In mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff = 'D'", "StopSequence DESC")

                ' Make sure that we pick the LAST dropoff time
                dRowOrder.Item("DropoffRequestedDateTimeBeginInt") = Nz(dRowLoadStopLastDropoff.Item("PickupOrDropoffDateTimeBeginInt"), 0)
                dRowOrder.Item("DropoffRequestedDateTimeBeginTime") = Nz(dRowLoadStopLastDropoff.Item("PickupOrDropoffDateTimeBeginTime"))
                dRowOrder.Item("DropoffRequestedDateTimeEndTime") = Nz(dRowLoadStopLastDropoff.Item("PickupOrDropoffDateTimeEndTime"))
                Exit For
            Next

            ' The contact is defaulted only when the load has exactly one pickup stop. With two or
            ' more pickups, no single stop decides it.
            If mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff = 'P'").Length = 1 Then

                dRowLoadStopFirstPickup = mobjLoad.LoadDataSet.Tables("LoadStops").Select("PickupOrDropoff = 'P'")(0)

                If Nz(dRowLoadStopFirstPickup.Item("StopContactID"), 0) <> 0 Then
                    SetOrderContactID(dRowOrder, CType(dRowLoadStopFirstPickup.Item("StopContactID"), Integer))
                End If
            End If

            ' The editor gets the order row and the whole load object, and ReturnForm points back
            ' to this form.
            frmLoadOrder = New frmLoadOrder
            frmLoadOrder.ReturnForm = Me
            frmLoadOrder.SetOrderDataRow(dRowOrder, mobjLoad)
            frmLoadOrder.Modify()
            ' The dialog is modal and owned by the MDI main window.
            If frmLoadOrder.ShowDialog(pfrmMDIMain) = DialogResult.OK Then

                'Potentially add an invoice for this customer
                PromptForCustomerInvoiceAddition(dRowOrder)

                Modify()

                'Add line to LoadOrders data set
                AcceptScreenValues()
                ' After the refresh, the new order is assumed to be the last item in the list, so
                ' that item is selected and scrolled into view.
                RefreshScreenFromLoadObject(False, True)

                ' Select the last order in the list
                tflvwOrders.Items(tflvwOrders.Items.Count - 1).Selected = True
                tflvwOrders.Items(tflvwOrders.Items.Count - 1).EnsureVisible()
            Else
                ' RejectChanges reverts every pending change in the dataset. For the newly added
                ' order row this means it is removed and its RowState becomes Detached.
                mobjLoad.LoadDataSet.RejectChanges()

                ' Attempt to select the previously selected item (or at least make it visible)
                If intSelectedIndex >= 0 Then
                    tflvwOrders.Items(intSelectedIndex).Selected = True
                    tflvwOrders.Items(intSelectedIndex).EnsureVisible()
                End If
            End If

            'If only two stops exist and no orders add this one
            If dRowOrder.RowState <> DataRowState.Detached AndAlso mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count = 2 AndAlso mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Count = 1 And mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Count = 0 Then
                If MsgBox("Would you like to add this order to the two stops on this load?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                    ' Each stop is checked for its own lock before it is linked. A locked stop
                    ' throws to the Catch, which shows the message.
                    For Each dRow As DataRow In mobjLoad.LoadDataSet.Tables("LoadStops").Rows 'add load Stop Orders
                        intLoadStopScreenID = CInt(Nz(dRow("LoadStopScreenID"), 0))
                        strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadStopScreenID, "LoadStop", pobjUser.UserInfo)
                        If strErrMsg <> "" Then
                            Throw New Exception(strErrMsg)
                        End If
                        ' The link is keyed by screen IDs rather than database IDs, so it works
                        ' for an order that has not yet been saved.
                        Dim dRowLoadStopOrder As DataRow = CreateNewStopOrderRow(intLoadStopScreenID, CInt(Nz(dRowOrder.Item("LoadOrderScreenID"), 0)))

                        AddLoadStopOrder(dRowLoadStopOrder, Nothing)

                    Next
                    AcceptScreenValues()
                    RefreshScreenFromLoadObject(False, True)
                    tflvwOrders.Items(tflvwOrders.Items.Count - 1).Selected = True
                    tflvwOrders.Items(tflvwOrders.Items.Count - 1).EnsureVisible()
                End If

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog variable is still Nothing if an error came before it was created, so it
            ' is tested before disposing.
            If Not frmLoadOrder Is Nothing Then frmLoadOrder.Dispose()
            dRowOrder = Nothing
            ' UpdateUI runs after success, cancel and error alike, so link enablement matches the
            ' new data.
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected order in the editor. If the load form is read-only, or the order row is
    ''' locked for this user, the editor opens read-only instead of the action being refused.
    ''' </summary>
    Private Sub lnkLoadOrdersEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadOrdersEdit.LinkClicked
        Dim frmLoadOrder As frmLoadOrder
        Dim dRowOrder As DataRow

        ' With no order selected, SelectedItems(0) throws and the Catch shows the error.
        Try

            ' Need to pick up changes in the dispatch panel
            AcceptScreenValues()

            'Get row of tflvwOrders tag and find that row number in the dataset.
            Dim intLoadOrderScreenID As Integer = CType(tflvwOrders.SelectedItems(0).Tag, Integer)
            Dim intSelectedIndex As Integer = tflvwOrders.SelectedItems(0).Index

            ' The list item's Tag holds the LoadOrderScreenID, and Rows.Find looks it up as the
            ' LoadOrders primary key.
            dRowOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

            frmLoadOrder = New frmLoadOrder

            If IsReadOnly = True Then
                frmLoadOrder.IsReadOnly = True
            Else

                Dim strErrMsg As String
                strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadOrderScreenID, "LoadOrder", pobjUser.UserInfo)
                ' A row lock does not abort the edit. The user is told why, and the order can
                ' still be viewed.
                If strErrMsg <> "" Then
                    MsgBox(strErrMsg, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    frmLoadOrder.IsReadOnly = True
                End If

            End If

            frmLoadOrder.ReturnForm = Me
            frmLoadOrder.SetOrderDataRow(dRowOrder, mobjLoad)


            ' On OK the form is marked modified and redrawn from the load object. On cancel every
            ' pending dataset change is rejected, including edits made in the dialog.
            If frmLoadOrder.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                Modify()

                AcceptScreenValues()

                RefreshScreenFromLoadObject(False, True)
            Else
                mobjLoad.LoadDataSet.RejectChanges()
            End If

            ' The same list position is selected again after the refresh or rollback, on the
            ' assumption that the order list keeps its order.
            tflvwOrders.Items(intSelectedIndex).Selected = True
            tflvwOrders.Items(intSelectedIndex).EnsureVisible()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dRowOrder = Nothing
            If Not frmLoadOrder Is Nothing Then frmLoadOrder.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub tflvwOrders_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwOrders.ItemActivate
        ' Activating an item runs the edit handler only while the Edit link is enabled, so the
        ' same rules govern both ways of opening an order.
        If lnkLoadOrdersEdit.Enabled = True Then lnkLoadOrdersEdit_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkLoadOrdersEdit.Links(0)))
    End Sub

    ''' <summary>
    ''' Deletes the selected order after lock checks and a confirmation, then moves the selection to
    ''' a nearby order.
    ''' </summary>
    Private Sub lnkLoadOrdersDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadOrdersDelete.LinkClicked
        Dim dRowOrder As DataRow
        Dim intLoadOrderScreenID As Integer
        Dim intLastSelectedIndex As Integer
        Dim strErrMsg As String

        Try
            'Accept the changes
            AcceptScreenValues()

            ' Check if this load is editable
            strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjLoad.LoadDataRow.Item("LoadID")), "Load", pobjUser.UserInfo)
            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            intLoadOrderScreenID = CType(tflvwOrders.SelectedItems(0).Tag, Integer)
            strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intLoadOrderScreenID, "LoadOrder", pobjUser.UserInfo)
            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            dRowOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

            ' Rows.Find returns Nothing when no row has that key. A clear message is raised here
            ' instead of passing Nothing to RemoveOrderFromLoad.
            If dRowOrder Is Nothing Then
                Throw New Exception("Could not find selected order in underlying data table.")
            End If

            intLastSelectedIndex = tflvwOrders.SelectedItems(0).Index

            ' DefaultButton2 makes No the default answer. Returning here still runs the Finally
            ' block, so PickStop and UpdateUI run on this path too.
            If MsgBox("Are you sure you want to delete this order?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Return
            End If

            Modify()

            RemoveOrderFromLoad(dRowOrder)

            RefreshScreenFromLoadObject(False, True)

            ' If the deleted order was last, the one before it is selected. For example, deleting
            ' index 2 of 3 leaves 2 items; since 2 is greater than 1, index 1 is selected.
            ' Deleting index 0 of 3 selects the new index 0. With no orders left, nothing is
            ' selected.
            If tflvwOrders.Items.Count > 0 Then
                If intLastSelectedIndex > (tflvwOrders.Items.Count - 1) Then
                    tflvwOrders.Items(intLastSelectedIndex - 1).Selected = True
                Else
                    tflvwOrders.Items(intLastSelectedIndex).Selected = True
                End If
                tflvwOrders.SelectedItems(0).EnsureVisible()
            End If
            ' PickOrder(False) runs after the selection change on the success path, and
            ' PickStop(False) in the Finally runs on every path.
            PickOrder(False)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            dRowOrder = Nothing
            PickStop(False)
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkLoadOrdersImport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLoadOrdersImport.LinkClicked
        ' The import choices come from the link's context menu, shown at the link's top-left
        ' corner.
        lnkLoadOrdersImport.ContextMenu.Show(lnkLoadOrdersImport, New System.Drawing.Point(0, 0))
    End Sub

    ''' <summary>
    ''' Calling OnResize makes the list view lay itself out again after the tab changes.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        'Fix for glitch in tf listview while show details is unchecked (in tf listview OnResize fixes glitch)
        OnResize(New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Serves both the charge and cost Adjust links. It copies the selected saved freight bill,
    ''' with its child links, into a new open bill with a zero amount and a numbered "-A" PRO
    ''' suffix, then opens it in the invoice editor.
    ''' </summary>
    Private Sub lnkAdjust_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdjustCharge.LinkClicked, lnkAdjustCost.LinkClicked

        Dim frmLoadInvoice As frmLoadInvoice
        Dim dRowNewInvoice As DataRow
        Dim drowParentInvoice As DataRow
        Dim drowParentInvoiceOrder As DataRow
        Dim dRowNewInvoiceOrder As DataRow
        Dim dcolNewInvoice As DataColumn
        Dim dtblParentInvoiceData As DataTable
        Dim intIndex As Integer
        Dim strNewPRONumber As String
        Dim intParentInvoiceID As Integer
        Dim strParentPRONumber As String
        Dim intAdjustNumber As Integer
        Dim blnAdjustmentPRONumberAlreadyExists As Boolean
        Dim tflvwInvoiceListView As ctlTFListview
        Dim strInvoiceType As String
        Dim strErrMsg As String

        Try

            ' Check if this load is editable
            strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjLoad.LoadDataRow.Item("LoadID")), "Load", pobjUser.UserInfo)
            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            ' sender.name is resolved late-bound, and Option Compare Text makes the match
            ' case-insensitive. Any sender other than the charge link is treated as the cost link.
            If sender.name = "lnkAdjustCharge" Then
                tflvwInvoiceListView = tflvwCharges
                strInvoiceType = "Charge"
            Else
                tflvwInvoiceListView = tflvwCosts
                strInvoiceType = "Cost"
            End If

            ' The Tag holds the LoadInvoiceScreenID, which is the key Rows.Find uses on
            ' LoadInvoices.
            intIndex = CInt(tflvwInvoiceListView.SelectedItems(0).Tag)

            drowParentInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intIndex)

            If drowParentInvoice Is Nothing Then Throw New Exception("Could not find freight bill in underlying data set.")

            intParentInvoiceID = CInt(Nz(drowParentInvoice.Item("LoadInvoiceID"), 0))
            strParentPRONumber = Trim(Nz(drowParentInvoice.Item("PRONumber")))

            ' The parent must already have a database ID, because the adjustment stores it in
            ' AdjustmentToLoadInvoiceID. A parent with ID 0 has nothing to point to yet.
            If intParentInvoiceID = 0 Then
                Throw New Exception("The freight bill you are adjusting must be saved to the database before an adjustment freight bill can be created.")
            End If
            If strParentPRONumber = "" Then
                Throw New Exception("The selected freight bill does not have a valid PRO number--no adjustment freight bill can be created.")
            End If

            ' Hotfix 4.0.3
            If Nz(drowParentInvoice.Item("AdjustmentToLoadInvoiceID"), 0) <> 0 Then
                Throw New Exception("The selected freight bill is an adjustment to another freight bill." & vbNewLine & "You must create an adjustment for the original freight bill.")
            End If

            ' Adjusting a bill that is not closed is allowed, but only after an explicit Yes. No
            ' is the default button.
            If drowParentInvoice.Item("InvoiceStatus") <> "Closed" Then
                If MsgBox("This freight bill has not been closed out.  Are you sure you want to create an adjustment freight bill?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Return
                End If
            End If

            AcceptScreenValues()

            intAdjustNumber = 0

            ' The loop tries suffixes -A1, -A2 and so on until a PRO number is unused among bills
            ' of the same type. For example, with parent PRO 12345 and a charge 12345-A1 already
            ' present, 12345-A2 is chosen. A cost bill with the same number does not block a
            ' charge.
            Do
                intAdjustNumber += 1
                blnAdjustmentPRONumberAlreadyExists = False
                strNewPRONumber = strParentPRONumber & "-A" & CStr(intAdjustNumber)
                For Each dRowInvoice As DataRow In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If dRowInvoice.Item("LoadInvoiceType") = strInvoiceType AndAlso dRowInvoice.Item("PRONumber") = strNewPRONumber Then
                        blnAdjustmentPRONumberAlreadyExists = True
                        Exit For
                    End If
                Next
            Loop While blnAdjustmentPRONumberAlreadyExists = True

            ' The variable now holds the chosen adjustment PRO number, which is written to the new
            ' row below.
            strParentPRONumber = strNewPRONumber

            dRowNewInvoice = mobjLoad.LoadDataSet.Tables("LoadInvoices").NewRow

            ' Every column is copied from the parent except the screen ID, so the new row keeps
            ' the screen ID it got from NewRow and does not collide with the parent.
            For Each dcolNewInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Columns
                If dcolNewInvoice.ColumnName <> "LoadInvoiceScreenID" Then 'don't copy screen ID
                    dRowNewInvoice.Item(dcolNewInvoice.ColumnName) = drowParentInvoice.Item(dcolNewInvoice.ColumnName)
                End If
            Next

            With dRowNewInvoice
                ' An ID of 0 marks the bill as unsaved. The amount starts at 0 and the PRO date is
                ' today, so only the adjustment amount needs entering.
                .Item("LoadInvoiceID") = 0
                .Item("AdjustmentToLoadInvoiceID") = intParentInvoiceID
                .Item("InvoiceStatus") = "Open"
                .Item("PRODateInt") = ConvertDateToInteger(Today)
                .Item("LoadInvoiceAmount") = 0
                .Item("PRONumber") = strParentPRONumber
                ' The invoice type is taken again from the copied row, which here is the parent's
                ' type.
                strInvoiceType = Nz(.Item("LoadInvoiceType"))
            End With

            ' The row is added before its child rows are built, so they can read its screen ID and
            ' refer to a row already in the table.
            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(dRowNewInvoice)

            ' Now get the load orders or stops connected to the parent invoice
            If dRowNewInvoice.Item("LoadInvoiceType") = "Charge" Then
                For Each drowParentInvoiceOrder In drowParentInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                    dRowNewInvoiceOrder = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow

                    dRowNewInvoiceOrder("LoadInvoiceScreenID") = dRowNewInvoice.Item("LoadInvoiceScreenID")
                    ' This copies the new bill's LoadInvoiceID, which is still 0 at this point.
                    dRowNewInvoiceOrder("LoadInvoiceID") = dRowNewInvoice.Item("LoadInvoiceID")
                    dRowNewInvoiceOrder("LoadOrderScreenID") = drowParentInvoiceOrder.Item("LoadOrderScreenID")
                    dRowNewInvoiceOrder("LoadOrderID") = drowParentInvoiceOrder.Item("LoadOrderID")
                    dRowNewInvoiceOrder("OrderSequence") = drowParentInvoiceOrder.Item("OrderSequence")

                    mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(dRowNewInvoiceOrder)
                Next

                ' Now get the sales reps connected to the parent invoice
                For Each drowParentInvoiceSalesRep As DataRow In drowParentInvoice.GetChildRows("LoadInvoicesToLoadInvoiceSalesReps")
                    Dim dRowNewInvoiceSalesRep As DataRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceSalesReps").NewRow

                    ' An ID of 0 marks each copied sales-rep row as new. The name fields and
                    ' commission percentage are carried over unchanged.
                    dRowNewInvoiceSalesRep.Item("LoadInvoiceSalesRepID") = 0
                    dRowNewInvoiceSalesRep.Item("LoadInvoiceScreenID") = dRowNewInvoice.Item("LoadInvoiceScreenID")
                    dRowNewInvoiceSalesRep.Item("LoadInvoiceID") = dRowNewInvoice.Item("LoadInvoiceID")
                    dRowNewInvoiceSalesRep.Item("SalesRepID") = drowParentInvoiceSalesRep.Item("SalesRepID")
                    dRowNewInvoiceSalesRep.Item("FirstName") = drowParentInvoiceSalesRep.Item("FirstName")
                    dRowNewInvoiceSalesRep.Item("MiddleName") = drowParentInvoiceSalesRep.Item("MiddleName")
                    dRowNewInvoiceSalesRep.Item("LastName") = drowParentInvoiceSalesRep.Item("LastName")
                    dRowNewInvoiceSalesRep.Item("SalesRepName") = drowParentInvoiceSalesRep.Item("SalesRepName")
                    dRowNewInvoiceSalesRep.Item("CommissionPercentage") = drowParentInvoiceSalesRep.Item("CommissionPercentage")

                    mobjLoad.LoadDataSet.Tables("LoadInvoiceSalesReps").Rows.Add(dRowNewInvoiceSalesRep)
                Next
            Else
                For Each drowParentInvoiceStop As DataRow In drowParentInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                    Dim dRowNewInvoiceStop As DataRow = mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").NewRow

                    dRowNewInvoiceStop("LoadInvoiceScreenID") = dRowNewInvoice.Item("LoadInvoiceScreenID")
                    dRowNewInvoiceStop("LoadInvoiceID") = dRowNewInvoice.Item("LoadInvoiceID")
                    dRowNewInvoiceStop("LoadStopScreenID") = drowParentInvoiceStop.Item("LoadStopScreenID")

                    mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(dRowNewInvoiceStop)
                Next
            End If
            ' The selected index is kept so a cancel or a failed setup can restore it after
            ' RejectChanges.
            If tflvwInvoiceListView.SelectedItems.Count > 0 Then
                intIndex = tflvwInvoiceListView.SelectedItems(0).Index
            Else
                intIndex = -1
            End If

            ' Now show the new invoice.
            frmLoadInvoice = New frmLoadInvoice(strInvoiceType)
            frmLoadInvoice.ReturnForm = Me

            ' If binding the row to the editor fails, every pending change is rolled back, which
            ' removes the new bill and its child rows. The selection is restored and the error is
            ' passed on to the outer Catch.
            Try
                frmLoadInvoice.SetInvoiceDataRow(dRowNewInvoice, mobjLoad)
            Catch ex As Exception
                mobjLoad.LoadDataSet.RejectChanges()
                If intIndex >= 0 Then
                    tflvwInvoiceListView.Items(intIndex).Selected = True
                    tflvwInvoiceListView.Items(intIndex).EnsureVisible()
                End If
                Throw ex
            End Try

            ' On OK the new bill is assumed to be last in the refreshed list and is selected. On
            ' cancel the rollback removes it.
            If frmLoadInvoice.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                Modify()

                AcceptScreenValues()

                RefreshScreenFromLoadObject(False, True)
                tflvwInvoiceListView.Items(tflvwInvoiceListView.Items.Count - 1).Selected = True
                tflvwInvoiceListView.SelectedItems(0).EnsureVisible()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
                If intIndex >= 0 Then
                    tflvwInvoiceListView.Items(intIndex).Selected = True
                    tflvwInvoiceListView.Items(intIndex).EnsureVisible()
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Dispose runs only for a dialog that was created. The row and list references are
            ' cleared, and UpdateUI runs on every path.
            If Not frmLoadInvoice Is Nothing Then frmLoadInvoice.Dispose()
            dRowNewInvoice = Nothing
            drowParentInvoice = Nothing
            drowParentInvoiceOrder = Nothing
            dRowNewInvoiceOrder = Nothing
            If Not dtblParentInvoiceData Is Nothing Then dtblParentInvoiceData.Dispose()
            tflvwInvoiceListView = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Activating a charge or cost item calls the shared edit handler with the matching Edit link
    ''' as sender, so that handler can tell which list was used. Nothing happens while that link is
    ''' disabled.
    ''' </summary>
    Private Sub tflvwInvoice_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tflvwCharges.ItemActivate, tflvwCosts.ItemActivate
        If sender.name = "tflvwCharges" Then
            If lnkEditCharge.Enabled Then lnkEditInvoice_LinkClicked(lnkEditCharge, New LinkLabelLinkClickedEventArgs(lnkEditCharge.Links(0)))
        Else
            If lnkEditCost.Enabled Then lnkEditInvoice_LinkClicked(lnkEditCost, New LinkLabelLinkClickedEventArgs(lnkEditCost.Links(0)))
        End If
    End Sub

    ''' <summary>
    ''' Serves both Add links. It adds a blank bill of the chosen type to LoadInvoices and opens it
    ''' with defaults in the invoice editor.
    ''' </summary>
    Private Sub lnkAddInvoice_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddCharge.LinkClicked, lnkAddCost.LinkClicked
        Dim dRowInvoice As DataRow
        Dim frmLoadInvoice As frmLoadInvoice
        Dim intSelectedIndex As Integer
        Dim tflvwInvoiceListView As ctlTFListview
        Dim strInvoiceType As String
        Dim strErrMsg As String

        Try
            ' Check if this load is editable
            strErrMsg = clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(mobjLoad.LoadDataRow.Item("LoadID")), "Load", pobjUser.UserInfo)
            If strErrMsg <> "" Then
                Throw New Exception(strErrMsg)
            End If

            If sender.name = "lnkAddCharge" Then
                tflvwInvoiceListView = tflvwCharges
                strInvoiceType = "Charge"
            Else
                tflvwInvoiceListView = tflvwCosts
                strInvoiceType = "Cost"
            End If

            ' Screen values are accepted before the new row is created, so the row and its
            ' defaults are built from the current screen state.
            AcceptScreenValues()

            dRowInvoice = CreateNewInvoiceRow(strInvoiceType)

            ' The row is in the table before the dialog opens, so a cancel or a failed setup
            ' removes it again through RejectChanges.
            mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(dRowInvoice)

            If tflvwInvoiceListView.SelectedItems.Count > 0 Then
                intSelectedIndex = tflvwInvoiceListView.SelectedItems(0).Index
            Else
                intSelectedIndex = -1
            End If

            frmLoadInvoice = New frmLoadInvoice(strInvoiceType)

            frmLoadInvoice.ReturnForm = Me

            Try
                ' SetInvoiceDefaults is called only after the row is bound to the editor. A
                ' failure in either call rolls back the new row and rethrows the error.
                frmLoadInvoice.SetInvoiceDataRow(dRowInvoice, mobjLoad)
                frmLoadInvoice.SetInvoiceDefaults()
            Catch ex As Exception
                mobjLoad.LoadDataSet.RejectChanges()
                If intSelectedIndex >= 0 Then
                    tflvwInvoiceListView.Items(intSelectedIndex).Selected = True
                    tflvwInvoiceListView.Items(intSelectedIndex).EnsureVisible()
                End If
                Throw ex
            End Try

            If frmLoadInvoice.ShowDialog(pfrmMDIMain) = DialogResult.OK Then

                Modify()

                AcceptScreenValues()

                RefreshScreenFromLoadObject(False, True)
                ' After OK and the refresh, the new bill is assumed to be the last item in the
                ' list, so it is selected and scrolled into view.
                tflvwInvoiceListView.Items(tflvwInvoiceListView.Items.Count - 1).Selected = True
                tflvwInvoiceListView.SelectedItems(0).EnsureVisible()
            Else
                mobjLoad.LoadDataSet.RejectChanges()
                If intSelectedIndex >= 0 Then
                    tflvwInvoiceListView.Items(intSelectedIndex).Selected = True
                    tflvwInvoiceListView.Items(intSelectedIndex).EnsureVisible()
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog is disposed only if it was created. UpdateUI then runs after success,
            ' cancel and error alike.
            If Not frmLoadInvoice Is Nothing Then frmLoadInvoice.Dispose()
            dRowInvoice = Nothing
            tflvwInvoiceListView = Nothing
            UpdateUI()
        End Try
    End Sub

End Class
