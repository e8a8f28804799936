' Handles the quote form's printing, write-lock renewal, and several lookup and field-change
' handlers. PrintQuote opens a report picker, then goes through the chosen report names. For each
' one it fetches the report definition from the remote reports service, builds a fresh parameter
' collection and passes both to the main window's PrintReport. The zip-code and contact-match
' links first set mstrContactType, which the ZipCode property and MatchContact read to decide
' whether to act on the shipper, consignee or bill-to party. Option Compare Text makes every
' string comparison here case-insensitive, including report names and contact types.
Option Compare Text
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmQuote
	Inherits frmTFBase

#Region " Windows Form Designer generated code "
#End Region

	''' <summary>
	''' Prints each report the user picks for this quote. Any exception is shown to the user rather
	''' than raised, and the cleanup in Finally runs on every exit, including a cancel inside
	''' PrintReport.
	''' </summary>
	Public Sub PrintQuote()
		Dim frm As New frmPrintQuote
		Dim ds As DataSet = Nothing
		Dim objReports As BridaLin.IReports = Nothing
		Dim colParameters As New Collection
		Dim i As Integer
		Dim intI As Integer
		Dim blnError As Boolean
		Dim strReportName As String
		Dim strEmailRecips As String
		Dim strPrintTitle As String
		Try
			blnError = False

			' The reports receive only the order ID and user IDs as parameters, so unsaved edits
			' can't appear in them; the user is warned but printing still goes ahead.
			If Modified = True Then MsgBox("Warning: Unsaved changes to this quote will not be reflected.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)

			' Cleared before the dialog so a selection left from an earlier print can't be reused;
			' if the dialog closes without filling it, the check below raises "No reports
			' selected."
			mstrPrintReports = Nothing

			mstrPrintComments = ""

			frm.CustomerOrderID = CType(mobjQuote.QuoteDataRow("CustomerOrderID"), Integer)
			frm.ReturnForm = Me
			If frm.ShowDialog(basMain.pfrmMDIMain) = DialogResult.Cancel Then Exit Sub
			If mstrPrintReports Is Nothing Then Throw New Exception("No reports selected.")

			' Names are handled in array order. Blank entries are skipped, and a name that matches
			' none of the four known titles does nothing.
			For intI = 0 To UBound(mstrPrintReports, 1)
				strReportName = mstrPrintReports(intI)
				If strReportName <> "" Then
					' The reports service is fetched once, on the first non-blank name, and reused
					' for every later report in the run.
					If objReports Is Nothing Then
						objReports = DirectCast( _
						 pobjRemotingHelper.GetObject( _
						 System.Type.GetType("BridaLin.IReports,BridaLin")), _
						 IReports)
					End If

					' For example, "Quote Summary Sheet" on order 1234 gives the title "Quote
					' Summary Sheet (Quote ID 1234)", which is passed as the last PrintReport
					' argument.
					strPrintTitle = strReportName & " (Quote ID " & mobjQuote.QuoteDataRow("CustomerOrderID").ToString & ")"

					If strReportName = "Quote Summary Sheet" Then
						strEmailRecips = ""

						' The definition row (file name, path, type, title, key) is looked up by a
						' fixed report code. A missing definition aborts the whole run, so any
						' reports selected after it are not printed either.
						ds = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CustomerOrderSummary", pobjUser.UserName)

						If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Quote Summary Sheet.")

						' Parameters are added by position with no key. The summary sheet and both
						' rate confirmations share these same five.
						colParameters.Add(New clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CustomerOrderID", mobjQuote.QuoteDataRow("CustomerOrderID").ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SpecialComments", mstrPrintComments, "Text"), Nothing, Nothing, Nothing)

						With ds.Tables(0).Rows(0)
							' A False return ends the whole method, so any remaining selected
							' reports are skipped.
							If basMain.pfrmMDIMain.PrintReport(
							 "Print",
							 basMain.Nz(.Item("ReportFileName")),
							 basMain.Nz(.Item("ReportFilePath")),
							 basMain.Nz(.Item("ReportType")),
							 basMain.Nz(.Item("ReportTitle")),
							 colParameters,
							 mbPrintPreview,
							 basMain.Nz(.Item("ReportKey")),
							 Nothing,
							 False,
							 strEmailRecips,
							 strPrintTitle) = False Then
								'' Indicates that user canceled print request
								Exit Sub
							End If
						End With

						' The loop bound is read once, so with five parameters Remove(1) runs five
						' times, each time taking the current first item. This leaves the
						' collection empty for the next report.
						For i = 1 To colParameters.Count
							colParameters.Remove(1)
						Next
					End If

					If strReportName = "Customer Rate Confirmation" Then
						strEmailRecips = ""
						' With no order contact person, the report has no e-mail recipient.
						' Otherwise the contact's e-mail is used only when exactly one contact row
						' comes back.
						If mintOrderContactPersonID = 0 Then
							strEmailRecips = ""
						Else
							ds = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintOrderContactPersonID)
							If ds.Tables(0).Rows.Count = 1 Then strEmailRecips = Nz(ds.Tables(0).Rows(0).Item("ContactPersonEmail"))
						End If

						ds = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CustomerRateConfirmation_Order", pobjUser.UserName)

						If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Customer Rate Confirmation.")

						colParameters.Add(New clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CustomerOrderID", mobjQuote.QuoteDataRow("CustomerOrderID").ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SpecialComments", mstrPrintComments, "Text"), Nothing, Nothing, Nothing)

						With ds.Tables(0).Rows(0)
							If basMain.pfrmMDIMain.PrintReport(
							 "Print",
							 basMain.Nz(.Item("ReportFileName")),
							 basMain.Nz(.Item("ReportFilePath")),
							 basMain.Nz(.Item("ReportType")),
							 basMain.Nz(.Item("ReportTitle")),
							 colParameters,
							 mbPrintPreview,
							 basMain.Nz(.Item("ReportKey")),
							 Nothing,
							 False,
							 strEmailRecips,
							 strPrintTitle) = False Then
								'' Indicates that user canceled print request
								Exit Sub
							End If
						End With

						For i = 1 To colParameters.Count
							colParameters.Remove(1)
						Next
					End If

					' Same flow as the customer confirmation, except the recipient comes from the
					' agent contact person.
					If strReportName = "Carrier Rate Confirmation" Then
						strEmailRecips = ""
						If mintAgentContactPersonID = 0 Then
							strEmailRecips = ""
						Else
							ds = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactPerson(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactPersonID)
							If ds.Tables(0).Rows.Count = 1 Then strEmailRecips = Nz(ds.Tables(0).Rows(0).Item("ContactPersonEmail"))
						End If

						ds = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "CarrierRateConfirmation_Order", pobjUser.UserName)

						If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Carrier Rate Confirmation.")

						colParameters.Add(New clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CustomerOrderID", mobjQuote.QuoteDataRow("CustomerOrderID").ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SpecialComments", mstrPrintComments, "Text"), Nothing, Nothing, Nothing)

						With ds.Tables(0).Rows(0)
							If basMain.pfrmMDIMain.PrintReport(
							 "Print",
							 basMain.Nz(.Item("ReportFileName")),
							 basMain.Nz(.Item("ReportFilePath")),
							 basMain.Nz(.Item("ReportType")),
							 basMain.Nz(.Item("ReportTitle")),
							 colParameters,
							 mbPrintPreview,
							 basMain.Nz(.Item("ReportKey")),
							 Nothing,
							 False,
							 strEmailRecips,
							 strPrintTitle) = False Then
								'' Indicates that user canceled print request
								Exit Sub
							End If
						End With

						For i = 1 To colParameters.Count
							colParameters.Remove(1)
						Next
					End If

					' The bid request sends no contact e-mail and passes the literal text "NULL"
					' for @BidID and @LoadInvoiceID, giving seven parameters in all.
					If strReportName = "Carrier Bid Request" Then
						strEmailRecips = ""

						ds = objReports.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "BidRequest", pobjUser.UserName)

						If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Bid Request.")

						colParameters.Add(New clsReportParameter("@SubscriberLoginID", pobjUser.SubscriberLoginID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@BidID", "NULL", "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@LoadInvoiceID", "NULL", "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@CustomerOrderID", mobjQuote.QuoteDataRow("CustomerOrderID").ToString, "Number"), Nothing, Nothing, Nothing)
						colParameters.Add(New clsReportParameter("@SpecialComments", mstrPrintComments, "Text"), Nothing, Nothing, Nothing)

						With ds.Tables(0).Rows(0)
							If basMain.pfrmMDIMain.PrintReport(
							 "Print",
							 basMain.Nz(.Item("ReportFileName")),
							 basMain.Nz(.Item("ReportFilePath")),
							 basMain.Nz(.Item("ReportType")),
							 basMain.Nz(.Item("ReportTitle")),
							 colParameters,
							 mbPrintPreview,
							 basMain.Nz(.Item("ReportKey")),
							 Nothing,
							 False,
							 strEmailRecips,
							 strPrintTitle) = False Then
								'' Indicates that user canceled print request
								Exit Sub
							End If
						End With

						For i = 1 To colParameters.Count
							colParameters.Remove(1)
						Next
					End If

				End If
			Next

			Exit Sub
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' ds holds whichever DataSet was fetched last, so that is the one disposed here.
			If Not frm Is Nothing Then frm.Dispose()
			If Not ds Is Nothing Then ds.Dispose()
			objReports = Nothing
			colParameters = Nothing
			' blnError is only ever set to False in this method, so UpdateUI runs after success,
			' cancel and error alike, and the cursor is reset to the default.
			If blnError = False Then UpdateUI()
			Cursor.Current = Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Before entering edit mode on an existing record, tries to renew the write lock. If the
	''' renewal returns False or throws, the form becomes read-only, " (Read Only)" is added to its
	''' caption and a message gives the reason; MyBase.Modify still runs either way.
	''' </summary>
	Public Overrides Sub Modify()
		Try
			' New quotes skip the lock, as do forms that are already modified or already
			' read-only, so the caption suffix is never appended twice.
			If (AddNew = False) Then
				'Check if any other user is editing the record
				If ((Modified = False) And (IsReadOnly = False)) Then
					'Try to renew write lock
					Try
						If mobjQuote.RenewWriteLock = False Then Throw New Exception("Renew write lock failed.")
					Catch ex As Exception
						IsReadOnly = True
						Me.Text = Me.Text & " (Read Only)"
						MsgBox("You will not be able to save changes to this record for the following reason:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
					End Try
				End If
			End If

			MyBase.Modify()
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	'****************************************************
	'* Name:frmQuote.IsReadOnly - Property
	'* Purpose:Set / Get the form's IsReadOnly status.
	'* Inputs:pblnData (Boolean) - read only status
	'* Returns:None (Set) / Boolean (Get)
	'****************************************************
	Friend Overrides Property IsReadOnly() As Boolean
		Get
			Return MyBase.IsReadOnly
		End Get
		Set(ByVal Value As Boolean)
			MyBase.IsReadOnly = Value
		End Set
	End Property

#Region " Activate / Modified / Close Controls "
	''' <summary>
	''' Ignored while the form is being populated. Otherwise the item totals are recalculated with
	''' all-zero arguments, and the shipper phone and fax fields take the new country.
	''' </summary>
	Private Sub tfcouShipperCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfcouShipperCountry.SelectedIndexChanged
		If Populating = True Then Exit Sub

		Call CalculateItemsTotals(0, 0, 0, 0, 0)

		'Make sure that the proper country is associated with the phone and fax textboxes.
		Me.tfphoShipperContactPersonPhone.Country = tfcouShipperCountry.Value
		Me.tfphoShipperContactPersonFax.Country = tfcouShipperCountry.Value
	End Sub

	''' <summary>
	''' Mirrors the shipper handler for the consignee side.
	''' </summary>
	Private Sub tfcouConsigneeCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfcouConsigneeCountry.SelectedIndexChanged
		If Populating = True Then Exit Sub

		Call CalculateItemsTotals(0, 0, 0, 0, 0)

		'Make sure that the proper country is associated with the phone and fax textboxes.
		Me.tfphoConsigneeContactPersonPhone.Country = tfcouConsigneeCountry.Value
		Me.tfphoConsigneeContactPersonFax.Country = tfcouConsigneeCountry.Value
	End Sub

	'****************************************************
	'* Name:frmQuote_Activated - Event
	'* Purpose:Show the form
	'****************************************************
	Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
		Call Me.Activate()

		' Focus moves to the order contact code only on the first activation; once mbActivated is
		' True, later activations don't move focus.
		If mbActivated = False Then
			mbActivated = True
			txtOrderContactCode.Focus()
		End If

	End Sub

#End Region

	'***************************************
	'* Name: lnkAccessLoad_LinkClicked
	'* Purpose: Allows user to access the load associated with the quote.
	'***************************************
	Private Sub lnkAccessLoad_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccessLoad.LinkClicked
		' Opens the quote's load as an MDI child. The form is shown only if its LoadID reads back
		' equal to the quote's LoadID after being set; otherwise it is disposed unseen. A null
		' LoadID makes CInt throw, which is reported through ShowErrorMsg.
		Dim frm As frmLoad
		Try
			frm = New frmLoad
			frm.MdiParent = basMain.pfrmMDIMain
			frm.LoadID = CInt(mobjQuote.QuoteDataRow("LoadID"))   '' Try to load the form
			If frm.LoadID = mobjQuote.QuoteDataRow("LoadID") Then
				frm.Show()
			Else
				frm.Dispose()
			End If
			Exit Sub
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			frm = Nothing
		End Try
	End Sub


#Region " Properties "

	'******************************************
	'* Name:frmQuote.MessagePreview - Set / Get Property
	'* Purpose:Set / Get MessagePreview mode'
	'* Inputs:pblnData (Boolean)
	'* Returns:None (Set) / Boolean (Get)
	'******************************************
	Public Property MessagePreview() As Boolean
		Get
			Return mbMessagePreview
		End Get
		Set(ByVal Value As Boolean)
			mbMessagePreview = Value
			' Only True is acted on: it disables every control on the form, and setting False
			' later does not re-enable them.
			If mbMessagePreview = True Then
				MyBase.SetControlsEnabled(Me, False)
			End If
		End Set
	End Property

	'***************************************
	'* Name: lnkGetBillAsCarrierContactCode_LinkClicked
	'* Purpose: finds the charge agent contact
	'***************************************
	Private Sub lnkGetBillAsCarrierContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillAsCarrierContactCode.LinkClicked
		' Sets the contact type to "ChargeAgent" before FindContact runs, the same pattern the zip
		' and match links follow.
		mstrContactType = "ChargeAgent"
		FindContact()
	End Sub

#End Region

#Region " Charge Agent Contact Service Description Combobox "

	''' <summary>
	''' Fills the charge agent service combo from the remote contacts service. With no charge agent
	''' (null or 0), the combo is left completely empty, without even the blank item. Otherwise the
	''' blank item goes first, followed by one item per service. When bChooseDefault is True, the
	''' item whose ID equals the contact's own ContactServiceID is selected and written to the quote
	''' row.
	''' </summary>
	Private Sub PopulateChargeAgentContactServices(ByVal bChooseDefault As Boolean)
		Dim dtb As DataTable = Nothing
		Dim drw As DataRow
		Dim intService As Integer
		Dim objItem As basStringUtils.ComboItem

		Try
			'' Clear combo box
			cboChargeAgentContactServiceDescription.Items.Clear()

			'' Insert a blank item
			objItem = New basStringUtils.ComboItem("", 0)

			'' Check for a charge agent contact
			If CInt(Nz(mobjQuote.QuoteDataRow("ChargeAgentContactID"), 0)) = 0 Then Exit Sub

			'' Get the contact and its services
			With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

				dtb = .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(mobjQuote.QuoteDataRow("ChargeAgentContactID")), False).Tables(0)

				' A missing contact raises an error that ShowErrorMsg reports, and the combo stays
				' empty because the blank item has not been added yet.
				If dtb.Rows.Count = 0 Then Throw New Exception("Contact could not be found in the underlying dataset.")

				intService = CInt(Nz(dtb.Rows(0)("ContactServiceID"), 0))

				cboChargeAgentContactServiceDescription.Items.Add(objItem)

				dtb = .GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(mobjQuote.QuoteDataRow("ChargeAgentContactID"))).Tables(0)
			End With

			'' Add the services to the combobox
			For Each drw In dtb.Rows
				objItem = New basStringUtils.ComboItem(CStr(drw("ServiceDescription")), CInt(drw("ContactServiceID")))
				cboChargeAgentContactServiceDescription.Items.Add(objItem)
				If bChooseDefault Then
					If objItem.ID = intService Then
						' Setting SelectedItem raises SelectedIndexChanged. That handler returns
						' early only while Populating is True, so outside population it also
						' writes the ID and may show its warning.
						cboChargeAgentContactServiceDescription.SelectedItem = objItem
						mobjQuote.QuoteDataRow("ChargeAgentContactServiceID") = objItem.ID
					End If
				End If
			Next

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' Disposes the services table, which is the last table held in dtb.
			If Not dtb Is Nothing Then dtb.Dispose()
			dtb = Nothing
		End Try
	End Sub

	''' <summary>
	''' Writes the chosen service ID into the quote row, then warns if charges already exist and a
	''' non-zero previous service is being replaced. For example, changing from service 3 to 5 with
	''' one charge row shows the warning; going from 0 to 5, or picking 3 again, does not.
	''' </summary>
	Private Sub cboChargeAgentContactServiceDescription_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChargeAgentContactServiceDescription.SelectedIndexChanged
		If Populating = True Then Exit Sub
		If cboChargeAgentContactServiceDescription.SelectedItem Is Nothing Then Exit Sub

		Dim intCurrentID, intNewID As Integer

		intCurrentID = CInt(Nz(mobjQuote.QuoteDataRow("ChargeAgentContactServiceID"), 0))
		intNewID = CType(cboChargeAgentContactServiceDescription.SelectedItem, basStringUtils.ComboItem).ID

		mobjQuote.QuoteDataRow("ChargeAgentContactServiceID") = CType(cboChargeAgentContactServiceDescription.SelectedItem, basStringUtils.ComboItem).ID

		If mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows.Count > 0 Then
			If intCurrentID > 0 And intCurrentID <> intNewID Then
				MsgBox("Caution: Changing the service for the order may invalidate the rates you've already entered." & vbCrLf & "Please check your rates.", MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
			End If
		End If
	End Sub
#End Region

	Private Sub cboLoadType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoadType.SelectedIndexChanged
		' UpdateUI runs first, then OnResize is called so the layout is recomputed after the UI
		' update.
		UpdateUI()
		Me.OnResize(New System.EventArgs)
	End Sub

	''' <summary>
	''' Returns whether the caller may proceed, and a non-zero distance passes at once. For zero,
	''' the user is asked, with "Distance" wording for Metric and "Mileage" otherwise. Cancel
	''' returns False, No returns True without calculating, and Yes runs the calculate-mileage link
	''' handler, returning False if mbDistanceOk is False afterwards. Any exception is shown and
	''' counts as False.
	''' </summary>
	Private Function CheckMileage() As Boolean
		Try
			If tfdecMileage.Value = 0 Then
				Dim vbMsg As MsgBoxResult

				If Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")) = "Metric" Then
					vbMsg = MsgBox("Distance does not appear to have been calculated. Calculate now?", MsgBoxStyle.YesNoCancel, basMain.pstrMsgBoxTitle)
				Else
					vbMsg = MsgBox("Mileage does not appear to have been calculated. Calculate now?", MsgBoxStyle.YesNoCancel, basMain.pstrMsgBoxTitle)
				End If

				If vbMsg = MsgBoxResult.Cancel Then
					Return False
				ElseIf vbMsg = MsgBoxResult.Yes Then
					' The handler is called directly with the label's first link, as if the user
					' had clicked it.
					lnkCalculateMileage_LinkClicked(lnkCalculateMileage, New LinkLabelLinkClickedEventArgs(lnkCalculateMileage.Links(0)))
					If mbDistanceOk = False Then Return False
				End If
			End If

			Return True

		Catch ex As Exception
			ShowErrorMsg(ex, False)
			Return False
		End Try
	End Function

	Private Sub lnkRoute_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRoute.LinkClicked
		PerformRouting()
	End Sub

	Private Sub cboMOP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMOP.SelectedIndexChanged
		' Ignored during population. Otherwise addresses are updated for the payment method, and
		' then the bill-to details are fetched.
		If Populating = True Then Exit Sub

		UpdateAddresses("MethodOfPayment")

		GetBillToInformation()
	End Sub

#Region " Bill To "

	''' <summary>
	''' Opens the zip search dialog modally for the given country, with this form as its return
	''' target, and disposes it on every exit.
	''' </summary>
	Private Sub FindZipCode(ByVal strCountry As String)
		Dim frm As New frmZipCodesSearch

		Try
			frm.Country = strCountry

			frm.ReturnForm = Me
			frm.ShowDialog(basMain.pfrmMDIMain)
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			frm.Dispose()
		End Try

	End Sub

	Private Sub lnkGetShipperZipCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetShipperZipCode.LinkClicked
		' The contact type set here is what the ZipCode property uses to choose which party's zip
		' and country to update.
		mstrContactType = "Shipper"
		FindZipCode(Me.tfcouShipperCountry.Value)
	End Sub

	Private Sub lnkGetConsigneeZipCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetConsigneeZipCode.LinkClicked
		mstrContactType = "Consignee"
		FindZipCode(Me.tfcouConsigneeCountry.Value)
	End Sub

	Private Sub lnkGetBillToZipCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetBillToZipCode.LinkClicked
		mstrContactType = "BillTo"
		FindZipCode(Me.tfcouBillToCountry.Value)
	End Sub

	''' <summary>
	''' The target field and its country come from mstrContactType; strCountry, when given, is that
	''' party's country. Any other value, such as "ChargeAgent", changes nothing. The Leave handlers are called with Nothing
	''' for sender and e, so they must not rely on either.
	''' </summary>
	Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
		Set(ByVal Value As String)
			' The country is assigned before the zip text and the Leave call, so the Leave handler
			' runs with the new country already set. A blank or whitespace strCountry keeps the
			' current country.
			Select Case mstrContactType
				Case "Shipper"
					If Trim(strCountry) <> "" Then tfcouShipperCountry.Value = strCountry
					txtShipperZip.Text = Value
					txtShipperZip_Leave(Nothing, Nothing)

				Case "Consignee"
					If Trim(strCountry) <> "" Then tfcouConsigneeCountry.Value = strCountry
					txtConsigneeZip.Text = Value
					txtConsigneeZip_Leave(Nothing, Nothing)

				Case "BillTo"
					If Trim(strCountry) <> "" Then tfcouBillToCountry.Value = strCountry
					txtBillToZip.Text = Value
					txtBillToZip_Leave(Nothing, Nothing)
			End Select
		End Set
	End Property

#End Region

	'***************************************
	'* Name: SetQuoteObject
	'* Purpose: sets the quote object
	'* Parameters:  objQuote- quote object to set to
	'*              bModify- Modify form
	'***************************************
	Public Sub SetQuoteObject(ByVal objQuote As clsQuote, ByVal bModify As Boolean)
		' AddNew is copied from the quote before Modify, which skips the write-lock renewal for
		' new quotes. The screen is refreshed from the quote last, whether or not Modify ran.
		mobjQuote = objQuote
		Me.AddNew = mobjQuote.AddNew   '' Set addnew to this value

		If bModify = True Then
			Me.Modify()
		End If

		RefreshScreenFromQuoteObject()
	End Sub

#Region " Match Contact "

	''' <summary>
	''' Takes sender and e in an event-handler shape but ignores both; it only sets the party and
	''' calls MatchContact.
	''' </summary>
	Private Sub MatchShipper(ByVal sender As Object, ByVal e As System.EventArgs)
		mstrContactType = "Shipper"
		MatchContact()
	End Sub

	Private Sub MatchConsignee(ByVal sender As Object, ByVal e As System.EventArgs)
		mstrContactType = "Consignee"
		MatchContact()
	End Sub

	''' <summary>
	''' Opens the contact search for the current shipper or consignee, prefilled with that party's
	''' zip from the quote row rather than the text box. A search runs before the dialog opens only
	''' when the zip is non-empty. Any other contact type raises "Invalid contact type.", which is
	''' shown to the user.
	''' </summary>
	Private Sub MatchContact()
		Dim frm As frmContactSearch
		Dim strZip As String

		Try
			frm = New frmContactSearch

			If mstrContactType = "Shipper" Then
				strZip = mobjQuote.QuoteDataRow("ShipperZip").ToString
			ElseIf mstrContactType = "Consignee" Then
				strZip = mobjQuote.QuoteDataRow("ConsigneeZip").ToString
			Else
				Throw New Exception("Invalid contact type.")
			End If

			With frm
				.ContactType = mstrContactType
				.ContactZip = strZip
				If strZip <> "" Then .Search()
				.ReturnForm = Me
				.ShowDialog(basMain.pfrmMDIMain)
			End With
			Exit Sub
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If Not frm Is Nothing Then frm.Dispose()
		End Try
	End Sub

#End Region

	'********************************************
	'* Name: lnkMatchContacts_LinkClicked
	'* Purpose: displays the context menu for this link
	'********************************************
	Private Sub lnkMatchContacts_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMatchContacts.LinkClicked
		' Shows the link's context menu centred on it. Width / 2 is floating-point division
		' converted to Integer with banker's rounding, so a width of 75 gives 37.5, which rounds
		' to 38, and 73 gives 36.5, which rounds to 36.
		lnkMatchContacts.ContextMenu.Show(lnkMatchContacts, New Point(lnkMatchContacts.Width / 2, lnkMatchContacts.Height / 2))
	End Sub
End Class
