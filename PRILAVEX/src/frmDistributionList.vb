' Edits one distribution list and its recipients through the remote BridaLin.IContacts service,
' holding everything in one DataSet between load and save. Assigning DistributionListID loads that
' DataSet: table 0 holds the list's single header row, and "DistributionListRecipients" holds the
' recipients shown in tflvwRecipients. Recipient add, edit and delete handlers change the DataSet
' in memory, set the row's "Modified" column and call Modify(), then rebind the grid through
' RefreshRecipients. SaveDistributionList sends the whole DataSet and reloads by assigning the
' returned ID. UpdateUI derives menu and link states from the ID and Modified. Option Compare Text
' makes string comparisons such as the form-name check case-insensitive.
Option Compare Text

Imports PRILAVEX.basUtilities
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basFormUtilities
Imports PRILAVEX.basMain

Public Class frmDistributionList
    Inherits frmTFBase
    ''' <summary>
    ''' Zero means the list has not been saved yet; UpdateUI, CancelDistributionList and the delete
    ''' command all test it.
    ''' </summary>
    Private mintDistributionListID As Integer
    ''' <summary>
    ''' Loaded by the DistributionListID setter; every other method reads or edits this same
    ''' DataSet.
    ''' </summary>
    Private mobjDSDistributionList As DataSet
    ''' <summary>
    ''' Set on the first Activated event so the initial focus is given once only.
    ''' </summary>
    Private mbActivated As Boolean

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Distribution List"
        End Get
    End Property

    ''' <summary>
    ''' Assigning an ID loads that list from the service; assigning zero starts a blank list. Errors
    ''' are reported inside the setter, not passed to the caller.
    ''' </summary>
    Public Property DistributionListID() As Integer
        Get
            Return mintDistributionListID
        End Get
        Set(ByVal intId As Integer)
            Dim objContacts As BridaLin.IContacts
            Dim objRow As DataRow
            Dim objDT As DataTable
            Dim objForm As Form

            Try
                ' See if the distributionlist is already open
                If intId <> 0 And intId <> mintDistributionListID Then
                    For Each objForm In basFormUtilities.Forms
                        If objForm.Name = "frmDistributionList" Then
                            If CType(objForm, frmDistributionList).DistributionListID = intId Then
                                Dispose()
                                Throw New Exception("This distribution list is already open.")
                            End If
                        End If
                    Next
                End If

                Cursor.Current = Cursors.WaitCursor

                ' Fill in the dataset
                objContacts = CType(pobjRemotingHelper.GetObject _
                    (Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                ' An ID of 0 is sent as "-1", so 0 becomes "-1" and 42 becomes "42".
                mobjDSDistributionList = objContacts.GetDistributionList _
                    (pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                     CStr(IIf(intId = 0, -1, intId)), True, pobjUser.UserName)

                objDT = mobjDSDistributionList.Tables(0)

                ' Negative IDs take the same path as zero and get a blank header row.
                If intId > 0 Then
                    If objDT.Rows.Count = 0 Then Throw New Exception("Distribution list not found.")
                    objRow = objDT.Rows(0)
                    mintDistributionListID = intId
                    ' Populating stays True while the fields are filled; Finally clears it and
                    ' resets Modified, so every load ends in the unmodified state.
                    Populating = True
                    ' Fill in the fields on the form
                    Text = "Distribution List - " & Nz(objRow("DistributionListName"))

                    txtListName.Text = Nz(objRow("DistributionListName"))
                Else
                    objRow = objDT.NewRow
                    objDT.Rows.Add(objRow)
                    Text = "New Distribution List"
                End If

                ' RefreshRecipients rethrows, so a binding failure ends up in this Catch.
                RefreshRecipients()

            Catch ex As System.Exception
                mintDistributionListID = 0
                ShowErrorMsg(ex, False)
            Finally
                Populating = False
                Modified = False
                Cursor.Current = Cursors.Default
                objContacts = Nothing
                objForm = Nothing
                objRow = Nothing
                If Not objDT Is Nothing Then objDT.Dispose()
                UpdateUI()
            End Try
        End Set
    End Property


    Public Sub SaveDistributionList()
        Dim objClientServices As BridaLin.IContacts
        Dim intID As Integer

        Try
            ' Whitespace-only names are rejected before anything reaches the service.
            If Trim(txtListName.Text) = "" Then Throw New Exception("List name is required.")

            mobjDSDistributionList.Tables(0).Rows(0)("DistributionListName") = txtListName.Text.Trim
            Cursor.Current = Cursors.WaitCursor

            objClientServices = CType(pobjRemotingHelper.GetObject _
                (Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            mobjDSDistributionList.Tables(0).Rows(0)("DistributionListName") = txtListName.Text.Trim
            intID = objClientServices.SaveDistributionList(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, mobjDSDistributionList, pobjUser.UserName)

            ' Reassigning reloads the saved list from the service, which also clears Modified and
            ' refreshes the title and grid.
            DistributionListID = intID

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub DeleteDistributionList()
        Dim objContacts As BridaLin.IContacts

        Try
            If MsgBox("Are you sure you want to delete this distribution list?", _
                MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            objContacts = CType(pobjRemotingHelper.GetObject _
                (Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

            ' The form closes only when the service returns True; on False it stays open with its
            ' data unchanged.
            If objContacts.DeleteDistributionList(pRequestSettings, pobjUser.CompanyID, _
                pobjUser.SubscriberID, mintDistributionListID, pobjUser.UserName) Then

                Modified = False
                Me.Close()
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
            cursor.current = cursors.[default]
        End Try
    End Sub

    ''' <summary>
    ''' Builds one recipient row from the given values and flags it in its "Modified" column so the
    ''' saved DataSet marks it as changed. Errors, such as a missing column, are shown rather than
    ''' thrown.
    ''' </summary>
    Public Sub AddRecipient(ByVal strDeliveryMethod As String, ByVal intContactID As Integer, _
        ByVal intContactServiceID As Integer, ByVal strServiceDescription As String, ByVal strContactCode As String, _
        ByVal strName As String, ByVal strEmail As String, ByVal strFax As String, ByVal strPhone As String)

        Dim objRow As DataRow

        Try
            objRow = mobjDSDistributionList.Tables("DistributionListRecipients").NewRow
            objRow("DeliveryMethod") = strDeliveryMethod
            objRow("RecipientContactID") = intContactID
            objRow("RecipientContactCode") = strContactCode
            objRow("RecipientContactServiceID") = intContactServiceID
            objRow("RecipientContactServiceDescription") = strServiceDescription
            objRow("RecipientName") = strName
            objRow("RecipientEmail") = strEmail
            objRow("RecipientFax") = strFax
            objRow("RecipientPhone") = strPhone
            objRow("Modified") = True
            mobjDSDistributionList.Tables("DistributionListRecipients").Rows.Add(objRow)
            RefreshRecipients()
            Modify()

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Called from the constructor after InitializeComponent, because it needs the designer's
    ''' controls to exist.
    ''' </summary>
    Private Sub InitializeForm()
        Try
            TFInitializeForm()

            SetupColumnHeaders()

            ' These two entries are the menu that lnkAddFromSearch pops up when clicked.
            lnkAddFromSearch.ContextMenu = New ContextMenu
            lnkAddFromSearch.ContextMenu.MenuItems.Add _
                ("Search Contact Persons", AddressOf SearchContactPersons)
            lnkAddFromSearch.ContextMenu.MenuItems.Add _
                ("Search Contacts To CONNECT!", AddressOf SearchConnectContacts)

            mintDistributionListID = 0
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub CancelDistributionList()
        ' An unsaved list has nothing to revert to, so the form closes instead.
        If mintDistributionListID = 0 Then
            Me.Close()
            Exit Sub
        End If
        Modified = False
        ' Reassigning the current ID reloads it from the service and skips the duplicate-open
        ' check, because the IDs are equal.
        DistributionListID = mintDistributionListID
        UpdateUI()
    End Sub

    Public Sub NewDistributionList()
        Try
            ClearFields(Me)
            ' Loading with 0 adds a blank header row; the setter's Finally clears Modified, so it
            ' must be set True after this line.
            DistributionListID = 0
            Modified = True
            UpdateUI()
            txtListName.Focus()
            Text = "New Distribution List"
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub OpenDistributionList()
        Dim frmSearch As frmDistributionListSearch

        Try
            If Modified Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' An existing search form is reused when one is registered; otherwise a new one is
            ' created.
            frmSearch = CType(basFormUtilities.Forms.Find("frmDistributionListSearch"), frmDistributionListSearch)
            If frmSearch Is Nothing Then
                frmSearch = New frmDistributionListSearch
            End If

            ' ShowDialog fails on a form that is already visible, so a reused search form is
            ' hidden first.
            frmSearch.Visible = False
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Column keys match the DataTable column names. TFClear runs first because RefreshRecipients
    ''' calls this on every rebind, and the columns would repeat otherwise.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        Dim objLV As ctlTFListview

        objLV = tflvwRecipients
        objLV.TFClear()
        objLV.TFAddColumn("DeliveryMethod", "Deliver Via", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientContactCode", "Contact Code", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientContactServiceDescription", "Service", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientName", "Name", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientEmail", "Email", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientFax", "Fax", 100, HorizontalAlignment.Left, "")
        objLV.TFAddColumn("RecipientPhone", "Phone", 100, HorizontalAlignment.Left, "")
    End Sub

    Public Overrides Sub UpdateUI()
        Dim objMDIForm As frmMDIMain

        Try
            ' True only for an unsaved list with changes: ID 0 and Modified gives True, while ID
            ' 12 gives False.
            AddNew = (mintDistributionListID = 0) And Modified

            objMDIForm = pfrmMDIMain
            objMDIForm.SetApplicationFunction("File.New", True)
            objMDIForm.SetApplicationFunction("File.Open", True)
            objMDIForm.SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
            objMDIForm.SetApplicationFunction("File.Print", False)
            objMDIForm.SetApplicationFunction("File.Undo", Modified)
            ' Delete needs a saved ID; Save needs pending changes; neither is offered when
            ' read-only.
            objMDIForm.SetApplicationFunction("File.Delete", (mintDistributionListID <> 0) And Not IsReadOnly)

            ' Edit and delete act on one row, so both need exactly one selected item.
            lnkEditRecipient.Enabled = (tflvwRecipients.SelectedItems.Count = 1)
            lnkDeleteRecipient.Enabled = (tflvwRecipients.SelectedItems.Count = 1)

            MyBase.UpdateUI()
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub frmDistributionList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Not mbActivated Then
            mbActivated = True
            txtListName.Focus()
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Example: with fraMembers.Left = 8 and a client width of 600, the frame becomes 584
            ' wide; the list fills it minus the link panel and 2-pixel gaps, and the panel sits 2
            ' pixels to its right.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                fraMembers.Width = ClientRectangle.Width - fraMembers.Left * 2
                tflvwRecipients.Width = fraMembers.Width - 2 - panLinks.Width - 2 - tflvwRecipients.Left
                panLinks.Left = tflvwRecipients.Left + tflvwRecipients.Width + 2
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' Keeps the frame's bottom edge 8 pixels above the client area's bottom.
                fraMembers.Height = ClientRectangle.Height - fraMembers.Top - 8
                tflvwRecipients.Height = fraMembers.Height - 5 - tflvwRecipients.Top
            End If

        Catch ' If a control is not initialized
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid from the recipients table, keyed by "DistributionListRecipientScreenID".
    ''' The edit and delete handlers pass an item's Tag to Rows.Find, so this key and the table's
    ''' primary key must agree.
    ''' </summary>
    Public Sub RefreshRecipients()
        With tflvwRecipients
            Try
                SetupColumnHeaders()

                ' Fill the grid from the dataset
                .SetDataTable _
                    (mobjDSDistributionList.Tables("DistributionListRecipients"), _
                     New String() {"DistributionListRecipientScreenID"})

                UpdateUI()

            Catch ex As System.Exception
                Throw ex
            End Try
        End With
    End Sub

    Private Sub lnkAddManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddManual.LinkClicked
        Dim frmRecipient As frmBidRecipient
        Dim objRow As DataRow

        Try
            ' The row is only added to the table after the dialog returns OK; on cancel it is
            ' discarded.
            objRow = mobjDSDistributionList.Tables("DistributionListRecipients").NewRow()
            frmRecipient = New frmBidRecipient(True)
            frmRecipient.SetBidRecipientRow(objRow)
            frmRecipient.Text = "Add Recipient"
            frmRecipient.ShowDialog(pfrmMDIMain)
            If frmRecipient.DialogResult = DialogResult.OK Then
                Modify()
                objRow("Modified") = True
                mobjDSDistributionList.Tables("DistributionListRecipients").Rows.Add(objRow)
                RefreshRecipients()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmRecipient Is Nothing Then frmRecipient.Dispose()
            objRow = Nothing
        End Try
    End Sub

    Private Sub lnkAddFromSearch_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFromSearch.LinkClicked
        Try
            ' Opens the search menu at the centre of the link.
            lnkAddFromSearch.ContextMenu.Show _
                (lnkAddFromSearch, New Point(lnkAddFromSearch.Width / 2, lnkAddFromSearch.Height / 2))
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub SearchContactPersons(ByVal sender As Object, ByVal e As EventArgs)
        Dim frmSearch As frmContactPersonSearch

        Try
            frmSearch = New frmContactPersonSearch
            frmSearch.Text = "Check the contact persons you want to add to this distribution list"
            frmSearch.SetContactType("Agent", True)
            frmSearch.ShowCheckBoxes(True)
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
            ' On OK the grid is rebound from the DataSet; this handler adds no rows itself.
            If frmSearch.DialogResult = DialogResult.OK Then
                RefreshRecipients()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmSearch Is Nothing Then frmSearch.Dispose()
        End Try
    End Sub

    Private Sub SearchConnectContacts(ByVal sender As Object, ByVal e As EventArgs)
        Dim frmMessageTo As frmMessageTo

        Try
            frmMessageTo = New frmMessageTo
            frmMessageTo.ReturnForm = Me
            frmMessageTo.ShowDialog(pfrmMDIMain)
            If frmMessageTo.DialogResult = DialogResult.OK Then
                RefreshRecipients()
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not frmMessageTo Is Nothing Then frmMessageTo.Dispose()
            frmMessageTo = Nothing
        End Try
    End Sub

    Private Sub lnkEditRecipient_LinkClicked(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditRecipient.LinkClicked

        Dim objRow As DataRow
        Dim frmRecipient As frmBidRecipient

        Try
            If tflvwRecipients.SelectedItems.Count = 0 Then Exit Sub

            ' The dialog edits the row returned by the list view. Its values are copied onto the
            ' DataSet row with the same key only after OK.
            objRow = tflvwRecipients.GetItem(CStr(tflvwRecipients.SelectedItems(0).Tag))

            frmRecipient = New frmBidRecipient(True)
            frmRecipient.SetBidRecipientRow(objRow)
            frmRecipient.Text = "Edit Recipient"
            frmRecipient.ShowDialog(pfrmMDIMain)
            If frmRecipient.DialogResult = DialogResult.OK Then
                Dim objRowMain As DataRow
                objRowMain = mobjDSDistributionList.Tables("DistributionListRecipients").Rows.Find(tflvwRecipients.SelectedItems(0).Tag)
                ' Copying ItemArray overwrites every column, including the key, with the edited
                ' row's values.
                objRowMain.ItemArray = objRow.ItemArray
                objRowMain("Modified") = True
                Modify()
                RefreshRecipients()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmRecipient Is Nothing Then
            Else
                frmRecipient.Dispose()
            End If
            objRow = Nothing
            UpdateUI()
        End Try
    End Sub

    Private Sub lnkDeleteRecipient_LinkClicked(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteRecipient.LinkClicked

        Try
            If tflvwRecipients.SelectedItems.Count = 0 Then Exit Sub

            ' Rows.Find returns Nothing when no row has the Tag, which raises an error shown by
            ' the Catch. Delete marks a loaded row for deletion when saved and removes a row added
            ' since the last load.
            mobjDSDistributionList.Tables("DistributionListRecipients").Rows.Find(tflvwRecipients.SelectedItems(0).Tag).Delete()
            RefreshRecipients()
            Modify()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

    Private Sub tflvwRecipients_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRecipients.ItemActivate
        If lnkEditRecipient.Enabled AndAlso _
            tflvwRecipients.SelectedItems.Count = 1 Then
            ' Double-clicking or pressing Enter on an item reuses the edit handler, under the same
            ' single-selection rule as the link.
            lnkEditRecipient_LinkClicked(lnkEditRecipient, New LinkLabelLinkClickedEventArgs(lnkEditRecipient.Links(0)))
        End If
    End Sub

    Private Sub tflvwRecipients_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwRecipients.KeyUp
        If e.KeyCode = Keys.Delete AndAlso _
            lnkDeleteRecipient.Enabled Then
            ' The Delete key reuses the delete handler, and only while the delete link is enabled.
            lnkDeleteRecipient_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeleteRecipient.Links(0)))
        End If
    End Sub
End Class
