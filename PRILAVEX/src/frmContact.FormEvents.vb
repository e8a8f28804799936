' Runs the contact editing form. It fills the lookup combo boxes from remote services, defines the
' list view columns, shows or hides tab pages by the contact type check boxes, and lays out child
' controls by hand on each resize. The Populating flag blocks the change handlers, so loading data
' neither marks the form Modified nor rebuilds the tabs. The parent code box records edits between
' Enter and Leave, then resolves the typed code to a contact ID. Save and Cancel pass a contact ID
' back to ReturnForm through a late-bound call and set DialogResult. OnClosed then empties the
' pending-delete collections and releases the logo image. Option Compare Text makes string
' comparisons, such as the Select Case on list view and check box names, ignore case.
Option Compare Text

Partial Friend Class frmContact
	Inherits PRILAVEX.frmTFBase

	''' <summary>
	''' Resets the form state, then fills each combo box in turn. An exception from any service call
	''' stops the filling at that point and is shown to the user, and UpdateUI still runs in
	''' Finally, so the controls reflect whatever was loaded.
	''' </summary>
	Private Sub InitializeForm()

		Dim objLookups As BridaLin.ILookups
		Dim objReports As BridaLin.IReports
		Dim dt As DataTable
		Dim dr As DataRow

		Try

			TFInitializeForm()

			' Clearing Modified and dropping the cached data set, row and tables makes a later
			' load start from nothing.
			Modified = False
			mobjDSContact = Nothing
			mobjDRContact = Nothing
			mobjDTContactPersons = Nothing
			mobjDTContactAddresses = Nothing


			mstrSearchContext = ""

			' Init flags that let us know where we can and cannot delete routing guides.
			CanDeleteRoutingGuide = True
			CanEditGLCodeMapping = True

			' Get Load Types and populate combo box.
			objLookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))

			' Each lookup passes the current user's company and subscriber, so the lists are
			' scoped to them.
			dt = objLookups.GetLoadTypes( _
							pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

			With cboLoadType
				.Items.Clear()
				' A blank item with ID 0 comes first, so no load type can be chosen. It is added
				' before the row check below, so after an empty result the combo holds only this
				' item.
				.Items.Add(New ComboItem("", 0))
				For Each dr In dt.Rows
					.Items.Add(New ComboItem(dr("LoadTypeDescription"), dr("LoadTypeID")))
				Next dr
				' An empty load type table counts as fatal. The throw skips every later combo and
				' lands in Catch, so payment terms, airports and reports stay unfilled.
				If dt.Rows.Count = 0 Then
					Throw New Exception( _
									"There are no load types in the Load Types table.  Please contact a system administrator.")
				End If
			End With

			' Get Payment Terms and populate combo box.
			dt = objLookups.GetPaymentTerms(pRequestSettings, _
							pobjUser.CompanyID, pobjUser.SubscriberID, 0, "", pobjUser.UserName).Tables(0)

			With cboPaymentTerms
				.Items.Clear()
				' Unlike load types, no blank item is added, so the list holds only the returned
				' terms.
				For Each dr In dt.Rows
					.Items.Add(New ComboItem( _
						Nz(dr("PaymentTermsDescription")), _
						Nz(dr("PaymentTermsID"), 0)))
				Next dr
			End With

			' Get Method Of Payment and populate combo box.

			With cboMethodOfPayment
				' Method of payment is a fixed list and is not fetched. Every item has ID 0, so
				' the short code in the first argument is what tells them apart.
				.Items.Add(New ComboItem("PPD", 0, "Prepaid"))
				.Items.Add(New ComboItem("COL", 0, "Collect"))
				.Items.Add(New ComboItem("3P", 0, "Third Party"))
				' Index 0 makes the first item, PPD, the default.
				.SelectedIndex = 0
			End With

			' Get Airports and populate combo box.
			dt = CType( _
				pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAirports,BridaLin")),  _
				BridaLin.IAirports).GetAirports( _
				pRequestSettings, pobjUser.CompanyID, 0).Tables(0)

			With cboAirportCode
				.Items.Clear()
				' The airport combo holds plain strings rather than ComboItems, with an empty
				' string first for no airport.
				.Items.Add("")
				For Each dr In dt.Rows
					.Items.Add(dr("AirportCode"))
				Next dr
			End With

			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			' Default freight class
			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			PopulateFreightClassCombo(cboDefaultFreightClass)

			objReports = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin"))

			' Both report lists come from one reports service and differ only by the category
			' string. Each starts with a blank ID 0 item that is selected by default.
			dt = objReports.GetReports(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "Invoices", False, pobjUser.UserName).Tables(0)

			With cboInvoiceReport
				.Items.Clear()
				.Items.Add(New ComboItem("", 0))
				For Each dr In dt.Rows
					' CStr and CInt throw on a null description or ID, which sends control to
					' Catch and leaves the remaining combos unfilled.
					.Items.Add(New ComboItem(CStr(dr("ReportDescription")), CInt(dr("ReportID"))))
				Next dr
				.SelectedIndex = 0
			End With

			dt = objReports.GetReports(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "Customer Invoices", False, pobjUser.UserName).Tables(0)

			With cboLoadInvoiceReport
				.Items.Clear()
				.Items.Add(New ComboItem("", 0))
				For Each dr In dt.Rows
					.Items.Add(New ComboItem(CStr(dr("ReportDescription")), CInt(dr("ReportID"))))
				Next dr
				.SelectedIndex = 0
			End With


		Catch ex As Exception

			ShowErrorMsg(ex, False)

		Finally

			UpdateUI()

			' dt holds whichever table was assigned last, so only that table is disposed here.
			If dt IsNot Nothing Then
				dt.Dispose()
			End If
			dt = Nothing
			dr = Nothing

			objLookups = Nothing

		End Try
	End Sub

	''' <summary>
	''' Rebuilds the columns of the list view named by strListview. A name that matches no case
	''' changes nothing. The first argument of each column is the data field name, and a zero width
	''' keeps the ID columns from taking visible space. The last argument names a display format,
	''' such as Percent, Decimal(1), Yes/No or TFDateTime.
	''' </summary>
	Private Sub SetupColumnHeaders(ByVal strListview As String)
		Select Case strListview
			Case "tflvwNames"
				With tflvwNames
					.TFClear()
					.CheckedColumnName = "IsDefault"
					.TFAddColumn("ContactPersonName", "Name", 100, HorizontalAlignment.Left, "")
					.TFAddColumn("ContactPersonPhone", "Phone", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("ContactPersonMobile", "Mobile", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("ContactPersonFax", "Fax", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("ContactPersonEmail", "Email", 120, HorizontalAlignment.Center, "")
					.TFAddColumn("ContactPersonComments", "Comments", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("ContactPersonID", "ContactPersonID", 0, HorizontalAlignment.Center, "")
				End With

			Case "tflvwContactAddresses"
				With tflvwContactAddresses
					.TFClear()
					.TFAddColumn("ContactAddressType", "Type", 100, HorizontalAlignment.Left, "")
					.TFAddColumn("Address", "Address", 320, HorizontalAlignment.Left, "")
					.TFAddColumn("Phone", "Phone", 100, HorizontalAlignment.Center, "")
					.TFAddColumn("Fax", "Fax", 100, HorizontalAlignment.Center, "")
					.TFAddColumn("WATTS", "WATTS", 120, HorizontalAlignment.Center, "")
					.TFAddColumn("ContactAddressID", "ContactAddressID", 0, HorizontalAlignment.Center, "")
				End With

			Case "tflvwEquipmentTypes"
				With tflvwEquipmentTypes
					.TFClear()
					.CheckedColumnName = "IsAvailable"
					' The single column takes the whole list width as it is when this runs.
					' OnResize later changes only this list's height.
					.TFAddColumn("EquipmentTypeDescription", "Equipment Type", .Width, HorizontalAlignment.Left, "")
				End With

			Case "tflvwServices"
				With tflvwServices
					.TFClear()
					.CheckedColumnName = "IsDefault"
					' Service and mode split the list width 60/40 as it is when this runs, so a
					' 300 pixel list gives 180 and 120.
					.TFAddColumn("ServiceDescription", "Service", .Width * 0.6, HorizontalAlignment.Left, "")
					.TFAddColumn("ServiceModeDescription", "Mode", .Width * 0.4, HorizontalAlignment.Left, "")
				End With

			Case "tflvwContactSalesReps"
				With tflvwContactSalesReps
					.TFClear()
					.TFAddColumn("SalesRepName", "Sales Rep", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("CommissionPercentage", "Commission %", 100, HorizontalAlignment.Center, "Percent")
				End With

			Case "tflvwItems"
				With tflvwItems
					.TFClear()
					.CheckedColumnName = "IsDefault"
					.TFAddColumn("ItemCode", "Item Code", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("ItemDescription", "Description", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("FreightClass", "Class", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("ActualPieceWeight", "Wgt/Pc", 100, HorizontalAlignment.Center, "")
					.TFAddColumn("Length", "Length", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("Width", "Width", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("Height", "Height", 80, HorizontalAlignment.Center, "Decimal(1)")
					.TFAddColumn("PackageType", "Package Type", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("IsStackable", "Stackable?", 80, HorizontalAlignment.Left, "Yes/No")
					.TFAddColumn("IsHazMat", "Haz?", 80, HorizontalAlignment.Left, "Yes/No")
					.TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
					.TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
				End With

			Case "tflvwNotifications"
				With tflvwNotifications
					.TFClear()
					.TFAddColumn("NotificationEventTypeDescription", "Notification Type", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("EmailAddress", "E-mail Address", 150, HorizontalAlignment.Left, "")
					.TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
				End With

		End Select
	End Sub

	''' <summary>
	''' Rebuilds the tab pages from the contact type check boxes and keeps the selected index where
	''' it can. General, Addresses and Contact Persons are always shown. Shipping appears when
	''' shipper, consignee or bill-to is checked, Agent and Bill As follow their own boxes, and
	''' Notifications comes last. Layout is suspended on the tab control, its pages and the form,
	''' and resumed in Finally even if the rebuild fails.
	''' </summary>
	Private Sub ShowTabs()
		Dim i As Integer
		Try
			i = tabMain.SelectedIndex
			Application.DoEvents()
			tabMain.SuspendLayout()
			pagGeneral.SuspendLayout()
			pagAddresses.SuspendLayout()
			fraContactTypes.SuspendLayout()
			pagContactPersons.SuspendLayout()
			panContactPersons.SuspendLayout()
			pagShipping.SuspendLayout()
			pagAgent.SuspendLayout()
			pagBillAs.SuspendLayout()
			pagNotifications.SuspendLayout()
			SuspendLayout()
			' Under Mono, removing the page that holds the focused control makes the emptied tab
			' control read its selected page, which it no longer has; none is selected while the
			' pages change.
			tabMain.SelectedIndex = -1
			tabMain.TabPages.Clear()
			tabMain.TabPages.Add(pagGeneral)
			tabMain.TabPages.Add(pagAddresses)
			tabMain.TabPages.Add(pagContactPersons)

			If (chkIsShipper.Checked Or chkIsConsignee.Checked Or chkIsBillTo.Checked) Then tabMain.TabPages.Add(pagShipping)
			If chkIsAgent.Checked Then tabMain.TabPages.Add(pagAgent)
			If chkIsBillAs.Checked Then tabMain.TabPages.Add(pagBillAs)

			tabMain.TabPages.Add(pagNotifications)
			' Pages are in a fixed order, so the same index can land on a different page. With all
			' seven pages shown and Notifications at index 6 selected, unchecking Agent leaves six
			' pages, so index 5, which is again Notifications, is selected.
			If i > tabMain.TabPages.Count - 1 Then
				tabMain.SelectedIndex = tabMain.TabPages.Count - 1
			Else
				tabMain.SelectedIndex = i
			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' ResumeLayout(False) ends the suspension without forcing an immediate layout pass.
			tabMain.ResumeLayout(False)
			pagGeneral.ResumeLayout(False)
			pagAddresses.ResumeLayout(False)
			fraContactTypes.ResumeLayout(False)
			pagContactPersons.ResumeLayout(False)
			panContactPersons.ResumeLayout(False)
			pagShipping.ResumeLayout(False)
			pagAgent.ResumeLayout(False)
			pagBillAs.ResumeLayout(False)
			pagNotifications.ResumeLayout(False)
			ResumeLayout(False)
		End Try
	End Sub

	''' <summary>
	''' Changes made while the form is being populated are ignored, so only user edits mark the form
	''' and the parent code as changed.
	''' </summary>
	Private Sub txtParentContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParentContactCode.TextChanged
		If Not Populating Then
			Modified = True
			mbParentContactCodeModified = True
		End If
	End Sub

	''' <summary>
	''' Resetting the flag on entry makes Leave act only on edits made during this visit to the box.
	''' </summary>
	Private Sub txtParentContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParentContactCode.Enter
		mbParentContactCodeModified = False
	End Sub

	''' <summary>
	''' After an edit, a blank code clears ParentContactID and ParentContactCode in the contact row.
	''' Any other code is looked up, and a match has its ContactID assigned to the ParentContactID
	''' property.
	''' </summary>
	Private Sub txtParentContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParentContactCode.Leave
		Dim dt As DataTable
		Try
			If mbParentContactCodeModified Then
				If Trim(txtParentContactCode.Text) = "" Then
					mobjDRContact("ParentContactID") = 0
					mobjDRContact("ParentContactCode") = ""
					DisplayParentContactInfo()
				Else
					' The lookup uses the search-context subscriber rather than the user's own
					' subscriber, and trims the code so that surrounding spaces do not cause a
					' miss.
					dt = CType( _
						pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")),  _
						BridaLin.IContacts).GetContact( _
												pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(txtParentContactCode.Text)).Tables(0)
					If dt.Rows.Count = 0 Then
						'prompt and reset to original parent code.
						MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
						DisplayParentContactInfo()
					Else
						ParentContactID = dt.Rows(0)("ContactID")
					End If
				End If
			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' Cleared in Finally, so a failed lookup is not retried on the next Leave unless the
			' code is edited again.
			mbParentContactCodeModified = False
			If Not dt Is Nothing Then
				dt.Dispose()
			End If
		End Try
	End Sub

	''' <summary>
	''' Opens the contact search as a modal dialog with this form as ReturnForm. mstrSearchContext
	''' is set to Parent only while the dialog is open and is passed as its ContactType.
	''' </summary>
	Private Sub lnkParentContact_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkParentContact.LinkClicked

		Dim frmContactSearch As PRILAVEX.frmContactSearch
		Try
			frmContactSearch = New PRILAVEX.frmContactSearch
			mstrSearchContext = "Parent"
			frmContactSearch.ContactType = mstrSearchContext
			' MdiParent is cleared because a form shown with ShowDialog must be top-level;
			' pfrmMDIMain is passed as the owner instead.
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
	''' Only a successful SaveContact passes the saved row's ContactID to ReturnForm and sets
	''' DialogResult to OK. If the save fails, nothing is passed back and DialogResult is not set.
	''' CObj makes the assignment late-bound, so ReturnForm can be any form that exposes a ContactID
	''' member.
	''' </summary>
	Private Sub lnkSave_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSave.LinkClicked
		If SaveContact() Then
			CObj(ReturnForm).ContactID = mobjDRContact("ContactID")
			DialogResult = System.Windows.Forms.DialogResult.OK
		End If
	End Sub

	''' <summary>
	''' DialogResult is set before the late-bound assignment, so Cancel stays in effect even if
	''' passing ContactID 0 to ReturnForm fails and the error is swallowed.
	''' </summary>
	Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
		Try
			Modified = False
			DialogResult = System.Windows.Forms.DialogResult.Cancel
			CObj(ReturnForm).ContactID = 0
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Opens the connector search modally with this form as ReturnForm, then refreshes the controls
	''' through UpdateUI.
	''' </summary>
	Private Sub lnkTFConnector_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTFConnector.LinkClicked
		Dim frm As PRILAVEX.frmTFConnectorSearch
		Try
			frm = New PRILAVEX.frmTFConnectorSearch
			frm.ReturnForm = Me
			frm.ShowDialog(pfrmMDIMain)
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			frm.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub txtTFConnector_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTFConnector.KeyUp

		' While the connector box is read-only, Delete or Backspace clears all of its text at
		' once.
		If CType(sender, System.Windows.Forms.TextBox).ReadOnly Then
			Select Case e.KeyCode
				Case Keys.Delete, Keys.Back
					txtTFConnector.Text = ""
			End Select
		End If
	End Sub

	Private Sub txtCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCode.KeyPress
		' Backslash is an invalid key for contact codes because we use the 
		' contact code for file names in read image files.
		If e.KeyChar = "\" Then e.Handled = True

		' ; is an invalid key for contact codes because ; is a separator in the fncSuffixToPath function
		If e.KeyChar = ";" Then e.Handled = True

	End Sub


	''' <summary>
	''' Opens group membership for the ContactID held in the loaded contact row.
	''' </summary>
	Private Sub lnkContactGroups_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkContactGroups.LinkClicked
		Dim frm As PRILAVEX.frmContactGroupMembership
		Try
			frm = New PRILAVEX.frmContactGroupMembership
			frm.ReturnForm = Me
			frm.ContactID = mobjDRContact("ContactID")
			frm.ShowDialog(pfrmMDIMain)
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			frm.Dispose()
			UpdateUI()
		End Try
	End Sub


	''' <summary>
	''' Empties and releases each pending-delete collection, disposes the logo image, then calls the
	''' base OnClosed. An error at any step is shown, and the steps after it, including the base
	''' call, are skipped.
	''' </summary>
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		Try
			Dim intCounter As Integer

			''''''''''''''''''''''''''''''''''''''''''''''''''''
			'Objects that are used across modules.
			''''''''''''''''''''''''''''''''''''''''''''''''''''
			If Not mcolDeleteContactServices Is Nothing Then
				' The For bound is read once, so removing the first item Count times empties the
				' collection as it shrinks. With 3 items, Remove(1) runs 3 times.
				For intCounter = 1 To mcolDeleteContactServices.Count
					mcolDeleteContactServices.Remove(1)
				Next intCounter
				mcolDeleteContactServices = Nothing
			End If
			If Not mcolDeleteContactServices Is Nothing Then
				mcolDeleteContactServices = Nothing
			End If


			If Not mcolDeleteContactAddresses Is Nothing Then
				For intCounter = 1 To mcolDeleteContactAddresses.Count
					mcolDeleteContactAddresses.Remove(1)
				Next intCounter
				mcolDeleteContactAddresses = Nothing
			End If


			If Not mcolDeleteContactPersons Is Nothing Then
				For intCounter = 1 To mcolDeleteContactPersons.Count
					mcolDeleteContactPersons.Remove(1)
				Next intCounter
				mcolDeleteContactPersons = Nothing
			End If

			If Not mcolDeleteContactPersons Is Nothing Then
				mcolDeleteContactPersons = Nothing
			End If

			' For deleting Contact Items
			If Not mcolDeleteContactItems Is Nothing Then
				For intCounter = 1 To mcolDeleteContactItems.Count
					mcolDeleteContactItems.Remove(1)
				Next intCounter
				mcolDeleteContactItems = Nothing
			End If
			If Not mcolDeleteContactItems Is Nothing Then
				mcolDeleteContactItems = Nothing
			End If

			If Not mcolDeleteContactNotifications Is Nothing Then
				For intCounter = 1 To mcolDeleteContactNotifications.Count
					mcolDeleteContactNotifications.Remove(1)
				Next intCounter
				mcolDeleteContactNotifications = Nothing
			End If
			If Not mcolDeleteContactNotifications Is Nothing Then
				mcolDeleteContactNotifications = Nothing
			End If
			' The image is disposed before its reference is cleared, which frees its resources at
			' once.
			If picContactLogo.Image IsNot Nothing Then picContactLogo.Image.Dispose()
			picContactLogo.Image = Nothing

			MyBase.OnClosed(e)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try

	End Sub

	''' <summary>
	''' Lays out the controls by hand after the base resize. Widths change only while
	''' ResizeFormWidth is at least the minimum width, and heights only while ResizeFormHeight is at
	''' least the minimum height. Any error is ignored.
	''' </summary>
	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)
			If ResizeFormWidth >= MinimumSize.Width Then
				' The tab control gets equal side margins. With Left 8 and a client width of 800,
				' its width becomes 784.
				tabMain.Width = ClientSize.Width - tabMain.Left * 2
				lnkCancel.Left = tabMain.Left + tabMain.Width - lnkCancel.Width
				' Cancel is right-aligned to the tab control, and Save sits 8 pixels to its left.
				lnkSave.Left = lnkCancel.Left - 8 - lnkSave.Width
				txtShippingSpecialInstructions.Width = pagShipping.Width - txtShippingSpecialInstructions.Left - 8
				txtPickupInstructions.Width = txtShippingSpecialInstructions.Width
				txtDropoffInstructions.Width = txtShippingSpecialInstructions.Width
				fraItems.Width = pagShipping.Width - fraItems.Left - 8
				' Each list view fills its frame beside its button panel, with a small gap on each
				' side, and the panel is then placed just after the list.
				tflvwItems.Width = fraItems.Width - 2 - panItems.Width - 2 - tflvwItems.Left
				panItems.Left = tflvwItems.Left + tflvwItems.Width + 2
				fraContactAddresses.Width = pagAddresses.Width - fraContactAddresses.Left * 2
				tflvwContactAddresses.Width = fraContactAddresses.Width - 8 - panContactAddresses.Width - 8 - tflvwContactAddresses.Left
				panContactAddresses.Left = tflvwContactAddresses.Left + tflvwContactAddresses.Width + 8
				fraContactPeople.Width = pagContactPersons.Width - fraContactPeople.Left * 2
				tflvwNames.Width = fraContactPeople.Width - 8 - panContactPersons.Width - 8 - tflvwNames.Left
				panContactPersons.Left = tflvwNames.Left + tflvwNames.Width + 8
				fraSalesReps.Width = fraContactPeople.Width
				tflvwContactSalesReps.Width = tflvwNames.Width
				panContactSalesReps.Left = panContactPersons.Left
				tflvwServices.Width = pagAgent.Width - tflvwServices.Left - 2 - panContactServices.Width - 2
				panContactServices.Left = tflvwServices.Left + tflvwServices.Width + 2
				fraNotifications.Width = pagNotifications.Width - fraNotifications.Left - 8
				tflvwNotifications.Width = fraNotifications.Width - 2 - panNotifications.Width - 2 - tflvwNotifications.Left
				panNotifications.Left = tflvwNotifications.Left + tflvwNotifications.Width + 2
			End If

			If ResizeFormHeight >= MinimumSize.Height Then
				' The tab control stretches down but leaves room for the link row, namely the
				' height of lnkContactGroups plus 5 pixel gaps. The links are then lined up 8
				' pixels below it.
				tabMain.Height = ClientSize.Height - 5 - lnkContactGroups.Height - 5 - tabMain.Top
				lnkContactGroups.Top = tabMain.Top + tabMain.Height + 8
				lnkContactEvents.Top = lnkContactGroups.Top
				lnkSave.Top = lnkContactGroups.Top
				lnkCancel.Top = lnkContactGroups.Top
				lnkImages.Top = lnkContactGroups.Top

				fraItems.Height = pagShipping.Height - 5 - fraItems.Top
				tflvwItems.Height = fraItems.Height - 5 - tflvwItems.Top
				fraContactAddresses.Height = _
				pagAddresses.Height - 8 - picContactLogo.Height - 8 - fraContactAddresses.Top
				tflvwContactAddresses.Height = fraContactAddresses.Height - 5 - tflvwContactAddresses.Top
				picContactLogo.Top = fraContactAddresses.Top + fraContactAddresses.Height + 8
				cmdBrowse.Top = picContactLogo.Top
				lblContactLogo.Top = picContactLogo.Top
				' Contact people and sales reps split the page height equally. For a page 400 high
				' with the frame at top 10, each frame gets (400 - 8 - 10 - 5) / 2 = 188.5, which
				' is rounded to even, giving 188.
				fraContactPeople.Height = _
				(pagContactPersons.Height - 8 - fraContactPeople.Top - 5) / 2
				fraSalesReps.Height = fraContactPeople.Height
				fraSalesReps.Top = fraContactPeople.Top + fraContactPeople.Height + 5
				tflvwNames.Height = _
				fraContactPeople.Height - 5 - lblContactPerson.Height - 5 - tflvwNames.Top
				lblContactPerson.Top = tflvwNames.Top + tflvwNames.Height + 5
				tflvwContactSalesReps.Height = _
				fraSalesReps.Height - 5 - tflvwContactSalesReps.Top
				tflvwEquipmentTypes.Height = pagAgent.Height - 8 - tflvwEquipmentTypes.Top
				tflvwServices.Height = tflvwEquipmentTypes.Height
				fraNotifications.Height = pagNotifications.Height - 5 - fraNotifications.Top
				tflvwNotifications.Height = fraNotifications.Height - 5 - tflvwNotifications.Top


			End If
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Tabs are rebuilt only when the change alters which pages should exist. Shipper, consignee
	''' and bill-to share the Shipping page, so a change to one of them rebuilds only when the other
	''' two are unchecked; otherwise Shipping stays either way. sender.name is read late-bound.
	''' </summary>
	Private Sub ConactTypes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIsShipper.CheckedChanged, chkIsConsignee.CheckedChanged, chkIsBillTo.CheckedChanged, chkIsAgent.CheckedChanged, chkIsBillAs.CheckedChanged
		If Not Populating Then
			Select Case sender.name
				Case "chkIsAgent"
					ShowTabs()
				Case "chkIsShipper"
					If Not (chkIsConsignee.Checked Or chkIsBillTo.Checked) Then
						ShowTabs()
					End If
				Case "chkIsConsignee"
					If Not (chkIsShipper.Checked Or chkIsBillTo.Checked) Then
						ShowTabs()
					End If
				Case "chkIsBillTo"
					If Not (chkIsShipper.Checked Or chkIsConsignee.Checked) Then
						ShowTabs()
					End If
				Case "chkIsBillAs"
					ShowTabs()
			End Select
		End If
	End Sub

	''' <summary>
	''' Switching tabs runs the layout again, so the controls are sized against the current page
	''' dimensions.
	''' </summary>
	Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
		OnResize(New System.EventArgs)
	End Sub


End Class
