' Lets the audit invoice form look up carrier (agent), bill-to, order and stop
' (origin/destination) contacts and copy their details into the loaded invoice, order and stop
' data rows. The contact values come from the remote IContacts service. `Option Compare Text`
' makes every `=`, `<>` and `Select Case` string comparison here case-insensitive. The
' `Populating` flag is saved, forced on and restored around each setter so that nested assignments
' skip cascading work such as address, bill-to and audit-profile refreshes. `UpdateDataSetValues`
' copies the edited controls back into the rows, renumbers invoice items and accepts the changes.
Option Compare Text

Imports BridaLin

Partial Public Class frmAuditInvoice
	Inherits frmTFBase

	Public ReadOnly Property PolicyName() As String
		Get
			Return "Audit"
		End Get
	End Property

	Public ReadOnly Property LoadInvoiceID() As Integer
		Get
			' Returns 0 while no invoice row is loaded, so callers can test for a saved invoice
			' without checking for Nothing.
			Return If(mobjDRInvoice Is Nothing, 0, Nz(mobjDRInvoice.Item("LoadInvoiceID"), 0))
		End Get
	End Property

	''' <summary>
	''' Only the control is set here; the value reaches the invoice row's BillableMileage when
	''' `UpdateDataSetValues` runs.
	''' </summary>
	Public WriteOnly Property Mileage As Decimal
		Set(value As Decimal)
			tfdecBillableMileage.Value = value
			Modify()
			UpdateUI()
		End Set
	End Property

	Public WriteOnly Property ContactID As Integer
		Set(value As Integer)
			' Because of Option Compare Text, "origin" and "ORIGIN" also match; any other contact
			' type is ignored without error.
			Select Case mstrContactType
				Case "Order"
					OrderContactID = value
				Case "BillTo"
					BillToContactID = value
				Case "Agent"
					AgentContactID = value
				Case "Origin", "Destination"
					StopContactID = value
			End Select
		End Set
	End Property

	Public WriteOnly Property StopContactID As Integer
		Set(value As Integer)
			Dim oSystemUtilities As ISystemUtilities
			Dim w_objDR As DataRow
			Dim w_dt As DataTable

			Try
				Dim oTextBox As ctlTFTextBox

				' Only Origin and Destination map to a stop row and text box; for other types,
				' `Exit Property` still runs the Finally block, where w_dt is still Nothing.
				If mstrContactType = "Origin" Then
					oTextBox = txtOrigin
					w_objDR = mobjDRPickup
				ElseIf mstrContactType = "Destination" Then
					oTextBox = txtDestination
					w_objDR = mobjDRDropoff
				Else
					Exit Property
				End If

				Dim nContactID As Integer
				' Zero skips the remote lookup and goes straight to clearing the stop fields.
				If value = 0 Then
					nContactID = 0
				Else
					Dim oContacts As IContacts
					oContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

					w_dt = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, False).Tables(0)
					If w_dt.Rows.Count = 0 Then
						' The Catch block reports this, and the stop row is left untouched because
						' no field has been written yet.
						Throw New Exception(mstrContactType & " contact not found.")
					End If

					nContactID = Nz(w_dt.Rows(0).Item("ContactID"), 0)
				End If

				If nContactID = 0 Then
					w_objDR.Item("StopContactID") = 0
					w_objDR.Item("ParentStopContactID") = 0
					w_objDR.Item("StopContactCode") = ""
					w_objDR.Item("StopContactName") = ""
					w_objDR.Item("StopName") = ""
					w_objDR.Item("StopStreet") = ""
					w_objDR.Item("StopCity") = ""
					w_objDR.Item("StopState") = ""
					w_objDR.Item("StopZip") = ""
					w_objDR.Item("StopCountry") = ""
					w_objDR.Item("StopContactPersonName") = ""
					w_objDR.Item("StopContactPersonPhone") = ""
					oTextBox.Text = ""
				Else
					w_objDR.Item("StopContactID") = w_dt.Rows(0).Item("ContactID")
					w_objDR.Item("ParentStopContactID") = w_dt.Rows(0).Item("ParentContactID")
					w_objDR.Item("StopContactCode") = w_dt.Rows(0).Item("ContactCode")
					w_objDR.Item("StopContactName") = w_dt.Rows(0).Item("ContactName")
					w_objDR.Item("StopName") = w_dt.Rows(0).Item("ContactName")
					w_objDR.Item("StopStreet") = w_dt.Rows(0).Item("ContactStreet")
					w_objDR.Item("StopCity") = w_dt.Rows(0).Item("ContactCity")
					w_objDR.Item("StopState") = w_dt.Rows(0).Item("ContactState")
					w_objDR.Item("StopZip") = w_dt.Rows(0).Item("ContactZip")
					w_objDR.Item("StopCountry") = w_dt.Rows(0).Item("ContactCountry")
					w_objDR.Item("StopContactPersonName") = w_dt.Rows(0).Item("ContactPersonName")
					' If the contact person's phone is null, the contact's general phone is used
					' instead.
					w_objDR.Item("StopContactPersonPhone") = Nz(w_dt.Rows(0).Item("ContactPersonPhone"), Nz(w_dt.Rows(0).Item("ContactPhone")))

					With w_objDR
						oSystemUtilities = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))

						' Each field is trimmed before the remote service formats the display
						' address, so stray padding from the row does not reach the text box.
						oTextBox.Text = oSystemUtilities.GetFormattedAddress(pRequestSettings, Trim(Nz(.Item("StopName"))), "", Trim(Nz(.Item("StopStreet"))), Trim(Nz(.Item("StopCity"))), Trim(Nz(.Item("StopState"))), Trim(Nz(.Item("StopZip"))), Trim(Nz(.Item("StopCountry"))), True)
					End With

					' While the form is populating, the cascade to addresses and bill-to is
					' suppressed; the code that does the loading is expected to set those itself.
					If Not Populating Then UpdateAddresses("Shipper")
				End If

				If Not Populating Then GetBillToInformation()
			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				w_objDR = Nothing
				If Not w_dt Is Nothing Then w_dt.Dispose()
				oSystemUtilities = Nothing
			End Try
		End Set
	End Property

	Public Property AgentContactID() As Integer
		Get
			Return If(mobjDRInvoice Is Nothing, 0, Nz(mobjDRInvoice.Item("AgentContactID"), 0))
		End Get
		Set(value As Integer)
			Dim bPopulating As Boolean
			Dim oContacts As IContacts
			Dim dt As DataTable
			Dim dr As DataRow
			Dim nContactServiceID As Integer
			Dim item As ComboItem

			Try
				Dim bSelectContactService As Boolean
				bSelectContactService = False

				' The caller's flag is saved and restored in Finally instead of being reset to
				' False, so a setter called during a larger populate leaves Populating on.
				bPopulating = Populating
				Populating = True

				oContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
				dt = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, False).Tables(0)

				If dt.Rows.Count = 0 Then
					mobjDRInvoice.Item("AgentContactID") = 0
					txtAgentContactCode.Text = ""
					txtAgentContactName.Text = ""
					mstrAgentContactSCAC = ""
					cboContactService.Items.Clear()
				Else
					bSelectContactService = True

					nContactServiceID = Nz(dt.Rows(0).Item("ContactServiceID"), 0)

					' Re-assigning the same carrier keeps the service the user already picked.
					' Example: the current agent is 42 with service 7 selected, and the contact's
					' default is 3; nContactServiceID stays 7.
					If CInt(Nz(mobjDRInvoice.Item("AgentContactID"), 0)) = CInt(Nz(dt.Rows(0).Item("ContactID"), 0)) Then
						If Not (cboContactService.SelectedItem Is Nothing) Then nContactServiceID = CType(cboContactService.SelectedItem, ComboItem).ID
					End If

					mobjDRInvoice.Item("AgentContactID") = dt.Rows(0).Item("ContactID")
					txtAgentContactCode.Text = Nz(dt.Rows(0).Item("ContactCode"))
					txtAgentContactName.Text = Nz(dt.Rows(0).Item("ContactName"))
					mstrAgentContactSCAC = Nz(dt.Rows(0).Item("SCACCode"))

				End If

				Dim bCarrierChanged As Boolean
				' Must be evaluated before the code is written back to the row. Because comparison
				' is case-insensitive, a change only in letter case does not count.
				bCarrierChanged = (Nz(mobjDRInvoice.Item("AgentContactCode")) <> txtAgentContactCode.Text)

				mobjDRInvoice.Item("AgentContactCode") = txtAgentContactCode.Text
				mobjDRInvoice.Item("AgentContactName") = txtAgentContactName.Text

				' The audit profile reload and the duplicate PRO check run only when the carrier
				' code actually changed.
				If bCarrierChanged Then GetAuditProfile()

				If bCarrierChanged Then CheckForDuplicatePRONumber()

				If bSelectContactService Then
					dt = oContacts.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRInvoice.Item("AgentContactID")).Tables(0)

					With cboContactService
						.Items.Clear()
						For Each dr In dt.Rows
							.Items.Add(New ComboItem(dr.Item("ServiceDescription"), dr.Item("ContactServiceID")))
						Next

						If .Items.Count = 0 Then
							MsgBox("Warning! The specified carrier does not have any services.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
						End If

						.DropDownWidth = 200

						' Selects the service that matches the remembered ID and applies it
						' through PickService; if none matches, the list stays without a
						' selection.
						For Each item In .Items
							If item.ID = nContactServiceID Then
								.SelectedItem = item
								PickService()
								Exit For
							End If
						Next
					End With
				End If

			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				' Cleared even when the lookup failed, so the modified flag never survives a
				' setter call.
				mbAgentContactCodeModified = False
				oContacts = Nothing
				If Not dt Is Nothing Then dt.Dispose()

				dt = Nothing
				dr = Nothing
				item = Nothing

				Populating = bPopulating

			End Try
		End Set
	End Property

	Public Property BillToContactID As Integer
		Get
			Return If(mobjDRInvoice Is Nothing, 0, Nz(mobjDRInvoice.Item("BillToContactID"), 0))
		End Get
		Set(value As Integer)
			Dim bPopulating As Boolean
			Dim dt As DataTable

			Try
				Dim oContacts As IContacts

				bPopulating = Populating
				Populating = True

				oContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
				dt = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, False).Tables(0)

				If dt.Rows.Count = 0 Then
					mobjDRInvoice.Item("BillToContactID") = 0
					mobjDRInvoice.Item("ParentBillToContactID") = 0
					txtBillToContactCode.Text = ""
					txtBillToContactName.Text = ""
				Else
					mobjDRInvoice.Item("BillToContactID") = dt.Rows(0).Item("ContactID")
					mobjDRInvoice.Item("ParentBillToContactID") = dt.Rows(0).Item("ParentContactID")
					txtBillToContactCode.Text = Nz(dt.Rows(0).Item("ContactCode"))
					txtBillToContactName.Text = Nz(dt.Rows(0).Item("ContactName"))
				End If

				Dim bBillToChanged As Boolean
				bBillToChanged = (Nz(mobjDRInvoice.Item("BillToContactCode")) <> txtBillToContactCode.Text)

				mobjDRInvoice.Item("BillToContactCode") = txtBillToContactCode.Text
				mobjDRInvoice.Item("BillToContactName") = txtBillToContactName.Text
				' The load object is told the new bill-to for this invoice screen, using the ID
				' just written (0 when the contact was not found).
				mobjLoad.SetLoadInvoiceBillTo(Convert.ToInt32(mobjDRInvoice.Item("LoadInvoiceScreenID")), Convert.ToInt32(mobjDRInvoice.Item("BillToContactID")), False)

				If bBillToChanged Then GetAuditProfile()

				If bBillToChanged Then CheckForDuplicatePRONumber()

			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				mbBillToContactCodeModified = False
				If Not dt Is Nothing Then dt.Dispose()

				Populating = bPopulating
			End Try
		End Set
	End Property

	Public Property OrderContactID As Integer
		Get
			If mobjDROrders Is Nothing Then
				Return 0
			ElseIf mobjDROrders.Length = 0 Then
				Return 0
			Else
				' Every order row carries the same contact, so the first row stands for all of
				' them.
				Return Nz(mobjDROrders(0).Item("OrderContactID"), 0)
			End If
		End Get
		Set(value As Integer)
			Dim bPopulating As Boolean
			Dim dt As DataTable

			Try
				Dim bOrderContactChanged As Boolean

				Dim oContacts As IContacts

				bPopulating = Populating
				Populating = True

				oContacts = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
				dt = oContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, False).Tables(0)

				If dt.Rows.Count = 0 Then
					For Each dr In mobjDROrders
						dr.Item("OrderContactID") = 0
						dr.Item("ParentOrderContactID") = 0
					Next
					txtOrderContactCode.Text = ""
					txtOrderContactName.Text = ""

					' Column defaults on LoadOrderItems decide what commodity and freight class
					' new item rows start with.
					mobjLoad.LoadDataSet.Tables("LoadOrderItems").Columns("ItemDescription").DefaultValue = ""
					mobjLoad.LoadDataSet.Tables("LoadOrderItems").Columns("FreightClass").DefaultValue = 0
				Else
					For Each dr In mobjDROrders
						dr.Item("OrderContactID") = dt.Rows(0).Item("ContactID")
						dr.Item("ParentOrderContactID") = dt.Rows(0).Item("ParentContactID")
					Next
					txtOrderContactCode.Text = Nz(dt.Rows(0).Item("ContactCode"))
					txtOrderContactName.Text = Nz(dt.Rows(0).Item("ContactName"))

					mobjLoad.LoadDataSet.Tables("LoadOrderItems").Columns("ItemDescription").DefaultValue = Nz(dt.Rows(0).Item("DefaultCommodity"))
					mobjLoad.LoadDataSet.Tables("LoadOrderItems").Columns("FreightClass").DefaultValue = CDec(Nz(dt.Rows(0).Item("DefaultFreightClass"), 0))
					' Existing grid members take on the new defaults only when a contact was
					' found; clearing the contact resets the defaults but leaves current items
					' alone.
					panInvoiceItems.ApplyDefaultMemberValues()
				End If

				' Reads the first order row, so at least one order row must exist; otherwise the
				' exception goes to the Catch.
				bOrderContactChanged = (Nz(mobjDROrders(0).Item("OrderContactCode")) <> txtOrderContactCode.Text)
				For Each dr In mobjDROrders
					dr.Item("OrderContactCode") = txtOrderContactCode.Text
					dr.Item("OrderContactName") = txtOrderContactName.Text
				Next

				' Uses the caller's saved flag, because Populating itself was forced True above.
				If bOrderContactChanged And Not bPopulating Then
					UpdateAddresses("Order")
					GetBillToInformation()
				End If

			Catch ex As Exception
				ShowErrorMsg(ex, False)
			Finally
				mbOrderContactCodeModified = False
				If Not dt Is Nothing Then dt.Dispose()
				Populating = bPopulating
			End Try
		End Set
	End Property

	Public Function NewAuditInvoice() As Boolean
		Try
			' Suppresses setter cascades while SetAuditInvoice fills in a blank invoice.
			Populating = True

			SetAuditInvoice(0, 0, 0, False)

			' Makes the blank defaults the baseline row state; Modify then marks the form as
			' changed.
			mobjLoad.LoadDataSet.AcceptChanges()

			Modify()

			Return True
		Catch ex As Exception
			ShowErrorMsg(ex, False)
			Return False
		Finally
			' Always returns to False, not to a previous value, and the UI is refreshed even when
			' creation failed.
			Populating = False
			UpdateUI()
		End Try
	End Function
	''' <summary>
	''' Returns True only after every field is copied and changes are accepted. A False return (from
	''' an exception or from declining the prompt) leaves any fields already written in place
	''' without AcceptChanges.
	''' </summary>
	Private Function UpdateDataSetValues() As Boolean
		Dim gm As ctlTFGridMember

		Try
			With mobjDRInvoice
				.Item("PRONumber") = txtPRONumber.Text
				.Item("PRODateInt") = datPRODate.IntValue
			End With

			mobjDROrders(0).Item("OrderNumber") = Trim(txtOrderNumber.Text)
			mobjDROrders(0).Item("ReferenceNumber") = Trim(txtOrderReferenceNumber.Text)

			With mobjDRInvoice
				.Item("MethodOfPayment") = cboMethodOfPayment.Text
				.Item("DirectOrIndirect") = cboDirectOrIndirect.Text
				.Item("MasterBOLNumber") = Trim(txtMasterBOLNumber.Text)

				If cboServiceMode.SelectedItem Is Nothing Then
					.Item("ServiceModeID") = 0
				Else
					.Item("ServiceModeID") = CType(cboServiceMode.SelectedItem, ComboItem).ID
				End If

				If cboContactService.SelectedItem Is Nothing Then
					.Item("AgentContactServiceID") = 0
				Else
					.Item("AgentContactServiceID") = CType(cboContactService.SelectedItem, ComboItem).ID
				End If

				If cboPaymentStatus.SelectedItem Is Nothing Then
					.Item("PaymentStatusID") = 0
					.Item("PaymentStatus") = ""
				Else
					.Item("PaymentStatusID") = CType(cboPaymentStatus.SelectedItem, ComboItem).ID
					.Item("PaymentStatus") = cboPaymentStatus.Text
				End If

				If cboPaymentStatusReason.SelectedItem Is Nothing Then
					.Item("PaymentStatusReasonID") = 0
					.Item("PaymentStatusReason") = ""
				Else
					.Item("PaymentStatusReasonID") = CType(cboPaymentStatusReason.SelectedItem, ComboItem).ID
					.Item("PaymentStatusReason") = cboPaymentStatusReason.Text
				End If

				.Item("PaymentStatusReasonDescription") = Trim(txtPaymentStatusReasonDescription.Text)

				' Asks for confirmation when the chosen mode differs from the service's default;
				' answering No exits with the default False.
				If .Item("ServiceModeID") <> mintDefaultServiceModeID Then
					If MsgBox("The service mode specified is not the default for the selected service. Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Function
				End If

				.Item("BillableMileage") = tfdecBillableMileage.Value
				.Item("CODAmount") = tfdecCODAmount.Value
			End With

			' Total length is stored only while its control is enabled, so a disabled field never
			' overwrites the row.
			If tfdecTotalLength.Enabled Then mobjDROrders(0).Item("TotalLength") = tfdecTotalLength.Value

			With mobjDRAudit
				.Item("AuditBatchID") = tfdecAuditBatchID.Value
				.Item("FuelSurchargePercentage") = tfdecFuelSurchargePercentage.Value
			End With

			' Stops with no agent of their own inherit the invoice's carrier; a stop agent already
			' set is kept.
			If Nz(mobjDRPickup.Item("AgentContactID"), 0) = 0 Then mobjDRPickup.Item("AgentContactID") = Nz(mobjDRInvoice.Item("AgentContactID"), 0)

			If Nz(mobjDRDropoff.Item("AgentContactID"), 0) = 0 Then mobjDRDropoff.Item("AgentContactID") = Nz(mobjDRInvoice.Item("AgentContactID"), 0)

			With mobjDRPickup
				' A changed requested date sets both begin and end to the same day; the times are
				' compared and written separately below.
				If Nz(.Item("PickupOrDropoffDateTimeBeginInt"), Nothing) <> datPickupRequestedDate.IntValue Then
					.Item("PickupOrDropoffDateTimeBeginInt") = datPickupRequestedDate.IntValue
					.Item("PickupOrDropoffDateTimeEndInt") = datPickupRequestedDate.IntValue
				End If

				If Nz(.Item("PickupOrDropoffDateTimeBeginTime")) <> timPickupRequestedTimeBegin.Value Then .Item("PickupOrDropoffDateTimeBeginTime") = timPickupRequestedTimeBegin.Value
				If Nz(.Item("PickupOrDropoffDateTimeEndTime")) <> timPickupRequestedTimeEnd.Value Then .Item("PickupOrDropoffDateTimeEndTime") = timPickupRequestedTimeEnd.Value
			End With

			With mobjDRDropoff
				If Nz(.Item("PickupOrDropoffDateTimeBeginInt"), Nothing) <> datDropoffRequestedDate.IntValue Then
					.Item("PickupOrDropoffDateTimeBeginInt") = datDropoffRequestedDate.IntValue
					.Item("PickupOrDropoffDateTimeEndInt") = datDropoffRequestedDate.IntValue
				End If

				If Nz(.Item("PickupOrDropoffDateTimeBeginTime")) <> timDropoffRequestedTimeBegin.Value Then .Item("PickupOrDropoffDateTimeBeginTime") = timDropoffRequestedTimeBegin.Value
				If Nz(.Item("PickupOrDropoffDateTimeEndTime")) <> timDropoffRequestedTimeEnd.Value Then .Item("PickupOrDropoffDateTimeEndTime") = timDropoffRequestedTimeEnd.Value
			End With


			' Every pickup stop-order row receives the same actual pickup date, time and on-time
			' flag; dropoff rows do the same below.
			For i = 0 To mobjDRPickupLSOs.Length - 1
				With mobjDRPickupLSOs(i)
					.Item("PODDateTimeInt") = tfdatPickupDate.IntValue
					.Item("PODDateTimeTime") = tftimPickupTime.Value
					.Item("DeliveredOnTime") = chkPickedUpOnTime.Checked
				End With
			Next

			For i = 0 To mobjDRDropoffLSOs.Length - 1
				With mobjDRDropoffLSOs(i)
					.Item("PODDateTimeInt") = tfdatPODDate.IntValue
					.Item("PODDateTimeTime") = tftimPODTime.Value
					.Item("DeliveredOnTime") = chkDeliveredOnTime.Checked
				End With
			Next

			Dim nSeqNo As Integer
			nSeqNo = 0
			' Counts every grid member but skips writing to the new-row placeholder. Example: two
			' items followed by the new row get sequences 1 and 2.
			For Each gm In panInvoiceItems.GridMembers
				nSeqNo += 1

				If Not gm.IsNewRow Then gm.MemberDataRow.Item("ItemSequence") = nSeqNo
			Next

			' Totals are recalculated from the updated rows before AcceptChanges commits the row
			' state.
			mobjLoad.SyncLoadTotals(True)
			mobjLoad.LoadDataSet.AcceptChanges()

			Return True

		Catch ex As Exception
			ShowErrorMsg(ex, False)
		Finally
			gm = Nothing
		End Try
	End Function

End Class 'frmAuditInvoice
