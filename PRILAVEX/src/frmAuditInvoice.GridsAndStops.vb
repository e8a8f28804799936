Option Compare Text

Imports Microsoft.VisualBasic.PowerPacks
Imports System.Data.SqlClient


Partial Public Class frmAuditInvoice
	Inherits frmTFBase

#Region " Methods and Event Routines "

	Private Sub UpdateTotals()
		' updates the totals for the audit
		' at the bottom of the form
		Dim datChargeRow As DataRow
		Dim decPayRebates, decCarrierRebates As Decimal
		decPayRebates = 0
		decCarrierRebates = 0

		Try
			For Each datChargeRow In mobjDRAudit.GetChildRows("AuditsToAuditCharges")
				' Option Compare Text makes this match case-insensitive, so "rebate" and "REBATE"
				' are also summed.
				If datChargeRow("ChargeType") = "Rebate" Then
					decPayRebates += Nz(datChargeRow("PayChargeAmount"), 0)
					decCarrierRebates += Nz(datChargeRow("CarrierChargeAmount"), 0)
				End If
			Next


			' === payee =================================================
			With mobjDRAudit
				' A zero gross amount shows 0% for both rates instead of dividing by zero. For
				' example, a discount of -150 on a gross of 1000 gives Abs(-150)/1000, shown as
				' 15.00%.
				If Nz(.Item("PayGrossAmount"), 0) = 0 Then
					lblPayDiscount.Text = Format(0, "Percent")
					lblPayRebate.Text = Format(0, "Percent")
				Else
					lblPayDiscount.Text = _
					 Format(Math.Abs(Nz(.Item("PayDiscountAmount"), 0)) / _
							Nz(.Item("PayGrossAmount"), 0), "Percent")

					' The rebate percentage comes from the summed Rebate charge rows, while the
					' net amount below uses the PayRebateAmount column of the audit row.
					lblPayRebate.Text = Format(Math.Abs(decPayRebates) / Nz(.Item("PayGrossAmount"), 0), "Percent")
				End If
				lblPayAmount.Text = Format(Nz(.Item("PayAmount"), 0), "Currency")
				lblPayAmountMinusRebate.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("PayRebateAmount"), 0), "Currency")

				' === carrier ===============================================
				If Nz(.Item("CarrierGrossAmount"), 0) = 0 Then
					lblCarrierDiscount.Text = Format(0, "Percent")
					lblCarrierRebate.Text = Format(0, "Percent")
				Else
					lblCarrierDiscount.Text = _
					 Format(Math.Abs(Nz(.Item("CarrierDiscountAmount"), 0)) / _
							Nz(.Item("CarrierGrossAmount"), 0), "Percent")
					lblCarrierRebate.Text = Format(Math.Abs(decCarrierRebates) / Nz(.Item("CarrierGrossAmount"), 0), "Percent")
				End If
				lblCarrierAmount.Text = Format(Nz(.Item("CarrierAmount"), 0), "Currency")
				lblCarrierAmountMinusRebate.Text = Format(Nz(.Item("CarrierAmount"), 0) - Nz(.Item("CarrierRebateAmount"), 0), "Currency")

				' === comparisons =========================================
				lblDifferenceFromContract.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("ContractAmount"), 0), "Currency")
				lblDifferenceFromCarrier.Text = Format(Nz(.Item("PayAmount"), 0) - Nz(.Item("CarrierAmount"), 0), "Currency")
				lblBenchmarkSavings.Text = Format(Nz(.Item("BenchmarkAmount"), 0) - Nz(.Item("PayAmount"), 0), "Currency")

				' === customer amount =====================================
				lblCustomerAmount.Text = "Cust. Charges: " & FormatCurrency(Nz(.Item("CustomerAmount"), 0))

			End With


			lblTotalActualWeight.Text = FormatNumber(Nz(mobjDRInvoice.Item("TotalActualWeight"), 0), 1)
			lblTotalCube.Text = FormatNumber(Nz(mobjDRInvoice.Item("TotalCube"), 0), 1)
			lblLoadInvoiceAmount.Text = Format(Nz(mobjDRInvoice("LoadInvoiceAmount"), 0), "Currency")

			' This compares the formatted currency strings, so amounts that differ by less than a
			' cent round to the same text and the warning stays hidden.
			lblLoadInvoiceAmount.Visible = (lblLoadInvoiceAmount.Text <> lblCarrierAmount.Text)
			lblLoadInvoiceAmountWarning.Visible = (lblLoadInvoiceAmount.Text <> lblCarrierAmount.Text)

			OnResize(New EventArgs)

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			datChargeRow = Nothing
		End Try
	End Sub

	Private Sub InitializeForm()
		Dim dat As DataTable
		Dim datRow As DataRow
		Dim objLookups As BridaLin.ILookups

		' this routine handles filling
		' any fields that will not be filled
		' again when defaults are filled

		Try
			' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			' initialize the super classes
			' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			MyBase.TFInitializeForm()

			' While Populating is True, GridMemberUpdated skips resyncing totals and marking the
			' form modified.
			Populating = True

			lnkGetBillToContact.TabStop = False
			lnkGetAgentContact.TabStop = False
			lnkAdditionalReferenceInfo.TabStop = False
			lnkBillableDistance.TabStop = False
			mbActivated = False

			With cboMethodOfPayment
				.Items.Clear()
				.Items.Add("PPD")
				.Items.Add("COL")
				.Items.Add("3P")
			End With

			With cboDirectOrIndirect
				.Items.Clear()
				' The empty first entry lets the field be left unselected.
				.Items.Add("")
				.Items.Add("Direct")
				.Items.Add("Indirect")
			End With

			'Populate PaymentStatus Combo
			objLookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
			dat = objLookups.GetPaymentStatuses(pRequestSettings).Tables(0)
			With cboPaymentStatus
				.Items.Clear()
				For Each datRow In dat.Rows
					.Items.Add(New ComboItem(datRow.Item("PaymentStatus"), datRow.Item("PaymentStatusID")))
				Next
			End With

			'Populate PaymentStatusReason Combo
			dat = objLookups.GetPaymentStatusReasons(pRequestSettings).Tables(0)
			With cboPaymentStatusReason
				.Items.Clear()
				' The blank entry carries ID 0 to mean no reason. The payment status combo has no
				' such entry.
				.Items.Add(New ComboItem("", 0))
				For Each datRow In dat.Rows
					.Items.Add(New ComboItem(datRow.Item("PaymentStatusReason"), datRow.Item("PaymentStatusReasonID")))
				Next
			End With

			'Populate ServiceMode Combo
			dat = objLookups.GetServiceModes(pRequestSettings).Tables(0)
			With cboServiceMode
				.Items.Clear()
				.Items.Add(New ComboItem("", 0))
				For Each datRow In dat.Rows
					.Items.Add(New ComboItem(datRow.Item("ServiceModeDescription"), datRow.Item("ServiceModeID")))
				Next
			End With

			' the item panel is special, it uses a custom grid panel
			panInvoiceItems.GridMemberType = "InvoiceItem"
			panInvoiceItems.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly
			panInvoiceCodes.GridMemberType = "InvoiceCode"
			panInvoiceCodes.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If dat Is Nothing = False Then
				dat.Dispose()
			End If
			dat = Nothing
			datRow = Nothing
			objLookups = Nothing

			' This is reset in Finally so a failed lookup does not leave the grid handlers muted.
			Populating = False
			UpdateUI()
		End Try

	End Sub

	Private Sub GridPanel_GridMemberDeleting(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panInvoiceItems.GridMemberDeleting, panInvoiceCodes.GridMemberDeleting
		Try

			Dim strType, strTable As String
			Dim lngChildScreenID, lngChildID As Integer

			' This routine handles the event that a child row
			' of any type is about to be deleted.
			If TypeOf member Is ctlTFInvoiceCode Then
				strType = "code"
				strTable = "LoadInvoiceCodes"
				' The database ID is 0 for rows added since the last save. The screen ID is the
				' key that Rows.Find looks up, so the table must have it as its primary key.
				lngChildID = member.MemberDataRow("LoadInvoiceCodeID")
				lngChildScreenID = member.MemberDataRow("LoadInvoiceCodeScreenID")
			ElseIf TypeOf member Is ctlTFInvoiceItem Then
				strType = "item"
				strTable = "LoadOrderItems"
				lngChildID = member.MemberDataRow("LoadOrderItemID")
				lngChildScreenID = member.MemberDataRow("LoadOrderItemScreenID")
			Else
				Throw New Exception("Unrecognized row type.")
			End If


			' confirm deletion with user
			If MsgBox("Are you sure you want to delete this " & strType & "?", _
					 MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
				' Exit Sub inside Try still runs Finally, so totals and UI refresh even when the
				' user cancels.
				Exit Sub
			End If

			' find the member in the dataset
			Dim datChildRow As DataRow = mobjLoad.LoadDataSet.Tables(strTable).Rows.Find(lngChildScreenID)

			If datChildRow Is Nothing = True Then
				Throw New Exception("Could not find deleted row in underlying data table.")
			Else
				' set a flag to delete the record when updating
				' the order. If this is a record that was added
				' to the order without saving, then do not flag it
				' for deletion b/c it does not exist.
				datChildRow.Delete()

				' AcceptChanges below removes the deleted row outright, so this list is the only
				' record of the delete for saved rows.
				If lngChildID <> 0 Then
					mobjLoad.AddDeletedRecord(strTable, lngChildID)
				End If

			End If

			' make sure the dataset is in sync
			mobjLoad.LoadDataSet.AcceptChanges()
			' Totals are resynced after the row is gone, so the deleted item no longer counts.
			mobjLoad.SyncLoadTotals(True)

			' remove the member from the grid panel
			If sender.RemoveMember(member) = False Then ' this will also dispose of the member
				' error removing member. may be out of rows.
				Throw New Exception("An error occurred updating the grid from which the row was deleted.")
			End If

			' The form is now modified
			Modify()

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' This runs on success, cancel and error alike, keeping the labels in step with
			' whatever the data now holds.
			UpdateTotals()
			UpdateUI()
		End Try

	End Sub

	Private Sub GridPanel_GridMemberAdding(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember, ByRef row As System.Data.DataRow) Handles panInvoiceItems.GridMemberAdding, panInvoiceCodes.GridMemberAdding

		If TypeOf member Is ctlTFInvoiceItem Then

			' A zero ID marks the row as unsaved; the delete handler relies on this. New items are
			' always tied to the first order row.
			row("LoadOrderItemID") = 0
			row("LoadOrderScreenID") = CInt(mobjDROrders(0)("LoadOrderScreenID"))
			row("LoadOrderID") = CInt(mobjDROrders(0)("LoadOrderID"))

		ElseIf TypeOf member Is ctlTFInvoiceCode Then
			row("LoadInvoiceCodeID") = 0
			row("LoadInvoiceScreenID") = CInt(mobjDRInvoice("LoadInvoiceScreenID"))
			row("LoadInvoiceID") = CInt(mobjDRInvoice("LoadInvoiceID"))
			' Codes added by hand are never required; required codes come from the audit profile.
			row("IsRequired") = False
		Else
			Throw New Exception("Unrecognized row type.")
		End If

	End Sub

	Private Sub GridPanel_GridMemberUpdated(ByVal sender As ctlTFGridPanel, ByVal member As ctlTFGridMember) Handles panInvoiceItems.GridMemberUpdated, panInvoiceCodes.GridMemberUpdated
		If Populating = False Then
			' Only item changes can alter weights and amounts, so code edits just mark the form
			' modified.
			If sender Is panInvoiceItems Then
				If mobjLoad.SyncLoadTotals(True) = True Then
					UpdateTotals()
				End If
			End If
			Modify()
		End If
	End Sub

	Private Sub EditStopAddress(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEditOrigin.LinkClicked, lnkEditDest.LinkClicked
		Dim frm As frmLoadStop
		Dim drStop As DataRow
		Dim txtControl As ctlTFTextBox
		Dim objSystemUtilities As BridaLin.ISystemUtilities

		Try
			frm = New frmLoadStop
			frm.ReturnForm = Me

			'Figure out which one to open
			If sender.name = "lnkEditOrigin" Then
				drStop = mobjDRPickup
				txtControl = txtOrigin
				' Adjustments open the stop form read-only whatever the stop's own flag is.
				frm.IsReadOnly = (mbPickupIsReadOnly Or mbIsAdjustment)
			Else
				drStop = mobjDRDropoff
				txtControl = txtDestination
				frm.IsReadOnly = (mbDropoffIsReadOnly Or mbIsAdjustment)
			End If
			frm.SetStopDataRow(drStop, mobjLoad.LoadDataSet)

			If frm.IsReadOnly = False Then frm.Modify()

			' The address text is rebuilt from the same row passed to the stop form, read after
			' the dialog closes, and only on OK.
			If frm.ShowDialog(pfrmMDIMain) = DialogResult.OK Then
				'Get the resulting address
				objSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
				txtControl.Text = objSystemUtilities.GetFormattedAddress(pRequestSettings, _
				  Trim(Nz(drStop("StopName"))), "", Trim(Nz(drStop("StopStreet"))), Trim(Nz(drStop("StopCity"))), _
				  Trim(Nz(drStop("StopState"))), Trim(Nz(drStop("StopZip"))), Trim(Nz(drStop("StopCountry"))), True)
			End If

			SetItemPanelProperties()

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			' Forms shown with ShowDialog are not disposed on close, so this is done here.
			If frm Is Nothing = False Then frm.Dispose()
			objSystemUtilities = Nothing

			UpdateUI()
		End Try

	End Sub

	Private Sub StopAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigin.Enter, txtDestination.Enter
		' Entering an empty address box opens the stop form at once, but not when the screen is
		' read-only.
		If IsReadOnly = True Then Exit Sub
		If sender.text = "" Then
			'Then open the stop form
			If sender.name = "txtOrigin" Then
				' A click event is built from the first link so the same handler can serve
				' keyboard and focus entry.
				If lnkEditOrigin.Enabled = True Then EditStopAddress(lnkEditOrigin, New LinkLabelLinkClickedEventArgs(lnkEditOrigin.Links(0)))
			ElseIf sender.name = "txtDestination" Then
				If lnkEditDest.Enabled = True Then EditStopAddress(lnkEditDest, New LinkLabelLinkClickedEventArgs(lnkEditDest.Links(0)))
			End If
		End If
	End Sub

	Private Sub StopAddress_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrigin.KeyUp, txtDestination.KeyUp
		Select Case e.KeyCode
			Case Keys.F2
				'Then open the stop form
				If sender.name = "txtOrigin" Then
					If lnkEditOrigin.Enabled = True Then EditStopAddress(lnkEditOrigin, New LinkLabelLinkClickedEventArgs(lnkEditOrigin.Links(0)))
				ElseIf sender.name = "txtDestination" Then
					If lnkEditDest.Enabled = True Then EditStopAddress(lnkEditDest, New LinkLabelLinkClickedEventArgs(lnkEditDest.Links(0)))
				End If
		End Select
	End Sub

	Private Sub StopAddress_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrigin.DoubleClick, txtDestination.DoubleClick
		If sender.name = "txtOrigin" Then
			If lnkEditOrigin.Enabled = True Then EditStopAddress(lnkEditOrigin, New LinkLabelLinkClickedEventArgs(lnkEditOrigin.Links(0)))
		ElseIf sender.name = "txtDestination" Then
			If lnkEditDest.Enabled = True Then EditStopAddress(lnkEditDest, New LinkLabelLinkClickedEventArgs(lnkEditDest.Links(0)))
		End If
	End Sub

	''' <summary>
	''' This returns no value; it is called for its effects on the audit row, the invoice codes and
	''' the billing method.
	''' </summary>
	Private Function GetAuditProfile()
		Dim objAudits As BridaLin.IAudits
		Dim dst As DataSet
		Dim tbl As DataTable
		Dim drInvoiceCode As DataRow
		Dim drLoadInvoiceCodes As DataRow
		Dim drNewLoadInvoiceCodes As DataRow

		Try
			Cursor.Current = Cursors.WaitCursor


			'AFTER taking out any customer profile data, if we DO NOT HAVE
			' the bill to customer selected or agent selected or produced date
			' selected then exit. We can only look at the audit profile if we have them.
			If Nz(mobjDRInvoice("BillToContactID"), 0) = 0 Or
				Nz(mobjDRInvoice("AgentContactID"), 0) = 0 Or
				Nz(datPRODate.IntValue, 0) = 0 Then
				' With no billing method, the Finally block hides the customer amount. Exit
				' Function still runs Finally.
				mstrAuditProfileBillingMethod = ""
				Exit Function
			End If

			' these initial DB hits are legacy from the original development
			' of the audit screen
			objAudits = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IAudits,BridaLin"))
			dst = objAudits.GetAuditProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRInvoice.Item("BillToContactID"), mobjDRInvoice.Item("AgentContactID"), datPRODate.IntValue)


			' =======================================================
			' get the audit profile data. there should only be one.
			' =======================================================
			tbl = dst.Tables("AuditProfiles")
			' Only the first profile row is used if more are returned.
			If tbl.Rows.Count > 0 Then
				mobjDRAudit("AuditProfileID") = tbl.Rows(0).Item("AuditProfileID")
				' set the billing method
				mstrAuditProfileBillingMethod = tbl.Rows(0).Item("BillingMethod").ToString
			End If
			tbl = Nothing


			' =======================================================
			' get the benchmark profile
			' =======================================================
			tbl = dst.Tables("AuditBenchmarks")
			If tbl.Rows.Count > 0 Then
				mobjDRAudit.Item("BenchmarkRateProfileID") = tbl.Rows(0).Item("BenchmarkRateProfileID")
			End If
			tbl = Nothing

			' =======================================================
			' get the audit rate codes
			' =======================================================
			tbl = dst.Tables("AuditInvoiceCodes")
			With tbl
				For Each drInvoiceCode In .Rows

					' True assigned to an Integer stores -1, and Not on an Integer is bitwise. So
					' Not 0 is -1 (true, the code was not found) and Not -1 is 0 (false).
					Dim intFound As Integer = 0
					' Scan the code collection we already found.
					' If we find a match, set it's validation rule
					' information and forget about it.
					For Each drLoadInvoiceCodes In mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCodes")
						' Existing codes are matched by name, without regard to case, and only
						' their validation rule and details are refreshed. Their value and
						' IsRequired flag are kept.
						If Nz(drLoadInvoiceCodes.Item("CodeName")) = Nz(drInvoiceCode.Item("InvoiceCodeName")) Then
							drLoadInvoiceCodes("ValidationRule") = drInvoiceCode.Item("ValidationRule")
							drLoadInvoiceCodes("ValidationDetails") = drInvoiceCode.Item("ValidationDetails")
							intFound = True
							Exit For
						End If
					Next

					' If we didn't find the item, add it as a new row
					' the remoting proxy prevents against duplicate adds
					If Not intFound Then
						' A code ID of 0 marks this row as unsaved, so deleting it later does not
						' call AddDeletedRecord.
						drNewLoadInvoiceCodes = mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").NewRow
						drNewLoadInvoiceCodes.Item("LoadInvoiceCodeID") = 0
						drNewLoadInvoiceCodes.Item("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
						drNewLoadInvoiceCodes.Item("LoadInvoiceID") = mobjDRInvoice.Item("LoadInvoiceID")
						drNewLoadInvoiceCodes.Item("CodeName") = drInvoiceCode.Item("InvoiceCodeName")
						drNewLoadInvoiceCodes.Item("CodeValue") = "" 'Don't populate from audit profile
						drNewLoadInvoiceCodes.Item("IsRequired") = drInvoiceCode.Item("IsRequired")
						drNewLoadInvoiceCodes.Item("ValidationRule") = drInvoiceCode.Item("ValidationRule")
						drNewLoadInvoiceCodes.Item("ValidationDetails") = drInvoiceCode.Item("ValidationDetails")
						mobjLoad.LoadDataSet.Tables("LoadInvoiceCodes").Rows.Add(drNewLoadInvoiceCodes)
					End If

				Next

			End With
			' The panel is redrawn so newly added profile codes show in the grid.
			panInvoiceCodes.RefreshPanel()
			tbl = Nothing

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			If dst Is Nothing = False Then dst.Dispose()
			dst = Nothing
			drInvoiceCode = Nothing
			drNewLoadInvoiceCodes = Nothing

			Cursor.Current = Cursors.Default

			'Show/hide the customer amount
			lblCustomerAmount.Visible = (mstrAuditProfileBillingMethod = "Customer Pricing")
		End Try

	End Function

#End Region

End Class
