' Handles the user actions on the load order screen: mileage calculation, write-lock renewal when
' editing starts, turning the order into a quote or a load, contact and bill-to lookups, cancel
' toggling and free-text editing of the item grid. The handlers share the form's load object
' (mobjLoad), the current order row (mobjDRLoadOrder) and the write lock ID (mlngWriteLockID),
' which is renewed in Modify and before a quote is created, and released on dispose when the form
' is standalone. Child forms are either shown modally, where OK sets Modified, or shown as MDI
' children after which this form closes. Most handlers route errors to ShowErrorMsg and refresh
' the screen with UpdateUI in a Finally block. Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text
Imports TFConnect.ClientObjects
Imports BridaLin.LBO
Imports BridaLin.ClientObjects

Partial Public Class frmLoadOrder
    Inherits frmTFBase

    ''' <summary>
    ''' Seeds the mileage calculator with zip codes from the first source that yields any, in this
    ''' order: the order's requested pickup and dropoff zips; the zips of load stops linked to this
    ''' order; or, only when no stop links exist at all, every non-deleted stop. Mileage is
    ''' calculated only when some zip was set, and mbDistanceOk becomes True only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub lnkDistance_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDistance.LinkClicked
        Dim frmMileageCalculator As frmMileageCalculator
        Dim drLoadStop As DataRow
        Dim drLSO As DataRow
        Dim i As Integer
        Dim blnTriedToCalc As Boolean

        Try
            ' Reset first so that a cancelled dialog or an error leaves the distance unconfirmed.
            mbDistanceOk = False

            frmMileageCalculator = New frmMileageCalculator()
            With frmMileageCalculator
                ' The measurement system comes from the first row of the load dataset's first
                ' table.
                .SystemOfMeasurement = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement"))

                'set the addresses
                blnTriedToCalc = False
                ' Both zips must be non-blank; if only one is present, this source is skipped
                ' entirely and the stop-based sources are tried.
                If Nz(mobjDRLoadOrder.Item("PickupRequestedZip")).Trim <> "" And Nz(mobjDRLoadOrder.Item("DropoffRequestedZip")).Trim <> "" Then
                    ' Stop numbers are 1-based: the pickup is stop 1 and the dropoff is stop 2.
                    .SetStopZipCode(1, Nz(mobjDRLoadOrder.Item("PickupRequestedZip").Trim))
                    .SetStopZipCode(2, Nz(mobjDRLoadOrder.Item("DropoffRequestedZip").Trim))
                    blnTriedToCalc = True
                End If

                If Not blnTriedToCalc Then
                    i = 1
                    For Each drLSO In mobjDRLoadOrder.GetChildRows("LoadOrdersToLoadStopOrders")
                        ' Rows.Find searches on the LoadStops primary key. A link whose stop is
                        ' not found does not use up a stop number, so links to stops A, (missing)
                        ' and C give stop numbers 1 and 2.
                        drLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drLSO.Item("LoadStopScreenID"))
                        If Not drLoadStop Is Nothing Then
                            .SetStopZipCode(i, Nz(drLoadStop.Item("StopZip")))
                            i += 1
                            blnTriedToCalc = True
                        End If
                    Next drLSO
                End If

                'triggers for direct to order destination
                If blnTriedToCalc = False Then
                    i = 1
                    ' This fallback runs only when the order has no stop links at all and the load
                    ' has at least two stop rows to form a route.
                    If mobjLoad.LoadDataSet.Tables("LoadStopOrders").Rows.Count = 0 AndAlso mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Count >= 2 Then
                        For Each drLoadStop In mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                            ' Reading a column of a row in the Deleted state throws, so deleted
                            ' stops are skipped and they take no stop number.
                            If drLoadStop.RowState <> DataRowState.Deleted Then
                                .SetStopZipCode(i, Nz(drLoadStop.Item("StopZip")))
                                i += 1
                                blnTriedToCalc = True
                            End If
                        Next drLoadStop
                    End If
                End If

                ' The calculation runs before the dialog opens, so the user sees a computed result
                ' rather than an empty form.
                If blnTriedToCalc Then .CalculateMileage()

                .ReturnForm = Me

                ' Shown modally over the main MDI window, so execution waits here until the
                ' calculator closes.
                Select Case .ShowDialog(pfrmMDIMain)

                    Case DialogResult.OK
                        ' Accepting the distance marks the screen dirty so that the change gets
                        ' saved.
                        mbDistanceOk = True
                        Modified = True

                End Select

            End With

        Catch excError As Exception
            ShowErrorMsg(excError, False)

        Finally
            ' This runs on both the success path and the error path, so the calculator is always
            ' disposed and the UI refreshed.
            If Not frmMileageCalculator Is Nothing Then frmMileageCalculator.Dispose()
            frmMileageCalculator = Nothing
            UpdateUI()

        End Try
    End Sub
    ''' <summary>
    ''' For a standalone form editing an existing order that is neither modified nor read-only,
    ''' renews the write lock before editing begins. Once Modified is True the renewal is skipped.
    ''' If renewal fails, the form becomes read-only, its caption is marked, the user is told why,
    ''' and MyBase.Modify still runs.
    ''' </summary>
    Public Overloads Overrides Sub Modify()
        Dim objSystemUtilties As BridaLin.ISystemUtilities

        Try
            If mbStandalone AndAlso mintLoadOrderID <> 0 AndAlso Not (Modified Or IsReadOnly) Then
                ' This throw is outside the inner Try, so it reaches the outer Catch: the error is
                ' shown and MyBase.Modify is skipped.
                If mlngWriteLockID = 0 Then Throw New Exception("No write lock specified for this order.")
                objSystemUtilties = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                Try
                    ' A False return is turned into an exception so that both kinds of failure go
                    ' through the same read-only fallback.
                    If Not objSystemUtilties.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) Then Throw New Exception("Renew write lock failed.")
                Catch excError As Exception
                    ' Clearing the ID stops the Disposed handler from releasing a lock this form
                    ' no longer holds.
                    mlngWriteLockID = 0
                    IsReadOnly = True
                    Text = Text & " (Read Only)"
                    MsgBox("You will not be able to save changes to this record for the following reason:" & vbCrLf & excError.Message, MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                End Try
            End If

            MyBase.Modify()

        Catch excError As Exception
            ShowErrorMsg(excError, False)

        Finally
            objSystemUtilties = Nothing

        End Try
    End Sub
    ''' <summary>
    ''' Checks for a duplicate order number when focus leaves the field, not on every keystroke.
    ''' </summary>
    Private Sub txtOrderNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNumber.Leave
        CheckForDuplicateOrderNumber()
    End Sub
    Private Sub txtOrderNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNumber.TextChanged
        ' The Populating guard stops caption updates while the form is filling its controls.
        If Not Populating Then SetScreenCaption()
    End Sub
    ''' <summary>
    ''' Opens the order's quote, or first creates one. A new quote needs create permission and an
    ''' existing quote needs open permission. Pending edits are validated. For an existing order
    ''' with no quote yet, the user may save, and the write lock is renewed to confirm the order is
    ''' still held. The quote is built from the load dataset and saved, then the quote form replaces
    ''' this form.
    ''' </summary>
    Private Sub lnkCreateQuote_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateQuote.LinkClicked
        Dim frmQuote As frmQuote
        Dim blnError As Boolean
        Dim objSystemUtilities As BridaLin.ISystemUtilities
        Dim objMsgBoxResult As MsgBoxResult
        Dim objclsQuote As BridaLin.ClientObjects.clsQuote
        Dim strError As String
        Dim strWarning As String

        Try
            ' Used only if the message box returns something other than Yes, No or Cancel.
            Const cnNotImplemented As String = "This functionality does not currently exist."

            'work out if we are adding or just showing the quote
            If mintQuoteID = 0 Then
                If Not CanCreateCustomerOrder Then Throw New Exception("You do not have the necessary permissions to create a new load.")
            Else
                If Not CanOpenCustomerOrder Then Throw New Exception("You do not have the necessary permissions to open the quote.")
            End If

            'check if we have any changes that arent saved off to an unrouted order
            If Modified Then
                ' Screen values are pushed into the data rows so that validation sees what the
                ' user typed.
                AcceptScreenValues()
                If Not ValidateLoadOrder() Then Exit Sub
            End If

            'commit or rollback changes
            If mintQuoteID = 0 And Not AddNew Then
                If Modified Then
                    objMsgBoxResult = MsgBox("Do you want to save changes to your unrouted order before creating a quote?", MsgBoxStyle.YesNoCancel, pstrMsgBoxTitle)
                    If objMsgBoxResult = MsgBoxResult.Cancel Then
                        Exit Sub
                    ElseIf objMsgBoxResult = MsgBoxResult.No Then
                        'do nothing
                    ElseIf objMsgBoxResult = MsgBoxResult.Yes Then
                        ' If the save fails, the action is abandoned and the form stays open with
                        ' its changes.
                        If Not SaveLoadOrder() Then
                            UpdateUI()
                            Exit Sub
                        End If
                    Else
                        Throw New Exception(cnNotImplemented)
                    End If
                End If

                objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                If mlngWriteLockID = 0 Then Throw New Exception("No write lock specified on order.")
                Try
                    If Not objSystemUtilities.RenewWriteLock(pRequestSettings, "Load Order", mintLoadOrderID, mlngWriteLockID) Then Throw New Exception("Failed to renew write lock.")
                Catch excError As Exception
                    ' Wrapping the reason sends it to the outer Catch, which aborts the whole
                    ' action before any quote is created.
                    Throw New Exception("Unfortunately you cannot proceed for the following reason:" & vbCrLf & excError.Message)
                End Try
            End If

            'load quote and save
            If mintQuoteID = 0 Then
                objclsQuote = New BridaLin.ClientObjects.clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)
                ' QuoteID 0 marks the quote object as new.
                objclsQuote.QuoteID = 0
                ' Only the first LoadOrders row is added, identified by its LoadOrderScreenID.
                objclsQuote.AddLoadOrderToQuote(mobjLoad.LoadDataSet, CType(mobjLoad.LoadDataSet.Tables("LoadOrders").Rows(0).Item("LoadOrderScreenID"), Integer))
                If objclsQuote.SaveQuote(False, strError, strWarning, False, False) Then
                    ' Storing the new ID lets the form-opening block below run during this same
                    ' click.
                    mintQuoteID = objclsQuote.QuoteID
                Else
                    ' An empty strError after a failed save gives a generic message instead of a
                    ' blank one.
                    If strError = "" Then
                        Throw New Exception("Failed to save quote for an unknown reason.")
                    Else
                        Throw New Exception(strError)
                    End If
                End If
            End If

            'open form from here on out
            If mintQuoteID <> 0 Then
                frmQuote = New frmQuote
                frmQuote.MdiParent = pfrmMDIMain
                frmQuote.SetQuoteID(mintQuoteID, False)
                ' A QuoteID that differs after SetQuoteID means the quote did not load; the quote
                ' form is then discarded and this form stays open.
                If frmQuote.QuoteID = mintQuoteID Then
                    frmQuote.Show()
                    ' This form closes only after the quote form is shown, and the quote form then
                    ' gets focus and refreshes.
                    Me.Close()
                    frmQuote.Focus()
                    frmQuote.UpdateUI()
                Else
                    frmQuote.Dispose()
                End If
            End If

        Catch excError As Exception
            blnError = True
            ShowErrorMsg(excError, False)

        Finally
            ' On error, a half-built quote form is disposed. On success, the shown form lives on
            ' as an MDI child, so only the local reference is dropped.
            If blnError Then
                If Not frmQuote Is Nothing Then frmQuote.Dispose()
                UpdateUI()
            Else
                frmQuote = Nothing
            End If

            objSystemUtilities = Nothing
            objclsQuote = Nothing

        End Try
    End Sub
    Private Sub lnkRoute_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRoute.LinkClicked
        PerformRouting()
    End Sub
    ''' <summary>
    ''' Turns the order into a load. Read-only orders and orders already on a load are rejected. The
    ''' order is validated, pending dataset changes are committed as a baseline, stops and totals
    ''' are generated, and the load is saved. Any failure after the stops were created rolls back to
    ''' that baseline.
    ''' </summary>
    Private Sub lnkCreateLoad_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreateLoad.LinkClicked
        Dim frmLoad As frmLoad
        Dim blnError As Boolean
        Dim strError As String
        Dim strWarning As String
        Dim blnAddedStops As Boolean

        Try
            If IsReadOnly Then Throw New Exception("Order is read-only.")
            ' A non-zero LoadID means the order already belongs to a load.
            If Nz(mobjDRLoadOrder.Item("LoadID"), 0) <> 0 Then Throw New Exception("This order has already been added to a load.")

            'reascccept any outstanding changes
            If Modified Then AcceptScreenValues()
            If Not ValidateLoadOrder() Then Exit Sub

            'just delete any files hanging around.
            mobjLoad.GetDeletedRecords()
            ' This makes the current values the originals, so a later RejectChanges undoes only
            ' the stop creation and totals below.
            mobjLoad.LoadDataSet.AcceptChanges()

            'set the flag to tell the class to create the stops automatically
            mobjLoad.NewLoadOrderScreenID = CType(mobjDRLoadOrder.Item("LoadOrderScreenID"), Integer)

            'create the stops
            mobjLoad.CreateStopsForLoadOrder(mobjDRLoadOrder)
            ' This flag lets the Catch roll back only when stops were actually added.
            blnAddedStops = True
            mobjLoad.SyncLoadTotals(False)

            'save the load
            If Not mobjLoad.SaveLoad(False, True, True, strError, strWarning, False) Then
                ' Reverts to the baseline set by AcceptChanges, which removes the generated stops.
                mobjLoad.LoadDataSet.RejectChanges()
                MsgBox(If(strError = "", "Failed to save load for an unknown reason.", strError), MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                Exit Sub
            End If

            'open / create and show the load form
            frmLoad = New frmLoad
            frmLoad.MdiParent = pfrmMDIMain
            ' The load form opens the record by the LoadID that mobjLoad holds after the save.
            frmLoad.LoadID = mobjLoad.LoadID
            frmLoad.Show()
            Me.Close()
            frmLoad.Focus()
            frmLoad.UpdateUI()

        Catch excError As Exception
            blnError = True
            ShowErrorMsg(excError, False)
            ' Undoes the generated stops so the dataset matches what was saved before the click.
            If blnAddedStops Then mobjLoad.LoadDataSet.RejectChanges()

        Finally
            If blnError Then
                If Not frmLoad Is Nothing Then frmLoad.Dispose()
                UpdateUI()
            Else
                frmLoad = Nothing
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Opens the order's contact person editor, which needs an OrderContactID. A missing order row,
    ''' a null ID or a zero ID all end in the error message.
    ''' </summary>
    Private Sub lnkGetOrderContactPerson_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetOrderContactPerson.LinkClicked
        Dim frmContactPersons As frmContactPersons
        Dim intContactID As Integer

        Try
            ' If() short-circuits, so a missing order row gives 0 instead of a null reference
            ' error.
            intContactID = If(mobjDRLoadOrder Is Nothing, 0, CInt(Nz(mobjDRLoadOrder.Item("OrderContactID"), 0)))
            If intContactID = 0 Then Throw New Exception("No ordered by has been specified.")

            frmContactPersons = New frmContactPersons
            frmContactPersons.ReturnForm = Me
            frmContactPersons.ContactID = intContactID
            frmContactPersons.ContactPersonName = txtOrderContactPersonName.Text

            Select Case frmContactPersons.ShowDialog(pfrmMDIMain)
                Case DialogResult.OK
                    Modified = True
            End Select

        Catch excError As Exception
            ShowErrorMsg(excError, False)

        Finally
            If Not frmContactPersons Is Nothing Then frmContactPersons.Dispose()
            UpdateUI()

        End Try
    End Sub
    Private Sub lnkToggleLoadOrderCanceled_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkToggleLoadOrderCanceled.LinkClicked
        ' A canceled order goes back to Available, and any other status goes to Canceled. The
        ' screen reloads only when the toggle reports success.
        If CInt(Nz(mobjDRLoadOrder.Item("LoadOrderStatusID"), 0)) = BridaLin.clsTFEnums.LoadOrderStatusID.Canceled Then
            If ToggleLoadOrderCanceled(CInt(Nz(mobjDRLoadOrder.Item("LoadOrderStatusID"), 0)), BridaLin.clsTFEnums.LoadOrderStatusID.Available) Then SetLoadOrder(mintLoadOrderID, False)
        Else
            If ToggleLoadOrderCanceled(CInt(Nz(mobjDRLoadOrder.Item("LoadOrderStatusID"), 0)), BridaLin.clsTFEnums.LoadOrderStatusID.Canceled) Then SetLoadOrder(mintLoadOrderID, False)
        End If
    End Sub
    Private Sub tabItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabItems.SelectedIndexChanged
        ' Re-runs the resize layout so the newly selected tab's controls are sized correctly.
        OnResize(e)
    End Sub
    Public ReadOnly Property WriteLockID() As Integer
        Get
            ' CInt narrows the stored lock ID, and a value outside the Integer range raises an
            ' OverflowException.
            Return CInt(mlngWriteLockID)
        End Get
    End Property
    ''' <summary>
    ''' Releases the write lock held by a standalone form and drops the references to the load, the
    ''' order row and the pending item deletions. The Finally block clears them even if the release
    ''' throws.
    ''' </summary>
    Private Sub frmLoadOrder_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Try
            If mbStandalone Then
                If mlngWriteLockID <> 0 Then
                    CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).ReleaseWriteLock(pRequestSettings, mlngWriteLockID, False)
                    ' Zeroing the ID prevents the lock from being released twice.
                    mlngWriteLockID = 0
                End If
            End If
            mobjLoad = Nothing

        Catch excError As Exception
            ShowErrorMsg(excError, False)

        Finally
            mobjLoad = Nothing
            mobjDRLoadOrder = Nothing
            mcolDeleteLoadOrderItems = Nothing

        End Try
    End Sub
    Private Sub txtBillToContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Enter
        ' Enter, TextChanged and Leave work together: the code is looked up only if the text
        ' changed since focus entered the box.
        mbBillToContactCodeModified = False
    End Sub

    Private Sub txtBillToContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.TextChanged
        mbBillToContactCodeModified = True
    End Sub

    ''' <summary>
    ''' Resolves the typed bill-to code. A blank code clears ContactID. A code that matches no
    ''' contact restores the order's saved code and shows an error.
    ''' </summary>
    Private Sub txtBillToContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillToContactCode.Leave
        Dim objRequesterDataTable As DataTable

        Try

            If Not mbBillToContactCodeModified Then Exit Sub

            ' Set before ContactID is assigned in either branch below.
            mstrContactType = "BillTo"

            ' Even on this early exit, the Finally block still resets the modified flag.
            If Trim(txtBillToContactCode.Text) = "" Then
                ContactID = 0
                Exit Sub
            End If

            ' The lookup uses the sender's trimmed text, scoped to the user's company and search
            ' context subscriber.
            objRequesterDataTable = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(CType(sender, TextBox).Text)).Tables(0)
            If objRequesterDataTable.Rows.Count = 0 Then
                Throw New Exception("Invalid contact code.")
            Else
                ' If several contacts share the code, the first row wins.
                ContactID = CInt(objRequesterDataTable.Rows(0).Item("ContactID"))
            End If

        Catch excError As Exception
            ' Restoring the text raises TextChanged and sets the flag again, but the Finally block
            ' clears it right afterward.
            txtBillToContactCode.Text = Nz(mobjDRLoadOrder("BillToContactCode"))
            ShowErrorMsg(excError, False)

        Finally
            If Not objRequesterDataTable Is Nothing Then objRequesterDataTable.Dispose()
            mbBillToContactCodeModified = False

        End Try

    End Sub
    ''' <summary>
    ''' Switching payment method raises CheckedChanged on both the button being unchecked and the
    ''' one being checked. Acting only on the checked one calls SetBillTo exactly once.
    ''' </summary>
    Private Sub MethodOfPayment_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPPD.CheckedChanged, optCOL.CheckedChanged, opt3P.CheckedChanged
        If Not Populating Then
            If Not mobjDRLoadOrder Is Nothing Then
                If CType(sender, RadioButton).Checked Then SetBillTo("")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the bill-to address editor, pre-filled from the order's BillTo columns and carrying
    ''' over this form's read-only state. The ninth address argument is passed empty.
    ''' </summary>
    Private Sub lnkEditBillTo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditBillTo.LinkClicked
        Dim frmAddress As frmAddress

        Try
            frmAddress = New frmAddress
            frmAddress.ReturnForm = Me
            frmAddress.IsReadOnly = IsReadOnly
            With mobjDRLoadOrder
                frmAddress.SetAddress(Nz(.Item("BillToName")), Nz(.Item("BillToStreet")), Nz(.Item("BillToCity")), Nz(.Item("BillToState")), Nz(.Item("BillToZip")), Nz(.Item("BillToCountry")), Nz(.Item("BillToPhone")), Nz(.Item("BillToFax")), "", Nz(.Item("BillToAttention")), Nz(.Item("BillToEmail")))
                If frmAddress.ShowDialog(pfrmMDIMain) = DialogResult.OK Then Modified = True
            End With
        Catch excError As Exception
            ShowErrorMsg(excError, False)
        Finally
            If Not frmAddress Is Nothing Then frmAddress.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Lets users type descriptions that are not in the combo list. A combo box cell rejects values
    ''' missing from its Items, so the typed value is added to the column's list before the cell
    ''' commits. The column is picked out by comparing the edited column index with the second
    ''' column's DisplayIndex.
    ''' </summary>
    Private Sub dgvItems_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgvItems.CellValidating
        Try
            If dgvItems.Columns.Count > 1 Then
                If e.ColumnIndex = dgvItems.Columns(1).DisplayIndex Then
                    Dim lDescriptionColumn As DataGridViewComboBoxColumn
                    lDescriptionColumn = dgvItems.Columns(1)
                    If Not lDescriptionColumn.Items.Contains(e.FormattedValue) Then
                        lDescriptionColumn.Items.Add(e.FormattedValue)
                        ' The value just added is the last item in the list, and it becomes the
                        ' cell value.
                        dgvItems.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = lDescriptionColumn.Items(lDescriptionColumn.Items.Count - 1)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("CellValidating: " & ex.Message, pstrMsgBoxTitle)
        End Try
    End Sub
    Private Sub dgvItems_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvItems.CellValueChanged
        Try
            If dgvItems.Columns.Count > 1 Then
                If e.ColumnIndex = dgvItems.Columns(1).DisplayIndex Then
                    ' A changed description may match a known contact item, which then fills in
                    ' the row's other cells.
                    PopulateOrderContactItems(e.RowIndex)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("CellValueChanged: " & ex.Message, pstrMsgBoxTitle)
        End Try
    End Sub

    Private Sub dgvItems_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvItems.EditingControlShowing
        Try
            If dgvItems.Columns.Count > 1 Then
                If dgvItems.CurrentCellAddress.X = dgvItems.Columns(1).DisplayIndex Then
                    Dim cb As ComboBox = CType(e.Control, ComboBox)
                    If cb IsNot Nothing Then
                        ' DropDown style makes the combo editable, so free text can be typed and
                        ' then added to the list by CellValidating.
                        cb.DropDownStyle = ComboBoxStyle.DropDown
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EditingControlShowing: " & ex.Message, pstrMsgBoxTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the item row's code, class, weight, package and dimension cells from the contact item
    ''' whose description matches. Only an exact single match fills anything; no match, or several
    ''' matches, leaves the row unchanged.
    ''' </summary>
    Private Sub PopulateOrderContactItems(ByVal intRowIndex As Integer)
        Dim drRows() As DataRow = Nothing
        Try
            If Not mobjDTOrderContactItems Is Nothing Then
                If mobjDTOrderContactItems.Rows.Count > 0 Then
                    Dim strDescription As String = dgvItems.Rows(intRowIndex).Cells("Description").FormattedValue.ToString
                    If strDescription <> "" Then
                        ' Single quotes are doubled for the Select filter syntax, so O'Brien
                        ' becomes 'O''Brien'.
                        drRows = mobjDTOrderContactItems.Select("ItemDescription = '" & strDescription.Replace("'", "''") & "'")
                        If drRows.Length = 1 Then
                            For Each drRow As DataRow In drRows
                                dgvItems.Rows(intRowIndex).Cells("Code").Value = drRow.Item("ItemCode")
                                dgvItems.Rows(intRowIndex).Cells("Class").Value = drRow.Item("FreightClass")
                                dgvItems.Rows(intRowIndex).Cells("Weight").Value = drRow.Item("ActualPieceWeight")
                                dgvItems.Rows(intRowIndex).Cells("Package Type").Value = drRow.Item("PackageType")
                                dgvItems.Rows(intRowIndex).Cells("Length").Value = drRow.Item("Length")
                                dgvItems.Rows(intRowIndex).Cells("Width").Value = drRow.Item("Width")
                                dgvItems.Rows(intRowIndex).Cells("Height").Value = drRow.Item("Height")
                                ' The flags are shown as Yes or No text, and a null value counts
                                ' as No.
                                dgvItems.Rows(intRowIndex).Cells("Stackable?").Value = IIf(CType(Nz(drRow.Item("IsStackable"), False), Boolean), "Yes", "No")
                                dgvItems.Rows(intRowIndex).Cells("Haz?").Value = IIf(CType(Nz(drRow.Item("IsHazMat"), False), Boolean), "Yes", "No")
                            Next drRow
                        End If
                    End If
                End If
            End If

        Catch excError As Exception
            ShowErrorMsg(excError, False)

        Finally
            drRows = Nothing

        End Try
    End Sub

End Class
