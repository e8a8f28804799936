' Event handlers on the contact form that edit the billing and physical address, contact items,
' notifications and extra contact addresses in the in-memory contact dataset, and that open
' related modal dialogs. Add and edit handlers share one pattern: they build a new row (ID 0,
' ContactID taken from the first Contacts row) or Find the existing row by the ID held in the
' selected list view item's Tag. They then hand the row to a modal dialog, and only on OK do they
' add the row to its table, refresh the list view and call Modify. Delete handlers confirm with
' the user, queue any saved (nonzero) ID in a delete collection, delete the row, remove it from
' the list view and reselect a neighbour. Option Compare Text makes string comparisons in this
' file, such as the sender name test, case-insensitive.
Option Compare Text

Partial Friend Class frmContact
    Inherits frmTFBase

#Region " Event Handlers - Addresses "
    ''' <summary>
    ''' One handler serves both address links and picks billing or physical by comparing the
    ''' sender's Name, which is late-bound because sender is typed as Object. mstrAddressType is
    ''' shared form state set before the dialog opens. It keeps that value after the dialog closes,
    ''' whatever the outcome.
    ''' </summary>
    Private Sub lnkEditAddress_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditBillingAddress.LinkClicked, lnkEditPhysicalAddress.LinkClicked
        Dim frmAddress As frmAddress
        Dim drContact As DataRow

        Try
            frmAddress = New frmAddress()
            frmAddress.ReturnForm = Me
            frmAddress.IsReadOnly = IsReadOnly

            'Get the data row
            drContact = mobjDRContact

            'Fill the form for the appropriate address type
            If sender.name = "lnkEditBillingAddress" Then
                ' Attention and Email are read with ToString instead of Nz, so a DBNull there
                ' becomes an empty string through DBNull.ToString.
                mstrAddressType = "BillTo"
                frmAddress.SetAddress( _
                    Nz(drContact.Item("ContactBillingName")), _
                    Nz(drContact.Item("ContactBillingStreet")), _
                    Nz(drContact.Item("ContactBillingCity")), _
                    Nz(drContact.Item("ContactBillingState")), _
                    Nz(drContact.Item("ContactBillingZip")), _
                    Nz(drContact.Item("ContactBillingCountry")), _
                    Nz(drContact.Item("ContactBillingPhone")), _
                    Nz(drContact.Item("ContactBillingFax")), _
                    Nz(drContact.Item("ContactBillingWATTS")), _
                    drContact.Item("ContactBillingAttention").ToString(), _
                    drContact.Item("ContactBillingEmail").ToString)

                ' When the billing address is marked as the same as the physical one, the dialog
                ' is told to disable its address components.
                frmAddress.DisableAddressComponents = chkBillingAddressIsPhysical.Checked
                ' Only an OK result re-renders the billing labels; a cancel leaves the display as
                ' it was.
                If frmAddress.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                    DisplayBillingAddress()
                End If
            Else
                mstrAddressType = "Physical"
                ' The name typed in the text box is written into the contact row before the dialog
                ' is filled, so the dialog shows the current name. This write to the row happens
                ' even if the user then cancels.
                drContact.Item("ContactName") = txtName.Text
                frmAddress.SetAddress( _
                    Nz(drContact.Item("ContactName")), _
                    Nz(drContact.Item("ContactStreet")), _
                    Nz(drContact.Item("ContactCity")), _
                    Nz(drContact.Item("ContactState")), _
                    Nz(drContact.Item("ContactZip")), _
                    Nz(drContact.Item("ContactCountry")), _
                    Nz(drContact.Item("ContactPhone")), _
                    Nz(drContact.Item("ContactFax")), _
                    Nz(drContact.Item("ContactWATTS")))
                If frmAddress.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                    DisplayPhysicalAddress()
                End If
            End If
        Catch ex As Exception
            ' Errors are reported to the user instead of propagating out of the event, so a
            ' failure leaves the form open.
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog variable stays Nothing if construction failed, hence the check before
            ' Dispose. UpdateUI runs on OK, cancel and error alike.
            If Not (frmAddress Is Nothing) Then frmAddress.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Re-renders the billing address on every toggle, so the displayed billing address always
    ''' follows the checkbox state.
    ''' </summary>
    Private Sub chkBillingAddressIsPhysical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBillingAddressIsPhysical.CheckedChanged
        'Set the billing address to be read only if it needs to match the phsyical
        DisplayBillingAddress()
    End Sub
#End Region

#Region " Event Handlers - Contact Items "
    ''' <summary>
    ''' Add and edit share this handler; the reference test on sender selects the add branch. A row
    ''' from NewRow is detached until Rows.Add, so cancelling an add simply drops it.
    ''' </summary>
    Private Sub lnkAddEditContactItem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditContactItem.LinkClicked, lnkAddContactItem.LinkClicked
        Dim intContactItemID As Integer
        Dim drContactItem As DataRow
        Dim blnAdd As Boolean
        Dim frmContactItem As frmContactItem

        Try
            'Figure out if we need to add or modify the record
            If sender Is lnkAddContactItem Then
                blnAdd = True
                drContactItem = mobjDSContact.Tables.Item("ContactItems").NewRow
                ' ID 0 marks a row that has no database record yet; the delete handler relies on
                ' this to skip queuing it. Reading Rows(0) of Contacts requires that table to hold
                ' at least one row.
                drContactItem.Item("ContactItemID") = 0
                drContactItem.Item("ContactID") = mobjDSContact.Tables.Item("Contacts").Rows(0).Item("ContactID")
            Else
                'Get the ID of the selected item
                blnAdd = False
                ' The list view Tag carries the row's key. SelectedItems.Item(0) throws when
                ' nothing is selected, and Rows.Find needs a primary key on ContactItems; either
                ' failure is caught and shown.
                intContactItemID = CType(tflvwItems.SelectedItems.Item(0).Tag, Integer)

                'Find the appropriate datarow
                drContactItem = mobjDSContact.Tables.Item("ContactItems").Rows.Find(intContactItemID)
                If drContactItem Is Nothing Then Throw New Exception("Unable to find contact item record in datatable.")
            End If

            'Display the dialog
            frmContactItem = New frmContactItem
            frmContactItem.ReturnForm = Me
            frmContactItem.SetContactItemDataRow(drContactItem)
            ' The dialog's Modify is called only for a new row, before the dialog is shown.
            If blnAdd Then frmContactItem.Modify()
            If frmContactItem.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                'Add or modify the item in the listview
                If blnAdd Then
                    ' The new row enters the table only after OK. It is then added to the list
                    ' view and selected by its ContactItemScreenID, so that column must hold a
                    ' value by this point.
                    mobjDSContact.Tables.Item("ContactItems").Rows.Add(drContactItem)
                    tflvwItems.AddRow(drContactItem)
                    tflvwItems.PickItem(drContactItem("ContactItemScreenID").ToString)
                Else
                    ' The edit path updates the list view entry keyed by the same Tag, here
                    ' converted to String, while Find above used it as an Integer.
                    tflvwItems.UpdateRow(CType(tflvwItems.SelectedItems.Item(0).Tag, String), drContactItem)
                End If
                ' The parent form is marked changed only when the dialog returned OK, for both add
                ' and edit.
                Modify()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Clearing the local row reference and disposing the dialog happens on every exit
            ' path, followed by UpdateUI.
            drContactItem = Nothing
            If Not (frmContactItem Is Nothing) Then frmContactItem.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' The selected index is captured before anything is removed so a neighbouring item can be
    ''' selected afterwards.
    ''' </summary>
    Private Sub lnkDeleteContactItem_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteContactItem.LinkClicked
        Dim intIndex As Integer
        Dim intContactItemID As Integer
        Dim drContactItem As DataRow

        Try
            'Get the index of the selected row
            intIndex = tflvwItems.SelectedItems.Item(0).Index

            'Get the id and make sure the user wants to delete this one
            intContactItemID = CType(tflvwItems.SelectedItems.Item(0).Tag, Integer)
            ' DefaultButton2 makes No the default, so pressing Enter does not delete. Exit Sub
            ' inside the Try still runs the Finally block, so UpdateUI is called on a declined
            ' delete too.
            If MsgBox("Are you sure you want to delete this item?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Get the datarow
            drContactItem = mobjDSContact.Tables.Item("ContactItems").Rows.Find(intContactItemID)
            If drContactItem Is Nothing Then Throw New Exception("Unable to find contact item record in datatable.")

            'Add the appropriate info to the delete collection
            If Nz(drContactItem.Item("ContactItemID"), 0) <> 0 Then
                ' Only rows already saved (nonzero ID; Nz turns DBNull into 0) are queued for
                ' deletion. Unsaved rows with ID 0 just disappear from the dataset.
                mcolDeleteContactItems.Add(drContactItem.Item("ContactItemID"))
            End If

            'Delete the datarow
            drContactItem.Delete()

            'Delete the row in the listview
            tflvwItems.RemoveRow(CType(tflvwItems.SelectedItems.Item(0).Tag, String))
            Modify()

            'Set the next item
            If tflvwItems.Items.Count > 0 Then
                ' Worked example: with 5 items, deleting index 4 leaves 4 items; 4 > 3, so index 3
                ' (the new last item) is selected. Deleting index 1 selects index 1, which is the
                ' item that followed the deleted one.
                If intIndex > tflvwItems.Items.Count - 1 Then
                    tflvwItems.Items.Item(tflvwItems.Items.Count - 1).Selected = True
                Else
                    tflvwItems.Items.Item(intIndex).Selected = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactItem = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' A double-click edits only when exactly one item is selected and the edit link is enabled, so
    ''' it obeys the same permission as the link. Passing lnkEditContactItem as sender makes the
    ''' shared handler take its edit branch.
    ''' </summary>
    Private Sub tflvwItems_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwItems.ItemActivate
        If tflvwItems.SelectedItems.Count = 1 AndAlso lnkEditContactItem.Enabled Then
            'User double-clicked an item in the listview, so edit it
            lnkAddEditContactItem_LinkClicked(Me.lnkEditContactItem, New LinkLabelLinkClickedEventArgs(lnkEditContactItem.Links.Item(0)))
        End If
    End Sub
#End Region

#Region " Event Handlers - Notifications "
    ''' <summary>
    ''' Same add/edit flow as contact items, applied to the ContactNotifications table and its list
    ''' view; a new row is discarded on cancel because it is never added.
    ''' </summary>
    Private Sub lnkAddEditNotification_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditNotification.LinkClicked, lnkAddNotification.LinkClicked
        Dim intContactNotificationID As Integer
        Dim drContactNotification As DataRow
        Dim blnAdd As Boolean
        Dim frmContactNotification As frmContactNotification

        Try
            'Figure out if we need to add or modify the record
            If sender Is lnkAddNotification Then
                blnAdd = True
                drContactNotification = mobjDSContact.Tables.Item("ContactNotifications").NewRow
                ' ID 0 marks an unsaved notification, which the delete handler will not queue;
                ' ContactID comes from the first Contacts row.
                drContactNotification.Item("ContactNotificationID") = 0
                drContactNotification.Item("ContactID") = mobjDSContact.Tables.Item("Contacts").Rows(0).Item("ContactID")
            Else
                'Get the ID of the selected item
                blnAdd = False
                ' The Tag of the single selected item supplies the key for Rows.Find; an empty
                ' selection throws and is reported.
                intContactNotificationID = CType(tflvwNotifications.SelectedItems.Item(0).Tag, Integer)

                'Find the appropriate datarow
                drContactNotification = mobjDSContact.Tables.Item("ContactNotifications").Rows.Find(intContactNotificationID)
                If drContactNotification Is Nothing Then Throw New Exception("Unable to find contact notification record in datatable.")
            End If

            'Display the dialog
            frmContactNotification = New frmContactNotification
            frmContactNotification.ReturnForm = Me
            frmContactNotification.SetContactNotificationDataRow(drContactNotification)
            If blnAdd Then frmContactNotification.Modify()
            If frmContactNotification.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                'Add or modify the item in the listview
                If blnAdd Then
                    ' After OK the new row joins the table, then the list view adds it and selects
                    ' it by ContactNotificationScreenID.
                    mobjDSContact.Tables.Item("ContactNotifications").Rows.Add(drContactNotification)
                    tflvwNotifications.AddRow(drContactNotification)
                    tflvwNotifications.PickItem(drContactNotification("ContactNotificationScreenID").ToString)
                Else
                    tflvwNotifications.UpdateRow(CType(tflvwNotifications.SelectedItems.Item(0).Tag, String), drContactNotification)
                End If
                Modify()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactNotification = Nothing
            If Not (frmContactNotification Is Nothing) Then frmContactNotification.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the contact item delete: capture the index, confirm, queue a saved ID, delete the
    ''' row, remove it from the list view and reselect.
    ''' </summary>
    Private Sub lnkDeleteNotification_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteNotification.LinkClicked
        Dim intIndex As Integer
        Dim intContactNotificationID As Integer
        Dim drContactNotification As DataRow

        Try
            'Get the index of the selected row
            intIndex = tflvwNotifications.SelectedItems.Item(0).Index

            'Get the id and make sure the user wants to delete this one
            intContactNotificationID = CType(tflvwNotifications.SelectedItems.Item(0).Tag, Integer)
            If MsgBox("Are you sure you want to delete this notification?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Get the datarow
            drContactNotification = mobjDSContact.Tables.Item("ContactNotifications").Rows.Find(intContactNotificationID)
            If drContactNotification Is Nothing Then Throw New Exception("Unable to find contact item record in datatable.")

            'Add the appropriate info to the delete collection
            If Nz(drContactNotification.Item("ContactNotificationID"), 0) <> 0 Then
                ' Queued only when the ID is nonzero, so notifications never saved are not sent
                ' for deletion.
                mcolDeleteContactNotifications.Add(drContactNotification.Item("ContactNotificationID"))
            End If

            'Delete the datarow
            drContactNotification.Delete()

            'Delete the row in the listview
            tflvwNotifications.RemoveRow(CType(tflvwNotifications.SelectedItems.Item(0).Tag, String))
            Modify()

            'Set the next item
            If tflvwNotifications.Items.Count > 0 Then
                ' Selects the item now at the old index, or the last item when the deleted one was
                ' last; nothing is selected once the list is empty.
                If intIndex > tflvwNotifications.Items.Count - 1 Then
                    tflvwNotifications.Items.Item(tflvwNotifications.Items.Count - 1).Selected = True
                Else
                    tflvwNotifications.Items.Item(intIndex).Selected = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactNotification = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Double-click routes to the edit branch only with one selected item and the edit link
    ''' enabled.
    ''' </summary>
    Private Sub tflvwNotifications_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwNotifications.ItemActivate
        If tflvwNotifications.SelectedItems.Count = 1 AndAlso lnkEditNotification.Enabled Then
            'User double-clicked an item in the listview, so edit it
            lnkAddEditNotification_LinkClicked(Me.lnkEditNotification, New LinkLabelLinkClickedEventArgs(lnkEditNotification.Links.Item(0)))
        End If
    End Sub
#End Region

#Region " Event Handlers - Contact Addresses "
    ''' <summary>
    ''' Extra addresses pass their row through the shared field mobjDRContactAddress rather than
    ''' through the dialog's return value.
    ''' </summary>
    Private Sub lnkAddContactAddress_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddContactAddress.LinkClicked
        Dim drContactAddress As DataRow
        Dim frmAddress As frmAddress

        Try
            'Add anew row to the datatable
            drContactAddress = mobjDSContact.Tables.Item("ContactAddresses").NewRow
            ' A new address defaults its country to the contact's own country, falling back to the
            ' user's default country when that is DBNull.
            drContactAddress.Item("Country") = Nz(mobjDSContact.Tables.Item("Contacts").Rows(0).Item("ContactCountry"), pobjUser.DefaultCountry)
            drContactAddress.Item("ContactAddressID") = 0
            drContactAddress.Item("ContactID") = mobjDSContact.Tables.Item("Contacts").Rows(0).Item("ContactID")
            ' The shared field points at the new row while the dialog is open. After OK the row is
            ' read back from this field, so whatever row it holds then is the one added.
            mobjDRContactAddress = drContactAddress

            'Create and display the dialog
            frmAddress = New frmAddress
            frmAddress.ReturnForm = Me
            With drContactAddress
                ' This SetAddress overload also receives the screen ID, the address type ID (both
                ' 0 when null) and the whole ContactAddresses table.
                frmAddress.SetAddress(CType(Nz(.Item("ContactAddressScreenID"), 0), Integer), CType(Nz(.Item("ContactAddressTypeID"), 0), Integer), Nz(.Item("Name")), Nz(.Item("Street")), Nz(.Item("City")), Nz(.Item("State")), _
                                      Nz(.Item("Zip")), Nz(.Item("Country")), Nz(.Item("Phone")), Nz(.Item("Fax")), Nz(.Item("WATTS")), Nz(.Item("Attention")), Nz(.Item("Email")), mobjDSContact.Tables.Item("ContactAddresses"))
            End With
            ' Modify is called on the address dialog before it is shown, for both add and edit.
            frmAddress.Modify()
            If frmAddress.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                'Add the row in the listview and mark the form as changed
                drContactAddress = mobjDRContactAddress
                ' The row added here is the one reloaded from mobjDRContactAddress just above, not
                ' necessarily the local row built earlier. Only after OK is it added, shown in the
                ' list and selected by ContactAddressScreenID.
                mobjDSContact.Tables.Item("ContactAddresses").Rows.Add(drContactAddress)
                tflvwContactAddresses.AddRow(drContactAddress)
                tflvwContactAddresses.PickItem(drContactAddress("ContactAddressScreenID").ToString)
                Modify()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactAddress = Nothing
            If Not (frmAddress Is Nothing) Then frmAddress.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the item and notification handlers, this one returns quietly when nothing is selected
    ''' instead of throwing.
    ''' </summary>
    Private Sub lnkEditContactAddress_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditContactAddress.LinkClicked
        Dim intContactAddressID As Integer
        Dim drContactAddress As DataRow
        Dim frmAddress As frmAddress

        Try
            'Exit if there are 0 selected items
            If tflvwContactAddresses.SelectedItems.Count = 0 Then Exit Sub

            'Get the ID of the selected item
            intContactAddressID = CType(tflvwContactAddresses.SelectedItems.Item(0).Tag, Integer)

            'Find the appropriate datarow
            drContactAddress = mobjDSContact.Tables.Item("ContactAddresses").Rows.Find(intContactAddressID)
            If drContactAddress Is Nothing Then Throw New Exception("Unable to find contact Address record in datatable.")

            'Create and display the dialog
            frmAddress = New frmAddress
            frmAddress.ReturnForm = Me
            With drContactAddress
                frmAddress.SetAddress(CType(Nz(.Item("ContactAddressScreenID"), 0), Integer), CType(Nz(.Item("ContactAddressTypeID"), 0), Integer), Nz(.Item("Name")), Nz(.Item("Street")), Nz(.Item("City")), Nz(.Item("State")), _
                                      Nz(.Item("Zip")), Nz(.Item("Country")), Nz(.Item("Phone")), Nz(.Item("Fax")), Nz(.Item("WATTS")), Nz(.Item("Attention")), Nz(.Item("Email")), mobjDSContact.Tables.Item("ContactAddresses"))
            End With
            ' The shared field is set after the dialog is filled and before it is shown; after OK
            ' the row is read back from it.
            mobjDRContactAddress = drContactAddress
            frmAddress.Modify()
            If frmAddress.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                'Modify the item in the listview and mark the form as changed
                drContactAddress = mobjDRContactAddress
                ' The list view entry keyed by the selected Tag is refreshed from the row reloaded
                ' out of the shared field.
                tflvwContactAddresses.UpdateRow(CType(tflvwContactAddresses.SelectedItems.Item(0).Tag, String), drContactAddress)
                Modify()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactAddress = Nothing
            If Not (frmAddress Is Nothing) Then frmAddress.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes an extra address after confirmation; an empty selection exits quietly, and Finally
    ''' still runs UpdateUI.
    ''' </summary>
    Private Sub lnkDeleteContactAddress_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteContactAddress.LinkClicked
        Dim intContactAddressID As Integer
        Dim intIndex As Integer
        Dim drContactAddress As DataRow

        Try
            'Exit if there are 0 selected items
            If tflvwContactAddresses.SelectedItems.Count = 0 Then Exit Sub

            'Get the ID of the selected item
            intContactAddressID = CType(tflvwContactAddresses.SelectedItems.Item(0).Tag, Integer)

            'Get the index of the selected row
            intIndex = tflvwContactAddresses.SelectedItems.Item(0).Index

            'Make sure the user wants to delete
            If MsgBox("Are you sure you want to delete this address?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            'Get the datarow
            drContactAddress = mobjDSContact.Tables.Item("ContactAddresses").Rows.Find(intContactAddressID)
            If drContactAddress Is Nothing Then Throw New Exception("Unable to find contact Address record in datatable.")

            'Add the appropriate info to the delete collection
            If Nz(drContactAddress.Item("ContactAddressID"), 0) <> 0 Then
                ' A nonzero ContactAddressID means the address exists in the database, so its ID
                ' is queued; unsaved addresses are only removed from the dataset.
                mcolDeleteContactAddresses.Add(drContactAddress.Item("ContactAddressID"))
            End If

            'Delete the datarow
            drContactAddress.Delete()

            'Delete the row in the listview
            tflvwContactAddresses.RemoveRow(CType(tflvwContactAddresses.SelectedItems.Item(0).Tag, String))
            Modify()

            'Set the next item
            If tflvwContactAddresses.Items.Count > 0 Then
                ' Same reselection rule: stay at the old index if it still exists, otherwise
                ' select the new last item.
                If intIndex > tflvwContactAddresses.Items.Count - 1 Then
                    tflvwContactAddresses.Items.Item(tflvwContactAddresses.Items.Count - 1).Selected = True
                Else
                    tflvwContactAddresses.Items.Item(intIndex).Selected = True
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactAddress = Nothing
            UpdateUI()
        End Try
    End Sub
#End Region

#Region " Event Handlers - Contact "
    ''' <summary>
    ''' The screen caption is rebuilt on every change to the code text, so it tracks typing.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        SetScreenCaption()
    End Sub

    ''' <summary>
    ''' Opens the routing guide dialog for this contact and passes along whether deleting a routing
    ''' guide is allowed.
    ''' </summary>
    Private Sub lnkRoutingGuides_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRoutingGuides.LinkClicked
        Dim frmContactRoutingGuides As frmContactRoutingGuides

        Try
            frmContactRoutingGuides = New frmContactRoutingGuides
            frmContactRoutingGuides.ReturnForm = Me
            frmContactRoutingGuides.CanDeleteRoutingGuide = CanDeleteRoutingGuide
            ' CInt on ContactID throws if the column is DBNull; the Catch reports that.
            frmContactRoutingGuides.ContactID = CInt(mobjDRContact.Item("ContactID"))

            frmContactRoutingGuides.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmContactRoutingGuides.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the charge GL code dialog for this contact; unlike the other dialogs it sets no
    ''' ReturnForm and does not call UpdateUI afterwards.
    ''' </summary>
    Private Sub lnkAPChargeGLCodes_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkContactChargeGLCodes.LinkClicked
        Dim frmContactChargeGLCodes As frmContactChargeGLCodes

        Try
            frmContactChargeGLCodes = New frmContactChargeGLCodes
            frmContactChargeGLCodes.ContactID = CInt(mobjDRContact.Item("ContactID"))

            frmContactChargeGLCodes.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmContactChargeGLCodes Is Nothing) Then
                frmContactChargeGLCodes.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens the agents dialog for this contact, then calls UpdateUI once it closes.
    ''' </summary>
    Private Sub lnkContactAgents_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkContactAgents.LinkClicked
        Dim frmContactAgents As frmContactAgents

        Try
            frmContactAgents = New frmContactAgents
            frmContactAgents.ReturnForm = Me
            frmContactAgents.ContactID = CInt(mobjDRContact.Item("ContactID"))
            frmContactAgents.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmContactAgents.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the credit card dialog for this contact, then calls UpdateUI once it closes.
    ''' </summary>
    Private Sub lnkCreditCards_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreditCards.LinkClicked
        Dim frmContactCreditCards As frmContactCreditCards

        Try
            frmContactCreditCards = New frmContactCreditCards
            frmContactCreditCards.ReturnForm = Me
            frmContactCreditCards.ContactID = CInt(mobjDRContact.Item("ContactID"))

            frmContactCreditCards.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmContactCreditCards.Dispose()
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkContactEvents_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkContactEvents.LinkClicked
        Dim frmEvents As frmEvents

        Try
            frmEvents = New frmEvents
            frmEvents.ReturnForm = Me
            ' Events are loaded for the object type "Contact" and this contact's ID before the
            ' dialog is shown.
            frmEvents.ShowEvents("Contact", CInt(mobjDRContact.Item("ContactID")))
            frmEvents.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmEvents Is Nothing) Then
                frmEvents.Dispose()
            End If
        End Try
    End Sub

    Private Sub lnkImages_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImages.LinkClicked
        Dim frmImages As frmImages

        Try
            ' Nz treats a DBNull ID as 0, so a contact that is not yet saved gets this message
            ' through ShowErrorMsg and no images dialog opens.
            If Nz(mobjDRContact.Item("ContactID"), 0) = 0 Then Throw New Exception("You must save your changes before adding images.")

            frmImages = New frmImages
            frmImages.SetObject("Contact", CInt(mobjDRContact.Item("ContactID")))

            ' Unlike the other dialogs, this one is shown without the MDI main form as its owner.
            frmImages.ShowDialog()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not (frmImages Is Nothing) Then
                frmImages.Dispose()
            End If
        End Try
    End Sub
#End Region

End Class
