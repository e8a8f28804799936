' Drives a contact search window. Callers preset the filters through write-only properties, or
' call Search, and lnkFind_LinkClicked sends every filter to the remote contacts service and fills
' tflvwContacts with the results. A chosen row is then either opened as its own MDI child or, when
' ReturnForm is set, handed back through the late-bound ContactID property of that form, which
' closes this dialog with OK. Populating is raised around programmatic changes so they are not
' taken as user edits, and UpdateUI syncs the buttons, enabled combos and menu state after each
' action. Option Compare Text makes string comparisons such as the ContactType cases and the
' "frmMessageTo" check case-insensitive.
Option Compare Text

Friend Class frmContactSearch
	Inherits frmTFBase

	Private mstrContactCode As String
	Private mstrContactType As String
    Private mintOrderShippingID As Integer
    Private mintContactID As Integer
    ''' <summary>
    ''' Set once OnActivated has placed the initial focus, so later activations leave the focus
    ''' where the user put it.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Both flags are set to True in InitializeForm. Callers may clear them afterwards to hide the
    ''' Edit Contact menu item or the add-new link.
    ''' </summary>
    Public CanEditContact As Boolean
    Public CanAddContact As Boolean

    ''' <summary>
    ''' Subitem index of the hidden TFConnector column: SetupColumnHeaders adds nine columns (0 to
    ''' 8), and TFConnector is the ninth.
    ''' </summary>
    Private SUBITEM_TFCONNECTOR As Integer = 8
    Private mmnuEditContact As System.Windows.Forms.MenuItem
#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub
#End Region

	'HOP OSL 5362: if we're currently in Contact Search in Bill To field,
	'and we use the "BillTo Desc. Search" process
	'and only have one match, the Contact search program 
	'will not close when we run it from Assistant. 
	Public Sub Search()
		' Runs the same search as a click on the Find link, using the label's first link so the
		' handler gets valid event arguments.
		lnkFind_LinkClicked(lnkFind, New LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))
	End Sub
	Public Sub ClearReturnForm()
		'allows a new process to track
		'which form instance "owns" the next search
		MyBase.ReturnForm = Nothing
	End Sub
	''' <summary>
	''' The contact dialogs opened by EditContact and lnkAddNewContact_LinkClicked get this form as
	''' their ReturnForm, and both methods read this value after the dialog closes to learn which
	''' contact was saved.
	''' </summary>
	Public Property ContactID() As Integer
		Get
            Return Me.mintContactID
        End Get
		Set(ByVal Value As Integer)
            mintContactID = Value
        End Set
	End Property
	Public Overrides Property ReturnForm() As Object
        Get
            Return MyBase.ReturnForm
        End Get
        Set(ByVal value As Object)
            MyBase.ReturnForm = value
            ' A message-recipient caller switches the list to multi-select and swaps the add-new
            ' link for the return-recipients link, so several contacts can be sent back together.
            If MyBase.ReturnForm.Name = "frmMessageTo" Then
                Me.tflvwContacts.MultiSelect = True
                lnkAddNewContact.Visible = False
                lnkReturnSelectedRecipients.Visible = True
            End If
        End Set
	End Property
	Private Sub EditContact(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intContactID As Integer
        Dim pfrmContact As frmContact = Nothing

        Try

            ' Runs from the context menu, so an empty selection must return quietly instead of
            ' indexing SelectedItems(0).
            If tflvwContacts.SelectedItems.Count = 0 Then Exit Sub

            intContactID = CInt(tflvwContacts.SelectedItems(0).Tag)

            pfrmContact = New frmContact
            pfrmContact.ReturnForm = Me
            pfrmContact.ContactID = intContactID

            ' After OK, mintContactID must be nonzero, or the exception is raised and shown by the
            ' Catch below. Here it is not reset before the dialog, unlike the add-new path.
            If pfrmContact.ShowDialog(basMain.pfrmMDIMain) = DialogResult.OK Then
                If mintContactID = 0 Then
                    Throw New Exception("An error occurred accessing added contact.")
                End If
                If Me.ReturnForm IsNot Nothing Then
                    ' Late-bound call: the return form must expose a ContactID member. If it does
                    ' not, the error is reported through ShowErrorMsg.
                    CObj(Me.ReturnForm).ContactID = mintContactID
                    Me.DialogResult = DialogResult.OK
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If pfrmContact IsNot Nothing Then
                pfrmContact.Dispose()
            End If
        End Try

    End Sub
	Public WriteOnly Property ContactCode() As String
		Set(ByVal Value As String)
            txtCode.Text = Trim(Value)
            mstrContactCode = Trim(Value)

            ' A non-empty code starts a search at once. Setting " " trims to "" and only fills the
            ' text box.
            If mstrContactCode <> "" Then
                lnkFind_LinkClicked(lnkFind, New LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))
            End If

        End Set
	End Property
	Public WriteOnly Property ContactType() As String
		Set(ByVal Value As String)

            Dim pctlContactType As System.Windows.Forms.Control

            Try

                mstrContactType = Value

                Me.Populating = True

                ' An empty type selects every checkbox in panContactTypes. Exit Property still
                ' runs the Finally block, so Populating is reset.
                If mstrContactType = "" Then
                    For Each pctlContactType In panContactTypes.Controls
                        If TypeOf pctlContactType Is Windows.Forms.CheckBox Then
                            CType(pctlContactType, CheckBox).CheckState = CheckState.Checked
                        End If
                    Next
                    Exit Property
                End If

                ' Every type box is cleared first, so only the boxes for the given type stay
                ' checked. A value that matches no Case leaves them all unchecked.
                For Each pctlContactType In panContactTypes.Controls
                    If TypeOf pctlContactType Is Windows.Forms.CheckBox Then
                        CType(pctlContactType, CheckBox).CheckState = CheckState.Unchecked
                    End If
                Next

                Select Case mstrContactType
                    Case "Shipper"
                        Me.chkIsShipper.CheckState = CheckState.Checked
                    Case "BillTo"
                        Me.chkIsBillTo.CheckState = CheckState.Checked
                    Case "Consignee"
                        Me.chkIsConsignee.CheckState = CheckState.Checked
                    Case "Airline"
                        Me.chkIsAirline.Checked = True
                    Case "Agent"
                        Me.chkIsAgent.CheckState = CheckState.Checked
                        Me.chkIsAirline.CheckState = CheckState.Unchecked
                    ' "Customer" covers three roles, so three boxes are checked and the search
                    ' returns contacts in any of those roles.
                    Case "Customer"
                        Me.chkIsBillTo.CheckState = CheckState.Checked
                        Me.chkIsShipper.CheckState = CheckState.Checked
                        Me.chkIsConsignee.CheckState = CheckState.Checked
                    Case "BillAs"
                        Me.chkIsBillAs.Checked = True
                End Select

            Catch ex As Exception
            Finally
                pctlContactType = Nothing
                Me.Populating = False
            End Try

        End Set
	End Property
	Public WriteOnly Property ContactName() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.txtName.Text = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property ContactCity() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.txtCity.Text = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property ContactState() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.txtState.Text = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property ContactZip() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.txtZip.Text = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property ContactCountry() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.tfcouCountry.Value = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property ContactPhone() As String
		Set(ByVal Value As String)
            Me.Populating = True

            Me.tfphoPhone.Text = Value

            Me.Populating = False

        End Set
	End Property
	Public WriteOnly Property EquipmentTypeID() As Integer
		Set(ByVal Value As Integer)

            Dim i As Integer

            ' Searches the equipment combo for the item with this ID. For example, 0 matches the
            ' blank first item added in InitializeForm, so index 0 is selected and Agent is
            ' checked. An ID not in the list changes nothing.
            For i = 0 To cboEquipmentType.Items.Count - 1
                If CType(cboEquipmentType.Items(i), basStringUtils.ComboItem).ID = Value Then
                    Me.Populating = True
                    ' Equipment type only counts for agents (see UpdateUI and
                    ' lnkFind_LinkClicked), so Agent is checked for the preset to take effect.
                    If Me.chkIsAgent.Checked = False Then
                        Me.chkIsAgent.Checked = True
                    End If
                    Me.cboEquipmentType.SelectedIndex = i
                    Me.Populating = False
                    Exit For
                End If
            Next

        End Set
	End Property
	Private Sub SetupColumnHeaders()
		With Me.tflvwContacts
			.TFClear()
			' The column order sets the subitem indexes. Code is column 0, so an item's Text is
			' the contact code, and the zero-width TFConnector column is index 8.
			.TFAddColumn("ContactCode", "Code", 70, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactName", "Name", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactStreet", "Street", 150, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactCity", "City", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactState", "State/Locale", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactZip", "Zip/Post", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactPhone", "Phone", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactFax", "Fax", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("TFConnector", "TFConnector", 0, HorizontalAlignment.Left, "")
		End With
	End Sub
    Private Sub tflvwContacts_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContacts.Enter
        ' With no accept button, Enter inside the list raises ItemActivate (open or return the
        ' contact) rather than a new search. tflvwContacts_Leave restores it.
        AcceptButton = Nothing
    End Sub
	Private Sub tflvwContacts_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContacts.ItemActivate
		OpenContact()
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try

			MyBase.OnResize(e)

			' The frame, panel and list are stretched to the client width with equal side margins.
			' For example, client width 600 with fraMain.Left 8 gives a frame 584 wide.
			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				Me.fraMain.Width = Me.ClientRectangle.Width - (Me.fraMain.Left * 2)
				Me.panMain.Width = Me.fraMain.Width - (Me.panMain.Left * 2)
				Me.tflvwContacts.Width = Me.fraMain.Width - (Me.tflvwContacts.Left * 2)
			End If
			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				' Leaves an 8-pixel margin below the frame, and another 8 pixels between the
				' list's bottom and the frame's bottom.
				Me.fraMain.Height = Me.ClientRectangle.Height - Me.fraMain.Top - 8
				Me.tflvwContacts.Height = Me.fraMain.Height - 8 - Me.tflvwContacts.Top
			End If

		Catch ex As Exception
		End Try
	End Sub
	Private Sub OpenContact()
		Dim intContactID As Integer
		Dim pfrmContact As frmContact = Nothing

        Try

            ' With nothing selected this index throws. The Catch only shows an error when a
            ' selection exists, so an empty activation fails silently.
            intContactID = CInt(tflvwContacts.SelectedItems(0).Tag)

            If Me.ReturnForm Is Nothing Then
                pfrmContact = New frmContact
                pfrmContact.MdiParent = pfrmMDIMain
                pfrmContact.ContactID = intContactID
                ' If user cancelled load, cancel action
                If pfrmContact.ContactID = intContactID Then
                    pfrmContact.Show()
                Else
                    pfrmContact.Dispose()
                End If
            Else
                ' In lookup mode the ID goes back to the caller, and setting DialogResult closes
                ' this modal form with OK.
                CObj(Me.ReturnForm).ContactID = intContactID
                Me.DialogResult = DialogResult.OK
            End If

        Catch ex As Exception
            If tflvwContacts.SelectedItems.Count > 0 Then
                ShowErrorMsg(ex, False)
            End If
        Finally
            pfrmContact = Nothing
        End Try

    End Sub
	Public Overrides Sub UpdateUI()
		Try

			' The Find link acts as the accept button only while search fields have unsaved edits
			' (Modified). After a search clears Modified, Enter no longer searches again.
			Me.AcceptButton = IIf(Me.Modified, Me.lnkFind, Nothing)
			Me.lnkCancel.Visible = (Me.MdiParent Is Nothing)
			Me.lnkAddNewContact.Visible = CanAddContact AndAlso Not (Me.ReturnForm IsNot Nothing AndAlso Me.ReturnForm.Name = "frmMessageTo")
			' Equipment type is enabled only for agent searches within the subscriber. Service
			' mode and description need only Agent to be checked.
			Me.cboEquipmentType.Enabled = Me.chkIsAgent.Checked And Me.optSearchInSubscriber.Checked
			Me.cboServiceMode.Enabled = Me.chkIsAgent.Checked
			Me.txtServiceDescription.Enabled = Me.chkIsAgent.Checked

			If Not mmnuEditContact Is Nothing Then
				' Edit Contact appears only for exactly one selected row, with editing allowed and
				' a return form set.
				mmnuEditContact.Visible = (Me.tflvwContacts.SelectedItems.Count = 1) And CanEditContact And Me.ReturnForm IsNot Nothing
			End If

			MyBase.UpdateUI()

		Catch ex As Exception
		End Try
	End Sub
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		Me.Text = "Find Contacts"
		MyBase.OnClosed(e)
	End Sub
	Private Sub lnkFind_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
		Dim dsTemp As DataSet = Nothing
		Dim intContactGroupID As Integer
		Dim intEquipmentTypeID As Integer
		Dim intServiceModeID As Integer

        Try

            ' A missing group selection maps to 0, the same ID as the blank first entry that
            ' PopulateContactGroups adds.
            If Me.cboContactGroup.SelectedItem Is Nothing Then
                intContactGroupID = 0
            Else
                intContactGroupID = CType(Me.cboContactGroup.SelectedItem, basStringUtils.ComboItem).ID
            End If

            ' Disabled combos send 0, so a value left over from an earlier agent search does not
            ' narrow this one.
            If Me.cboEquipmentType.Enabled Then
				intEquipmentTypeID = IIf(Me.chkIsAgent.Checked, CType(Me.cboEquipmentType.SelectedItem, basStringUtils.ComboItem).ID, 0)
			Else
				intEquipmentTypeID = 0
            End If
            If Me.cboServiceMode.Enabled Then
				intServiceModeID = IIf(Me.chkIsAgent.Checked, CType(Me.cboServiceMode.SelectedItem, basStringUtils.ComboItem).ID, 0)
			Else
				intServiceModeID = 0
            End If
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Scope is the user's subscriber when optSearchInSubscriber is checked, otherwise 0. A
            ' type flag is True only for CheckState.Checked, so an indeterminate box does not
            ' filter.
            dsTemp = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).FindContacts(pRequestSettings, pobjUser.CompanyID, IIf(Me.optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), Trim(Me.txtCode.Text), Trim(Me.txtName.Text), Trim(Me.txtCity.Text), Trim(Me.txtState.Text), Trim(Me.txtZip.Text), Trim(Me.tfcouCountry.Value), Trim(Me.tfphoPhone.Text), Trim(Me.txtBillToParentContactCode.Text), "", intContactGroupID, IIf(Me.chkIsShipper.CheckState = CheckState.Checked, True, False), IIf(Me.chkIsConsignee.CheckState = CheckState.Checked, True, False), IIf(Me.chkIsBillTo.CheckState = CheckState.Checked, True, False), IIf(Me.chkIsAgent.CheckState = CheckState.Checked, True, False), IIf(Me.chkIsAirline.CheckState = CheckState.Checked, True, False), IIf(Me.chkIsBillAs.CheckState = CheckState.Checked, True, False), True, intEquipmentTypeID, intServiceModeID, 0, IIf(txtServiceDescription.Enabled, Me.txtServiceDescription.Text.Trim, ""), Me.chkActiveOnly.Checked, Me.chkIsExpedited.Checked, Me.txtMCNumber.Text)
            Dim iMaxResults As Integer = 0
            Try
                ' The MaxResults table is optional. If it is missing, empty or unreadable, the
                ' swallowed exception leaves the cap at 0, and the title then omits the max part.
                iMaxResults = CInt(Nz(dsTemp.Tables("MaxResults").Rows(0)("MaxResults"), 0))
            Catch ex As Exception
            End Try
            ' Title example: one row and a cap of 200 give "Search Contacts (1 contact found, 200
            ' max)". Zero rows with no cap give "Search Contacts (0 contacts found)".
            Me.Text = "Search Contacts (" & dsTemp.Tables(0).Rows.Count & IIf(dsTemp.Tables(0).Rows.Count = 1, " contact", " contacts") & " found"
            If iMaxResults = 0 Then
                Me.Text = Me.Text & ")"
            Else
                Me.Text = Me.Text & ", " & iMaxResults & " max)"
            End If

            'Finally, display the results.
            With Me.tflvwContacts
                ' The columns are rebuilt before binding so the subitem indexes, including
                ' SUBITEM_TFCONNECTOR, match the layout each time. Rows are keyed by ContactID.
                SetupColumnHeaders()
                .SetDataTable(dsTemp.Tables(0), "ContactID")
                If .Items.Count > 0 Then
                    ' When results exist, the first row is selected, Modified is cleared and the
                    ' list is focused, so Enter then acts on that row. With no results the fields
                    ' stay modified and Find remains the accept button.
                    .Items(0).Selected = True
                    Me.Modified = False
                    .Focus()
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If dsTemp IsNot Nothing Then
                dsTemp.Dispose()
            End If
			System.Windows.Forms.Cursor.Current = Cursors.Default
			' UpdateUI runs on both success and failure to refresh the accept button and menu
			' visibility.
			Me.UpdateUI()
		End Try

    End Sub
	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Me.Close()
	End Sub
	Private Sub InitializeForm()
		Dim dtTemp As DataTable = Nothing
		Dim drTemp As DataRow

		Try

            CanEditContact = True
            CanAddContact = True

            MyBase.TFInitializeForm()

			'ensure that these are zeroed in initialization process, otherwise old settings from previous link to screen remain
			Me.mintOrderShippingID = 0

			'We'll create fresh columns each time, so that they show in the appropriate positions.
			SetupColumnHeaders()

			mbActivated = False

            'add an edit menu item to allow rapid access to contact info 
            mmnuEditContact = tflvwContacts.ContextMenu.MenuItems.Add("Edit Contact", AddressOf EditContact)

            ' The equipment list is loaded for both the company and the subscriber. A blank item
            ' with ID 0 goes first, so "no equipment filter" is always selectable.
            dtTemp = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

			' turn off modified flag due to autopopulating fields

			Me.Populating = True
			'get all equipment types
			With Me.cboEquipmentType
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0, ""))
                For Each drTemp In dtTemp.Rows
                    .Items.Add(New basStringUtils.ComboItem(drTemp("EquipmentTypeDescription"), drTemp("EquipmentTypeID")))
                Next
                .SelectedIndex = 0
            End With

            Dim objLookups As BridaLin.ILookups = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin"))
            ' Service modes get the same blank ID 0 first entry. Index 0 is selected, so a new
            ' form sends 0 for this filter.
            Me.cboServiceMode.Items.Add(New basStringUtils.ComboItem("", 0))
            dtTemp = objLookups.GetServiceModes(pRequestSettings).Tables(0)
            For Each drTemp In dtTemp.Rows
                cboServiceMode.Items.Add(New basStringUtils.ComboItem(drTemp("ServiceModeDescription"), drTemp("ServiceModeID")))
            Next
            cboServiceMode.SelectedIndex = 0

            Me.PopulateContactGroups()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtTemp IsNot Nothing Then
                dtTemp.Dispose()
            End If
            drTemp = Nothing
            Me.Populating = False
			' Filling the combos must not count as a user edit, so Modified is cleared after
			' Populating drops, and the accept button stays unset.
			Me.Modified = False

            Me.UpdateUI()
        End Try

    End Sub
	Private Sub PopulateContactGroups()
		Dim dt As DataTable = Nothing
        Dim dr As DataRow

        Try

            ' Groups exist at both company and subscriber level, so this call uses the same scope
            ' rule as the search. The list is rebuilt with a blank ID 0 entry selected, which
            ' drops any earlier group choice.
            dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactGroups(pRequestSettings, pobjUser.CompanyID, IIf(Me.optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0)).Tables(0)
            With Me.cboContactGroup
                .Items.Clear()
                .Items.Add(New basStringUtils.ComboItem("", 0))

                For Each dr In dt.Rows
                    .Items.Add(New basStringUtils.ComboItem(Nz(dr("ContactGroupName")), dr("ContactGroupID")))
                Next

                .SelectedIndex = 0
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            If dt IsNot Nothing Then dt.Dispose()
            dr = Nothing
        End Try

    End Sub
	Public Property OrderShippingID() As Integer
		Get
            Return Me.mintOrderShippingID
        End Get
		Set(ByVal Value As Integer)
            Me.mintOrderShippingID = Value
        End Set
	End Property
	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

		'set unmodified flag as user may have modified settings such as column widths, or even search parameters
		Me.Modified = False

		MyBase.OnClosing(e)

	End Sub
	Private Sub lnkAddNewContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddNewContact.LinkClicked
		Dim pfrmContact As frmContact = Nothing

        Try

            pfrmContact = New frmContact
            pfrmContact.ReturnForm = Me
            ' The ID is reset before the dialog, so a nonzero value afterwards can only have been
            ' written while adding. A zero after OK is reported as an error.
            mintContactID = 0
            pfrmContact.NewContact()

            If pfrmContact.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
                If mintContactID = 0 Then
                    'Have to find a way to select added contact in list box.
                    Throw New Exception("An error occurred accessing added contact.")
                End If
                If Me.ReturnForm IsNot Nothing Then
                    CObj(Me.ReturnForm).ContactID = mintContactID
                    Me.DialogResult = DialogResult.OK
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If pfrmContact IsNot Nothing Then
                pfrmContact.Dispose()
            End If
            Me.UpdateUI()
        End Try

    End Sub
	Private Sub optSearchIn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optSearchInCompany.CheckedChanged, optSearchInSubscriber.CheckedChanged
		' Both radio buttons share this handler, so one switch in scope fires it twice (one
		' unchecks, one checks) and reloads the groups each time. It does nothing while Populating
		' is set, as during lnkClearSearch_LinkClicked.
		If Not Me.Populating Then
			'The ContactGroups list is at both levels, so needs to reflect value of radiobuttons.
			Me.PopulateContactGroups()
		End If
	End Sub
	Private Sub lnkReturnSelectedRecipients_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkReturnSelectedRecipients.LinkClicked
		Dim lv As ListViewItem

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'allow the form to remove any previous entries
            CObj(ReturnForm).ClearContactsTreeView()
            For Each lv In Me.tflvwContacts.SelectedItems
                CObj(ReturnForm).AddContactToTreeview(lv.Tag, lv.Text, lv.SubItems(SUBITEM_TFCONNECTOR).Text)
            Next

            Me.Close()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub
	Private Sub lnkClearSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearSearch.LinkClicked
		Dim bInCompany As Boolean
        Try
            Me.Populating = True
            ' The scope choice is saved before ClearFields and restored afterwards, with
            ' Populating preventing a group reload for the restored radio button.
            bInCompany = Me.optSearchInCompany.Checked

            MyBase.ClearFields(panMain)
            If bInCompany Then
                Me.optSearchInCompany.Checked = True
            Else
                Me.optSearchInSubscriber.Checked = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Me.Populating = False
        End Try

    End Sub
	Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)

		'use this to set focus on screen load.
		MyBase.OnActivated(e)

		If Not mbActivated Then
			' On first activation, focus goes to the code box for a fresh search. If a name was
			' preset, it goes to the list, where search results are expected.
			If Me.txtName.Text.Trim = "" Then
				Me.txtCode.Focus()
			Else
                Me.tflvwContacts.Focus()
            End If

			mbActivated = True
		End If

	End Sub
    Private Sub tflvwContacts_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwContacts.Leave
		' Leaving the list makes Enter run the search again from the filter fields.
		Me.AcceptButton = Me.lnkFind
	End Sub
End Class
