Option Compare Text

Imports BridaLin.ClientObjects

Public Class frmWebUser
    Inherits frmTFBase

    ''' <summary>
    ''' Working copy of the web login loaded from the server. Table 0 holds the single login row
    ''' that SaveWebUser writes back. The named tables DefaultOrderedByContact,
    ''' DefaultBillToContact, DefaultShipperContact, DefaultConsigneeContact and
    ''' WebUserContactGroups are also read from this data set. It is replaced on every load and by
    ''' NewWebUser.
    ''' </summary>
    Private mobjDSWebUser As DataSet
    ''' <summary>
    ''' ID of the loaded login. Zero (Nothing) means a new, unsaved record or a failed load.
    ''' UpdateUI, SaveWebUser, CancelWebUser and the duplicate-window check in WebLoginID all branch
    ''' on it.
    ''' </summary>
    Private mintWebLoginID As Integer
    ''' <summary>
    ''' These three fields are filled by the ContactGroupID setter while the contact group dialog is
    ''' open. lnkAddContactGroup_LinkClicked reads them afterwards to build the new
    ''' WebUserContactGroups row.
    ''' </summary>
    Private mintContactGroupID As Integer
    Private mstrContactGroupName As String
    Private mintNumberOfContacts As Integer
    ''' <summary>
    ''' Set on the first OnActivated, so the initial focus jump to the first name box happens only
    ''' once per form.
    ''' </summary>
    Private mbActivated As Boolean

    'search for ordered by/bill to
    Private mstrSearchContext As String
    'can be used to find the ordered by or bill to contact id
    Private mintDefaultOrderedByContactID As Integer
    ''' <summary>
    ''' Code shown in the text box for the default ordered-by contact. The Leave handler copies it
    ''' back into the box when a typed code is rejected.
    ''' </summary>
    Private mstrDefaultOrderedByContactCode As String
    ''' <summary>
    ''' Set by TextChanged when the user edits the box, and cleared on Enter and after Leave. Leave
    ''' looks up a contact only while this is True.
    ''' </summary>
    Private mbDefaultOrderedByContactCodeModified As Boolean

    ''' <summary>
    ''' The bill-to, shipper and consignee groups below follow the same ID / displayed code /
    ''' user-edited flag pattern as the ordered-by group.
    ''' </summary>
    Private mintDefaultBillToContactID As Integer
    Private mstrDefaultBillToContactCode As String
    Private mbDefaultBillToContactCodeModified As Boolean

    Private mintDefaultShipperContactID As Integer
    Private mstrDefaultShipperContactCode As String
    Private mbDefaultShipperContactCodeModified As Boolean

    Private mintDefaultConsigneeContactID As Integer
    Private mstrDefaultConsigneeContactCode As String
    Private mbDefaultConsigneeContactCodeModified As Boolean

    ''' <summary>
    ''' Default charge and cost GL code IDs and codes, written by the GLCodeID setter and saved as
    ''' DefaultChargeGLCodeID and DefaultCostGLCodeID.
    ''' </summary>
    Private mintDefaultCostGLCodeID As Integer
    Private mstrDefaultCostGLCode As String
    Private mintDefaultChargeGLCodeID As Integer
    Private mstrDefaultChargeGLCode As String
    ''' <summary>
    ''' Edited-by-user flags for the two GL code boxes. Only a True flag makes
    ''' txtDefaultGLCode_Leave look the typed code up.
    ''' </summary>
    Private mbDefaultChargeGLCodeModified As Boolean
    Private mbDefaultCostGLCodeModified As Boolean

    ''' <summary>
    ''' Either "Charge" or "Cost". It tells the write-only GLCodeID property which pair of fields
    ''' and which text box to fill, so it must be set before every GLCodeID assignment. Any value
    ''' other than "Charge" is treated as Cost.
    ''' </summary>
    Private mstrGLCodeType As String

    ''' <summary>
    ''' The designer setup must run first, because InitializeForm fills combo boxes and list view
    ''' columns that InitializeComponent creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Loads one contact group by ID and keeps its ID, name and contact count for
    ''' lnkAddContactGroup_LinkClicked. If the group is missing or the call throws, the ID and name
    ''' are reset. The ID going back to 0 makes the add handler exit without adding a row.
    ''' </summary>
    Public WriteOnly Property ContactGroupID() As Integer
        Set(ByVal Value As Integer)
            Dim objDSContactGroup As DataSet
            Try
                objDSContactGroup = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactGroup(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value)
                ' An empty result is turned into an exception so that it takes the same reset path
                ' as a server error.
                If objDSContactGroup.Tables(0).Rows.Count = 0 Then Throw New Exception("Contact group not found.")

                mintContactGroupID = Value
                mstrContactGroupName = Nz(objDSContactGroup.Tables(0).Rows(0)("ContactGroupName"))
                ' Nz with a default of 0 keeps a null count from failing the Integer assignment.
                mintNumberOfContacts = Nz(objDSContactGroup.Tables(0).Rows(0)("NumberOfContacts"), 0)

            Catch ex As Exception
                ShowErrorMsg(ex, False)
                mintContactGroupID = 0
                mstrContactGroupName = ""
            Finally
                ' The data set is only a lookup result, so it is disposed whether or not the read
                ' succeeded.
                If objDSContactGroup IsNot Nothing Then objDSContactGroup.Dispose()
            End Try
        End Set
    End Property

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Web Users"
        End Get
    End Property

    ''' <summary>
    ''' Setting this loads a web login from the server into the form. On success mintWebLoginID
    ''' holds the new value. On any failure it is reset to Nothing and the form becomes a dead
    ''' screen. SaveWebUser, CancelWebUser and the copy link all reload the record through this
    ''' setter.
    ''' </summary>
    Public Property WebLoginID() As Integer
        Get
            Return mintWebLoginID
        End Get
        Set(ByVal Value As Integer)
            Try
                ' For an Integer, "<> Nothing" means non-zero. Reloading the same ID, as
                ' CancelWebUser and SaveWebUser may do, skips the check. This form cannot match
                ' itself, because its current ID differs from Value.
                If Value <> Nothing And Value <> mintWebLoginID Then
                    Dim frmItem As Form
                    For Each frmItem In Forms
                        ' With Option Compare Text in effect this name test ignores case. When
                        ' another window already shows this login, this form is disposed and the
                        ' exception reports the duplicate.
                        If frmItem.Name = "frmWebUser" Then
                            If DirectCast(frmItem, frmWebUser).WebLoginID = Value Then
                                Dispose()
                                Throw New Exception("This web user record is already open.")
                            End If
                        End If
                    Next
                End If

                Cursor.Current = Cursors.WaitCursor

                'Create and populate data set with data from web login table:-
                Dim objWebUsers As BridaLin.IWebUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin"))
                ' The True argument and the current user name are passed through unchanged. The
                ' returned data set becomes the form's working copy.
                mobjDSWebUser = objWebUsers.GetWebLogin(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, True, pobjUser.UserName)

                If mobjDSWebUser.Tables(0).Rows.Count = 0 Then Throw New Exception("Web user record not found.")
                ' Everything from here to the end of the With reads the single login row in table
                ' 0.
                With mobjDSWebUser.Tables(0).Rows(0)

                    'Note the current weblogin ID:-
                    mintWebLoginID = Value

                    'Fill in all controls with data from the web login table:-
                    Populating = True
                    txtUserName.Text = Nz(.Item("UserName"))
                    txtFirstName.Text = Nz(.Item("FirstName"))
                    txtMiddleName.Text = Nz(.Item("MiddleName"))
                    txtLastName.Text = Nz(.Item("LastName"))
                    txtEmailAddress.Text = Nz(.Item("EmailAddress"))
                    chkIsActive.Checked = Nz(.Item("IsActive"), False)
                    chkShowCarrierRate.Checked = Nz(.Item("ShowCarrierRate"), False)
                    chkShowCustomerRate.Checked = Nz(.Item("ShowCustomerRate"), False)
                    chkShowClientRate.Checked = Nz(.Item("ShowClientRate"), False)
                    chkShowQuickRate.Checked = Nz(.Item("ShowQuickRate"), False)

                    ' A default contact counts only when its table has exactly one row. Zero rows,
                    ' or any other count, clears both the ID and the code.
                    If mobjDSWebUser.Tables("DefaultOrderedByContact").Rows.Count = 1 Then
                        With mobjDSWebUser.Tables("DefaultOrderedByContact").Rows(0)
                            mintDefaultOrderedByContactID = Nz(.Item("ContactID"), 0)
                            mstrDefaultOrderedByContactCode = Nz(.Item("ContactCode"))
                        End With
                    Else
                        mintDefaultOrderedByContactID = 0
                        mstrDefaultOrderedByContactCode = ""
                    End If

                    If mobjDSWebUser.Tables("DefaultBillToContact").Rows.Count = 1 Then
                        With mobjDSWebUser.Tables("DefaultBillToContact").Rows(0)
                            mintDefaultBillToContactID = Nz(.Item("ContactID"), 0)
                            mstrDefaultBillToContactCode = Nz(.Item("ContactCode"))
                        End With
                    Else
                        mintDefaultBillToContactID = 0
                        mstrDefaultBillToContactCode = ""
                    End If

                    If mobjDSWebUser.Tables("DefaultShipperContact").Rows.Count = 1 Then
                        With mobjDSWebUser.Tables("DefaultShipperContact").Rows(0)
                            mintDefaultShipperContactID = Nz(.Item("ContactID"), 0)
                            mstrDefaultShipperContactCode = Nz(.Item("ContactCode"))
                        End With
                    Else
                        mintDefaultShipperContactID = 0
                        mstrDefaultShipperContactCode = ""
                    End If

                    If mobjDSWebUser.Tables("DefaultConsigneeContact").Rows.Count = 1 Then
                        With mobjDSWebUser.Tables("DefaultConsigneeContact").Rows(0)
                            mintDefaultConsigneeContactID = Nz(.Item("ContactID"), 0)
                            mstrDefaultConsigneeContactCode = Nz(.Item("ContactCode"))
                        End With
                    Else
                        mintDefaultConsigneeContactID = 0
                        mstrDefaultConsigneeContactCode = ""
                    End If

                    ' The text boxes are filled from the fields rather than straight from the row,
                    ' so the boxes and the fields agree for the later Leave checks.
                    txtDefaultShipperContactCode.Text = mstrDefaultShipperContactCode
                    txtDefaultConsigneeContactCode.Text = mstrDefaultConsigneeContactCode

                    ' DBNull.ToString returns an empty string, which selects the blank entry that
                    ' InitializeForm adds to this combo.
                    cboDefaultMethodOfPayment.Text = .Item("DefaultMethodOfPayment").ToString

                    txtDefaultOrderedByContactCode.Text = mstrDefaultOrderedByContactCode
                    txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode

                    ' GLCodeID is write-only and shared by both GL kinds. The type switch before
                    ' each assignment routes the charge ID and then the cost ID to their own
                    ' fields and boxes.
                    mstrGLCodeType = "Charge"
                    GLCodeID = Nz(.Item("DefaultChargeGLCodeID"), 0)
                    mstrGLCodeType = "Cost"
                    GLCodeID = Nz(.Item("DefaultCostGLCodeID"), 0)

                    'now select the load type combo box to the correct value:-
                    Dim cboItem As ComboItem
                    ' Items are matched by ComboItem.ID. If no item matches, the previous
                    ' selection is left as it was.
                    For Each cboItem In cboLoadType.Items
                        If cboItem.ID = Nz(.Item("DefaultLoadTypeID"), 0) Then
                            cboLoadType.SelectedItem = cboItem
                            Exit For
                        End If
                    Next

                    'now select the Bill As combo box to the correct value:-
                    For Each cboItem In cboBillAsContacts.Items
                        If cboItem.ID = Nz(.Item("DefaultBillAsContactID"), 0) Then
                            cboBillAsContacts.SelectedItem = cboItem
                            Exit For
                        End If
                    Next

                    chkEnableRateShopping.Checked = Nz(.Item("EnableRateShopping"), False)
                    chkHideCarrierNames.Checked = Nz(.Item("HideCarrierNames"), False)
                    chkAutoCalculateFreightClass.Checked = Nz(.Item("AutoCalculateFreightClass"), False)

                    ' Only the EmailToSubscriber type selects the e-mail option. A null, or any
                    ' other value, selects carrier direct.
                    If CInt(Nz(.Item("PickupRequestTypeID"), 0)) = BridaLin.clsTFEnums.PickupRequestTypeID.EmailToSubscriber Then
                        optPickupRequestEmail.Checked = True
                    Else
                        optPickupRequestCarrierDirect.Checked = True
                    End If

                    txtPickupRequestEmailAddress.Text = .Item("PickupRequestEmailAddress").ToString

                    For Each cboItem In cboDefaultEquipmentType.Items
                        If cboItem.ID = Nz(.Item("DefaultEquipmentTypeID"), 0) Then
                            cboDefaultEquipmentType.SelectedItem = cboItem
                            Exit For
                        End If
                    Next

                    chkShowClaims.Checked = Nz(.Item("ShowClaims"), False)
                    chkShowAnalysis.Checked = Nz(.Item("ShowAnalysis"), False)
                    chkCanSeeShipments.Checked = Nz(.Item("CanSeeShipments"), False)
                    chkCanSeeQuotes.Checked = Nz(.Item("CanSeeQuotes"), False)

                    txtDefaultOrderContactPersonName.Text = .Item("DefaultOrderContactPersonName").ToString.Trim
                    ' The stored phone is handed to the phone control together with the user's
                    ' default country.
                    tfphoDefaultOrderContactPersonPhone.SetValue(.Item("DefaultOrderContactPersonPhone").ToString.Trim, pobjUser.DefaultCountry)

                    chkFilterByUserName.Checked = Nz(.Item("FilterByUserName"), False)

                    ' Nz with False turns a null into "no quote required".
                    If Nz(.Item("RequiresQuoteBeforeOrder"), False) Then
                        optRequiresQuoteBeforeOrderTrue.Checked = True
                    Else
                        optRequiresQuoteBeforeOrderFalse.Checked = True
                    End If

                    chkShipmentsNeedReview.Checked = Nz(.Item("ShipmentsNeedReview"), False)
                    chkAllowManualBOL.Checked = Nz(.Item("AllowManualBOL"), False)
                    chkShipmentsNeedTermsAcceptance.Checked = Nz(.Item("ShipmentsNeedTermsAcceptance"), False)

                    ' The list view is bound to the contact group table keyed on ContactGroupID.
                    ' The delete handler later treats each item Tag as that ID.
                    tflvwContactGroups.SetDataTable(mobjDSWebUser.Tables("WebUserContactGroups"), "ContactGroupID")

                End With


            Catch ex As Exception
                ' Zeroing the ID marks the load as failed. Finally then sets DeadScreen, and
                ' UpdateUI disables the ID-dependent functions.
                mintWebLoginID = Nothing
                ShowErrorMsg(ex, False)
            Finally
                Populating = False
                ' The freshly loaded record is not yet edited, so save and undo start disabled.
                Modified = False
                DeadScreen = (mintWebLoginID = Nothing)
                Cursor.Current = Cursors.Default
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reads the contact ID for whichever slot mstrSearchContext names: "Ordered By", "Bill To",
    ''' "Shipper" or "Consignee". Any other context returns 0. The comparisons are case-insensitive
    ''' under Option Compare Text.
    ''' </summary>
    Public Property ContactID() As Integer
        Get
            If mstrSearchContext = "Ordered By" Then
                Return mintDefaultOrderedByContactID
            ElseIf mstrSearchContext = "Bill To" Then
                Return mintDefaultBillToContactID
            ElseIf mstrSearchContext = "Shipper" Then
                Return mintDefaultShipperContactID
            ElseIf mstrSearchContext = "Consignee" Then
                Return mintDefaultConsigneeContactID
            Else
                Return 0
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Setting assigns a contact to the slot named by mstrSearchContext. The contact search
            ' dialogs and the four code box Leave handlers call it. Zero clears the slot. Any
            ' other ID is fetched from the server and its code is displayed. Modify is called on
            ' both paths, so the record counts as changed. A context that matches no slot does
            ' nothing.
            Dim blnOldPopulating As Boolean
            Dim dtbContact As DataTable
            Try
                If mstrSearchContext = "Ordered By" Then
                    If Value = Nothing Then
                        txtDefaultOrderedByContactCode.Text = ""
                        mintDefaultOrderedByContactID = 0
                        mstrDefaultOrderedByContactCode = ""
                        Modify()
                    Else
                        dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                        blnOldPopulating = Populating
                        Populating = True

                        ' This check runs after Populating is set to True, so Finally still
                        ' restores the saved flag when the contact is missing.
                        If dtbContact.Rows.Count = 0 Then Throw New Exception("Contact not found.")
                        ' The ID and code are written only after the lookup returns a row, so a
                        ' failed lookup leaves the previous contact in place.
                        mintDefaultOrderedByContactID = Value
                        mstrDefaultOrderedByContactCode = Nz(dtbContact.Rows(0)("ContactCode"))

                        'update controls with values obtained from the objContacts object:-
                        txtDefaultOrderedByContactCode.Text = mstrDefaultOrderedByContactCode
                        Modify()
                    End If

                ElseIf mstrSearchContext = "Bill To" Then
                    If Value = Nothing Then
                        txtDefaultBillToContactCode.Text = ""
                        mintDefaultBillToContactID = 0
                        mstrDefaultBillToContactCode = ""
                        Modify()
                    Else
                        dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                        blnOldPopulating = Populating
                        Populating = True

                        If dtbContact.Rows.Count = 0 Then Throw New Exception("Contact not found.")
                        mintDefaultBillToContactID = Value
                        mstrDefaultBillToContactCode = Nz(dtbContact.Rows(0)("ContactCode"))

                        'update controls with values obtained from the objContacts object:-
                        txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
                        Modify()
                    End If

                ElseIf mstrSearchContext = "Shipper" Then
                    If Value = Nothing Then
                        txtDefaultShipperContactCode.Text = ""
                        mintDefaultShipperContactID = 0
                        mstrDefaultShipperContactCode = ""
                        Modify()
                    Else
                        dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                        blnOldPopulating = Populating
                        Populating = True

                        If dtbContact.Rows.Count = 0 Then Throw New Exception("Contact not found.")
                        mintDefaultShipperContactID = Value
                        mstrDefaultShipperContactCode = Nz(dtbContact.Rows(0)("ContactCode"))

                        'update controls with values obtained from the objContacts object:-
                        txtDefaultShipperContactCode.Text = mstrDefaultShipperContactCode
                        Modify()
                    End If

                ElseIf mstrSearchContext = "Consignee" Then
                    If Value = Nothing Then
                        txtDefaultConsigneeContactCode.Text = ""
                        mintDefaultConsigneeContactID = 0
                        mstrDefaultConsigneeContactCode = ""
                        Modify()
                    Else
                        dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                        blnOldPopulating = Populating
                        Populating = True

                        If dtbContact.Rows.Count = 0 Then Throw New Exception("Contact not found.")
                        mintDefaultConsigneeContactID = Value
                        mstrDefaultConsigneeContactCode = Nz(dtbContact.Rows(0)("ContactCode"))

                        'update controls with values obtained from the objContacts object:-
                        txtDefaultConsigneeContactCode.Text = mstrDefaultConsigneeContactCode
                        Modify()
                    End If
                End If

            Catch ex As Exception
                ' On failure the box goes back to the last accepted code for the active slot, so
                ' the text never shows a contact that was not stored.
                If mstrSearchContext = "Ordered By" Then
                    txtDefaultOrderedByContactCode.Text = mstrDefaultOrderedByContactCode
                ElseIf mstrSearchContext = "Bill To" Then
                    txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
                ElseIf mstrSearchContext = "Shipper" Then
                    txtDefaultShipperContactCode.Text = mstrDefaultShipperContactCode
                ElseIf mstrSearchContext = "Consignee" Then
                    txtDefaultConsigneeContactCode.Text = mstrDefaultConsigneeContactCode
                End If

                ShowErrorMsg(ex, False)
            Finally
                ' Populating goes back to its saved value. In the clear branches blnOldPopulating
                ' keeps its default of False.
                Populating = blnOldPopulating
                ' The table comes from GetContact's result and is disposed here once the code has
                ' been copied out.
                If dtbContact IsNot Nothing Then dtbContact.Dispose()
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Starts an unsaved record. A data set is fetched with ID -1, a blank login row is appended to
    ''' table 0 for SaveWebUser to fill, the controls are cleared and the defaults are applied.
    ''' Leaving mintWebLoginID at Nothing is what makes SaveWebUser treat the next save as an add.
    ''' On error the form becomes a dead screen.
    ''' </summary>
    Public Sub NewWebUser()
        Try
            Dim objWebUsers As BridaLin.IWebUsers = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin"))
            mobjDSWebUser = objWebUsers.GetWebLogin(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, True, pobjUser.UserName)
            Dim drWebUser As DataRow = mobjDSWebUser.Tables(0).NewRow
            mobjDSWebUser.Tables(0).Rows.Add(drWebUser)

            ClearFields(Me)

            ' Modified is set so save and undo are enabled for the new record. Together with a
            ' zero ID it also makes UpdateUI set AddNew.
            Modified = True
            chkCanSeeShipments.Checked = True
            chkCanSeeQuotes.Checked = True
            chkIsActive.Checked = True
            optPickupRequestCarrierDirect.Checked = True

            'RequiresQuoteBeforeOrder
            If pobjUser.SubscriberID = 2 Then
                optRequiresQuoteBeforeOrderTrue.Checked = True
            Else
                optRequiresQuoteBeforeOrderFalse.Checked = True
            End If

            'Add the main datatable for the contact groups to the listview
            tflvwContactGroups.SetDataTable(mobjDSWebUser.Tables("WebUserContactGroups"), "ContactGroupID")

            mintWebLoginID = Nothing

            Dim cboItem As ComboItem

            'nOW SELECT THE DEFAULT EQUIPMENT COMBO BOX TO THE CORRECT VALUE FROM USER SETTINGS:-
            For Each cboItem In cboDefaultEquipmentType.Items
                If cboItem.ID = pobjUser.DefaultEquipmentTypeID Then
                    cboDefaultEquipmentType.SelectedItem = cboItem
                    Exit For
                End If
            Next

            'now select the load type combo box a new load to the correct value from user settings:-
            For Each cboItem In cboLoadType.Items
                If cboItem.ID = pobjUser.DefaultLoadTypeID Then
                    cboLoadType.SelectedItem = cboItem
                    Exit For
                End If
            Next

            'now select the default contact to the client to the correct value from user settings:-
            For Each cboItem In cboBillAsContacts.Items
                ' The preference is looked up by "K" followed by the user's default load type ID,
                ' so load type 3 uses key "K3". Its BillAsContactID picks the Bill As entry.
                If cboItem.ID = CType(pobjUser.LoadTypePreferences("K" & pobjUser.DefaultLoadTypeID), clsUserLoadTypePreference).BillAsContactID Then
                    cboBillAsContacts.SelectedItem = cboItem
                    Exit For
                End If
            Next

            DeadScreen = False
            UpdateUI()

            txtFirstName.Focus()

        Catch ex As Exception
            DeadScreen = True
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub OpenWebUser()
        Try
            ' Unsaved edits are abandoned only after the user answers Yes. Answering No leaves the
            ' form untouched.
            If Modified AndAlso MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

            ' An open search window is reused when Forms.Find returns one; otherwise a new one is
            ' created.
            Dim frmWebUserSearch As frmWebUserSearch = Forms.Find("frmWebUserSearch")
            If frmWebUserSearch Is Nothing Then
                frmWebUserSearch = New frmWebUserSearch
            End If
            'we hide the form in case it was already open when we did the Forms.Find
            'because if we don't set the return form from a form that is already visible
            'it says, stil hide it!!!
            frmWebUserSearch.Visible = False
            ' The search dialog uses ReturnForm to hand its choice back, and the WebLoginID setter
            ' then loads it into this form.
            frmWebUserSearch.ReturnForm = Me

            frmWebUserSearch.ShowDialog(pfrmMDIMain)

            'The search form itself will set this web login values
            'and the Web Login ID have to be set in the Set function
            'so that the form is populated according to the new login id

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the required fields, copies every control and field value into the login row, and
    ''' sends the data set to SaveWebLogin. The returned ID is then loaded back through the
    ''' WebLoginID setter, which refreshes the form and clears Modified. Any failed check throws a
    ''' message that ShowErrorMsg displays, and nothing is sent.
    ''' </summary>
    Public Sub SaveWebUser()
        Try

            'validate web login info:-
            If Trim(txtFirstName.Text) = "" Then Throw New Exception("Please enter first name.")
            If Trim(txtLastName.Text) = "" Then Throw New Exception("Please enter last name.")
            If Trim(txtEmailAddress.Text) = "" Then Throw New Exception("Please enter e-mail address.")
            If cboLoadType.SelectedItem Is Nothing Then Throw New Exception("Please select the default load type for loads & quotes created by this web user.")
            ' Nz on an Integer field just yields the field, so these two tests reject a zero
            ' (unset) bill-to or ordered-by contact.
            If Nz(mintDefaultBillToContactID, 0) = 0 Then Throw New Exception("Please select the default bill to contact for loads & quotes created by this web user.")
            If Nz(mintDefaultOrderedByContactID, 0) = 0 Then Throw New Exception("Please select the default ordered by contact for loads & quotes created by this web user.")
            ' The pickup e-mail address is validated only when e-mail pickup requests are chosen.
            If optPickupRequestEmail.Checked And Not clsStringFunctions.IsValidEmail(txtPickupRequestEmailAddress.Text) Then
                Throw New Exception("Please specify a valid e-mail address to receive pickup requests from this web user.")
            End If

            ' Load type ID 4 is the only type that may be saved without a Bill As contact. Because
            ' of the earlier check, SelectedItem on cboLoadType cannot be Nothing here.
            If cboBillAsContacts.SelectedItem Is Nothing AndAlso CType(cboLoadType.SelectedItem, ComboItem).ID <> 4 Then Throw New Exception("Please select a default bill as contact for loads & quotes created by this web user.")

            Cursor.Current = Cursors.WaitCursor

            ' Writes go into Rows(0) of table 0, which exists after a WebLoginID load or after
            ' NewWebUser added the blank row.
            With mobjDSWebUser.Tables(0).Rows(0)
                .Item("FirstName") = txtFirstName.Text
                .Item("MiddleName") = txtMiddleName.Text
                .Item("LastName") = txtLastName.Text
                .Item("EmailAddress") = txtEmailAddress.Text
                .Item("IsActive") = chkIsActive.Checked
                .Item("DefaultOrderedByContactID") = mintDefaultOrderedByContactID
                .Item("DefaultBillToContactID") = mintDefaultBillToContactID
                .Item("ShowCarrierRate") = chkShowCarrierRate.Checked
                .Item("ShowCustomerRate") = chkShowCustomerRate.Checked
                .Item("ShowClientRate") = chkShowClientRate.Checked
                .Item("DefaultChargeGLCodeID") = mintDefaultChargeGLCodeID
                .Item("DefaultCostGLCodeID") = mintDefaultCostGLCodeID
                .Item("DefaultLoadTypeID") = CType(cboLoadType.SelectedItem, ComboItem).ID
                ' An empty Bill As or equipment selection is stored as 0 instead of leaving the
                ' column unset.
                If cboBillAsContacts.SelectedItem Is Nothing Then
                    .Item("DefaultBillAsContactID") = 0
                Else
                    .Item("DefaultBillAsContactID") = CType(cboBillAsContacts.SelectedItem, ComboItem).ID
                End If
                .Item("EnableRateShopping") = chkEnableRateShopping.Checked
                .Item("HideCarrierNames") = chkHideCarrierNames.Checked
                .Item("AutoCalculateFreightClass") = chkAutoCalculateFreightClass.Checked

                If optPickupRequestEmail.Checked Then
                    .Item("PickupRequestTypeID") = BridaLin.clsTFEnums.PickupRequestTypeID.EmailToSubscriber
                Else
                    .Item("PickupRequestTypeID") = BridaLin.clsTFEnums.PickupRequestTypeID.EDispatchOrEmail
                End If

                .Item("PickupRequestEmailAddress") = txtPickupRequestEmailAddress.Text

                If cboDefaultEquipmentType.SelectedItem Is Nothing Then
                    .Item("DefaultEquipmentTypeID") = 0
                Else
                    .Item("DefaultEquipmentTypeID") = CType(cboDefaultEquipmentType.SelectedItem, ComboItem).ID
                End If

                .Item("DefaultShipperContactID") = mintDefaultShipperContactID
                .Item("DefaultConsigneeContactID") = mintDefaultConsigneeContactID
                .Item("DefaultMethodOfPayment") = cboDefaultMethodOfPayment.Text
                .Item("CanSeeShipments") = chkCanSeeShipments.Checked
                .Item("CanSeeQuotes") = chkCanSeeQuotes.Checked
                .Item("ShowQuickRate") = chkShowQuickRate.Checked
                .Item("ShowClaims") = chkShowClaims.Checked
                .Item("ShowAnalysis") = chkShowAnalysis.Checked
                .Item("DefaultOrderContactPersonName") = txtDefaultOrderContactPersonName.Text.Trim
                .Item("DefaultOrderContactPersonPhone") = tfphoDefaultOrderContactPersonPhone.Text
                .Item("FilterByUserName") = chkFilterByUserName.Checked

                If optRequiresQuoteBeforeOrderTrue.Checked Then
                    .Item("RequiresQuoteBeforeOrder") = True
                Else
                    .Item("RequiresQuoteBeforeOrder") = False
                End If

                .Item("ShipmentsNeedReview") = chkShipmentsNeedReview.Checked
                .Item("AllowManualBOL") = chkAllowManualBOL.Checked
                .Item("ShipmentsNeedTermsAcceptance") = chkShipmentsNeedTermsAcceptance.Checked
            End With

            ' This must be read before the save. Assigning WebLoginID below overwrites
            ' mintWebLoginID with the saved ID, so a zero ID marks the record as newly added.
            Dim blnAdding As Boolean = (mintWebLoginID = 0)

            ' The server's returned ID is fed straight into the WebLoginID setter, which reloads
            ' the saved record from the server.
            WebLoginID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin")), BridaLin.IWebUsers).SaveWebLogin(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSWebUser, pobjUser.UserName)

            ' For a new login the reset-password handler is run directly. It uses mintWebLoginID,
            ' which the reload has just set, and shows the generated password.
            If blnAdding Then
                'we just created a new web user, reset their password to a generated temporary password
                lnkResetPassword_LinkClicked(lnkResetPassword, New LinkLabelLinkClickedEventArgs(lnkResetPassword.Links(0)))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' A never-saved form is closed. A saved one is reloaded from the server, which drops the local
    ''' edits. Modified is cleared first, and passing the current ID skips the duplicate-window
    ''' check.
    ''' </summary>
    Public Sub CancelWebUser()
        If mintWebLoginID = Nothing Then
            Dispose()
        Else
            Modified = False
            WebLoginID = mintWebLoginID
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded login after the user confirms, and closes the form when the server
    ''' reports success. blnError tracks whether the UI and cursor need to be reset, because after a
    ''' successful delete the form has been disposed.
    ''' </summary>
    Public Sub DeleteWebUser()
        Dim blnError As Boolean
        Try
            blnError = False
            If MsgBox("Are you sure you want to delete this web user?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            'now remove the record for this web user from the database:-
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin")), BridaLin.IWebUsers).DeleteWebLogin(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintWebLoginID, pobjUser.UserName) Then Dispose()
        Catch ex As Exception
            blnError = True
            ShowErrorMsg(ex, False)
        Finally
            If blnError Then
                UpdateUI()
                Cursor.Current = Cursors.Default
            End If
        End Try
    End Sub

    ''' <summary>
    ''' One-time setup. It puts the form into its empty, dead-screen state, adds the contact group
    ''' columns and fills the four combo boxes from lookup services or fixed values. A lookup
    ''' failure is shown and stops the remaining fills.
    ''' </summary>
    Private Sub InitializeForm()
        Dim dtbComboData As DataTable, drwComboRow As DataRow, cboCombo As ComboBox
        Try
            TFInitializeForm()

            'set all controls to unpopulated state:-
            Modified = False
            DeadScreen = True
            ' A zero ID lets UpdateUI disable Delete and the links until a record is loaded or
            ' NewWebUser runs.
            mintWebLoginID = Nothing

            SetupColumnHeaders()

            'populate the cboLoadType combo box with entries from the Load Types table:-
            dtbComboData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            With cboLoadType
                .Items.Clear()
                For Each drwComboRow In dtbComboData.Rows
                    .Items.Add(New ComboItem(drwComboRow("LoadTypeDescription"), drwComboRow("LoadTypeID")))
                Next
                ' An empty load type list is treated as fatal, because SaveWebUser requires a load
                ' type.
                If .Items.Count = 0 Then Throw New Exception("There are no load types in the Load Types table.  Please contact a system administrator.")
            End With

            'populate the Bill As combo box from the filtered list of contacts
            cboCombo = cboBillAsContacts
            ' The Bill As list is built from a FindContacts search using these fixed filter
            ' arguments. Each item shows the ContactCode and carries the ContactID.
            dtbComboData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).FindContacts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "", "", "", "", "", "", "", "", "", 0, False, False, False, False, False, True, True, 0, 0, 0, "", False, False, "").Tables(0)
            For Each drwComboRow In dtbComboData.Rows
                cboCombo.Items.Add(New ComboItem(Nz(drwComboRow("ContactCode")), Nz(drwComboRow("ContactID"), 0)))
            Next

            'we are now ready to populate the cboDefaultEquipmentType combo with default equipment types:-
            cboCombo = cboDefaultEquipmentType
            dtbComboData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, 0).Tables(0)
            For Each drwComboRow In dtbComboData.Rows
                cboCombo.Items.Add(New ComboItem(Nz(drwComboRow("EquipmentTypeDescription")), Nz(drwComboRow("EquipmentTypeID"), 0)))
            Next

            With cboDefaultMethodOfPayment
                .Items.Clear()
                ' The blank first entry gives an empty DefaultMethodOfPayment something to select
                ' on load.
                .Items.Add("")
                .Items.Add("PPD")
                .Items.Add("COL")
                .Items.Add("3P")
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dtbComboData IsNot Nothing Then dtbComboData.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes which application functions and links are available from the ID, Modified and
    ''' IsReadOnly, then passes on to the base form's UpdateUI. It runs after almost every action on
    ''' this form.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            'this function will enable or disable menu items depending on whether the current screen is:-
            'unmodified  : Then disable save & undo but enable new, delete & open functions
            'modified    : Then enable save and undo but disable all others
            'dead screen : Then disable all functions
            'new screen  : Then enable save & undo & new but disable print, delete and open functions
            AddNew = (mintWebLoginID = Nothing) And Modified

            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                ' Delete needs a saved record, meaning a non-zero ID, and a form that is not
                ' read-only.
                .SetApplicationFunction("File.Delete", (mintWebLoginID <> Nothing) And Not IsReadOnly)
            End With

            ' Resetting the password and copying the login act on the stored server record, so
            ' they are allowed only for a saved, unedited login.
            lnkResetPassword.Enabled = Not AddNew And Not Modified
            lnkCopyWebLogin.Enabled = Not AddNew And Not Modified
            lnkDeleteContactGroup.Enabled = (tflvwContactGroups.SelectedItems.Count = 1)

            ' Claims and analysis can be turned on only while the user can see shipments, which
            ' matches the unchecking in chkCanSeeShipments_CheckedChanged.
            chkShowAnalysis.Enabled = chkCanSeeShipments.Checked
            chkShowClaims.Enabled = chkCanSeeShipments.Checked

            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a GL code ID into the charge or cost fields and text box, as chosen by
    ''' mstrGLCodeType. Zero, or an ID the server does not return, clears that pair. Callers are the
    ''' record load, the GL code Leave handler and presumably the GL code dialog through ReturnForm.
    ''' Modify is skipped while Populating, so loading a record does not mark it edited.
    ''' </summary>
    Public WriteOnly Property GLCodeID() As Integer
        Set(ByVal Value As Integer)
            Dim dtbGLCode As DataTable

            Try
                If Value = 0 Then
                    If mstrGLCodeType = "Charge" Then
                        mstrDefaultChargeGLCode = ""
                        mintDefaultChargeGLCodeID = 0
                        txtDefaultChargeGLCode.Text = ""
                    Else
                        mstrDefaultCostGLCode = ""
                        mintDefaultCostGLCodeID = 0
                        txtDefaultCostGLCode.Text = ""
                    End If
                Else
                    'get the GL code string and description from the GL codes table:-
                    dtbGLCode = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                    ' The stored ID is taken from the returned row rather than from Value.
                    If dtbGLCode.Rows.Count > 0 Then
                        If mstrGLCodeType = "Charge" Then
                            mstrDefaultChargeGLCode = dtbGLCode.Rows(0).Item("GLCode")
                            mintDefaultChargeGLCodeID = dtbGLCode.Rows(0).Item("GLCodeID")
                            txtDefaultChargeGLCode.Text = mstrDefaultChargeGLCode
                        Else
                            mstrDefaultCostGLCode = dtbGLCode.Rows(0).Item("GLCode")
                            mintDefaultCostGLCodeID = dtbGLCode.Rows(0).Item("GLCodeID")
                            txtDefaultCostGLCode.Text = mstrDefaultCostGLCode
                        End If
                    Else
                        If mstrGLCodeType = "Charge" Then
                            mstrDefaultChargeGLCode = ""
                            mintDefaultChargeGLCodeID = 0
                            txtDefaultChargeGLCode.Text = ""
                        Else
                            mstrDefaultCostGLCode = ""
                            mintDefaultCostGLCodeID = 0
                            txtDefaultCostGLCode.Text = ""
                        End If
                    End If
                End If
                ' Clearing and setting both count as an edit. This line runs on every path,
                ' including an ID that was not found.
                If Not Populating Then Modify()
            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If dtbGLCode IsNot Nothing Then dtbGLCode.Dispose()
                dtbGLCode = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stretches the main frame and the contact group list with the form while the new size is at
    ''' least the minimum size. The side panel is kept to the right of the list.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth() >= Me.MinimumSize.Width Then
                'the new form width is large enough
                'we keep form width fixed, so alter all control widths in milieu, which are the controls at the bottom
                fraMain.Width = ClientRectangle.Width - (fraMain.Left * 2)

                ' Example: a frame width of 800, a panel width of 100 and a list Left of 10 give a
                ' list width of 800 - 5 - 100 - 5 - 10 = 680. The panel then moves to Left 10 +
                ' 680 + 5 = 695.
                tflvwContactGroups.Width = fraMain.Width - 5 - panContactGroups.Width - 5 - tflvwContactGroups.Left
                panContactGroups.Left = tflvwContactGroups.Left + tflvwContactGroups.Width + 5
            End If

            If ResizeFormHeight() >= Me.MinimumSize.Height Then
                'the controls are wherever the user wants, move them with vertical resize
                fraMain.Height = ClientRectangle.Height - fraMain.Top - 8
                ' The list keeps an 8 pixel margin at the bottom of the frame, and the frame keeps
                ' an 8 pixel margin at the bottom of the form.
                tflvwContactGroups.Height = fraMain.Height - 8 - tflvwContactGroups.Top
            End If

        Catch ex As Exception
            'do not show any errors raised by the above code in resize sub, it can get repetitive!
        End Try
    End Sub

    ''' <summary>
    ''' Defines the two list view columns by data column name. Their names must match the
    ''' WebUserContactGroups columns that lnkAddContactGroup fills.
    ''' </summary>
    Private Sub SetupColumnHeaders()
        With tflvwContactGroups
            .TFClear()
            .TFAddColumn("ContactGroupName", "Group Name", 300, HorizontalAlignment.Left, "")
            .TFAddColumn("NumberOfContacts", "# of Contacts", 100, HorizontalAlignment.Center, "")
        End With
    End Sub

    ''' <summary>
    ''' Opens the contact group picker and adds the chosen group to the user's group table and list
    ''' view. mintContactGroupID is zeroed first, so a dialog that returns OK without a valid group
    ''' leaves it at 0 and nothing is added. The row is added to the data set only, and is saved
    ''' with the next SaveWebUser.
    ''' </summary>
    Private Sub lnkAddContactGroup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddContactGroup.LinkClicked
        Dim frmContactGroups As frmContactGroups
        Try
            mintContactGroupID = 0

            frmContactGroups = New frmContactGroups
            frmContactGroups.ReturnForm = Me
            If frmContactGroups.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.OK Then
                If mintContactGroupID = Nothing Then
                    Exit Sub
                End If

                Dim drWebUserContactGroup As DataRow
                'check that the contact group is not in the datatbase already:-
                drWebUserContactGroup = mobjDSWebUser.Tables("WebUserContactGroups").Rows.Find(mintContactGroupID)
                If Not drWebUserContactGroup Is Nothing Then Throw New Exception("This web user already has access to the selected contact group.")

                drWebUserContactGroup = mobjDSWebUser.Tables("WebUserContactGroups").NewRow
                ' For a new, unsaved record the WebLoginID written here is 0.
                drWebUserContactGroup.Item("WebLoginID") = mintWebLoginID
                drWebUserContactGroup.Item("ContactGroupID") = mintContactGroupID
                drWebUserContactGroup.Item("ContactGroupName") = mstrContactGroupName
                drWebUserContactGroup.Item("NumberOfContacts") = mintNumberOfContacts

                mobjDSWebUser.Tables("WebUserContactGroups").Rows.Add(drWebUserContactGroup)

                Modify()

                'now add the relevant row to the listview:-
                tflvwContactGroups.AddRow(drWebUserContactGroup)
                'and make sure that it gets selected and is visible:-
                If tflvwContactGroups.PickItem(mintContactGroupID) Then
                    tflvwContactGroups.SelectedItems(0).EnsureVisible()
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmContactGroups IsNot Nothing Then frmContactGroups.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Removes the selected group from the data set and the list, then selects a neighbouring item.
    ''' Calling DataRow.Delete on a row that came from the server marks it deleted so the next save
    ''' can remove it. A row added since loading is simply dropped.
    ''' </summary>
    Private Sub lnkDeleteContactGroup_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteContactGroup.LinkClicked
        Try
            Dim intIndex As Integer, intContactGroupID As Integer
            ' Exactly one item must be selected. UpdateUI enables the link only in that case as
            ' well.
            If tflvwContactGroups.SelectedItems.Count <> 1 Then Exit Sub
            intIndex = tflvwContactGroups.SelectedItems(0).Index
            ' The item Tag holds the ContactGroupID, which is the key for both the data table
            ' lookup and RemoveRow.
            intContactGroupID = tflvwContactGroups.SelectedItems(0).Tag

            Dim drWebUserContactGroup As DataRow = mobjDSWebUser.Tables("WebUserContactGroups").Rows.Find(intContactGroupID)
            If drWebUserContactGroup Is Nothing Then Throw New Exception("Could not find selected row in underlying data table.")

            drWebUserContactGroup.Delete()
            Modify()

            With tflvwContactGroups
                .RemoveRow(intContactGroupID)
                If .Items.Count > 0 Then
                    ' Example: with three items, deleting index 2 leaves two, so index 1 is
                    ' selected. Deleting index 0 selects the item that moved into index 0.
                    If intIndex > .Items.Count - 1 Then
                        .Items(intIndex - 1).Selected = True
                    Else
                        .Items(intIndex).Selected = True
                    End If
                    .SelectedItems(0).EnsureVisible()
                End If
            End With
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        MyBase.OnActivated(e)

        If Not mbActivated Then
            txtFirstName.Focus()
            mbActivated = True
        End If
    End Sub

    ''' <summary>
    ''' Generates a temporary password, sends it to the server for the loaded login and shows it to
    ''' the user. A False result from the server is turned into an error message. SaveWebUser also
    ''' calls this directly after adding a login.
    ''' </summary>
    Private Sub lnkResetPassword_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkResetPassword.LinkClicked
        Try
            Dim strNewPassword As String = GenerateTemporaryPassword()
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin")), BridaLin.IWebUsers).ChangeWebLoginPassword(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintWebLoginID, strNewPassword, True, pobjUser.UserName) Then
                MsgBox("Password set to: " & strNewPassword, MsgBoxStyle.Information, pstrMsgBoxTitle)
            Else
                Throw New Exception("Password reset failed.")
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Builds a 16-character password from 16 cryptographically random bytes. Each byte is mapped
    ''' into a 32-character set of uppercase letters and digits that leaves out I, O, 0 and 1.
    ''' Because 256 is a multiple of 32, the byte-to-character mapping is even. Example: byte 200
    ''' Mod 32 = 8, which picks "J".
    ''' </summary>
    Private Function GenerateTemporaryPassword() As String
        Const strChars As String = "ABCDEFGHJKLMNPQRSTUVWXYZ23456789"
        Dim bytData(15) As Byte
        Dim objRng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        objRng.GetBytes(bytData)
        Dim sbPassword As New System.Text.StringBuilder
        For Each bytValue As Byte In bytData
            sbPassword.Append(strChars.Chars(bytValue Mod strChars.Length))
        Next
        Return sbPassword.ToString
    End Function

    ''' <summary>
    ''' Opens the contact search for the default ordered-by contact. The context is set before the
    ''' modal dialog, so a ContactID assignment made by the dialog through ReturnForm lands in the
    ''' ordered-by fields. The context is cleared when the dialog closes.
    ''' </summary>
    Private Sub lnkParentContact_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaultOrderedByContact.LinkClicked
        Dim frmContactSearch As frmContactSearch
        Try
            frmContactSearch = New frmContactSearch
            mstrSearchContext = "Ordered By"
            frmContactSearch.ContactType = "Customer"
            frmContactSearch.MdiParent = Nothing
            frmContactSearch.ReturnForm = Me
            frmContactSearch.ShowDialog(pfrmMDIMain)

            mstrSearchContext = ""

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmContactSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Entering a contact code box clears its edited flag, so its Leave handler performs a lookup
    ''' only if the user actually typed.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultOrderedByContactCode.Enter, txtDefaultBillToContactCode.Enter, txtDefaultShipperContactCode.Enter, txtDefaultConsigneeContactCode.Enter
        If sender Is txtDefaultOrderedByContactCode Then
            mbDefaultOrderedByContactCodeModified = False
        ElseIf sender Is txtDefaultBillToContactCode Then
            mbDefaultBillToContactCodeModified = False
        ElseIf sender Is txtDefaultShipperContactCode Then
            mbDefaultShipperContactCodeModified = False
        ElseIf sender Is txtDefaultConsigneeContactCode Then
            mbDefaultConsigneeContactCodeModified = False
        End If
    End Sub

    ''' <summary>
    ''' Validates a typed ordered-by code when focus leaves the box. An empty box clears the
    ''' contact. Otherwise the code is looked up and its ID is passed to the ContactID setter.
    ''' Unlike the ID lookup in ContactID, this code lookup uses SearchContextSubscriberID. An
    ''' unknown code puts the previous code back and returns focus to the box.
    ''' </summary>
    Private Sub txtDefaultOrderedByContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultOrderedByContactCode.Leave
        Dim dtbContact As DataTable
        Try
            mstrSearchContext = "Ordered By"
            If mbDefaultOrderedByContactCodeModified Then
                If Trim(txtDefaultOrderedByContactCode.Text) = "" Then
                    ContactID = Nothing
                Else
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtDefaultOrderedByContactCode.Text).Tables(0)
                    If dtbContact.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")

                    ContactID = dtbContact.Rows(0)("ContactID")
                End If
            End If
        Catch ex As Exception
            'if an error occurs when entering a contact code
            'then we restore the old one and set focus to it
            txtDefaultOrderedByContactCode.Text = mstrDefaultOrderedByContactCode
            ShowErrorMsg(ex, False)
            txtDefaultOrderedByContactCode.Focus()
        Finally
            mbDefaultOrderedByContactCodeModified = False
            If dtbContact IsNot Nothing Then dtbContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This works the same way as the ordered-by Leave handler, but for the default shipper
    ''' contact.
    ''' </summary>
    Private Sub txtDefaultShipperContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultShipperContactCode.Leave
        Dim dtbContact As DataTable
        Try
            mstrSearchContext = "Shipper"
            If mbDefaultShipperContactCodeModified Then
                If Trim(txtDefaultShipperContactCode.Text) = "" Then
                    ContactID = Nothing
                Else
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtDefaultShipperContactCode.Text).Tables(0)
                    If dtbContact.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")

                    ContactID = dtbContact.Rows(0)("ContactID")
                End If
            End If
        Catch ex As Exception
            'if an error occurs when entering a contact code
            'then we restore the old one and set focus to it
            txtDefaultShipperContactCode.Text = mstrDefaultShipperContactCode
            ShowErrorMsg(ex, False)
            txtDefaultShipperContactCode.Focus()
        Finally
            mbDefaultShipperContactCodeModified = False
            If dtbContact IsNot Nothing Then dtbContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This works the same way as the ordered-by Leave handler, but for the default consignee
    ''' contact.
    ''' </summary>
    Private Sub txtDefaultConsigneeContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultConsigneeContactCode.Leave
        Dim dtbContact As DataTable
        Try
            mstrSearchContext = "Consignee"
            If mbDefaultConsigneeContactCodeModified Then
                If Trim(txtDefaultConsigneeContactCode.Text) = "" Then
                    ContactID = Nothing
                Else
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtDefaultConsigneeContactCode.Text).Tables(0)
                    If dtbContact.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")

                    ContactID = dtbContact.Rows(0)("ContactID")
                End If
            End If
        Catch ex As Exception
            'if an error occurs when entering a contact code
            'then we restore the old one and set focus to it
            txtDefaultConsigneeContactCode.Text = mstrDefaultConsigneeContactCode
            ShowErrorMsg(ex, False)
            txtDefaultConsigneeContactCode.Focus()
        Finally
            mbDefaultConsigneeContactCodeModified = False
            If dtbContact IsNot Nothing Then dtbContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Marks a contact code box as user-edited. Populating suppresses this, so text written during
    ''' loads and ContactID updates is not treated as typed input.
    ''' </summary>
    Protected Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultOrderedByContactCode.TextChanged, txtDefaultBillToContactCode.TextChanged, txtDefaultShipperContactCode.TextChanged, txtDefaultConsigneeContactCode.TextChanged
        If Not Populating Then
            If sender Is txtDefaultOrderedByContactCode Then
                mbDefaultOrderedByContactCodeModified = True
            ElseIf sender Is txtDefaultBillToContactCode Then
                mbDefaultBillToContactCodeModified = True
            ElseIf sender Is txtDefaultShipperContactCode Then
                mbDefaultShipperContactCodeModified = True
            ElseIf sender Is txtDefaultConsigneeContactCode Then
                mbDefaultConsigneeContactCodeModified = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any sender other than the charge box counts as the cost box. The handler is wired only to
    ''' these two boxes.
    ''' </summary>
    Private Sub txtDefaultGLCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultChargeGLCode.TextChanged, txtDefaultCostGLCode.TextChanged
        If Not Populating Then
            If sender Is txtDefaultChargeGLCode Then
                mbDefaultChargeGLCodeModified = True
            Else
                mbDefaultCostGLCodeModified = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates a typed GL code when focus leaves either GL box. The type switch is set first, so
    ''' GLCodeID updates the matching pair. An empty box clears it. An unknown code shows a message,
    ''' restores the previous code and refocuses the box without throwing.
    ''' </summary>
    Private Sub txtDefaultGLCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultChargeGLCode.Leave, txtDefaultCostGLCode.Leave
        Dim dtbGLCode As DataTable
        Try

            If sender Is txtDefaultChargeGLCode Then
                mstrGLCodeType = "Charge"
                If mbDefaultChargeGLCodeModified Then
                    If Trim(txtDefaultChargeGLCode.Text) = "" Then
                        GLCodeID = Nothing
                    Else
                        dtbGLCode = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtDefaultChargeGLCode.Text).Tables(0)
                        If dtbGLCode.Rows.Count = 0 Then
                            MsgBox("Invalid GL code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                            ' Restoring the text sets the edited flag through TextChanged, so it
                            ' is cleared right after. Finally clears it again as well.
                            txtDefaultChargeGLCode.Text = mstrDefaultChargeGLCode
                            mbDefaultChargeGLCodeModified = False
                            txtDefaultChargeGLCode.Focus()
                        Else
                            GLCodeID = dtbGLCode.Rows(0)("GLCodeID")
                        End If
                    End If
                End If
            Else
                mstrGLCodeType = "Cost"
                If mbDefaultCostGLCodeModified Then
                    If Trim(txtDefaultCostGLCode.Text) = "" Then
                        GLCodeID = Nothing
                    Else
                        dtbGLCode = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IGLCodes,BridaLin")), BridaLin.IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtDefaultCostGLCode.Text).Tables(0)
                        If dtbGLCode.Rows.Count = 0 Then
                            MsgBox("Invalid GL code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                            txtDefaultCostGLCode.Text = mstrDefaultCostGLCode
                            mbDefaultCostGLCodeModified = False
                            txtDefaultCostGLCode.Focus()
                        Else
                            GLCodeID = dtbGLCode.Rows(0)("GLCodeID")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Both flags are cleared whichever box was left, because only one GL box has focus at
            ' a time.
            mbDefaultChargeGLCodeModified = False
            mbDefaultCostGLCodeModified = False
            If dtbGLCode IsNot Nothing Then dtbGLCode.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both flags are reset on entering either box, so a later Leave reacts only to typing done
    ''' since that entry.
    ''' </summary>
    Private Sub txtDefaultGLCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultChargeGLCode.Enter, txtDefaultCostGLCode.Enter
        mbDefaultChargeGLCodeModified = False
        mbDefaultCostGLCodeModified = False
    End Sub

    ''' <summary>
    ''' Sets which GL code kind is being picked and opens the GL code dialog as a modal child of
    ''' this form. The dialog's choice is expected to come back through GLCodeID using the type set
    ''' here.
    ''' </summary>
    Private Sub lnkGetDefaultGLCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetDefaultCostGLCode.LinkClicked, lnkGetDefaultChargeGLCode.LinkClicked
        Dim frmGLCodes As frmGLCodes
        Try
            If sender Is lnkGetDefaultChargeGLCode Then
                mstrGLCodeType = "Charge"
            Else
                mstrGLCodeType = "Cost"
            End If
            frmGLCodes = New frmGLCodes
            frmGLCodes.ReturnForm = Me
            frmGLCodes.ShowDialog(Me)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If frmGLCodes IsNot Nothing Then frmGLCodes.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' This works the same way as the ordered-by search link, but for the bill-to slot and with the
    ''' contact type set to "BillTo".
    ''' </summary>
    Private Sub lnkDefaultBillToContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDefaultBillToContact.LinkClicked
        Dim frmContactSearch As frmContactSearch
        Try
            frmContactSearch = New frmContactSearch
            mstrSearchContext = "Bill To"
            frmContactSearch.ContactType = "BillTo"
            frmContactSearch.MdiParent = Nothing
            frmContactSearch.ReturnForm = Me
            frmContactSearch.ShowDialog(pfrmMDIMain)
            mstrSearchContext = ""

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            frmContactSearch.Dispose()
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' This works the same way as the ordered-by Leave handler, but for the default bill-to
    ''' contact.
    ''' </summary>
    Private Sub txtDefaultBillToContactCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDefaultBillToContactCode.Leave
        Dim dtbContact As DataTable
        Try
            mstrSearchContext = "Bill To"
            If mbDefaultBillToContactCodeModified Then
                If Trim(txtDefaultBillToContactCode.Text) = "" Then
                    ContactID = Nothing
                Else
                    dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtDefaultBillToContactCode.Text).Tables(0)
                    If dtbContact.Rows.Count = 0 Then Throw New Exception("Invalid contact code.")

                    ContactID = dtbContact.Rows(0)("ContactID")
                End If
            End If
        Catch ex As Exception
            'if an error occurs when entering a contact code
            'then we restore the old one and set focus to it
            txtDefaultBillToContactCode.Text = mstrDefaultBillToContactCode
            ShowErrorMsg(ex, False)
            txtDefaultBillToContactCode.Focus()
        Finally
            mbDefaultBillToContactCodeModified = False
            If dtbContact IsNot Nothing Then dtbContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unchecking shipment visibility also clears claims and analysis, and UpdateUI then disables
    ''' them. The change is skipped while a record is being loaded.
    ''' </summary>
    Private Sub chkCanSeeShipments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanSeeShipments.CheckedChanged
        If Not Populating Then
            If Not chkCanSeeShipments.Checked Then
                chkShowClaims.Checked = False
                chkShowAnalysis.Checked = False
                UpdateUI()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new user name and has the server copy the current login under it. The copy is
    ''' then opened in its own window. An empty or cancelled input box does nothing.
    ''' </summary>
    Private Sub lnkCopyWebLogin_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCopyWebLogin.LinkClicked
        Try
            Dim strNewUserName As String
            strNewUserName = InputBox("Enter new user name (usually e-mail address):", pstrMsgBoxTitle)
            If strNewUserName = "" Then Exit Sub

            Dim intNewWebLoginID As Integer = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IWebUsers,BridaLin")), BridaLin.IWebUsers).CopyWebLogin(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtUserName.Text, txtFirstName.Text, txtLastName.Text, strNewUserName, "", pobjUser.UserName)
            ' A returned ID of 0 is treated as a failed copy.
            If intNewWebLoginID = 0 Then Throw New Exception("Copy failed.")

            MsgBox("User copied, please edit name and other details.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            Dim frmWebUser As New frmWebUser
            frmWebUser.MdiParent = pfrmMDIMain
            frmWebUser.WebLoginID = intNewWebLoginID
            ' The WebLoginID setter zeroes the ID when loading fails, so this comparison shows the
            ' new window only if the copy actually loaded.
            If frmWebUser.WebLoginID = intNewWebLoginID Then
                frmWebUser.Show()
            Else
                frmWebUser.Dispose()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try
    End Sub

End Class
