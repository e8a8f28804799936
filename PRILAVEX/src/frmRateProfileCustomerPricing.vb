' Lists the customer pricing rows of one carrier rate profile and lets the user add, edit and
' delete them through the remote rate profiles service. Setting RateProfileID loads the profile's
' agent contact and fills the list via PopulatePricing. The add/edit handler opens a modal edit
' dialog, saves on OK, reloads the list and reselects the saved row. Each successful save or
' delete sets Modified, which OnClosing hands back to a returning frmRateProfile.
Option Compare Text
Option Explicit On

Public Class frmRateProfileCustomerPricing

	Inherits frmTFBase

	''' <summary>
	''' Profile currently shown; stays zero until the RateProfileID setter succeeds.
	''' </summary>
	Private mintRateProfileID As Integer
	''' <summary>
	''' Read from the profile record when it loads and passed to the edit dialog with each pricing
	''' row.
	''' </summary>
	Private mintAgentContactID As Integer

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

		InitializeForm()

	End Sub

	Public Overloads Property RateProfileID() As Integer
		Get
			Return mintRateProfileID
		End Get
		Set(ByVal Value As Integer)
			Dim datTable As DataTable
			Dim datRow As DataRow
			Dim objForm As Form
			Try
				' The scan runs before mintRateProfileID changes, so this form never matches
				' itself; another open instance showing the same profile makes this one dispose
				' and throw.
				If Value <> 0 And Value <> mintRateProfileID Then
					For Each objForm In basFormUtilities.Forms
						If objForm.Name = "frmRateProfileCustomerPricing" AndAlso CType(objForm, frmRateProfileCustomerPricing).RateProfileID = Value Then
							MyBase.Dispose()
							Throw New System.Exception("This rate profile is already open.")
						End If
					Next
				End If
				Cursor.Current = Cursors.WaitCursor
				' Only the first row of the first returned table is used.
				datTable = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles).GetRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, True).Tables(0)
				If datTable.Rows.Count = 0 Then Throw New System.Exception("Rate profile record not found.")
				datRow = datTable.Rows(0)
				' Assigned only after a row is found, so a failed lookup leaves the previous ID in
				' place.
				mintRateProfileID = Value
				mintAgentContactID = Nz(datRow("AgentContactID"), 0)
				' PopulatePricing reads mintRateProfileID, so it must follow the assignment;
				' loading is not a user change, so Modified is cleared afterwards.
				PopulatePricing()
				Modified = False
			Catch e As System.Exception
				Throw e
			Finally
				' Runs even when the duplicate check or lookup throws, so the cursor is restored
				' and the links are refreshed.
				Cursor.Current = Cursors.Default
				datRow = Nothing
				objForm = Nothing
				If Not datTable Is Nothing Then datTable.Dispose()
				UpdateUI()
			End Try
		End Set
	End Property

	''' <summary>
	''' TFClear runs first, so calling this again from PopulatePricing rebuilds the columns rather
	''' than appending duplicates.
	''' </summary>
	Private Sub SetupColumnHeaders()
		With tflvwPricing
			.TFClear()
			.TFAddColumn("PricingRateProfileDescription", "Profile Description", 120, HorizontalAlignment.Left, "")
			.TFAddColumn("CustomerPricingMethod", "Pricing Method", 150, HorizontalAlignment.Left, "")
			.TFAddColumn("CustomerPricingMethodFactor", "Pricing Factor", 80, HorizontalAlignment.Center, "")
			.TFAddColumn("MinimumMarkup", "Minimum Markup", 100, HorizontalAlignment.Left, "Currency")
			.TFAddColumn("MaximumMarkup", "Maximum Markup", 100, HorizontalAlignment.Left, "Currency")
			.TFAddColumn("MinimumCharge", "Minimum Charge", 100, HorizontalAlignment.Left, "Currency")
			.TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Center, "")
			.TFAddColumn("CreatedDate", "Created Date", 80, HorizontalAlignment.Center, "TFDateTime")
		End With
	End Sub

	Private Sub InitializeForm()
		Try
			TFInitializeForm()
			SetupColumnHeaders()
		Catch e As System.Exception
			Throw e
		End Try
	End Sub

	''' <summary>
	''' Errors are shown here, not rethrown, so the RateProfileID setter still finishes and clears
	''' Modified if loading details fails.
	''' </summary>
	Private Sub PopulatePricing()
		Dim datOrigCustomerPricing As DataSet
		Try
			datOrigCustomerPricing = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles).GetRateProfileDetails(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileID)
			With Me.tflvwPricing
				SetupColumnHeaders()
				' The delete and edit handlers pass each item's Tag to the service as the pricing
				' ID.
				.SetDataTable(datOrigCustomerPricing.Tables("RateProfileCustomerPricing"), "RateProfileCustomerPricingID")
				If Me.tflvwPricing.Items.Count > 0 Then
					tflvwPricing.Items(0).Selected = True
					tflvwPricing.Items(0).EnsureVisible()
				End If
			End With
		Catch e As System.Exception
			ShowErrorMsg(e, False)
		Finally
			If Not datOrigCustomerPricing Is Nothing Then datOrigCustomerPricing.Dispose()
			UpdateUI()
		End Try
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)
			' Width example: client width 600 and frame left 8 give a frame 584 wide; the list
			' then takes that width minus the button panel, a 4 pixel gap and its own left offset,
			' and the panel sits 2 pixels to its right.
			If ResizeFormWidth >= Me.MinimumSize.Width Then
				Me.fraPricing.Width = Me.ClientSize.Width - (Me.fraPricing.Left * 2)
				Me.tflvwPricing.Width = Me.fraPricing.Width - Me.panPricing.Width - 4 - Me.tflvwPricing.Left
				Me.panPricing.Left = Me.tflvwPricing.Left + Me.tflvwPricing.Width + 2
				Me.lnkClose.Left = Me.fraPricing.Left + Me.fraPricing.Width - Me.lnkClose.Width
			End If
			If ResizeFormHeight >= Me.MinimumSize.Height Then
				' Leaves a 5 pixel gap between frame and close link and another 5 below the link;
				' layout errors are swallowed by the empty Catch.
				Me.fraPricing.Height = Me.ClientSize.Height - 5 - Me.lnkClose.Height - 5 - Me.fraPricing.Top
				Me.tflvwPricing.Height = Me.fraPricing.Height - 5 - Me.tflvwPricing.Top
				Me.lnkClose.Top = Me.fraPricing.Top + Me.fraPricing.Height + 5
			End If
		Catch : End Try
	End Sub

	Overrides Sub UpdateUI()
		Me.lnkAddCustomerPricing.Enabled = True
		' Edit and delete need exactly one selected row; add is always available.
		Me.lnkEditCustomerPricing.Enabled = (Me.tflvwPricing.SelectedItems.Count = 1)
		Me.lnkDeleteCustomerPricing.Enabled = (Me.tflvwPricing.SelectedItems.Count = 1)
		MyBase.UpdateUI()
	End Sub

	Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
		Me.Close()
	End Sub

	Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
		' Hands the change flag to the parent profile form, then clears it before the base closing
		' logic runs.
		If Not ReturnForm Is Nothing AndAlso TypeOf ReturnForm Is frmRateProfile Then CType(ReturnForm, frmRateProfile).CustomerPricingModified = Modified
		Modified = False
		MyBase.OnClosing(e)
	End Sub

	Private Sub lnkDeleteCustomerPricing_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteCustomerPricing.LinkClicked
		Try
			If Me.tflvwPricing.SelectedItems.Count <> 1 Then Exit Sub
			' Index saved before removal to choose the next selection: deleting index 2 of three
			' items leaves two, 2 exceeds the last index 1, so index 1 is selected; deleting index
			' 0 selects the row that moved into 0.
			Dim intSelectedIndex As Integer = Me.tflvwPricing.SelectedItems(0).Index
			If MsgBox("Are you sure you want to delete customer pricing for this carrier rate profile?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
			' The server delete comes before the local removal, so if the service throws the list
			' is unchanged and the error is shown.
			CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles).DeleteRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.tflvwPricing.SelectedItems(0).Tag, pobjUser.UserName)
			Me.tflvwPricing.SelectedItems(0).Remove()
			If Me.tflvwPricing.Items.Count > 0 Then
				If intSelectedIndex > Me.tflvwPricing.Items.Count - 1 Then
					Me.tflvwPricing.Items(Me.tflvwPricing.Items.Count - 1).Selected = True
				Else
					Me.tflvwPricing.Items(intSelectedIndex).Selected = True
				End If
			End If
			Modified = True
		Catch e1 As System.Exception
			ShowErrorMsg(e1, False)
		Finally
			UpdateUI()
		End Try
	End Sub

	''' <summary>
	''' Shared by both links; the sender decides between a new row and the selected one.
	''' </summary>
	Private Sub lnkAddEditCustomerPricing_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddCustomerPricing.LinkClicked, lnkEditCustomerPricing.LinkClicked
		Dim frmPricingEdit As frmRateProfileCustomerPricingEdit
		Dim objRateProfile As BridaLin.IRateProfiles
		Dim datCustomerPricing As DataSet
		Dim datCustomerPricingRow As DataRow
		Try

			objRateProfile = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

			If sender Is lnkAddCustomerPricing Then
				' Requests ID -1 and uses only the returned table's schema: NewRow is never added
				' to the table, and its ID is preset to 0 and its profile to the current one.
				datCustomerPricing = objRateProfile.GetRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, 0)
				datCustomerPricingRow = datCustomerPricing.Tables(0).NewRow
				datCustomerPricingRow("RateProfileCustomerPricingID") = 0
				datCustomerPricingRow("RateProfileID") = mintRateProfileID
			Else
				datCustomerPricing = objRateProfile.GetRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.tflvwPricing.SelectedItems(0).Tag, 0)
				If datCustomerPricing.Tables(0).Rows.Count = 0 Then Throw New System.Exception("Error retrieving customer pricing record from database.")
				datCustomerPricingRow = datCustomerPricing.Tables(0).Rows(0)
			End If

			frmPricingEdit = New frmRateProfileCustomerPricingEdit
			frmPricingEdit.ReturnForm = Me
			frmPricingEdit.SetRateProfileCustomerPricingDataRow(datCustomerPricingRow, mintAgentContactID)
			' The dialog edits the row in place; on OK its fields are sent to the service, whose
			' returned ID is reselected after the list reloads.
			If frmPricingEdit.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
				Dim intSelectedPricingID As Integer
				intSelectedPricingID = objRateProfile.SaveRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID _
				, datCustomerPricingRow("RateProfileCustomerPricingID") _
				, datCustomerPricingRow("RateProfileID") _
				, datCustomerPricingRow("PricingRateProfileID") _
				, datCustomerPricingRow("CustomerPricingMethodID") _
				, datCustomerPricingRow("CustomerPricingMethodFactor") _
				, datCustomerPricingRow("MinimumMarkup") _
				, datCustomerPricingRow("MaximumMarkup") _
				, datCustomerPricingRow("MinimumCharge") _
				, datCustomerPricingRow("MinimumShipmentCustomerPricingMethodID") _
				, datCustomerPricingRow("MinimumShipmentCustomerPricingMethodFactor") _
				, datCustomerPricingRow("MinimumShipmentFreightChargeLimit") _
				, pobjUser.UserName)
				PopulatePricing()
				Me.tflvwPricing.PickItem(intSelectedPricingID)
				Modified = True
			End If

		Catch e1 As System.Exception
			ShowErrorMsg(e1, False)
		Finally
			' Dialog and dataset are disposed whether the dialog was cancelled, saved or an error
			' occurred.
			If Not frmPricingEdit Is Nothing Then frmPricingEdit.Dispose()
			objRateProfile = Nothing
			If Not datCustomerPricing Is Nothing Then datCustomerPricing.Dispose()
			datCustomerPricingRow = Nothing
			UpdateUI()
		End Try
	End Sub

	Private Sub tflvwPricing_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPricing.KeyUp
		' The Delete key reuses the link handler only while the link is enabled, passing a
		' synthetic event built from the link's first Link.
		If e.KeyCode = Keys.Delete AndAlso Me.lnkDeleteCustomerPricing.Enabled Then Me.lnkDeleteCustomerPricing_LinkClicked(Me.lnkDeleteCustomerPricing, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkDeleteCustomerPricing.Links(0)))
	End Sub

	Private Sub tflvwPricing_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPricing.ItemActivate
		' Activating an item opens the edit dialog only when exactly one row is selected, the same
		' rule that enables the edit link.
		If Me.lnkEditCustomerPricing.Enabled Then Me.lnkAddEditCustomerPricing_LinkClicked(Me.lnkEditCustomerPricing, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(Me.lnkEditCustomerPricing.Links(0)))
	End Sub

End Class
