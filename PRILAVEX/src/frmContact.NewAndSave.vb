' Handles creating, saving, cancelling and deleting a contact on this form, and refreshes which
' commands and links are enabled. NewContact gets an empty contact dataset from the remote
' IContacts service, adds one default Contacts row and passes the dataset to SetContactDataset.
' SaveContact copies control values into the Contacts, ContactBillAsDetails, ContactLogos and
' ContactPRONumbers tables of mobjDSContact. It also turns checked list items and the
' pending-delete collections into integer arrays, then sends everything to the service in one
' call. The form's AddNew and Modified flags and the current row's ContactID are shared by all
' these methods, and UpdateUI reads them to set menu functions and link states.
Option Compare Text
Option Strict Off
Option Explicit On
Imports BridaLin

Partial Friend Class frmContact
	Inherits frmTFBase
	
    ''' <summary>
    ''' Starts a blank contact by clearing every control and marking the form as modified and new
    ''' before the dataset is fetched. Any failure is shown to the user and swallowed, so the caller
    ''' gets no signal that the new record was not prepared.
    ''' </summary>
    Public Sub NewContact()

        Dim objDSContact As DataSet
        Dim objDRContact As DataRow

		Try
			
			ClearFields(Me)
			
			'These steps must proceed the new Contact retrieval
			Me.Modify()
			Me.AddNew = True
			
			' Contact ID -1 is passed to the service, and the Contacts table of the returned
			' dataset is the one the new default row is added to.
			objDSContact = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID,  - 1, True)
			objDRContact = objDSContact.Tables("Contacts").NewRow
			' ContactID 0 marks the contact as unsaved. UpdateUI tests ContactID <> 0, so Delete
			' and the ID-dependent links stay disabled until a save.
			objDRContact("ContactID") = 0
			' Defaults give the new contact a billing address equal to its physical address and
			' the current user's default country.
			objDRContact("BillingAddressIsPhysical") = True
			objDRContact("ContactCountry") = basMain.pobjUser.DefaultCountry
			objDSContact.Tables("Contacts").Rows.Add(objDRContact)
			
			SetContactDataset(objDSContact)
			
		Catch err As Exception
			' The False argument is passed through to ShowErrorMsg, and the exception is not
			' rethrown.
			ShowErrorMsg(err, False)
		End Try
	End Sub
	
	''' <summary>
	''' Returns True only if validation passes and the remote SaveContact call completes. Validation
	''' failures are thrown as exceptions, shown by the Catch block, and make the function return
	''' False. The Finally block resets the cursor on both paths.
	''' </summary>
	Public Function SaveContact() As Boolean

		Dim intPaymentTerms As Integer
		Dim intNumItems As Integer
		Dim intSavedContactID As Integer
		Dim intLoop As Integer
		Dim intContactPersonID As Integer
		Dim intPreferredServiceID As Integer
        Dim intPreferredItemID As Integer
		Dim lvwItem As System.Windows.Forms.ListViewItem
		Dim intEquipmentTypeCodes() As Integer
		Dim intDeleteContactAddress() As Integer
		Dim intDeleteContactPersons() As Integer
		Dim intDeleteContactServices() As Integer
		Dim intDeleteContactSalesReps() As Integer
		Dim intDeleteContactItems() As Integer
        Dim intDeleteContactNotifications() As Integer


        Dim objDRNewRow As DataRow
		
		Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' At least one contact role must be ticked. The thrown message is what the user sees
            ' through ShowErrorMsg.
            If chkIsShipper.Checked = False And chkIsConsignee.Checked = False And chkIsBillTo.Checked = False And chkIsAirline.Checked = False And chkIsAgent.Checked = False And chkIsBillAs.Checked = False Then
                Throw New Exception("You must select at least one contact type for this contact.")
            End If

            ' A selected list item supplies its ID. Typed numeric text is converted with CInt and
            ' capped at 1000, and anything else becomes 0. For example, "45" gives 45, "1500"
            ' raises the error and "net" gives 0.
            If cboPaymentTerms.SelectedItem Is Nothing Then
                If IsNumeric(cboPaymentTerms.Text) Then
                    intPaymentTerms = CInt(cboPaymentTerms.Text)
                    If intPaymentTerms > 1000 Then
                        Throw New Exception("Payment terms may not exceed 1000 days.")
                    End If
                Else
                    intPaymentTerms = 0
                End If
            Else
                intPaymentTerms = CType(cboPaymentTerms.SelectedItem, basStringUtils.ComboItem).ID
            End If

            'Populate the equipment type collection
            ReDim intEquipmentTypeCodes(tflvwEquipmentTypes.CheckedItems.Count - 1)
            ' When nothing is checked, the ReDim above uses an upper bound of -1 and produces an
            ' empty array, so the service gets zero codes. Each checked item's Tag must convert to
            ' Integer, or CType throws and the save fails.
            intNumItems = 0
            For Each lvwItem In tflvwEquipmentTypes.CheckedItems
                intEquipmentTypeCodes(intNumItems) = CType(lvwItem.Tag, Integer)
                intNumItems = intNumItems + 1
            Next

            'Pass the delete contact address collection to the BizObject
            ReDim intDeleteContactAddress(mcolDeleteContactAddresses.Count - 1)
            ' The delete collections are read from index 1 up to Count, so item i lands in array
            ' slot i-1. For example, three pending IDs fill slots 0 to 2, and an empty collection
            ' leaves a zero-length array with the loop skipped. The same pattern repeats for the
            ' five collections that follow.
            For intLoop = 1 To mcolDeleteContactAddresses.Count
                intDeleteContactAddress(intLoop - 1) = mcolDeleteContactAddresses.Item(intLoop)
            Next

            'Pass the delete contact person collection to the BizObject
            ReDim intDeleteContactPersons(mcolDeleteContactPersons.Count - 1)
            For intLoop = 1 To mcolDeleteContactPersons.Count
                intDeleteContactPersons(intLoop - 1) = mcolDeleteContactPersons.Item(intLoop)
            Next

            'Pass the delete contact service collection to the BizObject
            ReDim intDeleteContactServices(mcolDeleteContactServices.Count - 1)
            For intLoop = 1 To mcolDeleteContactServices.Count
                intDeleteContactServices(intLoop - 1) = mcolDeleteContactServices.Item(intLoop)
            Next

            'Pass the delete sales rep collection to the BizObject
            ReDim intDeleteContactSalesReps(mcolDeleteContactSalesReps.Count - 1)
            For intLoop = 1 To mcolDeleteContactSalesReps.Count
                intDeleteContactSalesReps(intLoop - 1) = mcolDeleteContactSalesReps.Item(intLoop)
            Next

            'Pass the delete contact item collection to the BizObject
            ReDim intDeleteContactItems(mcolDeleteContactItems.Count - 1)
            For intLoop = 1 To mcolDeleteContactItems.Count
                intDeleteContactItems(intLoop - 1) = mcolDeleteContactItems.Item(intLoop)
            Next

            'Pass the delete contact notification collection to the BizObject
            ReDim intDeleteContactNotifications(mcolDeleteContactNotifications.Count - 1)
            For intLoop = 1 To mcolDeleteContactNotifications.Count
                intDeleteContactNotifications(intLoop - 1) = mcolDeleteContactNotifications.Item(intLoop)
            Next

            'Set the preferred person ID
            For Each lvwItem In tflvwNames.Items
                ' Each checked item overwrites the value, so if several are checked the last one
                ' in list order wins. If none is checked, the value stays 0. The services and
                ' items loops below behave the same way.
                If lvwItem.Checked Then
                    intContactPersonID = CType(lvwItem.Tag, Integer)
                End If
            Next

            'Set the preferred service ID
            For Each lvwItem In tflvwServices.Items
                If lvwItem.Checked Then
                    intPreferredServiceID = CType(lvwItem.Tag, Integer)
                End If
            Next

            'Set the preferred item ID
            For Each lvwItem In tflvwItems.Items
                If lvwItem.Checked Then
                    intPreferredItemID = CType(lvwItem.Tag, Integer)
                End If
            Next

            'Save Contact information
            With mobjDSContact.Tables("Contacts").Rows(0)
                ' Only the first Contacts row is edited. Most text fields are trimmed before
                ' storing, and TFConnector below is stored exactly as typed.
                .Item("ContactCode") = Trim(txtCode.Text)
                .Item("AirportCode") = Trim(cboAirportCode.Text)
                .Item("ContactName") = Trim(txtName.Text)
                .Item("BillingAddressIsPhysical") = chkBillingAddressIsPhysical.Checked
                .Item("TaxIDNumber") = Trim(txtTaxIDNumber.Text)
                .Item("SCACCode") = Trim(txtSCACCode.Text)
                .Item("MCNumber") = Trim(txtMCNumber.Text)
                .Item("CargoInsuranceAmount") = Me.tfdecCargoInsuranceAmount.Value
                .Item("CargoInsuranceExpirationDateInt") = datCargoInsuranceExpirationDate.IntValue
                .Item("ContingencyCargoInsuranceAmount") = Me.tfdecContingencyCargoInsuranceAmount.Value
                .Item("ContingencyCargoInsuranceExpirationDateInt") = datContingencyCargoInsuranceExpirationDate.IntValue
                .Item("LiabilityInsuranceAmount") = Me.tfdecLiabilityInsuranceAmount.Value
                .Item("LiabilityInsuranceExpirationDateInt") = datLiabilityInsuranceExpirationDate.IntValue
                .Item("PaymentTerms") = intPaymentTerms
                .Item("Comments") = Trim(txtComments.Text)

                .Item("IsShipper") = chkIsShipper.Checked
                .Item("IsConsignee") = chkIsConsignee.Checked
                .Item("IsBillTo") = chkIsBillTo.Checked
                .Item("IsAirline") = chkIsAirline.Checked
                .Item("IsAgent") = chkIsAgent.Checked
                .Item("IsBillAs") = chkIsBillAs.Checked

                .Item("ExportContactCode") = Trim(txtExportContactCode.Text)
                .Item("TFConnector") = txtTFConnector.Text

                .Item("DefaultCommodity") = Trim(txtDefaultCommodity.Text)
                ' Non-numeric or blank freight class text is stored as 0. For example, "77.5" is
                ' stored as 77.5.
                If IsNumeric(cboDefaultFreightClass.Text) Then
                    .Item("DefaultFreightClass") = CDec(cboDefaultFreightClass.Text)
                Else
                    .Item("DefaultFreightClass") = 0
                End If
                ' An empty time value is stored as DBNull, so the column holds null rather than an
                ' empty string.
                If Me.timShippingTimeBegin.Value = "" Then
                    .Item("ShippingTimeBeginTime") = System.DBNull.Value
                Else
                    .Item("ShippingTimeBeginTime") = Me.timShippingTimeBegin.Value
                End If
                If Me.timShippingTimeEnd.Value = "" Then
                    .Item("ShippingTimeEndTime") = System.DBNull.Value
                Else
                    .Item("ShippingTimeEndTime") = Me.timShippingTimeEnd.Value
                End If
                .Item("ShippingSpecialInstructions") = Me.txtShippingSpecialInstructions.Text.Trim

                .Item("PickupInstructions") = Me.txtPickupInstructions.Text.Trim
                .Item("DropoffInstructions") = Me.txtDropoffInstructions.Text.Trim

                ' With no selection, the load type ID is stored as 0 and the method of payment as
                ' an empty string. Note that the payment method keeps the item's Value, not its
                ' ID.
                If cboLoadType.SelectedItem Is Nothing Then
                    .Item("DefaultLoadTypeID") = 0
                Else
                    .Item("DefaultLoadTypeID") = CType(cboLoadType.SelectedItem, basStringUtils.ComboItem).ID
                End If

                If cboMethodOfPayment.SelectedItem Is Nothing Then
                    .Item("DefaultMethodOfPayment") = ""
                Else
                    .Item("DefaultMethodOfPayment") = CType(cboMethodOfPayment.SelectedItem, basStringUtils.ComboItem).Value
                End If

                ' The last checked item becomes ContactItemID, mirroring the preferred item loop.
                ' If no item is checked, the column keeps whatever value it already had.
                For Each lvwItem In tflvwItems.Items
                    If lvwItem.Checked Then
                        .Item("ContactItemID") = CInt(lvwItem.Tag)
                    End If
                Next

                .Item("ContactURL") = Me.txtContactURL.Text.Trim
                .Item("IsInactive") = Me.chkIsInactive.Checked

            End With


            'Add in a blank bill as details dataset since the user is pimary key is not being set
            If Me.chkIsBillAs.Checked = True AndAlso mobjDSContact.Tables("ContactBillAsDetails").Rows.Count = 0 Then
                ' The details row is created only when Bill As is ticked and no row exists yet. It
                ' takes its ContactID from mobjDRContact, which is 0 for a contact that has not
                ' been saved.
                objDRNewRow = mobjDSContact.Tables("ContactBillAsDetails").NewRow
                objDRNewRow("ContactID") = mobjDRContact("ContactID")
                mobjDSContact.Tables("ContactBillAsDetails").Rows.Add(objDRNewRow)
            End If

            'Set the bill as details if a bill as details row exists
            If mobjDSContact.Tables("ContactBillAsDetails").Rows.Count > 0 Then
                ' Invoice settings are written whenever a details row exists, even if Bill As is
                ' now unticked. Combos with no selection store report ID 0.
                With mobjDSContact.Tables("ContactBillAsDetails").Rows(0)
                    If cboInvoiceReport.SelectedItem Is Nothing Then
                        .Item("InvoiceReportID") = 0
                    Else
                        .Item("InvoiceReportID") = CType(cboInvoiceReport.SelectedItem, basStringUtils.ComboItem).ID
                    End If

                    If cboLoadInvoiceReport.SelectedItem Is Nothing Then
                        .Item("LoadInvoiceReportID") = 0
                    Else
                        .Item("LoadInvoiceReportID") = CType(cboLoadInvoiceReport.SelectedItem, basStringUtils.ComboItem).ID
                    End If

                    .Item("InvoiceHeaderText") = Trim(txtInvoiceHeaderText.Text)
                    .Item("InvoiceRemitTo") = Trim(txtInvoiceRemitTo.Text)
                    .Item("FinanceChargeText") = Trim(txtFinanceCharge.Text)
                End With
            End If

            'Save Contact logo
            If mbytContactLogo Is Nothing = False Then
                ' The logo is written only when logo bytes are held in mbytContactLogo. It either
                ' creates the single ContactLogos row or overwrites the first existing one.
                If mobjDSContact.Tables("ContactLogos").Rows.Count = 0 Then
                    'If no previous logo has been created for this contact and there is an existing local logo,
                    'create a logo record
                    objDRNewRow = mobjDSContact.Tables("ContactLogos").NewRow
                    objDRNewRow.Item("ContactID") = mobjDRContact.Item("ContactID")
                    objDRNewRow.Item("ContactLogo") = mbytContactLogo
                    mobjDSContact.Tables("ContactLogos").Rows.Add(objDRNewRow)
                Else
                    'If the contact has a logo, update the row with the new logo information
                    mobjDSContact.Tables("ContactLogos").Rows(0).Item("ContactLogo") = mbytContactLogo
                End If
            End If

            If mobjDSContact.Tables("ContactPRONumbers").Rows.Count > 0 Then
                With mobjDSContact.Tables("ContactPRONumbers").Rows(0)
                    ' Each PRO field is written, and its Modified flag set, only when the box text
                    ' differs from the stored value. Unchanged fields keep their existing flag
                    ' values. This path compares and stores untrimmed text.
                    If Nz(.Item("NextPRONumber")) <> txtNextPRONumber.Text Then
                        .Item("NextPRONumber") = txtNextPRONumber.Text
                        .Item("NextPRONumberModified") = True
                    End If
                    If Nz(.Item("PRONumberPrefix")) <> txtPRONumberPrefix.Text Then
                        .Item("PRONumberPrefix") = txtPRONumberPrefix.Text
                        .Item("PRONumberPrefixModified") = True
                    End If
                End With
            Else
                ' A new PRO row is added only when both the next number and the prefix are filled
                ' in; if only one is filled, nothing is saved. This path trims both values.
                If txtNextPRONumber.Text <> "" And txtPRONumberPrefix.Text <> "" Then
                    objDRNewRow = mobjDSContact.Tables("ContactPRONumbers").NewRow
                    objDRNewRow.Item("ContactID") = mobjDRContact.Item("ContactID")
                    objDRNewRow.Item("NextPRONumber") = txtNextPRONumber.Text.Trim
                    objDRNewRow.Item("NextPRONumberModified") = True
                    objDRNewRow.Item("PRONumberPrefix") = txtPRONumberPrefix.Text.Trim
                    objDRNewRow.Item("PRONumberPrefixModified") = True
                    mobjDSContact.Tables("ContactPRONumbers").Rows.Add(objDRNewRow)
                End If
            End If

            ' AcceptChanges marks every row as Unchanged, including the ones added above, before
            ' the dataset is sent. RowState therefore no longer shows this session's edits, and
            ' the Modified flag columns and delete arrays travel with the call instead.
            mobjDSContact.AcceptChanges()

            ' The service receives the whole dataset, the preferred person, service and item IDs,
            ' and all the delete arrays. It returns the ID of the saved contact.
            intSavedContactID = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")),
                                        IContacts).SaveContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID,
                                            basMain.pobjUser.SubscriberID,
                                            mobjDSContact, intContactPersonID, intPreferredServiceID,
                                            intPreferredItemID, intEquipmentTypeCodes,
                                            intDeleteContactAddress, intDeleteContactPersons, intDeleteContactServices,
                                            intDeleteContactSalesReps,
                                            intDeleteContactItems, intDeleteContactNotifications, basMain.pobjUser.UserName)

			' Storing the returned ID and clearing Modified means the next UpdateUI turns off Save
			' and Undo.
			ContactID = intSavedContactID
			Me.Modified = False
			SaveContact = True
			
		Catch err As Exception
			ShowErrorMsg(err, False)
			SaveContact = False
		Finally
            ' Runs on both success and failure, so the wait cursor never outlives the save
            ' attempt.
            objDRNewRow = Nothing
			lvwItem = Nothing
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Function
	
	''' <summary>
	''' For a contact that has never been saved, cancelling closes the form. Otherwise it clears
	''' Modified, re-assigns ContactID from the loaded row and refreshes the enabled state.
	''' </summary>
	Public Sub CancelContact()
		
		If Me.AddNew = True Then
			Me.Close()
		Else
			Me.Modified = False
			ContactID = mobjDRContact.Item("ContactID")
			Me.UpdateUI()
		End If
		
	End Sub
	
	''' <summary>
	''' Asks for confirmation before doing anything. Exit Sub on No still passes through the Finally
	''' block, which only resets the cursor.
	''' </summary>
	Public Sub DeleteContact()

		Try
			
			If MsgBox("Are you sure you want to delete this contact?", MsgBoxStyle.YesNo,  basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
			' The form is closed only when the service returns True. Modified is cleared first, so
			' the form closes in an unmodified state. A False result leaves the form open with no
			' message.
			If CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).DeleteContact(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID,mobjDRContact("ContactID"), basMain.pobjUser.UserName) Then
                Me.Modified = False
                Me.Close()
            End If
            
		Catch err As Exception
			ShowErrorMsg(err, False)
		Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		End Try
	End Sub
	
	''' <summary>
	''' Sets menu functions and link states from Modified, ReturnForm, IsReadOnly and the current
	''' ContactID. Links that need a stored contact stay disabled while ContactID is 0. The base
	''' UpdateUI runs last, after every control here is set.
	''' </summary>
	Public Overrides Sub UpdateUI()
		
        Try
            With basMain.pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Me.Modified)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Me.Modified)
                If mobjDRContact Is Nothing Then
                    .SetApplicationFunction("File.Delete", False)
                Else
                    ' Delete is offered only for a contact that has been saved, meaning ContactID
                    ' is not 0.
                    .SetApplicationFunction("File.Delete", mobjDRContact("ContactID") <> 0)
                End If
            End With

            ' The Save and Cancel links appear only when the form was opened with a ReturnForm.
            ' Save is hidden again for frmMessageBrowser, and Option Compare Text makes that name
            ' match case-insensitive.
            lnkSave.Visible = Not (ReturnForm Is Nothing)
            If lnkSave.Visible AndAlso ReturnForm.Name = "frmMessageBrowser" Then lnkSave.Visible = False
            lnkCancel.Visible = Not (Me.ReturnForm Is Nothing)

            ' Enter and Escape are wired to the links only when a ReturnForm exists; otherwise
            ' both keys are left unbound.
            Me.AcceptButton = IIf(Me.ReturnForm Is Nothing, Nothing, lnkSave)
            Me.CancelButton = IIf(Me.ReturnForm Is Nothing, Nothing, lnkCancel)

            'Contact Tab Page
            chkIsShipper.Enabled = Not Me.IsReadOnly
            chkIsConsignee.Enabled = Not Me.IsReadOnly
            chkIsAgent.Enabled = Not Me.IsReadOnly
            chkIsBillTo.Enabled = Not Me.IsReadOnly
            chkIsAirline.Enabled = Not Me.IsReadOnly
            chkIsBillAs.Enabled = Not Me.IsReadOnly
            If mobjDRContact Is Nothing Then
                Me.lnkContactGroups.Enabled = False
                Me.lnkContactEvents.Enabled = False
                Me.lnkImages.Enabled = False
            Else
                Me.lnkContactGroups.Enabled = (mobjDRContact("ContactID") <> 0)
                Me.lnkContactEvents.Enabled = (mobjDRContact("ContactID") <> 0)
                Me.lnkImages.Enabled = (mobjDRContact("ContactID") <> 0)
            End If

            Me.lnkAddContactPerson.Enabled = True
            ' Edit and delete links require exactly one selected row. Selecting zero rows or
            ' several rows disables them.
            Me.lnkEditContactPerson.Enabled = (tflvwNames.SelectedItems.Count = 1)
            Me.lnkDeleteContactPerson.Enabled = (tflvwNames.SelectedItems.Count = 1)

            Me.lnkAddSalesRep.Enabled = True
            Me.lnkEditSalesRep.Enabled = (tflvwContactSalesReps.SelectedItems.Count = 1)
            Me.lnkDeleteSalesRep.Enabled = (tflvwContactSalesReps.SelectedItems.Count = 1)

            Me.lnkAddContactService.Enabled = True
            Me.lnkEditContactService.Enabled = (tflvwServices.SelectedItems.Count = 1)
            Me.lnkDeleteContactService.Enabled = (tflvwServices.SelectedItems.Count = 1)

            'Routing Tab Page
            If Me.mobjDRContact Is Nothing Then
                Me.lnkRoutingGuides.Enabled = False
            Else
                Me.lnkRoutingGuides.Enabled = (Me.mobjDRContact("ContactID") <> 0)
            End If

            'Contact Agents & Credit cards
            If Me.mobjDRContact Is Nothing Then
                Me.lnkContactAgents.Enabled = False
                Me.lnkCreditCards.Enabled = False
            Else
                Me.lnkContactAgents.Enabled = (Me.mobjDRContact("ContactID") <> 0)
                Me.lnkCreditCards.Enabled = (Me.mobjDRContact("ContactID") <> 0)
            End If

            'Contact Items
            If mobjDRContact Is Nothing Then
                lnkAddContactItem.Enabled = False
            Else
                lnkAddContactItem.Enabled = (mobjDRContact("ContactID") <> 0)
            End If
            lnkEditContactItem.Enabled = (tflvwItems.SelectedItems.Count = 1)
            lnkDeleteContactItem.Enabled = tflvwItems.SelectedItems.Count = 1



            'Contact charge GL code mapping
            If Me.mobjDRContact Is Nothing Then
                Me.lnkContactChargeGLCodes.Enabled = False
            Else
                ' Both conditions must hold: the contact must be saved and CanEditGLCodeMapping
                ' must be True.
                Me.lnkContactChargeGLCodes.Enabled = (Me.mobjDRContact("ContactID") <> 0 And Me.CanEditGLCodeMapping)
            End If

            ' PRO number fields are editable only when the user's PRONumberType equals "BillAs",
            ' compared without regard to case.
            Me.txtNextPRONumber.Enabled = (basMain.pobjUser.PRONumberType = "BillAs")
            Me.txtPRONumberPrefix.Enabled = (basMain.pobjUser.PRONumberType = "BillAs")

            MyBase.UpdateUI()
            
        Catch err As Exception
            ShowErrorMsg(err, False)
        End Try

	End Sub
	
	''' <summary>
	''' Builds a caption such as "Contact ABC (Read Only)" or "New Contact". Populating is held True
	''' while Text changes, and the saved earlier value is restored in Finally, so an outer populate
	''' stays in effect. Errors are ignored.
	''' </summary>
	Private Sub SetScreenCaption()
        Dim blnCurrentPopulating As Boolean

		Try
            blnCurrentPopulating = Me.Populating
            Me.Populating = True
            If Me.AddNew = True Then
                Me.Text = "New Contact"
            Else
                Me.Text = "Contact " & txtCode.Text
            End If
            Me.Text &= IIf(Me.IsReadOnly, " (Read Only)", "")
			
        Catch err As Exception
		Finally
            Me.Populating = blnCurrentPopulating
        End Try

	End Sub

	
	''' <summary>
	''' Shows the parent contact code from the current row, passing the value through Nz. Any error
	''' is reported with ShowErrorMsg.
	''' </summary>
	Private Sub DisplayParentContactInfo()
		
		Try
			txtParentContactCode.Text = Nz(mobjDRContact.Item("ParentContactCode"))
			
		Catch err As Exception
			ShowErrorMsg(err, False)
		End Try
	End Sub
	
    
End Class
