' A search form for manual rate base rates. It filters by carrier (agent), origin and destination
' point, point type, country and rate type, lists the matches, and opens the rate base of the
' chosen row. A typed agent code is resolved when the field is left: mstrContactType is set to
' "Agent" and then the ContactID property is set, which fills in the code and name. lnkFind sends
' all criteria to FindRateBaseRates and binds the result to tflvwRates. mintAgentContactID,
' mbAgentCodeModified and mstrContactType are shared by these handlers. Option Compare Text makes
' string comparisons such as "Agent" case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmRateSearch
	Inherits frmTFBase

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		InitializeForm()
	End Sub

	''' <summary>
	''' A nonzero Value is looked up first, and a missing record turns it into 0. Only when
	''' mstrContactType is "Agent" is the ID stored and the fields filled or cleared, so callers
	''' must set the type first.
	''' </summary>
	Public WriteOnly Property ContactID() As Integer
		Set(ByVal Value As Integer)
			Dim dtbView As DataTable = Nothing
			Try
				Cursor.Current = Cursors.WaitCursor
				'Get the contact detail information
				If Value <> 0 Then
					dtbView = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
					If dtbView.Rows.Count = 0 Then
						Call MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
						'source record may be deleted by someone else
						Value = 0
					End If
				End If

				If (mstrContactType = "Agent") Then
					mintAgentContactID = Value
					If (mintAgentContactID = 0) Then
						txtAgentCode.Text = ""
						txtAgentName.Text = ""
					Else
						' dtbView is only used when Value is still nonzero, and that means the
						' lookup returned at least one row, so Rows(0) exists.
						txtAgentCode.Text = Nz(dtbView.Rows(0)("ContactCode"))
						txtAgentName.Text = Nz(dtbView.Rows(0)("ContactName"))
					End If
				End If
			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				If (dtbView IsNot Nothing) Then dtbView.Dispose()
				' This runs even on zero or error, so lnkFind becomes the accept button and Enter
				' starts a new search.
				Modified = True
				UpdateUI()
				Cursor.Current = Cursors.Default
			End Try
		End Set
	End Property

	''' <summary>
	''' Column order matters: tflvwRates_ItemActivate reads SubItems(8), the ninth column
	''' RateBaseID, so inserting a column earlier would break it. Width 0 keeps that column hidden.
	''' </summary>
	Private Sub SetupColumnHeaders()
		With tflvwRates
			.TFClear()
			.TFAddColumn("AgentContactName", "Carrier", 140)
			.TFAddColumn("RateBaseDescription", "Rate Base", 120)
			.TFAddColumn("Rate", "Rate", 110, HorizontalAlignment.Left, "Currency")
			.TFAddColumn("RateTypeDescription", "Rate Type", 110)
			.TFAddColumn("OriginPoint", "Origin", 135)
			.TFAddColumn("OriginPointTypeDescription", "Type", 100, HorizontalAlignment.Center)
			.TFAddColumn("DestinationPoint", "Destination", 135)
			.TFAddColumn("DestinationPointTypeDescription", "Type", 100, HorizontalAlignment.Center)
			'This column contains the RateBaseID for the associated rate base rate
			'It is hidden.
			.TFAddColumn("RateBaseID", "RateBaseID", 0, HorizontalAlignment.Center, "ID")
		End With
	End Sub

	Public Overrides Sub UpdateUI()
		' While criteria have changed since the last successful search, pressing Enter triggers
		' lnkFind.
		AcceptButton = IIf(Modified, lnkFind, Nothing)
		MyBase.UpdateUI()
	End Sub

	Private Sub InitializeForm()
		Dim objLookupBO As ILookups
		Dim dtbLookup As DataTable = Nothing
		Dim drowPointType As DataRow

		Try
			TFInitializeForm()
			Populating = True

			mbAgentCodeModified = False
			mintAgentContactID = 0

			objLookupBO = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

			dtbLookup = objLookupBO.GetPointTypes(pRequestSettings).Tables(0)
			cboOriginPointType.Items.Clear()
			' Each combo starts with a blank item whose ID is 0, and that 0 is what the search
			' receives when nothing is chosen.
			cboOriginPointType.Items.Add(New ComboItem("", 0))
			cboDestinationPointType.Items.Clear()
			cboDestinationPointType.Items.Add(New ComboItem("", 0))
			For Each drowPointType In dtbLookup.Rows
				cboOriginPointType.Items.Add(New ComboItem(Nz(drowPointType("PointTypeDescription")), CType(drowPointType("PointTypeID"), Integer)))
				cboDestinationPointType.Items.Add(New ComboItem(Nz(drowPointType("PointTypeDescription")), CType(drowPointType("PointTypeID"), Integer)))
			Next
			cboOriginPointType.SelectedIndex = 0
			cboDestinationPointType.SelectedIndex = 0

			' Rate types are requested for the user's default system of measurement.
			dtbLookup = objLookupBO.GetRateTypes(pRequestSettings, pobjUser.DefaultSystemOfMeasurement).Tables(0)
			cboRateType.Items.Clear()
			cboRateType.Items.Add(New ComboItem("", 0))
			For Each drowPointType In dtbLookup.Rows
				cboRateType.Items.Add(New ComboItem(Nz(drowPointType("RateTypeDescription")), CType(drowPointType("RateTypeID"), Integer)))
			Next
			cboRateType.SelectedIndex = 0

			ClearFields(fraMain)

			SetupColumnHeaders()

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			drowPointType = Nothing
			If dtbLookup IsNot Nothing Then dtbLookup.Dispose()

			objLookupBO = Nothing

			Populating = False
			' Resetting here leaves the new form unmodified, and clearing mstrContactType means
			' ContactID sets are ignored until a contact type is chosen.
			Modified = False
			mbAgentCodeModified = False
			mstrContactType = ""
			UpdateUI()
		End Try
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			' Widths are only recomputed while the form is at least its minimum size.
			If (ResizeFormWidth >= MinimumSize.Width) Then
				fraMain.Width = ClientRectangle.Width - (fraMain.Left * 2)
				tflvwRates.Width = fraMain.Width - (tflvwRates.Left * 2)
				lnkFind.Left = fraMain.Width - lnkFind.Width - 8
				lnkClearSearch.Left = fraMain.Width - lnkClearSearch.Width - 8
				'Align the button column left border with the combo control left border
				txtAgentName.Width = lnkFind.Left - 8 - txtAgentName.Left

				' The two panels share the space left of the links. For example, lnkFind.Left =
				' 600 gives CInt(583 / 2) = 292, which is banker's rounding of 291.5. The
				' destination panel then starts 4 pixels after the origin panel.
				panOrigin.Width = CInt((lnkFind.Left - 8 - 9) / 2)
				panDestination.Width = panOrigin.Width
				panDestination.Left = panOrigin.Left + panOrigin.Width + 4
				txtOriginPoint.Width = panOrigin.Width - txtOriginPoint.Left
				txtDestinationPoint.Width = panDestination.Width - txtDestinationPoint.Left
			End If

			If (ResizeFormHeight >= MinimumSize.Height) Then
				fraMain.Height = ClientRectangle.Height - fraMain.Top - 8
				tflvwRates.Height = fraMain.Height - 8 - tflvwRates.Top
			End If

		Catch ex As Exception
			'errors can occur during minimize, since the listview control and other controls
			'report errors during resizing when the form is minimized
		End Try
	End Sub

	Private Sub lnkFind_LinkClicked(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
		Dim ds As DataSet = Nothing
		Try

			Cursor.Current = Cursors.WaitCursor

			' Text criteria are trimmed. Each combo holds only ComboItem entries, so SelectedItem
			' casts to ComboItem.
			ds = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases).FindRateBaseRates(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAgentContactID, Trim(txtOriginPoint.Text), CType(cboOriginPointType.SelectedItem, ComboItem).ID, Trim(tfcouOriginCountry.Value), Trim(txtDestinationPoint.Text), CType(cboDestinationPointType.SelectedItem, ComboItem).ID, Trim(tfcouDestinationCountry.Value), CType(cboRateType.SelectedItem, ComboItem).ID)

			Dim intMaxMatches As Integer = 0
			' If the MaxResults table is missing or null, intMaxMatches stays 0 and the caption
			' omits the max.
			Try : intMaxMatches = Nz(ds.Tables("MaxResults").Rows(0)("MaxResults"), 0) : Catch ex As Exception : End Try

			With tflvwRates
				SetupColumnHeaders()
				.SetDataTable(ds.Tables(0), "RateBaseRateID")
				' For example, 1 row with no max gives "(1 rate found)", and 25 rows with max 25
				' gives "(25 rates found, 25 max)".
				Me.Text = "Search Manual Rates (" & ds.Tables(0).Rows.Count & IIf(ds.Tables(0).Rows.Count = 1, " rate", " rates") & " found"
				If (intMaxMatches = 0) Then
					Me.Text &= ")"
				Else
					Me.Text &= ", " & intMaxMatches & " max)"
				End If

				' Modified is cleared only when rows come back, so an empty result keeps Enter
				' bound to lnkFind.
				If (.Items.Count > 0) Then
					.Items(0).Selected = True
					tflvwRates.Focus()
					Modified = False
				End If
			End With
		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			If (ds IsNot Nothing) Then ds.Dispose()
			Cursor.Current = Cursors.Default
			UpdateUI()
		End Try
	End Sub

	Dim mintAgentContactID As Integer
	Private Sub txtAgentCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgentCode.TextChanged
		' Any edit marks the code as needing a lookup when the field is left.
		mbAgentCodeModified = True
	End Sub

	Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgentCode.Enter
		' The flag is reset on entry, so tabbing through the field without typing skips the
		' lookup.
		mbAgentCodeModified = False
	End Sub

	Dim mbAgentCodeModified As Boolean
	Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtAgentCode.Leave
		Dim dtbContact As DataTable = Nothing
		Try
			If (Not mbAgentCodeModified) Then Exit Sub

			If (Trim(txtAgentCode.Text) = "") Then
				' A blank code clears the agent through the ContactID path.
				mstrContactType = "Agent"
				ContactID = 0
			Else
				' The lookup by code uses SearchContextSubscriberID, whereas the ContactID setter
				' uses SubscriberID.
				dtbContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)
				If (dtbContact.Rows.Count = 0) Then
					Call MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
					txtAgentCode.Text = ""
					txtAgentName.Text = ""
					' An invalid code is cleared here directly rather than through ContactID, so
					' Modified is not set.
					mintAgentContactID = 0
					txtAgentCode.Focus()
				Else
					mstrContactType = "Agent"
					ContactID = CInt(dtbContact.Rows(0)("ContactID"))
				End If
			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If (dtbContact IsNot Nothing) Then dtbContact.Dispose()
			' The flag is cleared in every outcome, so the next Leave without edits does nothing.
			mbAgentCodeModified = False
		End Try
	End Sub

	Private Sub lnkGetContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked
		Dim dlg As frmContactSearch = Nothing
		Try
			dlg = New frmContactSearch
			dlg.MdiParent = Nothing
			dlg.ReturnForm = Me

			' sender.name is late-bound, and only the agent link sets a contact type.
			If (sender.name = "lnkGetAgentCode") Then
				dlg.ContactType = "Agent"
				mstrContactType = "Agent"
			End If

			dlg.ShowDialog(pfrmMDIMain)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			dlg.Dispose()
		End Try
	End Sub

	Dim mstrContactType As String
	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		' Modified is cleared before the base class handles closing, so the base class sees an
		' unmodified form.
		Modified = False
		MyBase.OnClosing(e)
	End Sub

	Private Sub lnkClearSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearSearch.LinkClicked
		ClearFields(fraMain)
		' The agent ID is not held by a control, so ClearFields does not reset it.
		mintAgentContactID = 0
	End Sub

	Private Sub tflvwRates_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRates.ItemActivate
		Try
			If tflvwRates.SelectedItems.Count = 0 Then Exit Sub
			Dim lngRateBaseID As Integer

			'Display the agent rate in the Rate Base Form
			lngRateBaseID = CInt(tflvwRates.SelectedItems(0).SubItems(8).Text)
			Dim frmRB As New frmRateBase
			frmRB.MdiParent = pfrmMDIMain
			frmRB.ReturnForm = Me
			frmRB.RateBaseID = lngRateBaseID
			frmRB.Show()
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub


End Class
