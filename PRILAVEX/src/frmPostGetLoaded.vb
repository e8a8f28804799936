' Lets the user post, update or cancel an external posting for a bid built from a load or a quote,
' and sends it as a pipe-delimited text file attached to an e-mail. After the constructor fills
' the equipment list, the caller must call SetBidDataset, which finds or keeps the bid ID, looks
' up the most recent posting, and fills the screen from either the bid row or that posting. Post
' and Cancel both run SendRequest, which validates the screen, saves a new bid, writes the file,
' records the posting before and after the e-mail, and sets the bid status. The bid ID, the
' posting ID and mstrAction are the shared state, and a posting ID of 0 means post mode. Option
' Compare Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text

Public Class frmPostGetLoaded
	Inherits frmTFBase
	''' <summary>
	''' The bid dataset handed in by SetBidDataset; SaveBid sends the whole dataset, so edits made
	''' to mobjDRBid travel with it.
	''' </summary>
	Dim mobjDSBid As DataSet
	''' <summary>
	''' The first row of the "Bids" table, read by RefreshScreenFromBid and written by SendRequest
	''' before a new bid is saved.
	''' </summary>
	Dim mobjDRBid As DataRow
	''' <summary>
	''' Zero means no bid has been saved yet; SendRequest saves one and stores the new ID here, and
	''' cancel and history refuse to run while it is 0.
	''' </summary>
	Dim mintBidID As Integer
	''' <summary>
	''' Record-type code written as the first data field of the file and stored with the posting;
	''' set by the refresh methods and by cancel.
	''' </summary>
	Dim mstrAction As String
	''' <summary>
	''' Zero means no earlier posting was found, which selects post mode; UpdateUI uses it to choose
	''' the Post link text and to enable cancel.
	''' </summary>
	Dim mintMostRecentPostingID As Integer
	Private mstrSystemOfMeasurement As String
	Private mobjLoad As BridaLin.ClientObjects.clsLoad
	Dim mintLoadInvoiceScreenID As Integer
	Private mobjQuote As BridaLin.ClientObjects.clsQuote
	''' <summary>
	''' Snapshot of the e-mail address at load time, from the user for a new posting or from the
	''' stored posting; ValidatePost compares it with the user's current value.
	''' </summary>
	Private mstrGetLoadedEmailAddress As String
	''' <summary>
	''' Record-type codes; only the two-letter code goes into the file, and the text appended to it
	''' in txtAction is for display.
	''' </summary>
	Const GL_POSTLOAD As String = "LP"
	Const GL_UPDATELOAD As String = "LU"
	Const GL_CANCELLOAD As String = "LC"
	Const GL_REFRESHLOAD As String = "L"

	''' <summary>
	''' The quote and load are only stored; a load of Nothing puts the form in quote mode, which
	''' decides the refresh link text, the duplicate-posting message and which object refreshes the
	''' bid values.
	''' </summary>
	Public Sub New(ByVal strSystemOfMeasurement As String, ByRef objQuote As BridaLin.ClientObjects.clsQuote, ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		mstrSystemOfMeasurement = strSystemOfMeasurement
		mobjLoad = objLoad
		mintLoadInvoiceScreenID = intLoadInvoiceScreenID
		mobjQuote = objQuote

		InitializeForm()
	End Sub

	''' <summary>
	''' Fills the equipment combo from ILookups with a blank entry first; any exception is rethrown
	''' to the constructor's caller.
	''' </summary>
	Private Sub InitializeForm()
		Dim dtEquipmentCodes As DataTable
		Dim objRow As DataRow

		Try
			TFInitializeForm()

			Populating = True

			mintBidID = 0
			mintMostRecentPostingID = 0
			mstrAction = ""

			If Not mobjLoad Is Nothing Then
				'We can only refresh the values if a load exists
				lnkRefreshValues.Text = "Refresh Values From Load"
			Else
				lnkRefreshValues.Text = "Refresh Values From Quote"
			End If

			With CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups)
				cboEquipmentType.Items.Clear()
				' The blank item at index 0 lets SetBidDataset start with no equipment chosen, and
				' ValidatePost rejects its empty Value.
				cboEquipmentType.Items.Add(New basStringUtils.ComboItem("", 0, ""))
				dtEquipmentCodes = .GetGetLoadedEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
				For Each objRow In dtEquipmentCodes.Rows
					cboEquipmentType.Items.Add(New basStringUtils.ComboItem(objRow("EquipmentCode"), 0, objRow("EquipmentDescription")))
				Next
			End With
		Catch exError As Exception
			Throw exError
		Finally
			' Runs even when the lookup fails, so the form never stays in populating mode and the
			' fill is not counted as an edit.
			Populating = False
			Modified = False
			objRow = Nothing
			If Not dtEquipmentCodes Is Nothing Then
				dtEquipmentCodes.Dispose()
			End If
		End Try
	End Sub

	''' <summary>
	''' Must be called after construction and before the form is used; it needs a "Bids" table with
	''' at least one row, otherwise the exception propagates to the caller.
	''' </summary>
	Public Sub SetBidDataset(ByVal objDSBid As DataSet)
		Dim dtBids As DataTable
		Dim objBids As BridaLin.IBids

		Try
			Populating = True

			mobjDSBid = objDSBid
			mobjDRBid = mobjDSBid.Tables("Bids").Rows(0)

			mintBidID = Nz(mobjDRBid("BidID"), 0)

			objBids = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

			' With no bid ID on the row, the bids for the same load, customer order and load
			' invoice are searched so an existing posting is reused rather than duplicated.
			If mintBidID = 0 Then
				dtBids = objBids.GetBids(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(mobjDRBid("LoadID"), 0), Nz(mobjDRBid("CustomerOrderID"), 0), Nz(mobjDRBid("LoadInvoiceID"), 0)).Tables(0)
				For Each objRow As DataRow In dtBids.Rows
					' Takes the first bid whose type is "Post" and whose agent contact matches;
					' under Option Compare Text a value such as "post" also matches.
					If Nz(objRow("BidType")) = "Post" And Nz(objRow("AgentContactPersonName")) = "GetLoaded" Then
						mintBidID = objRow("BidID")
						If Not mobjLoad Is Nothing Then
							MsgBox("There is an existing GetLoaded posting for this load. You can make updates to this posting.")
						Else
							MsgBox("There is an existing GetLoaded posting for this quote. You can make updates to this posting.")
						End If
						Exit For
					End If
				Next
			End If

			mintMostRecentPostingID = 0
			If mintBidID > 0 Then
				dtBids = objBids.GetGetLoadedPostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, True).Tables(0)
				' Only exactly one returned row is taken as the most recent posting; zero or
				' several rows leave the ID at 0, so the form behaves as a new post.
				If dtBids.Rows.Count = 1 Then
					mintMostRecentPostingID = dtBids.Rows(0)("GetLoadedPostingID")
				End If
			End If

			' For a new posting the account name, contact and e-mail come from the current user,
			' and the route comes from the bid row.
			If mintMostRecentPostingID = 0 Then
				lblNotes.Text = "This request has not been sent."
				txtContactPersonName.Text = pobjUser.FirstName & " " & pobjUser.LastName
				tfphoContactPersonPhone.SetValue(pobjUser.PhoneNumber, pobjUser.DefaultCountry)
				mstrGetLoadedEmailAddress = pobjUser.GetLoadedEmailAddress
				txtAccountNumber.Text = pobjUser.GetLoadedUserName
				tfdecPaymentAmount.Value = 0
				If cboEquipmentType.Items.Count > 0 Then
					'Select the first item in the list since it is blank
					cboEquipmentType.SelectedIndex = 0
				End If

				RefreshScreenFromBid()
			Else
				RefreshScreenFromPosting()
			End If

		Catch exError As Exception
			Throw exError
		Finally
			' Cleared after population so that loading values does not count as a user edit;
			' UpdateUI then sets the link states for the mode chosen above.
			Modified = False
			Populating = False
			UpdateUI()
			dtBids = Nothing
			objBids = Nothing
		End Try
	End Sub

	''' <summary>
	''' Copies the bid row onto the screen and picks the action from mintMostRecentPostingID. From
	''' SetBidDataset that ID is always 0, so the action is LP; from the refresh link it can be LU.
	''' </summary>
	Private Sub RefreshScreenFromBid()
		Try
			With mobjDRBid

				If mintMostRecentPostingID = 0 Then
					'Default value
					mstrAction = GL_POSTLOAD
					txtAction.Text = mstrAction & " - Load Post"
				Else
					'Default value
					mstrAction = GL_UPDATELOAD
					txtAction.Text = mstrAction & " - Load Update"
				End If

				tfdecID.Value = Nz(.Item("BidID"), 0)
				txtOriginCity.Text = .Item("OriginCity")
				txtOriginState.Text = .Item("OriginState")
				txtDestinationCity.Text = .Item("DestinationCity")
				txtDestinationState.Text = .Item("DestinationState")
				tfdecMileage.Value = Nz(.Item("Mileage"), 0)
				tfdecActualWeight.Value = Nz(.Item("ActualWeight"), 0)
				tfdecStops.Value = Nz(.Item("NumberOfStops"), 0)
				datPickupRequestedDate.IntValue = Nz(.Item("PickupRequestedDateTimeBeginInt"), 0)
				timPickupRequestedTime.Value = Nz(.Item("PickupRequestedDateTimeBeginTime"))
				datDropoffRequestedDate.IntValue = Nz(.Item("DropoffRequestedDateTimeBeginInt"), 0)
				timDropoffRequestedTime.Value = Nz(.Item("DropoffRequestedDateTimeBeginTime"))
				txtSpecialInstructions.Text = Nz(.Item("Comments"))
				tfdecLength.Value = Nz(.Item("Length"), 0)
				tfdecStops.Value = Nz(.Item("NumberOfStops"), 0)

			End With
		Catch ex As Exception
			' Errors are shown rather than thrown, so a failed refresh leaves the form open with
			' whatever fields were already set.
			ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
		End Try

	End Sub

	''' <summary>
	''' Reloads the screen from the stored posting, whose column names differ from the bid row
	''' (StartingCity, Distance, Weight, Stops). ClearFields runs first so that no earlier values
	''' survive in fields the posting leaves empty.
	''' </summary>
	Private Sub RefreshScreenFromPosting()
		Dim dtGetLoadedPosting As DataTable
		Dim drGetLoadedPosting As DataRow
		Dim objCBItem As basStringUtils.ComboItem

		Try
			Dim objBids As BridaLin.IBids = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

			ClearFields(fraMain)

			dtGetLoadedPosting = objBids.GetGetLoadedPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintMostRecentPostingID).Tables(0)
			' Anything other than exactly one row throws; the catch below shows it and the screen
			' stays cleared.
			If dtGetLoadedPosting.Rows.Count = 1 Then
				drGetLoadedPosting = dtGetLoadedPosting.Rows(0)
			Else
				Throw New Exception("The posting could be found in the underlying data table.")
			End If

			With drGetLoadedPosting

				txtAccountNumber.Text = Nz(.Item("GetLoadedUserName"))
				mstrGetLoadedEmailAddress = Nz(.Item("GetLoadedEmailAddress"))

				'Default these to be update since you cannot go back to post mode.
				mstrAction = GL_UPDATELOAD
				txtAction.Text = mstrAction & " - Update Load"
				tfdecID.Value = Nz(.Item("LoadNumber"), 0)

				' Builds "Last post sent: " followed by the date and time when they exist; the
				' trim drops the trailing space when only the date is present.
				lblNotes.Text = "Last post sent: "
				If Nz(.Item("TransmissionDateInt"), Nothing) <> Nothing Then
					lblNotes.Text = lblNotes.Text & FormatDateTime(ConvertIntegerToDate(.Item("TransmissionDateInt")), DateFormat.ShortDate) & " "
				End If
				If Nz(.Item("TransmissionDateTime")) <> "" Then
					lblNotes.Text = lblNotes.Text & .Item("TransmissionDateTime").ToString()
				End If
				lblNotes.Text = Trim(lblNotes.Text)

				txtOriginCity.Text = Nz(.Item("StartingCity"))
				txtOriginState.Text = Nz(.Item("StartingState"))
				txtDestinationCity.Text = Nz(.Item("DestinationCity"))
				txtDestinationState.Text = Nz(.Item("DestinationState"))
				tfdecMileage.Value = Nz(.Item("Distance"), 0)
				tfdecActualWeight.Value = Nz(.Item("Weight"), 0)
				datPickupRequestedDate.IntValue = Nz(.Item("PickupDateInt"), 0)
				timPickupRequestedTime.Value = Nz(.Item("PickupDateTime"))
				datDropoffRequestedDate.IntValue = Nz(.Item("DeliveryDateInt"), 0)
				timDropoffRequestedTime.Value = Nz(.Item("DeliveryDateTime"))
				txtSpecialInstructions.Text = Nz(.Item("SpecialInformation"))
				txtContactPersonName.Text = Nz(.Item("PointOfContact"))
				tfphoContactPersonPhone.Text = Nz(.Item("PointOfContactPhone"))
				tfdecLength.Value = Nz(.Item("Length"), 0)
				tfdecStops.Value = Nz(.Item("Stops"), 0)
				tfdecPaymentAmount.Value = Nz(.Item("PaymentAmount"), 0)

				' Selects the combo item whose code matches the stored equipment code; if no item
				' matches, this loop selects nothing.
				For Each objCBItem In cboEquipmentType.Items
					If objCBItem.Value = Nz(.Item("EquipmentCode")) Then
						cboEquipmentType.SelectedItem = objCBItem
						Exit For
					End If
				Next

				' Only "P" (either case, under Option Compare Text) marks a partial load; any
				' other value, including empty, selects Full.
				If Nz(.Item("PartialOrFull")) = "P" Then
					radPartial.Checked = True
				Else
					radFull.Checked = True
				End If

			End With 'drGetLoadedPosting

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If Not dtGetLoadedPosting Is Nothing Then
				dtGetLoadedPosting.Dispose()
			End If
			drGetLoadedPosting = Nothing
			objCBItem = Nothing
			UpdateUI()
		End Try

	End Sub

	''' <summary>
	''' Cancel tells the caller that nothing was posted, whereas SendRequest returns OK only after
	''' the whole send succeeds.
	''' </summary>
	Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
		Modified = False
		DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub lnkPost_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPost.LinkClicked
		SendRequest()
	End Sub

	''' <summary>
	''' Validates, saves a new bid, writes a two-line file (a header row, then one data row),
	''' records the posting, e-mails the file, stamps the posting as sent and sets the bid status.
	''' Any failure is shown and leaves DialogResult unset, so the form stays open.
	''' </summary>
	Private Sub SendRequest()
		Dim strPostingFilePath As String
		Dim strTempFileName As String
		Dim swPostingFile As StreamWriter
		Dim sbPostingFileContents As StringBuilder
		Dim frmEmail As frmSendEmail
		Dim objBids As BridaLin.IBids

		Try
			objBids = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

			' Validation runs before any file or server call, so a rejected post writes and saves
			' nothing.
			ValidatePost()

			'Let's setup a path for the text file
			strTempFileName = Path.GetTempFileName
			' GetTempFileName creates an empty file; only its base name is reused. For example,
			' with company 5, subscriber 12 and tmpA1B2.tmp, the result is
			' GLPOSTING_CO5_SU12_tmpA1B2.txt in the temp folder.
			strPostingFilePath = Path.GetTempPath & "GLPOSTING_CO" & pobjUser.CompanyID & "_SU" & pobjUser.SubscriberID & "_" & Path.GetFileNameWithoutExtension(strTempFileName) & ".txt"

			' Removes any file already at this name, so the writer starts from an empty file.
			If File.Exists(strPostingFilePath) Then File.Delete(strPostingFilePath)

			swPostingFile = New StreamWriter(strPostingFilePath)
			sbPostingFileContents = New StringBuilder

			' A new bid first takes the route, mileage and weight typed on screen, so the saved
			' bid matches what is posted and its new ID can be used as the reference number.
			If mintBidID = 0 Then
				With mobjDRBid
					.Item("OriginCity") = txtOriginCity.Text
					.Item("OriginState") = txtOriginState.Text
					.Item("DestinationCity") = txtDestinationCity.Text
					.Item("DestinationState") = txtDestinationState.Text
					.Item("Mileage") = tfdecMileage.Value
					.Item("ActualWeight") = tfdecActualWeight.Value
				End With

				' Save the Bid to create a bid ID
				mintBidID = objBids.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSBid, pobjUser.UserName)

				tfdecID.Value = mintBidID
			End If

			'Default file fromat
			sbPostingFileContents.Append("Record Type|")
			sbPostingFileContents.Append("User Name|")
			sbPostingFileContents.Append("Reference Number/Id|")
			sbPostingFileContents.Append("Pickup date|")
			sbPostingFileContents.Append("Source city|")
			sbPostingFileContents.Append("Source state|")
			sbPostingFileContents.Append("Destination city|")
			sbPostingFileContents.Append("Destination state|")
			sbPostingFileContents.Append("Equipment type|")
			sbPostingFileContents.Append("Quantity|")
			sbPostingFileContents.Append("Full or Partial|")
			sbPostingFileContents.Append("Stops|")
			sbPostingFileContents.Append("Pay Amount|")
			sbPostingFileContents.Append("Weight|")
			sbPostingFileContents.Append("Length|")
			sbPostingFileContents.Append("Team|")
			sbPostingFileContents.Append("Extra|")
			sbPostingFileContents.Append("Contactno|")
			sbPostingFileContents.Append("Ext|")
			sbPostingFileContents.Append("Contact|")
			sbPostingFileContents.Append("Daily|")
			sbPostingFileContents.Append("Distance")
			sbPostingFileContents.Append(vbCrLf)
			' Each data field lines up with the header field above it: record type, account name,
			' bid ID, then the route.
			sbPostingFileContents.Append(mstrAction & "|")
			sbPostingFileContents.Append(txtAccountNumber.Text & "|")
			sbPostingFileContents.Append(mintBidID.ToString() & "|")
			sbPostingFileContents.Append(ConvertDateToInteger(datPickupRequestedDate.Value).ToString() & "|")
			sbPostingFileContents.Append(txtOriginCity.Text & "|")
			sbPostingFileContents.Append(txtOriginState.Text & "|")
			sbPostingFileContents.Append(txtDestinationCity.Text & "|")
			sbPostingFileContents.Append(txtDestinationState.Text & "|")
			sbPostingFileContents.Append(CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value & "|")
			' Quantity is always 1; the Team and Daily fields are always "N" and the extension is
			' always empty.
			sbPostingFileContents.Append("1|")
			sbPostingFileContents.Append(IIf(radPartial.Checked, "P", "F") & "|")
			sbPostingFileContents.Append(tfdecStops.Value.ToString & "|")
			' A zero pay amount is sent as "Neg"; any other amount is sent as its number, so 1500
			' becomes "1500".
			sbPostingFileContents.Append(IIf(tfdecPaymentAmount.Value = 0, "Neg", tfdecPaymentAmount.Value.ToString) & "|")
			sbPostingFileContents.Append(tfdecActualWeight.Value.ToString & "|")
			sbPostingFileContents.Append(tfdecLength.Value.ToString & "|")
			sbPostingFileContents.Append("N|")
			sbPostingFileContents.Append(txtSpecialInstructions.Text & "|")
			sbPostingFileContents.Append(tfphoContactPersonPhone.Text & "|")
			sbPostingFileContents.Append("|")
			sbPostingFileContents.Append(txtContactPersonName.Text & "|")
			sbPostingFileContents.Append("N|")
			sbPostingFileContents.Append(tfdecMileage.Value.ToString)

			'Write the text file (right now U.S. format)
			swPostingFile.Write(sbPostingFileContents.ToString)
			' The writer is closed before the file is attached, so the e-mail step reads the
			' complete contents; the later Close in Finally is harmless on a closed writer.
			swPostingFile.Flush()
			swPostingFile.Close()
			swPostingFile.Dispose()

			'Create a transaction detail record
			Dim intGetLoadedPostingID As Integer = objBids.SaveGetLoadedPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintBidID, mstrAction, txtAccountNumber.Text, mstrGetLoadedEmailAddress, txtOriginCity.Text, txtOriginState.Text, txtDestinationCity.Text, txtDestinationState.Text, tfdecMileage.Value, tfdecActualWeight.Value, tfdecLength.Value, tfdecStops.Value, tfdecPaymentAmount.Value, datPickupRequestedDate.IntValue, timPickupRequestedTime.Value, datDropoffRequestedDate.IntValue, timDropoffRequestedTime.Value, CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value, txtSpecialInstructions.Text, IIf(radPartial.Checked, "P", "F"), txtContactPersonName.Text, tfphoContactPersonPhone.Text, 1, mintBidID, pobjUser.UserName)

			'Call the form to send the request to GetLoaded
			frmEmail = New frmSendEmail()
			With frmEmail
				.ReturnForm = Me
				.ClearEmailToAddress()
				.AddAttachment(strPostingFilePath)
				.AddEmailTo(pobjUser.GetLoadedEmailAddress)
				.SetBody("Posting")
				.SendEmail()
			End With 'frmSendEmail

			'Update transaction as posted
			objBids.SaveGetLoadedPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intGetLoadedPostingID, ConvertDateToInteger(Now), FormatDateTime(Now, DateFormat.ShortTime), Path.GetFileName(strPostingFilePath), pobjUser.UserName)

			' Set the bid as active only if it's not been canceled
			Dim strBidStatus As String
			' A cancel marks the bid Canceled; a post or an update marks it Active.
			If mstrAction = GL_CANCELLOAD Then
				strBidStatus = "Canceled"
			Else
				strBidStatus = "Active"
			End If

			objBids.UpdateBidStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, strBidStatus, pobjUser.UserName)
			Modified = False
			' OK closes the modal form and signals success; lnkCancelPosting checks this value to
			' decide whether to restore the earlier action.
			DialogResult = System.Windows.Forms.DialogResult.OK
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If Not swPostingFile Is Nothing Then
				swPostingFile.Close()
				swPostingFile.Dispose()
			End If
			If Not frmEmail Is Nothing Then frmEmail.Dispose()
			Try
				' If validation failed, both paths are still Nothing and File.Exists returns False
				' for them, so nothing is deleted. The temp file from GetTempFileName is removed
				' as well as the posting file.
				If File.Exists(strPostingFilePath) Then File.Delete(strPostingFilePath)
				If File.Exists(strTempFileName) Then File.Delete(strTempFileName)
			Catch exDelete As IOException
			End Try
			' An IOException during cleanup is ignored, so a locked file does not replace the
			' outcome that was already shown.
			sbPostingFileContents = Nothing
			objBids = Nothing
		End Try
	End Sub

	''' <summary>
	''' Throws on the first failed check; SendRequest's catch shows the message. The name and
	''' address comparisons are case-insensitive, so "ABC" against "abc" passes.
	''' </summary>
	Private Sub ValidatePost()
		Try
			'Check the user name
			If txtAccountNumber.Text <> pobjUser.GetLoadedUserName Then
				Throw New Exception("Your GetLoaded User Name has changed since this posting was submitted.")
			End If

			'Check the user email
			If mstrGetLoadedEmailAddress <> pobjUser.GetLoadedEmailAddress Then
				Throw New Exception("Your GetLoaded E-mail Address has changed since this posting was submitted.")
			End If

			' IndexOf is not covered by Option Compare Text, so the address is trimmed and
			' lowercased before it is checked for the required domain suffix.
			If mstrGetLoadedEmailAddress.Trim.ToLower.IndexOf("@getloaded.com") < 0 Then
				Throw New Exception("A vald GetLoaded e-mail address was not found in user options.")
			End If
			If txtAccountNumber.Text.Trim = "" Then
				Throw New Exception("GetLoaded user name not found in user options.")
			End If
			If txtOriginCity.Text = "" Then
				Throw New Exception("You must enter an origin city.")
			End If
			If txtOriginState.Text = "" Then
				Throw New Exception("You must enter an origin state.")
			End If
			If txtDestinationCity.Text = "" Then
				Throw New Exception("You must enter a destination city.")
			End If
			If txtDestinationState.Text = "" Then
				Throw New Exception("You must a destination state.")
			End If
			If datPickupRequestedDate.Value = Nothing Then
				Throw New Exception("You must enter a pickup date.")
			End If
			If tfphoContactPersonPhone.Text = "" Then
				Throw New Exception("You must enter a contact person phone number.")
			End If
			If cboEquipmentType.SelectedItem Is Nothing OrElse CType(cboEquipmentType.SelectedItem, basStringUtils.ComboItem).Value = "" Then
				Throw New Exception("You must select an equipment type.")
			End If
			' Both radios unchecked is the only case rejected here.
			If radFull.Checked = False And radPartial.Checked = False Then
				Throw New Exception("You must select partial or full before posting.")
			End If
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Runs after every population and refresh, so the Post link text and the cancel link state
	''' always follow mintMostRecentPostingID.
	''' </summary>
	Public Overrides Sub UpdateUI()
		Try
			Call MyBase.UpdateUI()

			lnkPost.Text = IIf(mintMostRecentPostingID = 0, "Post Load", "Update Posting")

			lnkCancelPosting.Enabled = (mintMostRecentPostingID > 0)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' Process.Start passes the web address to the shell, which opens the default browser; failures
	''' are shown, not thrown.
	''' </summary>
	Private Sub lnkAccessWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAccessWeb.LinkClicked
		Try
			System.Diagnostics.Process.Start("http://www.getloaded.com")
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' A cancel goes through the same SendRequest path, including validation, but with the LC
	''' record type and a Canceled status.
	''' </summary>
	Private Sub lnkCancelPosting_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancelPosting.LinkClicked
		Try
			If mintBidID = 0 Then
				Throw New Exception("This posting cannot be canceled because it has never been submitted.")
			End If
			' mstrAction is set back when the send fails, so a later Post from this form does not
			' send a cancel record.
			Dim strPreviousAction As String = mstrAction
			mstrAction = GL_CANCELLOAD
			SendRequest()
			If DialogResult <> System.Windows.Forms.DialogResult.OK Then mstrAction = strPreviousAction
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub lnkPostingHistory_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkPostingHistory.LinkClicked
		Try
			If mintBidID = 0 Then
				Throw New Exception("You are unable to view history because a GetLoaded bid could not be found." & vbCrLf & "Once the request is sent, a bid will be created.")
			End If
			' The history form runs modally, owned by the main MDI window, and is limited to this
			' bid's postings.
			With New frmPostingHistory("GetLoaded")
				.BidID = mintBidID
				.ReturnForm = Me
				.ShowDialog(pfrmMDIMain)
			End With 'frmPostingHistory
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' Asks the quote or the load to write current values into the bid dataset, then copies that
	''' row onto the screen. This replaces values loaded from a posting, and the action is reset to
	''' LP or LU.
	''' </summary>
	Private Sub lnkRefreshValues_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefreshValues.LinkClicked
		Try
			If mobjLoad Is Nothing Then
				mobjQuote.UpdateBidValues(mobjDSBid)
			Else
				mobjLoad.UpdateBidValues(mobjDSBid, mintLoadInvoiceScreenID)
			End If
			RefreshScreenFromBid()
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub
End Class
