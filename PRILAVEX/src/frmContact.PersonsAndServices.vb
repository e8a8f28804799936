' Lets the user manage a contact's persons, services, sales reps, logo and addresses. Add handlers
' build a detached DataRow in mobjDSContact, hand it to a modal child dialog, and only add it to
' its table and list view when the dialog returns OK. Edit and delete handlers find the row by
' using the selected list item's Tag as the primary key, and deletes queue nonzero IDs in the
' mcolDelete collections. The address methods write into mobjDRContact or mobjDRContactAddress,
' and the Display methods format those fields into the read-only text boxes. Option Compare Text
' makes every string comparison here case-insensitive, including the mstrAddressType and
' sender.name checks.
Option Compare Text

Imports System.IO

Partial Friend Class frmContact
    Inherits frmTFBase

#Region " Member Variables "

#End Region 'Member Variables

#Region " Controls "

#End Region 'Controls

#Region " Control Event Handlers "

    ''' <summary>
    ''' Creates a contact person with ID 0 and the parent ContactID, then lets the user fill it in
    ''' through frmContactPerson before it joins the table.
    ''' </summary>
    Private Sub lnkAddContactPerson_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddContactPerson.LinkClicked

        Dim drContactPerson As DataRow
        Dim frmContactPerson As frmContactPerson
        Dim lviAdded As ListViewItem

        Try
            ' NewRow gives a detached row with the table's schema, so cancelling the dialog leaves
            ' the ContactPersons table unchanged; the row is attached only at the Rows.Add below.
            drContactPerson = mobjDSContact.Tables("ContactPersons").NewRow

            'default the country to be the company default country
            drContactPerson("ContactPersonCountry") = Nz(mobjDSContact.Tables("Contacts").Rows(0)("ContactCountry"), pobjUser.DefaultCountry)
            ' ID 0 is what the delete handler checks for, so a person added here and deleted
            ' before it gets another ID is not queued in mcolDeleteContactPersons.
            drContactPerson("ContactPersonID") = 0
            ' Rows(0) means the Contacts table must hold at least one row; if it is empty this
            ' throws and the Catch shows the error.
            drContactPerson("ContactID") = mobjDSContact.Tables("Contacts").Rows(0)("ContactID")

            frmContactPerson = New frmContactPerson
            frmContactPerson.ReturnForm = Me
            frmContactPerson.SetContactPersonDataRow(drContactPerson)
            frmContactPerson.Modify()
            ' Only an OK result commits the row; any other result drops the detached row when the
            ' handler ends.
            If frmContactPerson.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                mobjDSContact.Tables("ContactPersons").Rows.Add(drContactPerson)
                lviAdded = Me.tflvwNames.AddRow(drContactPerson)
                ' The new item is picked by ContactPersonScreenID converted to a string, not by
                ' the Tag key the edit and delete handlers use.
                tflvwNames.PickItem(drContactPerson.Item("ContactPersonScreenID").ToString)
                ' A count of 1 means the new person is the only one in the list, so it becomes the
                ' checked (primary) person; setting Checked raises the shared ItemCheck handler
                ' below.
                If Me.tflvwNames.Items.Count = 1 Then
                    'default the first person added to be the primary
                    lviAdded.Checked = True
                End If

                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactPerson = Nothing

            ' frmContactPerson is still Nothing if an exception happened before it was created,
            ' hence the check; a form shown with ShowDialog is not disposed on close, so it is
            ' disposed here.
            If frmContactPerson IsNot Nothing Then
                frmContactPerson.Dispose()
            End If
            lviAdded = Nothing

            ' Runs on every path, including cancel and error, so the UI state is refreshed however
            ' the dialog ended.
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as adding a person, but when the first service is added its ContactServiceID is
    ''' also copied onto the contact row.
    ''' </summary>
    Private Sub lnkAddContactService_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddContactService.LinkClicked

        Dim drContactService As DataRow
        Dim frmContactService As frmContactService

        Try
            drContactService = mobjDSContact.Tables("ContactServices").NewRow

            ' ID 0 marks a new row; the delete handler skips queuing rows whose ID is 0.
            drContactService("ContactServiceID") = 0
            drContactService("ContactID") = mobjDSContact.Tables("Contacts").Rows(0)("ContactID")

            frmContactService = New frmContactService
            frmContactService.ReturnForm = Me
            frmContactService.SetContactServiceDataRow(drContactService)
            frmContactService.Modify()
            If frmContactService.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                mobjDSContact.Tables("ContactServices").Rows.Add(drContactService)
                tflvwServices.AddRow(drContactService)
                tflvwServices.PickItem(drContactService.Item("ContactServiceScreenID").ToString)
                ' Only the very first service is checked automatically; later services leave the
                ' existing check as it is.
                If Me.tflvwServices.Items.Count = 1 Then
                    'default the first one added to be selected
                    Me.tflvwServices.Items(0).Checked = True
                    ' The contact row takes the new service's ContactServiceID at the moment of
                    ' adding, so it holds whatever value the dialog left in that column.
                    mobjDRContact("ContactServiceID") = drContactService("ContactServiceID")
                End If
                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactService = Nothing

            If frmContactService IsNot Nothing Then
                frmContactService.Dispose()
            End If

            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Opens frmContactPerson on the existing row behind the selected list item and refreshes that
    ''' list item when the dialog returns OK.
    ''' </summary>
    Private Sub lnkEditContactPerson_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditContactPerson.LinkClicked

        Dim intContactPersonID As Integer
        Dim drContactPerson As DataRow
        Dim frmContactPerson As frmContactPerson

        Try

            ' SelectedItems(0) throws when nothing is selected, which the Catch reports; the Tag
            ' object is converted implicitly to Integer.
            intContactPersonID = tflvwNames.SelectedItems(0).Tag

            ' Rows.Find needs a primary key on ContactPersons; it returns Nothing rather than
            ' throwing when no row matches, which the next check turns into an error.
            drContactPerson = mobjDSContact.Tables("ContactPersons").Rows.Find(intContactPersonID)
            If drContactPerson Is Nothing Then
                Throw New Exception("Unable to find contact person record in datatable.")
            End If

            frmContactPerson = New frmContactPerson
            frmContactPerson.ReturnForm = Me
            frmContactPerson.SetContactPersonDataRow(drContactPerson)
            frmContactPerson.Modify()

            If frmContactPerson.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                ' The list item is refreshed by the same Tag key used to find the row, so the item
                ' and the row stay paired.
                tflvwNames.UpdateRow(tflvwNames.SelectedItems(0).Tag, drContactPerson)
                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactPerson = Nothing

            If frmContactPerson IsNot Nothing Then
                frmContactPerson.Dispose()
            End If

            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the person edit for services: Tag lookup, modal dialog, and a list refresh only on
    ''' OK.
    ''' </summary>
    Private Sub lnkEditContactService_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditContactService.LinkClicked

        Dim intContactServiceID As Integer
        Dim drContactService As DataRow
        Dim frmContactService As frmContactService

        Try
            ' Fails into the Catch when no service is selected, because SelectedItems is then
            ' empty.
            intContactServiceID = tflvwServices.SelectedItems(0).Tag

            ' Find returns Nothing for a missing key, so the explicit throw below gives the user a
            ' readable message.
            drContactService = mobjDSContact.Tables("ContactServices").Rows.Find(intContactServiceID)
            If drContactService Is Nothing Then
                Throw New Exception("Unable to find contact service record in datatable.")
            End If

            frmContactService = New frmContactService
            frmContactService.ReturnForm = Me
            frmContactService.SetContactServiceDataRow(drContactService)

            If frmContactService.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                tflvwServices.UpdateRow(tflvwServices.SelectedItems(0).Tag, drContactService)
                Modify()

            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactService = Nothing

            If frmContactService IsNot Nothing Then
                frmContactService.Dispose()
            End If

            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected person from the table and list after confirmation, then moves the
    ''' selection to a neighbouring item.
    ''' </summary>
    Private Sub lnkDeleteContactPerson_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteContactPerson.LinkClicked

        Dim drContactPerson As DataRow
        Dim intSelIndex As Integer
        Dim intContactPersonID As Integer

        Try

            ' Index and key are read before the confirmation box, so they describe the item that
            ' was selected when the link was clicked.
            intSelIndex = tflvwNames.SelectedItems(0).Index
            intContactPersonID = tflvwNames.SelectedItems(0).Tag

            'get confirmation
            If MsgBox("Are you sure you want to delete this person?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                ' Exit Sub inside Try still runs the Finally block, so UpdateUI is called even
                ' when the user answers No.
                Exit Sub
            End If

            drContactPerson = mobjDSContact.Tables("ContactPersons").Rows.Find(intContactPersonID)
            If drContactPerson Is Nothing Then
                Throw New Exception("Unable to find contact person record in datatable.")
            End If

            ' Rows with ID 0, such as those created by the add handler, are not put in
            ' mcolDeleteContactPersons; only nonzero IDs are queued.
            If Nz(drContactPerson("ContactPersonID"), 0) <> 0 Then
                Me.mcolDeleteContactPersons.Add(drContactPerson("ContactPersonID"))
            End If

            ' DataRow.Delete removes a row in the Added state outright and marks any other row as
            ' Deleted, so it stays in the table until changes are accepted.
            drContactPerson.Delete()
            tflvwNames.RemoveRow(tflvwNames.SelectedItems(0).Tag)
            Modify()

            ' Keeps a selection after the delete: with 5 items and index 4 deleted, 4 is now past
            ' the last index 3, so item 3 is picked; deleting index 1 picks the item that moved up
            ' into index 1.
            If tflvwNames.Items.Count > 0 Then
                If intSelIndex > tflvwNames.Items.Count - 1 Then
                    tflvwNames.Items(tflvwNames.Items.Count - 1).Selected = True
                Else
                    tflvwNames.Items(intSelIndex).Selected = True
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactPerson = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Same confirm, queue and reselect steps as the person delete, applied to ContactServices and
    ''' mcolDeleteContactServices.
    ''' </summary>
    Private Sub lnkDeleteContactService_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteContactService.LinkClicked

        Dim drContactService As DataRow
        Dim intSelIndex As Integer
        Dim intContactServiceID As Integer

        Try

            intSelIndex = tflvwServices.SelectedItems(0).Index
            intContactServiceID = tflvwServices.SelectedItems(0).Tag

            'get confirmation
            If MsgBox("Are you sure you want to delete this service?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            drContactService = mobjDSContact.Tables("ContactServices").Rows.Find(intContactServiceID)
            If drContactService Is Nothing Then
                Throw New Exception("Unable to find contact service record in datatable.")
            End If

            ' Only services with a nonzero ContactServiceID are queued, matching the 0 given to
            ' new rows by the add handler.
            If Nz(drContactService("ContactServiceID"), 0) <> 0 Then
                Me.mcolDeleteContactServices.Add(drContactService("ContactServiceID"))
            End If

            drContactService.Delete()
            tflvwServices.RemoveRow(tflvwServices.SelectedItems(0).Tag)
            Modify()

            ' With 3 items and index 2 deleted, 2 is past the new last index 1, so item 1 is
            ' selected; an empty list leaves nothing selected.
            If tflvwServices.Items.Count > 0 Then
                If intSelIndex > tflvwServices.Items.Count - 1 Then
                    tflvwServices.Items(tflvwServices.Items.Count - 1).Selected = True
                Else
                    tflvwServices.Items(intSelIndex).Selected = True
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactService = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Equipment type checks call Modify only after the list has been shown and outside population,
    ''' so filling the list in code does not count as a change.
    ''' </summary>
    Private Sub tflvwEquipmentTypes_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwEquipmentTypes.ItemCheck

        'set Modified flag, but not if we are populating the controls
        If Not Populating And tflvwEquipmentTypes.HasBeenShown Then
            Modify()
        End If

    End Sub

    ''' <summary>
    ''' One handler for the services, items and names lists; it allows a single checked entry per
    ''' list, and for the items list it copies the checked item's description and freight class into
    ''' the default fields.
    ''' </summary>
    Private Sub tflvwServicesItemsNames_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles tflvwServices.ItemCheck, tflvwItems.ItemCheck, _
                                                                                                                                              tflvwNames.ItemCheck

        Dim item As ListViewItem
        Dim bPreviousPopulating As Boolean
        Dim lvw As ctlTFListview
        Dim drItem As DataRow
        Dim objComboItem As ComboItem


        Try

            ' The incoming Populating value is saved so the Finally block can restore it rather
            ' than forcing it to False for a caller that set it.
            bPreviousPopulating = Populating

            'uncheck all other items since only allowed one primary per list
            lvw = CType(sender, ctlTFListview)

            'set Modified flag, but not if we are populating the controls
            If Not Populating And lvw.HasBeenShown Then
                Modify()

                ' NewValue is the state about to be applied; the item at e.Index is not yet
                ' checked when this runs.
                If e.NewValue = CheckState.Checked Then
                    ' Populating is raised while other items are unchecked, because each
                    ' item.Checked = False raises this handler again and the raised flag makes
                    ' that nested call skip all this logic.
                    Populating = True
                    For Each item In lvw.Items
                        ' Items are compared by reference, so only the item that raised the event
                        ' keeps its check.
                        If item IsNot lvw.Items(e.Index) Then item.Checked = False
                    Next
                End If

                'if selecting an item, then set default commodity and freight class
                If sender Is Me.tflvwItems AndAlso e.NewValue = CheckState.Checked Then
                    ' The item's Tag is passed to GetItem to get the DataRow behind the checked
                    ' list item.
                    drItem = Me.tflvwItems.GetItem(Me.tflvwItems.Items(e.Index).Tag)

                    'default commodity 
                    If drItem("ItemDescription").ToString.Trim <> "" Then
                        Me.txtDefaultCommodity.Text = drItem("ItemDescription")
                    End If

                    'default freight class
                    If Nz(drItem("FreightClass"), 0) <> 0 Then
                        For Each objComboItem In Me.cboDefaultFreightClass.Items()
                            ' Both values must pass IsNumeric before CDec, so a non-numeric combo
                            ' value is skipped instead of throwing; And evaluates both sides.
                            If IsNumeric(objComboItem.Value) And IsNumeric(Nz(drItem("FreightClass"))) Then
                                ' Matching is numeric, so a combo value of "70" matches a freight
                                ' class stored as 70.0; the first match wins.
                                If CDec(objComboItem.Value) = CDec(drItem("FreightClass")) Then
                                    Me.cboDefaultFreightClass.SelectedItem = objComboItem
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            item = Nothing
            lvw = Nothing
            drItem = Nothing

            ' Restored in Finally so an exception in the checks above cannot leave the flag
            ' raised.
            Populating = bPreviousPopulating
        End Try

    End Sub

    ''' <summary>
    ''' Loads a user-chosen file into mbytContactLogo and shows it in picContactLogo; cancelling the
    ''' dialog leaves both untouched.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim strmReader As FileStream
        Dim msLogo As MemoryStream

        Dim opDlg As New OpenFileDialog

        Try

            If opDlg.ShowDialog() = DialogResult.OK Then
                ' Modify is called as soon as a file is chosen, before the file is read, so a file
                ' that fails to load still goes through Modify.
                Modify()
            Else
                Exit Sub
            End If

            strmReader = New System.IO.FileStream(opDlg.FileName, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            ' VB array bounds are upper indexes, so Length - 1 gives exactly Length bytes, e.g. a
            ' 2048-byte file gives bytResult(0 To 2047); an empty file gives an empty array, and
            ' Image.FromStream then throws into the Catch.
            Dim bytResult(CInt(strmReader.Length) - 1) As Byte
            strmReader.Read(bytResult, 0, CInt(strmReader.Length))
            ' mbytContactLogo is assigned before the bytes are checked as an image, so it holds
            ' the file's bytes even when the decode below fails.
            mbytContactLogo = bytResult

            msLogo = New MemoryStream(mbytContactLogo, 0, CInt(strmReader.Length))
            ' Image.FromStream needs its stream kept open for the image's lifetime, so a separate
            ' Bitmap copy is placed in the picture box and the stream-based image is disposed.
            Using imgLogo As Image = Image.FromStream(msLogo)
                picContactLogo.Image = New Bitmap(imgLogo)
            End Using

            msLogo.Close()
            strmReader.Close()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

            ' Closing again here covers the error path, where the Close in the Try was skipped;
            ' calling Close on an already closed FileStream is allowed.
            If strmReader IsNot Nothing Then
                strmReader.Close()
            End If
            strmReader = Nothing
            msLogo = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Runs its body only the first time the form is activated, guarded by mbActivated, and then
    ''' puts focus on txtCode.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

        Dim intCurrentTab As Integer
        Dim iCounter As Integer

        If mbActivated = False Then

            'this is a bit of a hack, but for some reason the controls don't get drawn when the tabpages are not selected.
            'therefore, we'll loop through and select the tabs so that they are drawn
            With tabMain
                ' The starting tab is saved so the user ends up on the same tab after each page
                ' has been selected in turn.
                intCurrentTab = .SelectedIndex
                ' Selecting every page once makes each page's controls display, per the comment
                ' above; without this, controls on pages not yet selected would not be drawn.
                For iCounter = 0 To .TabPages.Count - 1
                    .SelectedIndex = iCounter
                Next
                .SelectedIndex = intCurrentTab
            End With

            Me.txtCode.Focus()

            mbActivated = True
        End If

    End Sub

    ''' <summary>
    ''' Activating a service item opens it for editing only when the edit link is enabled, so the
    ''' link's enabled state also governs this shortcut.
    ''' </summary>
    Private Sub tflvwServices_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwServices.ItemActivate

        If Me.lnkEditContactService.Enabled Then
            Call lnkEditContactService_LinkClicked(Me.lnkEditContactService, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditContactService.Links(0)))
        End If

    End Sub

#Region " Sales Reps Events "

    ''' <summary>
    ''' Adds a sales rep with ContactSalesRepID and SalesRepID both 0; unlike services and persons,
    ''' no item is checked by default, and the new item is selected directly from AddRow's return
    ''' value.
    ''' </summary>
    Private Sub lnkAddSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddSalesRep.LinkClicked

        Dim drContactSalesRep As DataRow
        Dim frmContactSalesRep As frmContactSalesRep

        Try

            drContactSalesRep = mobjDSContact.Tables("ContactSalesReps").NewRow
            drContactSalesRep("ContactSalesRepID") = 0
            drContactSalesRep("SalesRepID") = 0
            drContactSalesRep("ContactID") = mobjDSContact.Tables("Contacts").Rows(0)("ContactID")

            frmContactSalesRep = New frmContactSalesRep
            frmContactSalesRep.ReturnForm = Me
            frmContactSalesRep.SetSalesRepDataRow(drContactSalesRep)
            frmContactSalesRep.Modify()

            If frmContactSalesRep.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                mobjDSContact.Tables("ContactSalesReps").Rows.Add(drContactSalesRep)
                tflvwContactSalesReps.AddRow(drContactSalesRep).Selected = True
                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactSalesRep = Nothing
            If frmContactSalesRep IsNot Nothing Then
                frmContactSalesRep.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Edits the selected sales rep; unlike the person and service edits, it exits quietly unless
    ''' exactly one item is selected.
    ''' </summary>
    Private Sub lnkEditSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditSalesRep.LinkClicked

        Dim drContactSalesRep As DataRow
        Dim frmContactSalesRep As frmContactSalesRep

        Try

            If tflvwContactSalesReps.SelectedItems.Count <> 1 Then Exit Sub

            ' The Tag is passed straight to Rows.Find without an Integer conversion and must match
            ' the ContactSalesReps primary key.
            drContactSalesRep = mobjDSContact.Tables("ContactSalesReps").Rows.Find(tflvwContactSalesReps.SelectedItems(0).Tag)
            If drContactSalesRep Is Nothing Then
                Throw New Exception("Could not find sales rep record in underlying dataset.")
            End If

            frmContactSalesRep = New frmContactSalesRep
            frmContactSalesRep.ReturnForm = Me
            frmContactSalesRep.SetSalesRepDataRow(drContactSalesRep)

            If frmContactSalesRep.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                tflvwContactSalesReps.UpdateRow(tflvwContactSalesReps.SelectedItems(0).Tag, drContactSalesRep)
                Modify()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmContactSalesRep IsNot Nothing Then
                frmContactSalesRep.Dispose()
            End If
            drContactSalesRep = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Here the row is looked up before the confirmation, so a missing record is reported without
    ''' asking the user first.
    ''' </summary>
    Private Sub lnkDeleteSalesRep_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteSalesRep.LinkClicked

        Dim drContactSalesRep As DataRow
        Dim intSelIndex As Integer

        Try

            intSelIndex = tflvwContactSalesReps.SelectedItems(0).Index
            Dim intContactSalesRepID As Integer = tflvwContactSalesReps.SelectedItems(0).Tag

            drContactSalesRep = mobjDSContact.Tables("ContactSalesReps").Rows.Find(intContactSalesRepID)
            If drContactSalesRep Is Nothing Then
                Throw New Exception("Could not find sales rep record in underlying dataset.")
            End If

            If MsgBox("Are you sure you want to delete this sales rep?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' As with persons and services, only nonzero ContactSalesRepID values go into
            ' mcolDeleteContactSalesReps.
            If Nz(drContactSalesRep("ContactSalesRepID"), 0) <> 0 Then
                Me.mcolDeleteContactSalesReps.Add(drContactSalesRep("ContactSalesRepID"))
            End If
            drContactSalesRep.Delete()
            tflvwContactSalesReps.RemoveRow(tflvwContactSalesReps.SelectedItems(0).Tag)
            Modify()

            ' Selects the item now at the deleted index, or the last item when the deleted one was
            ' last.
            If tflvwContactSalesReps.Items.Count > 0 Then
                If intSelIndex > tflvwContactSalesReps.Items.Count - 1 Then
                    tflvwContactSalesReps.Items(tflvwContactSalesReps.Items.Count - 1).Selected = True
                Else
                    tflvwContactSalesReps.Items(intSelIndex).Selected = True
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            drContactSalesRep = Nothing
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Passes the list view as sender; the edit handler does not read sender, so only the enabled
    ''' check on lnkEditSalesRep matters.
    ''' </summary>
    Private Sub tflvwContactSalesReps_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContactSalesReps.ItemActivate

        If Me.lnkEditSalesRep.Enabled Then
            Call lnkEditSalesRep_LinkClicked(sender, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditSalesRep.Links(0)))
        End If

    End Sub

#End Region

    ''' <summary>
    ''' F2 in either address box acts like the matching edit link; any sender not named
    ''' txtBillingAddress is treated as the physical address.
    ''' </summary>
    Private Sub txtAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBillingAddress.KeyUp, txtPhysicalAddress.KeyUp

        If e.KeyCode = Keys.F2 Then
            ' sender is Object, so .name is resolved late at run time, and Option Compare Text
            ' makes the name match case-insensitive.
            If sender.name = "txtBillingAddress" Then
                If Me.lnkEditBillingAddress.Enabled = True Then
                    Call lnkEditAddress_LinkClicked(Me.lnkEditBillingAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditBillingAddress.Links(0)))
                End If
            Else
                If Me.lnkEditPhysicalAddress.Enabled = True Then
                    Call lnkEditAddress_LinkClicked(Me.lnkEditPhysicalAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditPhysicalAddress.Links(0)))
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking an address box calls lnkEditAddress_LinkClicked with the matching link, but
    ''' only while that link is enabled.
    ''' </summary>
    Private Sub txtAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillingAddress.DoubleClick, txtPhysicalAddress.DoubleClick

        'psuedo edit link will only be enabled if item is enabled
        If sender.name = "txtBillingAddress" Then
            If Me.lnkEditBillingAddress.Enabled = True Then
                Call lnkEditAddress_LinkClicked(Me.lnkEditBillingAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditBillingAddress.Links(0)))
            End If
        Else
            If Me.lnkEditPhysicalAddress.Enabled = True Then
                Call lnkEditAddress_LinkClicked(Me.lnkEditPhysicalAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditPhysicalAddress.Links(0)))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Entering an empty address box opens the address editor right away, unless IsReadOnly is
    ''' True.
    ''' </summary>
    Private Sub txtAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBillingAddress.Enter, txtPhysicalAddress.Enter
        'allow them to edit the address by just tabbing to the field
        If IsReadOnly = False Then
            If sender.name = "txtBillingAddress" Then

                'cehck if we even have a billing address
                If txtBillingAddress.Text = "" And Me.chkBillingAddressIsPhysical.Checked = False Then
                    'then we don't have a billing address, and we aren't using the physical address for billing, so lets prompt them to add one
                    'psuedo edit link will only be enabled if item is enabled
                    If Me.lnkEditBillingAddress.Enabled = True Then
                        Call lnkEditAddress_LinkClicked(Me.lnkEditBillingAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditBillingAddress.Links(0)))
                    End If
                End If
            Else
                'check if we have a phyiscal address
                If txtPhysicalAddress.Text = "" Then
                    'then prompt them to add one
                    'psuedo edit link will only be enabled if item is enabled
                    If Me.lnkEditPhysicalAddress.Enabled = True Then
                        Call lnkEditAddress_LinkClicked(Me.lnkEditPhysicalAddress, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditPhysicalAddress.Links(0)))
                    End If
                End If
            End If
        End If
    End Sub

#End Region 'Control Event Handlers

#Region " Methods "

    ''' <summary>
    ''' put the address info on the Contacts table
    ''' </summary>
    ''' <remarks>this version is only used by the EditAddress procedure to set department and billing addresses</remarks>
    Public Sub SetAddress(ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, ByVal strState As String, _
                        ByVal strZip As String, ByVal strCountry As String, ByVal strPhone As String, ByVal strFax As String, _
                        ByVal strWATTS As String, ByVal strFormattedAddress As String, ByVal strAttention As String, _
                        ByVal strEmail As String)

        ' Writes into mobjDRContact through the local alias; setting drContact to Nothing at the
        ' end drops only the alias, not the row.
        Dim drContact As DataRow

        drContact = mobjDRContact

        ' Any mstrAddressType other than "BillTo" (compared case-insensitively) writes the
        ' physical fields; that branch does not store strAttention or strEmail.
        If mstrAddressType = "BillTo" Then
            'currently setting the billing address so put it on the right fields
            drContact("BillingAddressIsPhysical") = Me.chkBillingAddressIsPhysical.Checked
            drContact("ContactBillingName") = strName
            drContact("ContactBillingStreet") = strStreet
            drContact("ContactBillingCity") = strCity
            drContact("ContactBillingState") = strState
            drContact("ContactBillingZip") = strZip
            drContact("ContactBillingCountry") = strCountry
            drContact("ContactBillingPhone") = strPhone
            drContact("ContactBillingFax") = strFax
            drContact("ContactBillingWATTS") = strWATTS
            drContact("ContactBillingAddress") = strFormattedAddress
            drContact("ContactBillingAttention") = strAttention
            drContact("ContactBillingEmail") = strEmail
        Else
            drContact("ContactName") = strName
            drContact("ContactStreet") = strStreet
            drContact("ContactCity") = strCity
            drContact("ContactState") = strState
            drContact("ContactZip") = strZip
            drContact("ContactCountry") = strCountry
            drContact("ContactPhone") = strPhone
            drContact("ContactFax") = strFax
            drContact("ContactWATTS") = strWATTS
            drContact("ContactAddress") = strFormattedAddress
        End If

        drContact = Nothing

    End Sub

    ''' <summary>
    ''' Put the address info on the ContactAddresses table
    ''' </summary>
    ''' <remarks>This version is used for self service contact addresses</remarks>
    Public Sub SetAddress(ByVal strContactAddressType As String, ByVal intContactAddressTypeID As Integer, _
                              ByVal strName As String, ByVal strStreet As String, ByVal strCity As String, _
                              ByVal strState As String, ByVal strZip As String, ByVal strCountry As String, _
                              ByVal strPhone As String, ByVal strFax As String, ByVal strWATTS As String, _
                              ByVal strFormattedAddress As String, ByVal strAttention As String, _
                              ByVal strEmail As String)

        ' mobjDRContactAddress must already refer to a row before this overload is called; With on
        ' Nothing throws a NullReferenceException on the first assignment.
        With mobjDRContactAddress
            .Item("ContactAddressType") = strContactAddressType
            .Item("ContactAddressTypeID") = intContactAddressTypeID
            .Item("Name") = strName
            .Item("Street") = strStreet
            .Item("City") = strCity
            .Item("State") = strState
            .Item("Zip") = strZip
            .Item("Country") = strCountry
            .Item("Phone") = strPhone
            .Item("Fax") = strFax
            .Item("WATTS") = strWATTS
            .Item("Address") = strFormattedAddress
            .Item("Attention") = strAttention
            .Item("Email") = strEmail
        End With

    End Sub

    ''' <summary>
    ''' Builds the billing box text from mobjDRContact, or shows "(Same As Physical)" when the
    ''' checkbox is ticked, without reading the row at all.
    ''' </summary>
    Private Sub DisplayBillingAddress()

        Dim drContact As DataRow

        Try

            If chkBillingAddressIsPhysical.Checked Then
                txtBillingAddress.Text = "(Same As Physical)"
            Else
                drContact = mobjDRContact
                txtBillingAddress.Text = Trim(Nz(drContact.Item("ContactBillingAddress")))
                ' A line break follows the address only when there is one, so a blank address
                ' makes the text start directly with "Phone: ".
                If txtBillingAddress.Text <> "" Then txtBillingAddress.Text &= vbCrLf
                ' Phone, Fax and WATTS lines are always shown, even when their values are empty,
                ' so the box has at least three lines.
                txtBillingAddress.Text &= "Phone: " & Nz(drContact.Item("ContactBillingPhone"))
                txtBillingAddress.Text &= vbCrLf & "Fax: " & Nz(drContact.Item("ContactBillingFax"))
                txtBillingAddress.Text &= vbCrLf & "WATTS: " & Nz(drContact.Item("ContactBillingWATTS"))
                drContact = Nothing
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as the billing display, built from the physical address fields of mobjDRContact.
    ''' </summary>
    Private Sub DisplayPhysicalAddress()

        Dim drContact As DataRow

        Try
            drContact = mobjDRContact

            ' Trim strips outer spaces and line breaks from the stored address so the appended
            ' line break does not leave a blank line.
            txtPhysicalAddress.Text = Trim(Nz(drContact.Item("ContactAddress")))
            If txtPhysicalAddress.Text <> "" Then txtPhysicalAddress.Text &= vbCrLf
            txtPhysicalAddress.Text &= "Phone: " & Nz(drContact.Item("ContactPhone"))
            txtPhysicalAddress.Text &= vbCrLf & "Fax: " & Nz(drContact.Item("ContactFax"))
            txtPhysicalAddress.Text &= vbCrLf & "WATTS: " & Nz(drContact.Item("ContactWATTS"))
            drContact = Nothing

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

#End Region 'Methods

End Class
