' Builds a charge invoice for the load inside the load's in-memory dataset and returns the
' invoice's screen ID. A new invoice takes its bill-to details from the contact record, its agent
' and service details from the contact service, and a freshly issued PRO number. An existing
' invoice has its charges and orders cleared first. Both paths then link the chosen orders, pull
' reference and bill-to values from those orders, and copy the supplied charge rows with matching
' GL codes. All work goes through the LoadInvoices, LoadInvoiceSalesReps, LoadInvoiceOrders,
' LoadInvoiceCharges and LoadOrders tables of mobjDSLoad.
Imports CaldaLin.Utilities
Imports BridaLin.Utilities

Namespace ClientObjects
Partial Public Class clsLoad
	Inherits clsClientObject
	Implements ICloneable

#Region "Private Class Level Variable Declarations"
#End Region

#Region "Create Invoice from Load Functions"
	''' <summary>
	''' Passing 0 for intExistingLoadInvoiceScreenID creates a new invoice; any other value is
	''' looked up by primary key in LoadInvoices. The method throws when the contact, contact
	''' service or PRO number cannot be read, or when the bill-to or agent service differs from the
	''' existing invoice's.
	''' </summary>
	Public Function CreateChargeInvoice(ByVal intExistingLoadInvoiceScreenID As Integer, ByVal intBillToContactID As Integer, ByVal intAgentContactServiceID As Integer, ByVal intLoadOrderScreenIDs() As Integer, ByVal intPRODateInt As Integer, ByVal strMethodOfPayment As String, ByVal objDRCharges() As System.Data.DataRow, ByVal intBidID As Integer) As Integer
		'This function automatically adds an invoice to the load in all cases.
		'***DO NOT CALL ADD INVOICE FROM WITHIN THIS METHOD!!!
		Dim dtBillToInfo As DataTable = Nothing
		Dim drInvoice As DataRow
		' Reused in turn for the contact row, service row, sales rep rows, order rows and charge
		' rows.
		Dim drBillToInfo As DataRow
		Dim drInvoiceSalesRep As DataRow
		Dim drLoadInvoiceCharge As DataRow
		Dim drChargeGLCodes() As DataRow
		Dim objILoadInvoices As ILoadInvoices
		Dim objIContacts As IContacts
		Dim intLoadInvoiceScreenID As Integer
		Dim intCurCount As Integer
		Dim strResult As String = ""

		Try

			' The new row is not yet in the table, and LoadInvoiceID 0 marks an invoice that has
			' not been saved.
			If intExistingLoadInvoiceScreenID = 0 Then
				drInvoice = CreateNewInvoiceRow("Charge")
				drInvoice("LoadInvoiceID") = 0
			Else
				drInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intExistingLoadInvoiceScreenID)
			End If
			' The screen ID is read before the row is added, because the order, sales rep and
			' charge rows below all link back through it.
			intLoadInvoiceScreenID = drInvoice("LoadInvoiceScreenID")
			objIContacts = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
			objILoadInvoices = mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin"))
			If intExistingLoadInvoiceScreenID = 0 Then
				With drInvoice
					.Item("ParentBillToContactID") = 0
					'get bill to name info from contacts info
					.Item("BillToContactID") = intBillToContactID
					' A bill-to of 0 skips the contact lookup, so the bill-to fields keep their
					' defaults, and the sales rep copy further down is skipped too.
					If .Item("BillToContactID") <> 0 Then
						dtBillToInfo = objIContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(.Item("BillToContactID")), False).Tables(0)
						If dtBillToInfo.Rows.Count = 0 Then Throw New Exception("Could not retrive bill to contact information from database.")
						drBillToInfo = dtBillToInfo.Rows(0)
						.Item("BillToContactCode") = clsStringFunctions.Nz(drBillToInfo("ContactCode"))
						.Item("BillToContactName") = clsStringFunctions.Nz(drBillToInfo("ContactName"))
						.Item("BillToName") = clsStringFunctions.Nz(drBillToInfo("ContactBillingName"))
						.Item("BillToAttention") = clsStringFunctions.Nz(drBillToInfo("ContactBillingAttention"))
						.Item("BillToStreet") = clsStringFunctions.Nz(drBillToInfo("ContactBillingStreet"))
						.Item("BillToCity") = clsStringFunctions.Nz(drBillToInfo("ContactBillingCity"))
						.Item("BillToState") = clsStringFunctions.Nz(drBillToInfo("ContactBillingState"))
						.Item("BillToZip") = clsStringFunctions.Nz(drBillToInfo("ContactBillingZip"))
						.Item("BillToCountry") = clsStringFunctions.Nz(drBillToInfo("ContactBillingCountry"))
						.Item("BillToPhone") = clsStringFunctions.Nz(drBillToInfo("ContactBillingPhone"))
						.Item("BillToFax") = clsStringFunctions.Nz(drBillToInfo("ContactBillingFax"))
						.Item("BillToEmail") = clsStringFunctions.Nz(drBillToInfo("ContactBillingEmail"))
						.Item("PaymentTerms") = clsStringFunctions.Nz(drBillToInfo("PaymentTerms"), 0)
					End If

					'get agent code/name info from Agent Contact Information
					Dim dsContactService As DataSet = objIContacts.GetContactService(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intAgentContactServiceID)
					' The agent contact service is required even when no bill-to is given.
					If dsContactService.Tables(0).Rows.Count = 0 Then Throw New Exception("Specified carrier service not found in database.")
					drBillToInfo = dsContactService.Tables(0).Rows(0)

					'get new pro number from next available numbers table
					dtBillToInfo = objILoadInvoices.GetNewPRONumber(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, mobjDSLoad, mobjUserInfo.PRONumberType, CInt(clsStringFunctions.Nz(drBillToInfo("ContactID"), 0))).Tables(0)

					' The PRO number is the first column of the first returned row; it is issued
					' using the user's PRONumberType and the agent's ContactID (0 if null).
					If dtBillToInfo.Rows.Count = 0 Then Throw New Exception("An error occurred retrieving a new pro number.")
					.Item("PRONumber") = clsStringFunctions.Nz(dtBillToInfo.Rows(0)(0))
					.Item("PRODate") = clsDataFunctions.ConvertIntegerToDate(intPRODateInt)
					.Item("PRODateInt") = intPRODateInt
					.Item("AgentContactID") = clsStringFunctions.Nz(drBillToInfo("ContactID"), 0)
					.Item("ParentAgentContactID") = clsStringFunctions.Nz(drBillToInfo("ParentContactID"), 0)
					.Item("AgentContactName") = clsStringFunctions.Nz(drBillToInfo("ContactName"))
					.Item("AgentContactCode") = clsStringFunctions.Nz(drBillToInfo("ContactCode"))
					.Item("AgentContactServiceID") = clsStringFunctions.Nz(drBillToInfo("ContactServiceID"), 0)
					.Item("ServiceModeID") = clsStringFunctions.Nz(drBillToInfo("ServiceModeID"), 0)
					.Item("ServiceDescription") = clsStringFunctions.Nz(drBillToInfo("ServiceDescription"))
					' These start empty so that the order loop below can fill them from the first
					' order that has a value.
					.Item("MasterBOLNumber") = ""
					.Item("ReferenceBOLNumber") = ""
					.Item("ReferenceNumber") = ""
					.Item("MethodOfPayment") = strMethodOfPayment
					' Loads of type RouteAndPayQuote get a Quote invoice; every other load type
					' starts Open.
					If clsStringFunctions.Nz(LoadDataRow("LoadTypeID"), 0) = clsTFEnums.LoadTypeID.RouteAndPayQuote Then
						.Item("InvoiceStatus") = "Quote"
					Else
						.Item("InvoiceStatus") = "Open"
					End If
					.Item("DirectOrIndirect") = "Direct" 'This is set elsewhere for indirect loads

				End With
				' The row is added only after its fields are set; the sales rep rows that follow
				' copy its screen ID and LoadInvoiceID.
				mobjDSLoad.Tables("LoadInvoices").Rows.Add(drInvoice)
				'copy in sales rep info: first get lookup table values with all of the data for those sales reps
				If clsStringFunctions.Nz(drInvoice("BillToContactID"), 0) <> 0 Then
					dtBillToInfo = objIContacts.GetContactSalesReps(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(drInvoice("BillToContactID"))).Tables(0)
					For Each drBillToInfo In dtBillToInfo.Rows
						' Deleted sales rep rows are skipped; every other rep gets a new row with
						' ID 0, so it is saved as an insert.
						If drBillToInfo.RowState <> DataRowState.Deleted Then
							drInvoiceSalesRep = mobjDSLoad.Tables("LoadInvoiceSalesReps").NewRow
							'copy sales rep info onto invoice sales rep record
							drInvoiceSalesRep("LoadInvoiceSalesRepID") = 0
							drInvoiceSalesRep("LoadInvoiceScreenID") = drInvoice("LoadInvoiceScreenID")
							drInvoiceSalesRep("LoadInvoiceID") = drInvoice("LoadInvoiceID")
							drInvoiceSalesRep("SalesRepID") = drBillToInfo("SalesRepID")
							drInvoiceSalesRep("FirstName") = drBillToInfo("FirstName")
							drInvoiceSalesRep("MiddleName") = drBillToInfo("MiddleName")
							drInvoiceSalesRep("LastName") = drBillToInfo("LastName")
							drInvoiceSalesRep("SalesRepName") = drBillToInfo("SalesRepName")
							drInvoiceSalesRep("CommissionPercentage") = drBillToInfo("CommissionPercentage")
							mobjDSLoad.Tables("LoadInvoiceSalesReps").Rows.Add(drInvoiceSalesRep)
						End If
					Next
				End If
			Else 'existing invoice
				' On an existing invoice the bill-to and agent service cannot change; a mismatch
				' throws rather than updating the invoice.
				If intBillToContactID <> CInt(drInvoice("BillToContactID")) Then
					Throw New Exception("Bill To cannot be changed on an existing invoice. The existing invoice must be removed.")
				End If
				If intAgentContactServiceID <> CInt(drInvoice("AgentContactServiceID")) Then
					Throw New Exception("Bill As cannot be changed on an existing invoice. The existing invoice must be removed.")
				End If
				' Both removal calls return an empty string on success and a message otherwise.
				' Clearing the invoice first means a second call replaces its charges and orders
				' instead of adding duplicates.
				strResult = RemoveLoadInvoiceChargesFromLoadInvoice(intExistingLoadInvoiceScreenID)
				If strResult <> "" Then
					Throw New Exception(strResult)
				End If
				strResult = RemoveLoadInvoiceOrdersFromLoadInvoice(intExistingLoadInvoiceScreenID)
				If strResult <> "" Then
					Throw New Exception(strResult)
				End If
			End If
			' Set on both paths, so an existing invoice also takes the new PRO date.
			drInvoice("PRODate") = clsDataFunctions.ConvertIntegerToDate(intPRODateInt)
			'integer date column is filled in above when assigning a new PRO number or updating existing PRO Number
			drInvoice("PRODateInt") = intPRODateInt
			'add invoice order records to table
			For intCurCount = 0 To intLoadOrderScreenIDs.Length - 1
				' Adds one LoadInvoiceOrders row for each order screen ID, then finds that order
				' in LoadOrders to read its values. With an empty array no orders are linked, and
				' the import/export and reference fields keep their earlier values.
				drBillToInfo = CreateInvoiceOrderRow(intLoadInvoiceScreenID, intLoadOrderScreenIDs(intCurCount))
				mobjDSLoad.Tables("LoadInvoiceOrders").Rows.Add(drBillToInfo)
				drBillToInfo = Nothing
				drBillToInfo = mobjDSLoad.Tables("LoadOrders").Rows.Find(intLoadOrderScreenIDs(intCurCount))

				' Only the first order in the array decides whether the invoice is import, export
				' or domestic.
				If intCurCount = 0 Then
					'set whether this is a domestic or international shipment based on first order
					drInvoice("ImportExportDomestic") = drBillToInfo("ImportExportDomestic")
				End If

				'for a multiple push here. If referencebolnumber is empty, push in the order number
				If drInvoice("ReferenceBOLNumber") = "" Then drInvoice("ReferenceBOLNumber") = drBillToInfo("OrderNumber")
				'for reference number, we should push in bill to refernece number that is not empty, if it is empty
				If drInvoice("ReferenceNumber").ToString = "" Then drInvoice("ReferenceNumber") = drBillToInfo("ReferenceNumber").ToString.Trim

				'we don't want to change contact info if bill to information exists and is the same for all orders
				If clsStringFunctions.Nz(drBillToInfo("BillToContactID"), 0) <> 0 Then
					'if bill to numbers are the same and do not match the invoice record exactly or method of payment is different, a multiple push occurred
					If CInt(drInvoice("BillToContactID")) = CInt(drBillToInfo("BillToContactID")) AndAlso drInvoice("MethodOfPayment").ToString = drBillToInfo("MethodOfPayment").ToString Then
						' The address is copied only when the order's bill-to and method of
						' payment both match the invoice, and a later matching order overwrites an
						' earlier one. For example, with an invoice for bill-to 42 paid Prepaid,
						' an order of (42, Prepaid) copies its address, while an order of (42,
						' Collect) leaves the address unchanged.
						drInvoice("BillToName") = drBillToInfo("BillToName")
						drInvoice("BillToStreet") = drBillToInfo("BillToStreet")
						drInvoice("BillToCity") = drBillToInfo("BillToCity")
						drInvoice("BillToState") = drBillToInfo("BillToState")
						drInvoice("BillToZip") = drBillToInfo("BillToZip")
						drInvoice("BillToCountry") = drBillToInfo("BillToCountry")
						drInvoice("BillToAttention") = drBillToInfo("BillToAttention")
						drInvoice("BillToPhone") = drBillToInfo("BillToPhone")
						drInvoice("BillToFax") = drBillToInfo("BillToFax")
						drInvoice("BillToEmail") = drBillToInfo("BillToEmail")
					End If
				End If
			Next
			' Charges are optional; passing Nothing leaves the invoice with no charge rows.
			If Not objDRCharges Is Nothing Then
				'copy in load invoice charges
				If clsStringFunctions.Nz(drInvoice("AgentContactID"), 0) = 0 Then
					' With no agent contact there is nothing to look up GL codes against. The
					' table held from earlier is disposed, and charges are copied without GL
					' codes.
					If Not dtBillToInfo Is Nothing Then dtBillToInfo.Dispose()
					dtBillToInfo = Nothing
				Else
					' Gets the agent's charge GL codes, passing 0 as the fourth argument, so that
					' each charge can be matched by ChargeID below.
					dtBillToInfo = objIContacts.GetContactChargeGLCodes(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, 0, CInt(drInvoice("AgentContactID"))).Tables(0)
				End If
				For Each drBillToInfo In objDRCharges
					If drBillToInfo.RowState <> DataRowState.Deleted Then
						'copy load charge information into load invoice charges information
						drLoadInvoiceCharge = CreateInvoiceChargeRow(CInt(drInvoice("LoadInvoiceScreenID")), CInt(drInvoice("LoadInvoiceID")))
						With drLoadInvoiceCharge
							.Item("ChargeID") = drBillToInfo("ChargeID")
							.Item("ChargeCode") = drBillToInfo("ChargeCode")
							.Item("ChargeDescription") = drBillToInfo("ChargeDescription")
							.Item("ChargeType") = drBillToInfo("ChargeType")
							.Item("ChargeUnits") = drBillToInfo("ChargeUnits")
							.Item("ChargeUnitQuantity") = drBillToInfo("ChargeUnitQuantity")
							.Item("UnitCharge") = drBillToInfo("UnitCharge")
							.Item("ChargeAmount") = drBillToInfo("ChargeAmount")
							If Not dtBillToInfo Is Nothing Then
								If clsStringFunctions.Nz(drBillToInfo("ChargeID"), 0) <> 0 Then
									' A GL code is set only when exactly one GL row matches. For
									' example, ChargeID 7 with one matching row takes that row's
									' code, while two rows or none leave the GL fields unset. A
									' ChargeID of 0 or null skips the lookup.
									drChargeGLCodes = dtBillToInfo.Select("ChargeID=" & drBillToInfo("ChargeID").ToString)
									If drChargeGLCodes.Length = 1 Then
										.Item("GLCodeID") = drChargeGLCodes(0)("ChargeGLCodeID")
										.Item("GLCode") = drChargeGLCodes(0)("ChargeGLCode")
									End If
								End If
							End If
						End With
						mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(drLoadInvoiceCharge)
					End If
				Next
			End If

			' The same screen ID is returned whether the invoice was created here or already
			' existed.
			Return intLoadInvoiceScreenID
		Catch ex As Exception
			' Exceptions go back to the caller. Rows added to the dataset before the failure stay
			' in place.
			Throw ex
		Finally
			drInvoice = Nothing
			drBillToInfo = Nothing
			drInvoiceSalesRep = Nothing
			objILoadInvoices = Nothing
			objIContacts = Nothing
			' Disposes only the table the shared variable holds at the end; tables it held earlier
			' were either replaced or disposed above.
			If Not dtBillToInfo Is Nothing Then
				dtBillToInfo.Dispose()
			End If
			objDRCharges = Nothing
			drLoadInvoiceCharge = Nothing
			drChargeGLCodes = Nothing
		End Try
	End Function
#End Region

End Class
End Namespace
