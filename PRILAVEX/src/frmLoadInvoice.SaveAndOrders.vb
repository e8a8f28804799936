' Option Compare Text makes every string comparison here case-insensitive, including the
' invoice-type checks against "Charge" and the carrier SCAC match. This part of the invoice form
' looks up city and state from ZIP codes, copies the form's controls into the invoice data row,
' and adds, removes or edits the orders or stops on the invoice. Charge invoices work with orders
' and all other types work with stops. The load object mobjLoad owns the DataSet and the write
' lock. Each child change follows the same order: push the UI values into the row, re-evaluate the
' bill-to, then redisplay the list.
Option Compare Text

Partial Public Class frmLoadInvoice
	Inherits frmTFBase

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'Private Member variables
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

	'#################################################################
	'Routed Data Tab
	'#################################################################

	'Shipping Method
	'--------------------------------

	'Payment tab controls

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'onClosed handler
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub txtCODRemitToZip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCODRemitToZip.Leave
		Dim dt As DataTable
		Try
			' A lookup runs only when the ZIP was edited since the field gained focus. The Finally
			' block clears the flag even on the blank-ZIP Exit Sub, so leaving the field again
			' without edits does not repeat the lookup.
			If mbCODRemitToZipModified Then
				If Trim(Me.txtCODRemitToZip.Text) = "" Then
					Exit Sub
				End If

				' GetZipCode is keyed by country and ZIP, so the user's default country is filled
				' in first. Because it is written into the control, that country is also what
				' UpdateDataSetValues later saves.
				If Trim(tfcouCODRemitToCountry.Value) = "" Then
					tfcouCODRemitToCountry.Value = basMain.pobjUser.DefaultCountry
				End If

				' Only the first table of the remoted result is read. When several rows match, the
				' first row's City and State win. When no row matches, the city and state the user
				' already typed are left as they are.
				dt = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(basMain.pRequestSettings, basMain.pobjUser.CompanyID, Trim(tfcouCODRemitToCountry.Value), Trim(txtCODRemitToZip.Text)).Tables(0)
				If dt.Rows.Count > 0 Then
					txtCODRemitToCity.Text = basMain.Nz(dt.Rows(0).Item("City"))
					txtCODRemitToState.Text = basMain.Nz(dt.Rows(0).Item("State"))
				End If
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			mbCODRemitToZipModified = False

			If Not dt Is Nothing Then dt.Dispose()
			dt = Nothing
		End Try
	End Sub

	''' <summary>
	''' Changes made while the form is populating do not set the flag, so loading saved data never
	''' triggers a lookup that would overwrite the stored city and state.
	''' </summary>
	Protected Sub txtFreightForwarderZip_TextChanged(sender As Object, e As EventArgs) Handles txtFreightForwarderZip.TextChanged
		If Not Me.Populating Then
			mbFreightForwarderZipModified = True
		End If
	End Sub

	''' <summary>
	''' Clearing the flag on Enter means only edits made during this focus visit count for the Leave
	''' lookup.
	''' </summary>
	Private Sub txtFreightForwarderZip_Enter(sender As Object, e As EventArgs) Handles txtFreightForwarderZip.Enter
		mbFreightForwarderZipModified = False
	End Sub

	''' <summary>
	''' This follows the same rules as the COD remit-to ZIP lookup: it skips a blank ZIP, defaults
	''' the country, uses only the first matching row, and always resets the flag.
	''' </summary>
	Private Sub txtFreightForwarderZip_Leave(sender As Object, e As EventArgs) Handles txtFreightForwarderZip.Leave
		Dim dt As DataTable
		Try
			If mbFreightForwarderZipModified Then
				If Trim(Me.txtFreightForwarderZip.Text) = "" Then
					Exit Sub
				End If

				If Trim(tfcouFreightForwarderCountry.Value) = "" Then
					tfcouFreightForwarderCountry.Value = basMain.pobjUser.DefaultCountry
				End If

				dt = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes).GetZipCode(basMain.pRequestSettings, basMain.pobjUser.CompanyID, Trim(tfcouFreightForwarderCountry.Value), Trim(txtFreightForwarderZip.Text)).Tables(0)
				If dt.Rows.Count > 0 Then
					txtFreightForwarderCity.Text = basMain.Nz(dt.Rows(0).Item("City"))
					txtFreightForwarderState.Text = basMain.Nz(dt.Rows(0).Item("State"))
				End If
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			mbFreightForwarderZipModified = False

			If Not dt Is Nothing Then dt.Dispose()
			dt = Nothing
		End Try
	End Sub

	''' <summary>
	''' The write lock is released only by a top-level form that has an invoice and a load object. A
	''' lock failure is swallowed, so the base close and the clearing of mobjLoad still happen.
	''' </summary>
	Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
		Try
			If Me.ReturnForm Is Nothing AndAlso mintLoadInvoiceID <> Nothing And Not mobjLoad Is Nothing Then
				mobjLoad.ReleaseWriteLock(False)
			End If
		Catch ex As Exception
			'do this quietly
		Finally
			mobjLoad = Nothing
			MyBase.OnClosed(e)
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'UI code
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Private Sub UpdateDataSetValues()
		' Payment terms are a day count. Typed numeric text with no list selection is taken as the
		' count, so "45" gives 45. A blank, unselected combo gives 0, and a selected item gives
		' its ID. The 1000-day throw happens before any column is written, so an invalid value
		' leaves the row untouched.
		Dim intPaymentTermsID As Int32

		If cboPaymentTerms.SelectedItem Is Nothing AndAlso IsNumeric(cboPaymentTerms.Text) Then
			intPaymentTermsID = cboPaymentTerms.Text
			If intPaymentTermsID > 1000 Then
				Throw New Exception("Payment terms may not exceed 1000 days.")
			End If
		ElseIf cboPaymentTerms.SelectedItem Is Nothing Then
			intPaymentTermsID = 0
		Else
			intPaymentTermsID = CType(cboPaymentTerms.SelectedItem, basStringUtils.ComboItem).ID
		End If

		'initialize the values in the LoadInvoice data row
		With mobjDRInvoice
			.Item("DefaultGLCodeID") = mintDefaultGLCodeID
			.Item("BillToContactName") = txtBillToContactName.Text
			.Item("AgentContactID") = mintAgentContactID
			.Item("AgentContactCode") = cboAgentCode.Text
			.Item("AgentContactName") = txtAgentName.Text
			.Item("PRONumber") = Trim(txtPRONumber.Text)
			.Item("ReferenceNumber") = Trim(txtReferenceNumber.Text)
			.Item("PRODateInt") = datPRODate.IntValue
			' For each optional combo, an empty selection stores ID 0 and empty text, never
			' DBNull.
			If cboContactService.SelectedItem Is Nothing Then
				.Item("AgentContactServiceID") = 0
				.Item("ServiceDescription") = ""
			Else
				.Item("AgentContactServiceID") = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).ID
				.Item("ServiceDescription") = CType(cboContactService.SelectedItem, basStringUtils.ComboItem).Value
			End If
			.Item("MethodOfPayment") = cboMethodOfPayment.Text
			.Item("PaymentTerms") = intPaymentTermsID
			.Item("DirectOrIndirect") = cboDirectOrIndirect.Text
			If cboServiceMode.SelectedItem Is Nothing Then
				.Item("ServiceModeID") = 0
			Else
				.Item("ServiceModeID") = CType(cboServiceMode.SelectedItem, basStringUtils.ComboItem).ID
			End If
			.Item("DefaultServiceModeID") = mintDefaultServiceModeID
			.Item("MasterBOLNumber") = txtMasterBOLNumber.Text
			.Item("ReferenceBOLNumber") = txtReferenceBOLNumber.Text
			.Item("BillableMileage") = tfdecBillableMileage.Value
			If cboPaymentStatus.SelectedItem Is Nothing Then
				.Item("PaymentStatusID") = 0
				.Item("PaymentStatus") = ""
			Else
				.Item("PaymentStatusID") = CType(cboPaymentStatus.SelectedItem, basStringUtils.ComboItem).ID
				.Item("PaymentStatus") = cboPaymentStatus.Text
			End If
			If cboPaymentStatusReason.SelectedItem Is Nothing Then
				.Item("PaymentStatusReasonID") = 0
				.Item("PaymentStatusReason") = ""
			Else
				.Item("PaymentStatusReasonID") = CType(cboPaymentStatusReason.SelectedItem, basStringUtils.ComboItem).ID
				.Item("PaymentStatusReason") = cboPaymentStatusReason.Text
			End If
			.Item("PaymentStatusReasonDescription") = Trim(txtPaymentStatusReasonDescription.Text)

			'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
				'Charge-specific or Payment-specific data columns
			'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			.Item("AllocatedCostAmount") = tfdecAllocatedCostAmount.Value
			.Item("CODAmount") = tfdecCODAmount.Value
			''''''''''''''''''''''''''''''''''''''''
			.Item("Comments") = txtComments.Text

			' The expiration is stored as an integer date plus a fixed "23:59" time, so a rate
			' stays valid through its last day. A date of 0 means no expiration and gets an empty
			' time.
			.Item("RateExpirationDateTimeInt") = datRateExpirationDateTime.IntValue
			If datRateExpirationDateTime.IntValue = 0 Then
				.Item("RateExpirationDateTimeTime") = ""
			Else
				.Item("RateExpirationDateTimeTime") = "23:59"
			End If
			.Item("IsRateConfReceived") = chkIsRateConfReceived.Checked
			' Unchecking clears the received timestamp. When the box is checked, any existing
			' timestamp is kept rather than replaced.
			If chkIsRateConfReceived.Checked = False Then
				.Item("RateConfReceivedDateTime") = System.DBNull.Value
			End If
			.Item("AgentIsCarrier") = chkAgentIsCarrier.Checked

			' When the agent is the carrier, these four carrier columns are not written, so the
			' row keeps whatever values it already had.
			If chkAgentIsCarrier.Checked = False Then
				.Item("CarrierSCAC") = txtCarrierSCAC.Text
				.Item("CarrierName") = txtCarrierName.Text
				.Item("CarrierServiceDescription") = txtCarrierServiceDescription.Text
				.Item("CarrierTrackingNumber") = txtCarrierTrackingNumber.Text
			End If

			.Item("RateReferenceNumber") = txtRateReferenceNumber.Text
			.Item("ServiceGuideTransitDays") = tfdecServiceGuideTransitDays.Value
			.Item("ContainerNumber") = txtContainerNumber.Text
			.Item("SealNumber") = txtSealNumber.Text
			.Item("OriginContainerNumber") = txtOriginContainerNumber.Text
			.Item("InbondTransitNumber") = txtInbondTransitNumber.Text
			.Item("ExportBookingNumber") = txtExportBookingNumber.Text
			.Item("FreightForwarderName") = txtFreightForwarderName.Text
			.Item("FreightForwarderStreet") = txtFreightForwarderStreet.Text
			.Item("FreightForwarderCity") = txtFreightForwarderCity.Text
			.Item("FreightForwarderState") = txtFreightForwarderState.Text
			.Item("FreightForwarderZip") = txtFreightForwarderZip.Text
			.Item("FreightForwarderCountry") = tfcouFreightForwarderCountry.Value
			.Item("FreightForwarderPhone") = tfphoFreightForwarderPhone.Text
			.Item("FreightForwarderFax") = tfphoFreightForwarderFax.Text
			.Item("CODAmount") = tfdecCODAmount.Value
			.Item("CODRemitToName") = txtCODRemitToName.Text
			.Item("CODRemitToStreet") = txtCODRemitToStreet.Text
			.Item("CODRemitToCity") = txtCODRemitToCity.Text
			.Item("CODRemitToState") = txtCODRemitToState.Text
			.Item("CODRemitToZip") = txtCODRemitToZip.Text
			.Item("CODRemitToCountry") = tfcouCODRemitToCountry.Value
			' Each radio pair is stored as text, and anything other than the first option falls to
			' the second value ("Shipper" or "CompanyCheck").
			If optCODPaidByConsignee.Checked Then
				.Item("CODPaidBy") = "Consignee"
			Else
				.Item("CODPaidBy") = "Shipper"
			End If
			If optCODPaymentTypeCertifiedCheck.Checked Then
				.Item("CODPaymentType") = "CertifiedCheck"
			Else
				.Item("CODPaymentType") = "CompanyCheck"
			End If

			' This compares the row's SCAC, which may have been written just above, with
			' mstrCarrierSCAC. On a match with a blank tracking number, the PRO number becomes the
			' tracking number.
			If .Item("CarrierSCAC").ToString = mstrCarrierSCAC And txtCarrierTrackingNumber.Text.Trim = "" Then
				.Item("CarrierTrackingNumber") = txtPRONumber.Text
			End If
		End With
	End Sub

	''' <summary>
	''' UpdateDataSetValues runs only after validation passes, and it can still throw on payment
	''' terms. In that case DialogResult stays unset and the form remains open with the error shown.
	''' </summary>
	Private Sub lnkOk_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
		Try
			If ValidateInvoice() Then
				UpdateDataSetValues()
				MyBase.Modified = False
				Me.DialogResult = Windows.Forms.DialogResult.OK
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		End Try
	End Sub

	''' <summary>
	''' DataRowCollection.Add requires a row that does not already belong to another table. The row
	''' becomes an Added row in the shared load DataSet.
	''' </summary>
	Public Sub AddOrderToInvoice(ByVal objDR As DataRow)
		mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(objDR)
	End Sub

	Public Sub AddStopToInvoice(ByVal objDR As DataRow)
		mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(objDR)
	End Sub

	Private Sub lnkOrdersAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOrdersAdd.LinkClicked
		Dim frmNewOrder As frmLoadOrders		'order form
		Dim frmNewStop As frmLoadStops

		Dim drStop As DataRow

		Dim bChangeTotalMileage As Boolean

		Try

			' Billable mileage is treated as following the total when it is 0 or equal to the
			' current total. It is then refreshed after the add. For example, billable 350 and
			' total 350 become 420 when the new stop brings the total to 420, while billable 300
			' stays 300.
			bChangeTotalMileage = False
			If tfdecBillableMileage.Value = 0 Then
				bChangeTotalMileage = True
			ElseIf tfdecBillableMileage.Value = CDec(lblTotalMileageData.Text) Then
				bChangeTotalMileage = True
			End If

			' A freight bill needs a carrier before stops can be attached, because the carrier's
			' contact ID is passed to the stop dialog.
			If mstrLoadInvoiceType = "Charge" Then
				frmNewOrder = New frmLoadOrders With {.ReturnForm = Me}
				frmNewOrder.SetOrderDataRowForInvoice(mobjLoad, CInt(mobjDRInvoice.Item("LoadInvoiceScreenID")))
				If frmNewOrder.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
					Modified = True
					' The UI values are pushed into the row before SetLoadInvoiceBillToWithPrompt,
					' so the bill-to is re-evaluated against current data. The new line is assumed
					' to be last in the redisplayed list, which is why the last item is selected.
					UpdateDataSetValues()
					If basMain.SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
						DisplayBillToInfo()
					End If
					DisplayLoadInvoiceOrders()
					tflvwOrders.Items(tflvwOrders.Items.Count - 1).Selected = True
				End If
			Else
				If mintAgentContactID = 0 Then
					Throw New Exception("Please select a carrier for this freight bill.")
				End If
				frmNewStop = New frmLoadStops With {.ReturnForm = Me}
				frmNewStop.SetStopDataRowForInvoice(drStop, mobjLoad.LoadDataSet, CInt(mobjDRInvoice.Item("LoadInvoiceScreenID")), mintAgentContactID)
				If frmNewStop.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
					Modified = True
					UpdateDataSetValues()
					If basMain.SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
						DisplayBillToInfo()
					End If
					DisplayLoadInvoiceStops(True)
					tflvwOrders.Items(tflvwOrders.Items.Count - 1).Selected = True
				End If
			End If

			If bChangeTotalMileage Then
				tfdecBillableMileage.Value = lblTotalMileageData.Text
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			drStop = Nothing
			' Only one of the two dialogs is created per click, hence the null-conditional
			' Dispose.
			frmNewOrder?.Dispose()
			frmNewStop?.Dispose()
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkOrdersDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOrdersDelete.LinkClicked
		Dim intOrderScreenID As Int32			'object id (link to LoadOrderScreens or LoadStopScreens table)
		Dim intSelectedIndex As Int32
		Dim intDisplaySelectedIndex As Int32
		Dim drInvoiceDetail As DataRow
		Dim bFound As Boolean
		Dim bDeletedOrder As Boolean
		Dim strReadOnlyDesc As String
		Dim bAllMiles As Boolean
		Try
			bFound = False
			' Indexing SelectedItems throws when nothing is selected, and the Catch reports it.
			' Each item's Tag holds the order or stop screen ID.
			intSelectedIndex = tflvwOrders.SelectedItems(0).Index
			intOrderScreenID = CType(tflvwOrders.SelectedItems(0).Tag, Integer)

			bDeletedOrder = False
			bAllMiles = False
			' Unlike adding, only an exact match with the total counts here; a billable mileage of
			' 0 is not refreshed after a delete.
			If tfdecBillableMileage.Value = CDec(lblTotalMileageData.Text) Then
				bAllMiles = True
			End If

			' The lock check comes before the confirmation, so the user is never asked to confirm
			' a removal that cannot proceed.
			If mstrLoadInvoiceType = "Charge" Then         'Delete an order from an invoice
				'check to see if the order if write locked
				strReadOnlyDesc = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intOrderScreenID, "LoadOrder", basMain.pobjUser.UserInfo)
				If Not strReadOnlyDesc = "" Then
					Throw New Exception(strReadOnlyDesc)
				End If

				If MsgBox("Are you sure you want to remove this order from this PRO?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
					Exit Sub
				End If


				' RowState is tested first with AndAlso because reading a column of a Deleted row
				' throws. This also stops an earlier removal from matching again.
				For Each drInvoiceDetail In mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows
					''''''''''''''''''''''''''
						'look at the foreign key field to the Orders or Stops table
					''''''''''''''''''''''''''
					' 022408, changed delete code to check for row not deleted too.
					If drInvoiceDetail.RowState <> DataRowState.Deleted AndAlso drInvoiceDetail.Item("LoadOrderScreenID") = intOrderScreenID Then
						bFound = True
						Exit For
					End If
				Next
				If Not bFound Then
					Throw New Exception("Could not find selected order in underlying data table.")
				End If

				Modified = True
				' In ADO.NET, Delete marks an existing row for removal on save but drops a row
				' still in Added state outright.
				drInvoiceDetail.Delete()
				UpdateDataSetValues()			 'this pushes the UI values back down to the dataset right away
				If basMain.SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
					DisplayBillToInfo()
				End If

				DisplayLoadInvoiceOrders()
				bDeletedOrder = True
			Else	'Stop based invoice
				'check to see if the order if write locked
				strReadOnlyDesc = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intOrderScreenID, "LoadStop", basMain.pobjUser.UserInfo)
				If Not strReadOnlyDesc = "" Then
					Throw New Exception(strReadOnlyDesc)
				End If

				If MsgBox("Are you sure you want to remove this stop from this PRO?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, basMain.pstrMsgBoxTitle) = MsgBoxResult.No Then
					Exit Sub
				End If

				For Each drInvoiceDetail In mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows
					''''''''''''''''''''''''''
						'look at the foreign key field to the Orders or Stops table
					''''''''''''''''''''''''''
					' 022408, changed delete code to check for row not deleted too.
					If drInvoiceDetail.RowState <> DataRowState.Deleted AndAlso drInvoiceDetail.Item("LoadStopScreenID") = intOrderScreenID Then
						bFound = True
						Exit For
					End If
				Next
				If Not bFound Then
					Throw New Exception("Could not find selected stop in underlying data table.")
				End If

				Modified = True
				drInvoiceDetail.Delete()
				UpdateDataSetValues()			 'this pushes the UI values back down to the dataset right away

				If basMain.SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
					DisplayBillToInfo()
				End If

				DisplayLoadInvoiceStops(True)
				bDeletedOrder = True
			End If

			'Figure out the where to put the selected index after we delete something
			If bDeletedOrder AndAlso tflvwOrders.Items.Count > 0 Then
				If intSelectedIndex > tflvwOrders.Items.Count - 1 Then
					intDisplaySelectedIndex = tflvwOrders.Items.Count - 1
				Else
					intDisplaySelectedIndex = intSelectedIndex
				End If

				tflvwOrders.Items(intDisplaySelectedIndex).Selected = True
				tflvwOrders.Items(intDisplaySelectedIndex).EnsureVisible()
			End If

			If bAllMiles Then
				tfdecBillableMileage.Value = lblTotalMileageData.Text
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			drInvoiceDetail = Nothing
			UpdateUI()
		End Try
	End Sub

	Private Sub lnkOrdersEdit_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOrdersEdit.LinkClicked
		Dim frmEditOrder As frmLoadOrder
		Dim drInvoiceOrder As DataRow

		Try
			Dim intOrderScreenID As Int32
			Dim intSelectedIndex As Int32

			intOrderScreenID = CType(tflvwOrders.SelectedItems(0).Tag, Integer)
			intSelectedIndex = tflvwOrders.SelectedItems(0).Index
			' The order is found by primary key in LoadOrders itself, not in the LoadInvoiceOrders
			' link table. This makes the dialog edit the order shared by the whole load.
			drInvoiceOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intOrderScreenID)
			' BeginEdit lets a cancelled dialog roll every change back with CancelEdit, while
			' EndEdit commits the proposed values.
			drInvoiceOrder.BeginEdit()

			frmEditOrder = New frmLoadOrder
			frmEditOrder.ReturnForm = Me

			' A locked order is still opened, only read-only, with the lock reason shown.
			' Deleting, by contrast, refuses outright.
			If Me.IsReadOnly Then
				frmEditOrder.IsReadOnly = True
			Else
				Dim strReadOnlyDescription As String
				strReadOnlyDescription = BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, intOrderScreenID, "LoadOrder", basMain.pobjUser.UserInfo)
				If strReadOnlyDescription <> "" Then
					MsgBox(strReadOnlyDescription,, basMain.pstrMsgBoxTitle)
					frmEditOrder.IsReadOnly = True
				End If
			End If

			frmEditOrder.SetOrderDataRow(drInvoiceOrder, mobjLoad)

			If frmEditOrder.ShowDialog(basMain.pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
				MyBase.Modified = True
				drInvoiceOrder.EndEdit()
				UpdateDataSetValues()			'this pushes the UI values back down to the dataset right away
				If basMain.SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
					DisplayBillToInfo()
				End If
				DisplayLoadInvoiceOrders()
			Else
				drInvoiceOrder.CancelEdit()
			End If

			' The redisplayed list is assumed to keep the order at the same position, so the
			' previous index is reselected.
			tflvwOrders.Items(intSelectedIndex).Selected = True
			tflvwOrders.Items(intSelectedIndex).EnsureVisible()
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			drInvoiceOrder = Nothing
			frmEditOrder?.Dispose()
			UpdateUI()
		End Try
	End Sub

	Public Overrides Sub Modify()
		Try
			' The lock is renewed only on the first change: for a top-level form with an invoice,
			' not yet modified and not read-only. Later calls skip the round trip.
			If Me.ReturnForm Is Nothing AndAlso mintLoadInvoiceID <> Nothing AndAlso Not (Me.Modified Or Me.IsReadOnly) Then
				'Try to renew the write lock.  If it fails, change it to ReadOnly and warn them.
				Try
					If mobjLoad.RenewWriteLock() = False Then Throw New Exception("Renew write lock failed.")
				Catch ex As Exception
					' A failed renewal downgrades the form to read-only instead of blocking the
					' edit. MyBase.Modify still runs afterwards.
					Me.IsReadOnly = True
					Me.Text = Me.Text & " (Read Only)"
					MsgBox("You will not be able to save changes to this record for the following reason:" & vbNewLine & ex.Message,, basMain.pstrMsgBoxTitle)
				End Try
			End If

			MyBase.Modify()
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		End Try

	End Sub

	Private Sub GetDefaultGLCodeForCharge(ByVal e As System.Data.DataColumnChangeEventArgs, ByVal intChargeID As Int32)
		Dim dr() As DataRow
		Try
			' A ChargeID of 0 or a missing GL table leaves GLCode unchanged.
			If Not mobjDTChargeGLCodes Is Nothing AndAlso intChargeID <> Nothing Then
				dr = mobjDTChargeGLCodes.Select("ChargeID=" & intChargeID.ToString)
				' Only a single exact match is applied. The column is chosen by invoice type, so
				' type "Charge" reads "ChargeGLCode", and the value is written into the row that
				' raised the column-change event.
				If dr.Length = 1 Then
					e.Row("GLCode") = dr(0).Item(mstrLoadInvoiceType & "GLCode")
				End If
			End If
		Catch ex As Exception
			basErrorHandler.ShowErrorMsg(ex, False)
		Finally
			dr = Nothing
		End Try
	End Sub
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

End Class
