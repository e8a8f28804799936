' Shows the contact persons of one contact in a list view and lets the user add, edit, delete or
' pick one. The data comes in through ContactID, which fetches it from the remote IContacts
' service, or through SetContactDataSet. Either way it is held in mobjDSContact and bound to the
' list by DisplayContactPersons. What each action does depends on ReturnForm. For frmContact,
' changes stay in the shared DataSet rows. Otherwise each change is saved through IContacts and
' the list is reloaded by setting ContactID. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports BridaLin
Imports System.Windows.Forms

Public Class frmContactPersons
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Holds the same DataSet object the caller passed, not a copy, so in-memory edits are seen by
    ''' the caller. The code reads two tables from it, "ContactPersons" and "Contacts", and treats
    ''' Rows(0) of "Contacts" as the current contact.
    ''' </summary>
    Private mobjDSContact As DataSet

    ''' <summary>
    ''' InitializeComponent must run first, because InitializeForm builds columns on tflvwNames,
    ''' which the designer code creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the columns and rebinds the whole "ContactPersons" table, so it is called again
    ''' after every in-memory add, edit or delete.
    ''' </summary>
    Private Sub DisplayContactPersons()
        Dim objDT As DataTable

        Try
            objDT = mobjDSContact.Tables("ContactPersons")
            With tflvwNames
                Call SetupColumnHeaders()
                ' ContactPersonScreenID is passed along here, and the add and edit handlers later
                ' hand the same column to PickItem to reselect a row.
                .SetDataTable(objDT, "ContactPersonScreenID")
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If objDT IsNot Nothing Then objDT.Dispose()
            ' Runs in Finally so the link states match the list's selection even when binding
            ' fails.
            UpdateUI()
        End Try
    End Sub

    Private Sub InitializeForm()
        TFInitializeForm()
        SetupColumnHeaders()
    End Sub

    ''' <summary>
    ''' Clears first, so calling this on every redisplay does not stack duplicate columns.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwNames
            .TFClear()
            .TFAddColumn("ContactPersonName", "Name", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("ContactPersonPhone", "Phone", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("ContactPersonMobile", "Mobile", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("ContactPersonFax", "Fax", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("ContactPersonEmail", "Email", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("ContactPersonComments", "Comments", 100, HorizontalAlignment.Left, "")

            ' Hidden Columns
            .TFAddColumn("ContactPersonID", "ContactPersonID", 0, HorizontalAlignment.Center, "")
        End With
    End Sub

    ''' <summary>
    ''' Edit and Delete read SelectedItems(0), so they are enabled only while at least one item is
    ''' selected.
    ''' </summary>
    Overrides Sub UpdateUI()
        lnkAdd.Enabled = True
        lnkEdit.Enabled = tflvwNames.SelectedItems.Count > 0
        lnkDelete.Enabled = tflvwNames.SelectedItems.Count > 0
    End Sub

    ''' <summary>
    ''' Only searches the list for the given name and selects a match; the value is not stored.
    ''' </summary>
    WriteOnly Property ContactPersonName() As String
        Set(ByVal value As String)
            ' Locate the name in the name list.
            tflvwNames.FindItem(value, False)
        End Set
    End Property

    ''' <summary>
    ''' Fetches the contact with this ID from the server and hands it to SetContactDataSet. The
    ''' server branches set this after saving so the list shows the stored data. Errors are shown
    ''' and not rethrown.
    ''' </summary>
    WriteOnly Property ContactID() As Integer
        Set(ByVal value As Integer)
            Try
                ' Retreive data for current contact
                Dim objDSContact As DataSet
                Dim objContacts As IContacts

                objContacts = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                objDSContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, True)
                SetContactDataSet(objDSContact)
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Replaces the held DataSet and redraws the list. ByRef has no effect here, because the
    ''' argument is never reassigned.
    ''' </summary>
    Public Sub SetContactDataSet(ByRef objDSContact As DataSet)
        Try
            mobjDSContact = objDSContact
            DisplayContactPersons()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim objDR As DataRow

        Try
            ' NewRow creates a detached row. It joins the table only in the frmContact branch
            ' after OK, so a cancelled dialog leaves the table unchanged. The country defaults to
            ' the contact's country, or to the user's default country when that is empty.
            objDR = mobjDSContact.Tables("ContactPersons").NewRow

            ' Fill in some default entries from contact person
            If Nz(mobjDSContact.Tables("Contacts").Rows(0).Item("ContactCountry")) = "" Then
                objDR("ContactPersonCountry") = pobjUser.DefaultCountry
            Else
                objDR("ContactPersonCountry") = mobjDSContact.Tables("Contacts").Rows(0).Item("ContactCountry")
            End If
            ' A new person gets ID 0, and that is the ID sent to SaveContactPerson in the server
            ' branch.
            objDR("ContactPersonID") = 0
            objDR("ContactID") = mobjDSContact.Tables("Contacts").Rows(0).Item("ContactID")

            Dim objfrmContactPerson As New frmContactPerson
            objfrmContactPerson.ReturnForm = Me
            objfrmContactPerson.SetContactPersonDataRow(objDR)
            objfrmContactPerson.Modify()
            ' The dialog is modal over the main MDI window, and only an OK result keeps the new
            ' person.
            If objfrmContactPerson.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                If TypeOf Me.ReturnForm Is frmContact Then
                    mobjDSContact.Tables("ContactPersons").Rows.Add(objDR)
                    DisplayContactPersons()
                Else
                    ' Save changes
                    Dim objContact As IContacts
                    objContact = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                    ' Mobile and Comments go through ToString, so a null in them becomes an empty
                    ' string. The other string columns use CType, which throws on DBNull, and the
                    ' error then reaches the Catch.
                    objContact.SaveContactPerson(pRequestSettings, _
                                             pobjUser.CompanyID, _
                                             pobjUser.SubscriberID, _
                                             CType(objDR("ContactPersonID"), Integer), _
                                             CType(objDR("ContactID"), Integer), _
                                             CType(objDR("ContactPersonName"), String), _
                                             CType(objDR("ContactPersonCountry"), String), _
                                             CType(objDR("ContactPersonPhone"), String), _
                                             CType(objDR("ContactPersonFax"), String), _
                                             CType(objDR("ContactPersonEmail"), String), _
                                             objDR("ContactPersonMobile").ToString, _
                                             objDR("ContactPersonComments").ToString, _
                                             pobjUser.UserName)

                    ' Redisplay contact screen to reflect additions / changes.
                    ContactID = CType(objDR("ContactID"), Integer)
                End If
                ' Reselects the person just added, by the screen ID.
                tflvwNames.PickItem(objDR("ContactPersonScreenID").ToString)
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            ' In Finally so link states are refreshed whether the add succeeded, was cancelled or
            ' failed.
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkEdit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked
        Dim objDR As DataRow
        Dim pintContactPersonID As Integer

        Try
            ' The list item's Tag holds the person's ID. Rows.Find needs a primary key on
            ' "ContactPersons" to look it up.
            pintContactPersonID = CType(tflvwNames.SelectedItems(0).Tag, System.Int32)
            objDR = mobjDSContact.Tables("ContactPersons").Rows.Find(pintContactPersonID)
            If objDR Is Nothing Then Throw New Exception("Unable to find contact person record in datatable.")
            Dim objfrmContactPerson As New frmContactPerson
            objfrmContactPerson.ReturnForm = Me
            objfrmContactPerson.SetContactPersonDataRow(objDR)
            ' The dialog receives the table's own row and no values are copied back afterwards, so
            ' in the frmContact branch a redisplay is all that follows.
            objfrmContactPerson.Modify()

            If objfrmContactPerson.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                If TypeOf Me.ReturnForm Is frmContact Then
                    DisplayContactPersons()
                Else
                    ' Save changes
                    Dim objContact As IContacts
                    objContact = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                    objContact.SaveContactPerson(pRequestSettings, _
                                             pobjUser.CompanyID, _
                                             pobjUser.SubscriberID, _
                                             CType(objDR("ContactPersonID"), Integer), _
                                             CType(objDR("ContactID"), Integer), _
                                             CType(objDR("ContactPersonName"), String), _
                                             CType(objDR("ContactPersonCountry"), String), _
                                             CType(objDR("ContactPersonPhone"), String), _
                                             CType(objDR("ContactPersonFax"), String), _
                                             CType(objDR("ContactPersonEmail"), String), _
                                             objDR("ContactPersonMobile").ToString, _
                                             objDR("ContactPersonComments").ToString, _
                                             pobjUser.UserName)

                    ' Redisplay contact screen to reflect additions / changes.
                    ContactID = CType(objDR("ContactID"), Integer)
                End If
                ' Reselects the edited person by screen ID, after the redisplay or reload.
                tflvwNames.PickItem(objDR("ContactPersonScreenID").ToString)
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim objDR As DataRow
        Dim pintContactPersonID As Integer
        Dim intPos As Integer
        Dim intNewPos As Integer

        Try
            ' Remembers the selected index before the delete so a neighbouring row can be selected
            ' afterwards.
            intPos = tflvwNames.SelectedItems.Item(0).Index
            pintContactPersonID = CType(tflvwNames.SelectedItems(0).Tag, System.Int32)
            ' DefaultButton2 makes No the default answer. Exit Sub inside the Try still runs the
            ' Finally, so UpdateUI is called.
            If MsgBox("Are you sure you want to delete this person?", _
                    MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, pstrMsgBoxTitle) = vbNo Then Exit Sub

            objDR = mobjDSContact.Tables("ContactPersons").Rows.Find(pintContactPersonID)
            If objDR Is Nothing Then Throw New Exception("Unable to find contact person record in datatable.")
            If TypeOf Me.ReturnForm Is frmContact Then
                ' Marks the row deleted in the DataSet; no server call is made in this branch.
                objDR.Delete()
                ' If the deleted person is the one currently chosen on the contact, the contact's
                ' person fields are cleared so they do not point at a removed row.
                If pintContactPersonID = mobjDSContact.Tables("Contacts").Rows(0).Item("ContactPersonScreenID") Then
                    mobjDSContact.Tables("Contacts").Rows(0).Item("ContactPersonScreenID") = 0
                    mobjDSContact.Tables("Contacts").Rows(0).Item("ContactPersonID") = 0
                    mobjDSContact.Tables("Contacts").Rows(0).Item("ContactPersonName") = ""
                    mobjDSContact.Tables("Contacts").Rows(0).Item("ContactPersonEmail") = ""
                End If

                DisplayContactPersons()
            Else
                ' Save changes
                Dim objContact As IContacts
                objContact = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                ' Deletes on the server by person ID, then the ContactID assignment below reloads
                ' the list.
                objContact.DeleteContactPerson(pRequestSettings, _
                                            pobjUser.CompanyID, _
                                            pobjUser.SubscriberID, _
                                            CType(objDR("ContactPersonID"), Integer), _
                                            pobjUser.UserName)
                ' Redisplay contact screen to reflect additions / changes.
                ContactID = CType(objDR("ContactID"), Integer)
            End If

            ' Keeps the selection at the same position, clamped to the end. Example: five items
            ' and the last (index 4) is deleted; four remain, 4 > 3, so index 3 is selected. If
            ' index 1 is deleted, index 1 is selected, which is the row that moved up.
            If tflvwNames.Items.Count > 0 Then
                If intPos > tflvwNames.Items.Count - 1 Then
                    intNewPos = tflvwNames.Items.Count - 1
                Else
                    intNewPos = intPos
                End If

                tflvwNames.Items(intNewPos).Selected = True
                tflvwNames.Items(intNewPos).EnsureVisible()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult closes the modal form. It returns OK when opened from frmContact and
    ''' Cancel otherwise.
    ''' </summary>
    Private Sub lnkClose_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        ' Closes this window and returns to the parent form
        If TypeOf Me.ReturnForm Is frmContact Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Verify the width of the form
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' ** LINK LABEL
                With fraCharges
                    ' The frame spans the client width less its left offset on both sides.
                    ' Example: client width 500 and Left 8 give a frame width of 484.
                    .Width = Me.ClientRectangle.Width - (.Left * 2)
                End With
                ' The link column sits 8 pixels inside the frame's right edge, and the other links
                ' share its Left.
                lnkAdd.Left = fraCharges.Width - 8 - lnkAdd.Width
                lnkEdit.Left = lnkAdd.Left
                lnkDelete.Left = lnkAdd.Left

                lnkOk.Left = lnkAdd.Left
                lnkClose.Left = lnkAdd.Left

                ' The list stretches to 8 pixels short of the link column.
                tflvwNames.Width = lnkAdd.Left - 8 - tflvwNames.Left
            End If

            ' Verify the height of the form
            If ResizeFormHeight >= Me.MinimumSize.Height Then

                ' ** LISTVIEW
                fraCharges.Height = Me.ClientRectangle.Height - fraCharges.Top - 8
                ' The list keeps its top offset as a margin at the bottom as well.
                tflvwNames.Height = fraCharges.Height - (tflvwNames.Top * 2)

                ' ** LINK LABEL
                lnkClose.Top = tflvwNames.Top + tflvwNames.Height - lnkClose.Height
                ' Close lines up with the list's bottom edge, and Ok sits 8 pixels above it.
                lnkOk.Top = lnkClose.Top - (lnkOk.Height + 8)

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the selected person, on double-click or Enter or through the Ok link, and closes the
    ''' form with OK.
    ''' </summary>
    Private Sub tflvwNames_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwNames.ItemActivate
        Dim pintContactPersonID As Integer
        Dim objDR As DataRow

        Try
            ' Reading SelectedItems(0) throws when nothing is selected, so that case reaches the
            ' Catch.
            pintContactPersonID = CType(tflvwNames.SelectedItems(0).Tag, System.Int32)

            ' Load up the selected person
            objDR = mobjDSContact.Tables("ContactPersons").Rows.Find(pintContactPersonID)
            ' Copies the chosen person's fields onto the contact's row so the caller sees the
            ' selection in its DataSet.
            If TypeOf Me.ReturnForm Is frmContact Then
                With mobjDSContact.Tables("Contacts").Rows(0)
                    .Item("ContactPersonScreenID") = objDR.Item("ContactPersonScreenID")
                    .Item("ContactPersonID") = objDR.Item("ContactPersonID")
                    .Item("ContactPersonName") = objDR.Item("ContactPersonName")
                    .Item("ContactPersonPhone") = objDR.Item("ContactPersonPhone")
                    .Item("ContactPersonFax") = objDR.Item("ContactPersonFax")
                    .Item("ContactPersonEmail") = objDR.Item("ContactPersonEmail")
                    .Item("ContactPersonCountry") = objDR.Item("ContactPersonCountry")
                End With
            Else
                If tflvwNames.SelectedItems.Count = 0 Then
                    Throw New Exception("Please select a contact person from the list.")
                ElseIf tflvwNames.SelectedItems.Count > 0 Then
                    ' For other callers, only the person's ID is handed back through
                    ' ReturnForm.ContactPersonID.
                    ReturnForm.ContactPersonID = CInt(objDR.Item("ContactPersonID"))
                End If
            End If
            ' Runs only if nothing above threw, so on failure the error is shown and the form
            ' stays open.
            DialogResult = DialogResult.OK
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        ' Ok reuses the activation path; neither argument is read by that handler.
        tflvwNames_ItemActivate(Nothing, Nothing)
    End Sub

End Class
