Option Compare Text
Imports BridaLin

''' <summary>
''' Edits the rates of one rate base. Only one rate is edited at a time: mobjDRRate is the row being
''' shown, and a RateBaseRateID of 0 marks a row that has not yet been saved.
''' </summary>
Public Class frmRateBaseRates
	Inherits frmTFBase

	''' <summary>
	''' Set only through the RateBaseID property, which also loads the rates.
	''' </summary>
	Private mintRateBaseID As Integer
	''' <summary>
	''' 0 means either no rate is selected or a new rate is pending. UpdateUI forces it to 0
	''' whenever nothing is selected and nothing is modified.
	''' </summary>
	Private mintRateBaseRateID As Integer
	Private mobjDSRates As DataSet
	Private mobjDRRate As DataRow
	Private mmnuAddReversePoint As MenuItem
	''' <summary>
	''' An empty value means this rate base has no break rates. The layout, the primary rate field
	''' and Save all branch on that.
	''' </summary>
	Private mstrRateBreakType As String

	Public Sub New()
		MyBase.New()

		InitializeComponent()

		'Add any initialization after the InitializeComponent() call.
		InitializeForm()
	End Sub

	''' <summary>
	''' Setting this loads the rate base and its rates. It must run after construction, because the
	''' lookup combos and list columns come from InitializeForm.
	''' </summary>
	Public Property RateBaseID() As Integer
		Get
			Return mintRateBaseID
		End Get

		Set(ByVal value As Integer)
			Dim tblRateBase As DataTable = Nothing
			Dim objRB As IRateBases

			Try
				'Get information on the rate base we'll be editing.  The name of the rate base
				'will be displayed on the title bar.
				mintRateBaseID = value
				objRB = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)
				tblRateBase = objRB.GetRateBase(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateBaseID).Tables(0)

				' Assumes the service returns at least one row for the rate base. An empty table
				' throws here and is reported, and the list stays unloaded.
				Me.Text = "Rate Base Rates - " & tblRateBase.Rows(0)("RateBaseDescription").ToString()

				mstrRateBreakType = tblRateBase.Rows(0)("RateBreakType").ToString()
				fraBreakRates.Text = "Break Rates (" & mstrRateBreakType & ")"
				' The break rate frame is hidden when there is no break type. OnResize then leaves
				' no room for it.
				fraBreakRates.Visible = (mstrRateBreakType <> "")

				'Get a list of rates in this rate base.
				mobjDSRates = objRB.GetRateBaseRates(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateBaseID)

				With tflvwRates
					'Populate listview.
					SetupColumnHeaders()
					' RateBaseRateID becomes each item's Tag. Rows.Find later relies on it being
					' the table's primary key.
					.SetDataTable(mobjDSRates.Tables(0), New String() {"RateBaseRateID"})

					'Pick the first item if we have any.
					If .Items.Count > 0 Then
						' Selecting the item raises SelectedIndexChanged, which loads the fields
						' through PickRate.
						.Items(0).Selected = True
					End If
				End With

			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				If tblRateBase IsNot Nothing Then tblRateBase.Dispose()
				objRB = Nothing
			End Try
		End Set
	End Property

	Public Sub NewRateBaseRate()
		'Prepare for adding a new rate.
		Dim intSelectedRBRID As Integer
		Dim drSelected As DataRow

		Try
			' Only one unsaved rate may exist, because every pending row shares the list key "0".
			If AddNew Then Exit Sub
			AddNew = True

			mobjDRRate = mobjDSRates.Tables(0).NewRow()

			If tflvwRates.SelectedItems.Count = 1 Then
				'The user selected a rate right before adding a new one.  Assume that the origin point
				'and country is going to remain the same so that only the rate and 
				'the destination point details are changed.
				intSelectedRBRID = CInt(tflvwRates.SelectedItems(0).Tag)
				drSelected = mobjDSRates.Tables(0).Rows.Find(intSelectedRBRID)
				If drSelected Is Nothing Then
					Throw New Exception("Could not find selected rate record in underlying data table.")
				End If

				' Copying ItemArray also copies the source RateBaseRateID. That is why the key is
				' reset to 0 after this branch.
				mobjDRRate.ItemArray = drSelected.ItemArray
				mobjDRRate("SortIndex") = 0			 'Don't copy the sort order.
			Else
				With mobjDRRate
					.Item("OriginPointCountry") = pobjUser.DefaultCountry
					.Item("DestinationPointCountry") = pobjUser.DefaultCountry
					' Items(0) needs the combos to have been filled by InitializeForm. An empty
					' lookup throws here.
					.Item("RateTypeID") = CType(cboRateType.Items(0), ComboItem).ID
					.Item("OriginPointTypeID") = CType(cboOriginPointType.Items(0), ComboItem).ID
					.Item("DestinationPointTypeID") = CType(cboDestinationPointType.Items(0), ComboItem).ID
				End With
			End If

			mobjDRRate("RateBaseID") = mintRateBaseID
			' 0 keeps the row apart from saved rates until SaveRateBaseRate returns the real ID.
			mobjDRRate("RateBaseRateID") = 0
			mobjDSRates.Tables(0).Rows.Add(mobjDRRate)

			' Adds a placeholder list item keyed "0" and selects it. SaveRateBaseRate and
			' CancelRateBaseRate both look for that key.
			tflvwRates.NewRow(New String() {"0"})
			tflvwRates.PickItem("0")

			Modify()
			' Lets the pending selection and enable changes be processed before focus moves to the
			' rate field.
			Application.DoEvents()

			'Set focus to the rate.
			tfdecRate.Focus()

		Catch ex As Exception
			If mobjDRRate Is Nothing OrElse mobjDRRate.RowState = DataRowState.Detached Then AddNew = False
			ShowErrorMsg(ex, False)
		Finally
			drSelected = Nothing
			UpdateUI()
		End Try
	End Sub

	Public Sub CancelRateBaseRate()
		Try
			' A key of 0 means the row was never saved, so it is dropped from both the table and
			' the list. Otherwise RejectChanges undoes values written by a save attempt that
			' failed before AcceptChanges.
			If mobjDRRate("RateBaseRateID") = 0 Then
				mobjDSRates.Tables(0).Rows.Remove(mobjDRRate)
				tflvwRates.RemoveRow("0")

				If tflvwRates.Items.Count > 0 Then
					' After discarding a new rate, the last item is selected.
					tflvwRates.Items(tflvwRates.Items.Count - 1).Selected = True
					tflvwRates.SelectedItems(0).EnsureVisible()
				End If
			Else
				mobjDRRate.RejectChanges()
				tflvwRates.UpdateRow(tflvwRates.SelectedItems(0).Tag)
			End If

			' Reloads the fields from the row, so edits made in the controls are discarded.
			PickRate()
			Modified = False
			AddNew = False

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
		End Try
	End Sub

	Public Sub SaveRateBaseRate()
		Dim objRB As IRateBases
		Dim blnAddNew As Boolean

		Try
			'Make sure we have all the necessary information.
			If Trim$(txtOriginPoint.Text) = "" Then Throw New Exception("Please specify the origin point.")
			' These checks run before the row is touched, so a missing value leaves the row
			' unchanged.
			If Trim$(tfcouOriginCountry.Value) = "" Then Throw New Exception("Please specify the origin country.")
			If Trim$(txtDestinationPoint.Text) = "" Then Throw New Exception("Please specify the destination point.")
			If Trim$(tfcouDestinationCountry.Value) = "" Then Throw New Exception("Please specify the destination country.")

			'Update the local data table.
			blnAddNew = (mintRateBaseRateID = 0)

			With mobjDRRate
				.Item("RateBaseRateID") = mintRateBaseRateID
				.Item("RateBaseID") = mintRateBaseID
				.Item("OriginPoint") = Trim$(txtOriginPoint.Text)
				.Item("OriginPointTypeID") = CType(cboOriginPointType.SelectedItem, ComboItem).ID
				.Item("OriginPointTypeDescription") = cboOriginPointType.Text
				.Item("OriginPointCountry") = Trim$(tfcouOriginCountry.Value)
				.Item("DestinationPoint") = Trim$(txtDestinationPoint.Text)
				.Item("DestinationPointTypeID") = CType(cboDestinationPointType.SelectedItem, ComboItem).ID
				.Item("DestinationPointTypeDescription") = cboDestinationPointType.Text
				.Item("DestinationPointCountry") = Trim$(tfcouDestinationCountry.Value)
				.Item("RateTypeID") = CType(cboRateType.SelectedItem, ComboItem).ID
				.Item("RateTypeDescription") = cboRateType.Text

				' Without break types the Rate field is the primary rate. With break types, Break
				' 1 is stored as the primary rate. The Rate field is disabled in that case (see
				' UpdateUI).
				If mstrRateBreakType = "" Then
					'There are no break rates for this rate base.  Use the combo rate as primary rate.
					.Item("Rate") = tfdecRate.Value
				Else
					'There are break rates for this rate base.  Use the first break rate as primary rate.
					.Item("Rate") = tfdecRate1.Value
				End If

				.Item("Rate1") = tfdecRate1.Value
				.Item("Rate2") = tfdecRate2.Value
				.Item("Rate3") = tfdecRate3.Value
				.Item("Rate4") = tfdecRate4.Value
				.Item("Rate5") = tfdecRate5.Value
				.Item("Rate6") = tfdecRate6.Value
				.Item("Rate7") = tfdecRate7.Value
				.Item("Rate8") = tfdecRate8.Value
				.Item("Rate9") = tfdecRate9.Value
				.Item("Rate10") = tfdecRate10.Value
				.Item("Rate11") = tfdecRate11.Value
				.Item("Rate12") = tfdecRate12.Value
				.Item("RateUnitRangeFrom") = tfdecRateUnitRangeFrom.Value
				.Item("RateUnitRangeTo") = tfdecRateUnitRangeTo.Value
				.Item("SortIndex") = tfdecSortIndex.Value
			End With

			'Save the rate to the database.
			objRB = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)
			' For a new rate an ID of 0 is sent and the service returns the assigned ID. Range
			' values are cast with CDec, so a DBNull range here throws.
			mintRateBaseRateID = objRB.SaveRateBaseRate(pRequestSettings, _
					pobjUser.CompanyID, pobjUser.SubscriberID, CInt(mobjDRRate("RateBaseRateID")), _
					CInt(mobjDRRate("RateBaseID")), CStr(mobjDRRate("OriginPoint")), _
					CInt(mobjDRRate("OriginPointTypeID")), CStr(mobjDRRate("OriginPointCountry")), _
					CStr(mobjDRRate("DestinationPoint")), CInt(mobjDRRate("DestinationPointTypeID")), _
					CStr(mobjDRRate("DestinationPointCountry")), CInt(mobjDRRate("RateTypeID")), _
					CDec(mobjDRRate("Rate")), CDec(mobjDRRate("RateUnitRangeFrom")), _
					CDec(mobjDRRate("RateUnitRangeTo")), CDec(mobjDRRate("Rate1")), CDec(mobjDRRate("Rate2")), _
					CDec(mobjDRRate("Rate3")), CDec(mobjDRRate("Rate4")), CDec(mobjDRRate("Rate5")), _
					CDec(mobjDRRate("Rate6")), CDec(mobjDRRate("Rate7")), CDec(mobjDRRate("Rate8")), _
					CDec(mobjDRRate("Rate9")), CDec(mobjDRRate("Rate10")), CDec(mobjDRRate("Rate11")), _
					CDec(mobjDRRate("Rate12")), _
					CInt(mobjDRRate("SortIndex")), pobjUser.UserName)
			' Written back before AcceptChanges so that the row's key matches the list item added
			' below.
			mobjDRRate("RateBaseRateID") = mintRateBaseRateID

			'Accept changes to data row.
			mobjDRRate.AcceptChanges()

			'Update the item row in the listview.
			Populating = True

			' Populating is set around these list changes so that selecting the new item does not
			' reload the fields through PickRate. The "0" placeholder is then replaced by an item
			' keyed with the real ID.
			If blnAddNew Then
				tflvwRates.RemoveRow("0")
				With tflvwRates.AddRow(mobjDRRate)
					.Selected = True
					.EnsureVisible()
				End With
			Else
				tflvwRates.UpdateRow(CStr(tflvwRates.SelectedItems(0).Tag), mobjDRRate)
			End If

			Populating = False
			AddNew = False
			Modified = False

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			objRB = Nothing
			UpdateUI()
		End Try
	End Sub

	Public Sub DeleteRateBaseRate()
		Dim objRB As IRateBases
		Dim intIndex As Integer

		Try
			' The Delete key ends up here as well, so the menu's enabled state also governs the
			' keyboard path.
			If Not pfrmMDIMain.IsApplicationFunctionEnabled("File.Delete") Then Exit Sub
			If MsgBox("Are you sure you want to delete this rate?", CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle), pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

			objRB = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases)
			objRB.DeleteRateBaseRate(pRequestSettings, pobjUser.CompanyID, _
					pobjUser.SubscriberID, CInt(mobjDRRate("RateBaseRateID")), pobjUser.UserName)

			mobjDSRates.Tables(0).Rows.Remove(mobjDRRate)
			' The position is read before removal so the item that moves into it can be selected.
			' Example: deleting index 4 of 5 items leaves 4 items, so index 3, the new last item,
			' is chosen.
			intIndex = tflvwRates.SelectedItems(0).Index
			tflvwRates.RemoveRow(CStr(tflvwRates.SelectedItems(0).Tag))

			'Pick next item.
			If tflvwRates.Items.Count > 0 Then
				If intIndex > tflvwRates.Items.Count - 1 Then
					tflvwRates.Items(tflvwRates.Items.Count - 1).Selected = True
				Else
					tflvwRates.Items(intIndex).Selected = True
				End If

				tflvwRates.SelectedItems(0).EnsureVisible()
			End If

			' With no items left, PickRate clears the fields and resets the current row.
			PickRate()

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			UpdateUI()
		End Try
	End Sub

	Private Sub InitializeForm()
		'Initialize various objects on this form.
		Dim objLookups As ILookups
		Dim objRow As DataRow
		Dim tblTemp As DataTable = Nothing

		Try
			TFInitializeForm()

			'Initialize numeric controls.
			tfdecRate.NumberOfDecimals = 2

			'Initialize data members.
			mintRateBaseRateID = 0

			'Set up columns in listview.
			SetupColumnHeaders()

			'Set up controls for entering a new rate.
			Populating = True

			'Get rate types.
			objLookups = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
			tblTemp = objLookups.GetRateTypes(pRequestSettings, pobjUser.DefaultSystemOfMeasurement).Tables(0)

			'Populate rate type combo.
			cboRateType.Items.Clear()
			For Each objRow In tblTemp.Rows
				cboRateType.Items.Add(New ComboItem(Nz(objRow("RateTypeDescription")), CInt(objRow("RateTypeID"))))
			Next
			' At least one rate type is required, because NewRateBaseRate reads Items(0).
			cboRateType.SelectedIndex = 0

			'Get rate point types.
			tblTemp = objLookups.GetPointTypes(pRequestSettings).Tables(0)

			'Populate point type combos.
			cboOriginPointType.Items.Clear()
			cboDestinationPointType.Items.Clear()
			For Each objRow In tblTemp.Rows
				' Both combos receive the same items in the same order, so an index or ID means
				' the same in either.
				cboOriginPointType.Items.Add(New ComboItem(CStr(objRow("PointTypeDescription")), CInt(objRow("PointTypeID"))))
				cboDestinationPointType.Items.Add(New ComboItem(CStr(objRow("PointTypeDescription")), CInt(objRow("PointTypeID"))))
			Next
			cboOriginPointType.SelectedIndex = 0
			cboDestinationPointType.SelectedIndex = 0

			'Add top-level menu items to the listview context menu.
			mmnuAddReversePoint = tflvwRates.ContextMenu.MenuItems.Add("Add Reverse Point", AddressOf AddReversePoint)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If tblTemp IsNot Nothing Then tblTemp.Dispose()
			objRow = Nothing
			objLookups = Nothing
			' Filling the combos would otherwise count as user edits.
			Populating = False
			Modified = False
			UpdateUI()
		End Try
	End Sub

	Private Sub AddReversePoint(ByVal sender As Object, ByVal e As EventArgs)
		'Prepare for adding a new pricing reverse point.
		Dim intSelectedRBRID As Integer
		Dim drSelected As DataRow

		Try
			If AddNew Then Exit Sub
			' Reversing needs exactly one saved or pending source row.
			If tflvwRates.SelectedItems.Count <> 1 Then Throw New Exception("No item selected.")
			AddNew = True

			mobjDRRate = mobjDSRates.Tables(0).NewRow()

			'Find the selected rate.
			intSelectedRBRID = CInt(tflvwRates.SelectedItems(0).Tag)
			drSelected = mobjDSRates.Tables(0).Rows.Find(intSelectedRBRID)
			If drSelected Is Nothing Then Throw New Exception("Could not find selected rate record in underlying data table.")

			With drSelected
				'Save the origin point and country into variables.
				Dim strOriginPoint As String = .Item("OriginPoint").ToString()
				Dim intOriginPointTypeID As Integer = CInt(.Item("OriginPointTypeID"))
				Dim strOriginPointCountry As String = .Item("OriginPointCountry").ToString()

				'Save the destination point and country into variables.
				Dim strDestinationPoint As String = .Item("DestinationPoint").ToString()
				Dim intDestinationPointTypeID As Integer = CInt(.Item("DestinationPointTypeID"))
				Dim strDestinationPointCountry As String = .Item("DestinationPointCountry").ToString()

				'Copy the selected item to the new row.
				mobjDRRate.ItemArray = drSelected.ItemArray

				'Now switch origin and destination.
				With mobjDRRate
					.Item("OriginPoint") = strDestinationPoint
					.Item("OriginPointTypeID") = intDestinationPointTypeID
					.Item("OriginPointCountry") = strDestinationPointCountry
					.Item("DestinationPoint") = strOriginPoint
					.Item("DestinationPointTypeID") = intOriginPointTypeID
					.Item("DestinationPointCountry") = strOriginPointCountry
					' Like a plain copy, the reversed lane does not inherit the sort order.
					.Item("SortIndex") = 0
				End With

			End With

			mobjDRRate("RateBaseID") = mintRateBaseID
			mobjDRRate("RateBaseRateID") = 0
			mobjDSRates.Tables(0).Rows.Add(mobjDRRate)

			tflvwRates.NewRow(New String() {"0"})
			tflvwRates.PickItem("0")

			Modify()
			Application.DoEvents()

			'Set focus to the rate.
			tfdecRate.Focus()

		Catch ex As Exception
			If mobjDRRate Is Nothing OrElse mobjDRRate.RowState = DataRowState.Detached Then AddNew = False
			ShowErrorMsg(ex, False)
		Finally
			drSelected = Nothing
			UpdateUI()
		End Try
	End Sub

	Private Sub SetupColumnHeaders()
		With tflvwRates
			.TFClear()
			.TFAddColumn("SortIndex", "Sort", 30, HorizontalAlignment.Left, "")
			.TFAddColumn("OriginPoint", "Origin", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("OriginPointTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("DestinationPoint", "Destination", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("DestinationPointTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("RateTypeDescription", "Rate Type", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("Rate", "Rate", 80, HorizontalAlignment.Left, "Currency")
			.TFAddColumn("RateUnitRangeFrom", "Range Min", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("RateUnitRangeTo", "Range Max", 80, HorizontalAlignment.Left, "")
		End With

		' Re-runs the layout, since the list and panel positions depend on mstrRateBreakType.
		OnResize(New EventArgs())
	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If ResizeFormWidth >= MinimumSize.Width Then
				'Adjust the width of the frames to the new dimensions.
				tflvwRates.Width = ClientSize.Width - (tflvwRates.Left * 2)
				fraPoints.Width = tflvwRates.Width
				fraBreakRates.Width = tflvwRates.Width
			End If

			' Example: with ClientSize.Height 367, list Top 8, panRate 29 and fraPoints 67, the
			' list gets 367-8-67-5-29-8-8 = 242. With the 64-high break frame shown it gets
			' 242-64-5 = 173.
			If ResizeFormHeight >= MinimumSize.Height Then
				'Adjust the height of the controls on the form to the new dimensions.
				If mstrRateBreakType = "" Then
					'There are no break rates for this rate base.  Show only the combo rate in the panel.
					tflvwRates.Height = ClientSize.Height - 8 - fraPoints.Height - 5 - panRate.Height - 8 - tflvwRates.Top
				Else
					'There are break rates for this rate base.  Show this amount in the panel as well.
					tflvwRates.Height = ClientSize.Height - 8 - fraBreakRates.Height - 5 - fraPoints.Height - 5 - panRate.Height - 8 - tflvwRates.Top
				End If

				' The controls are stacked under the list with gaps of 8, 5 and 5.
				panRate.Top = tflvwRates.Top + tflvwRates.Height + 8
				fraPoints.Top = panRate.Top + panRate.Height + 5
				fraBreakRates.Top = fraPoints.Top + fraPoints.Height + 5
			End If

		Catch ex As Exception
		End Try
	End Sub

	Public Overrides Sub UpdateUI()
		Dim blnNoItemSelected As Boolean

		Try
			' The list is locked while editing, so the current row cannot change under unsaved
			' edits.
			tflvwRates.Enabled = Not Modified
			blnNoItemSelected = (Not Modified And tflvwRates.SelectedItems.Count <> 1)
			If blnNoItemSelected Then mintRateBaseRateID = 0

			'Enable/disable menu items in MDI main.
			With pfrmMDIMain
				.SetApplicationFunction("File.New", Not Modified)
				.SetApplicationFunction("File.Open", False)
				.SetApplicationFunction("File.Save", Modified And Not IsReadOnly And Not blnNoItemSelected)
				.SetApplicationFunction("File.Print", False)
				.SetApplicationFunction("File.Undo", Modified)
				' Only saved rates (ID not 0) can be deleted.
				.SetApplicationFunction("File.Delete", mintRateBaseRateID <> 0 And Not IsReadOnly)
			End With

			cboRateType.Enabled = Not blnNoItemSelected
			' The primary rate is editable only when the rate base has no break rates. Otherwise
			' Save takes Break 1 as the primary rate.
			tfdecRate.Enabled = (Not blnNoItemSelected And mstrRateBreakType = "")	'The primary rate is only used if there are no break rates for this rate base.
			tfdecRate1.Enabled = Not blnNoItemSelected
			tfdecRate2.Enabled = Not blnNoItemSelected
			tfdecRate3.Enabled = Not blnNoItemSelected
			tfdecRate4.Enabled = Not blnNoItemSelected
			tfdecRate5.Enabled = Not blnNoItemSelected
			tfdecRate6.Enabled = Not blnNoItemSelected
			tfdecRate7.Enabled = Not blnNoItemSelected
			tfdecRate8.Enabled = Not blnNoItemSelected
			tfdecRate9.Enabled = Not blnNoItemSelected
			tfdecRate10.Enabled = Not blnNoItemSelected
			tfdecRate11.Enabled = Not blnNoItemSelected
			tfdecRate12.Enabled = Not blnNoItemSelected

			' The range fields are only disabled here. Enabling them is left to
			' cboRateType_SelectedIndexChanged, which depends on the rate type.
			If blnNoItemSelected Then
				tfdecRateUnitRangeFrom.Enabled = False
				tfdecRateUnitRangeTo.Enabled = False
			End If

			' The menu item is created at the end of InitializeForm. It stays Nothing if that
			' failed, or during the UpdateUI call made before it exists.
			If Not (mmnuAddReversePoint Is Nothing) Then
				mmnuAddReversePoint.Visible = (tflvwRates.SelectedItems.Count = 1)
			End If

			SetControlsEnabled(fraPoints, Not blnNoItemSelected)
			MyBase.UpdateUI()
		Catch ex As Exception
			ShowErrorMsg(ex, False)
		End Try
	End Sub

	Private Sub tflvwRates_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tflvwRates.SelectedIndexChanged
		' Ignored while the list is being filled or updated in code.
		If Not Populating Then PickRate()
	End Sub

	Private Sub PickRate()
		'Pick rate and show current rate information.
		Dim blnFound As Boolean
		Dim i As Integer

		Try
			' Without a single selection, the fields are cleared and there is no current row.
			If tflvwRates.SelectedItems.Count <> 1 Then
				ClearFields(fraPoints)
				ClearFields(panRate)
				mobjDRRate = Nothing
				mintRateBaseRateID = 0
				Exit Sub
			End If

			'Get reference to data row for selected rate.
			mintRateBaseRateID = CInt(tflvwRates.SelectedItems(0).Tag)
			mobjDRRate = mobjDSRates.Tables(0).Rows.Find(mintRateBaseRateID)
			If mobjDRRate Is Nothing Then Throw New Exception("Rate record not found in underlying table.")

			Populating = True

			With mobjDRRate
				tfdecRate.Value = CDec(Nz(.Item("Rate"), 0))
				tfdecRate1.Value = CDec(Nz(.Item("Rate1"), 0))
				tfdecRate2.Value = CDec(Nz(.Item("Rate2"), 0))
				tfdecRate3.Value = CDec(Nz(.Item("Rate3"), 0))
				tfdecRate4.Value = CDec(Nz(.Item("Rate4"), 0))
				tfdecRate5.Value = CDec(Nz(.Item("Rate5"), 0))
				tfdecRate6.Value = CDec(Nz(.Item("Rate6"), 0))
				tfdecRate7.Value = CDec(Nz(.Item("Rate7"), 0))
				tfdecRate8.Value = CDec(Nz(.Item("Rate8"), 0))
				tfdecRate9.Value = CDec(Nz(.Item("Rate9"), 0))
				tfdecRate10.Value = CDec(Nz(.Item("Rate10"), 0))
				tfdecRate11.Value = CDec(Nz(.Item("Rate11"), 0))
				tfdecRate12.Value = CDec(Nz(.Item("Rate12"), 0))

				'Get the rate type and select that item in the combo.
				With cboRateType
					blnFound = False
					For i = 0 To .Items.Count - 1
						' A null type ID is compared as 0. If no item has ID 0, the first item is
						' used.
						If CType(.Items(i), ComboItem).ID = Nz(mobjDRRate.Item("RateTypeID"), 0) Then
							.SelectedIndex = i
							blnFound = True
							Exit For
						End If
					Next

					If Not blnFound Then
						.SelectedIndex = 0	'Select the first item if we didn't find a match.
					End If
				End With

				' A null range is shown as blank rather than 0.
				If IsDBNull(.Item("RateUnitRangeFrom")) Then
					tfdecRateUnitRangeFrom.Text = ""
				Else
					tfdecRateUnitRangeFrom.Value = CDec(mobjDRRate.Item("RateUnitRangeFrom"))
				End If

				If IsDBNull(.Item("RateUnitRangeTo")) Then
					tfdecRateUnitRangeTo.Text = ""
				Else
					tfdecRateUnitRangeTo.Value = CDec(mobjDRRate.Item("RateUnitRangeTo"))
				End If

				'Origin point.
				txtOriginPoint.Text = Nz(.Item("OriginPoint"))

				'Get origin point type and select that item in the combo.
				With cboOriginPointType
					blnFound = False
					For i = 0 To .Items.Count - 1
						If CType(.Items(i), ComboItem).ID = Nz(mobjDRRate.Item("OriginPointTypeID"), 0) Then
							.SelectedIndex = i
							blnFound = True
							Exit For
						End If
					Next

					If Not blnFound Then
						.SelectedIndex = 0	'Select the first item if we didn't find a match.
					End If
				End With

				tfcouOriginCountry.Value = Nz(.Item("OriginPointCountry"))

				'Destination point.
				txtDestinationPoint.Text = Nz(.Item("DestinationPoint"))

				'Get destination point type and select that item in the combo.
				With cboDestinationPointType
					blnFound = False
					For i = 0 To .Items.Count - 1
						If CType(.Items(i), ComboItem).ID = Nz(mobjDRRate.Item("DestinationPointTypeID"), 0) Then
							.SelectedIndex = i
							blnFound = True
							Exit For
						End If
					Next

					If Not blnFound Then
						.SelectedIndex = 0	'Select the first item if we didn't find a match.
					End If
				End With

				tfcouDestinationCountry.Value = Nz(.Item("DestinationPointCountry"))

				tfdecSortIndex.Value = CDec(Nz(.Item("SortIndex"), 0))
			End With

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			Populating = False
			' Loading values into the controls must not count as an edit.
			Modified = False
			UpdateUI()
		End Try
	End Sub

	Private Sub tflvwRates_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwRates.KeyUp
		'Handle keyboard shortcuts.
		If e.KeyCode = Keys.Delete Then
			'Delete key.
			If tflvwRates.SelectedItems.Count = 1 Then DeleteRateBaseRate()
		End If
	End Sub

	Private Sub cboRateType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboRateType.SelectedIndexChanged
		Dim blnEnabled As Boolean = True

		' With no rate type, the range fields are disabled and cleared.
		If cboRateType.Text = "" Then
			blnEnabled = False
		Else
			' Option Compare Text makes these matches case-insensitive. Any description not listed
			' disables the range.
			Select Case CType(cboRateType.SelectedItem, ComboItem).Value
				Case "Per Pound"
					lblRateUnitRangeDescription.Text = "Weight range restriction:"
					lblRateUnitRangeUnits.Text = "lbs"
				Case "Per Kilo"
					lblRateUnitRangeDescription.Text = "Weight range restriction:"
					lblRateUnitRangeUnits.Text = "kilos"
				Case "Per CWT"
					lblRateUnitRangeDescription.Text = "Weight range restriction:"
					lblRateUnitRangeUnits.Text = "cwt"
				Case "Per Pound (Dim)"
					lblRateUnitRangeDescription.Text = "Dim weight range restriction:"
					lblRateUnitRangeUnits.Text = "lbs"
				Case "Per CWT (Dim)"
					lblRateUnitRangeDescription.Text = "Dim weight range restriction:"
					lblRateUnitRangeUnits.Text = "cwt"
				Case "Per Kilo (Dim)"
					lblRateUnitRangeDescription.Text = "Dim weight range restriction:"
					lblRateUnitRangeUnits.Text = "kilos"
				Case "Per Mile"
					lblRateUnitRangeDescription.Text = "Mileage range restriction:"
					lblRateUnitRangeUnits.Text = "miles"
				Case "Per Km"
					lblRateUnitRangeDescription.Text = "Kilometer range restriction:"
					lblRateUnitRangeUnits.Text = "Km"
				Case "Per Piece"
					lblRateUnitRangeDescription.Text = "Piece range restriction:"
					lblRateUnitRangeUnits.Text = "pieces"
				Case "Per Pallet"
					lblRateUnitRangeDescription.Text = "Pallet range restriction:"
					lblRateUnitRangeUnits.Text = "pallets"
				Case Else
					'No valid selection.  Disable fields.
					blnEnabled = False
			End Select
		End If

		tfdecRateUnitRangeFrom.Enabled = blnEnabled
		tfdecRateUnitRangeTo.Enabled = blnEnabled

		If Not blnEnabled Then
			lblRateUnitRangeDescription.Text = "Range restriction:"
			lblRateUnitRangeUnits.Text = "units"
			tfdecRateUnitRangeFrom.Text = ""
			tfdecRateUnitRangeTo.Text = ""
		End If

		' Re-runs the layout after the range labels change.
		OnResize(e)
	End Sub

End Class
