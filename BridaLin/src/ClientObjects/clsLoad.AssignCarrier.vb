Option Strict Off
Option Explicit On

Imports TFCommonObjects

Namespace ClientObjects
	Partial Public Class clsLoad
		Inherits clsClientObject
		Implements ICloneable

		'************************************************************************************************************
		'* Procedure: AssignCarrier
		'* Description: Code moved from CopySourceQuote to allow use from 
		'*  contact service popup screen without executing a rate analysis.
		'*  Checks for insurance warnings and, if providing a set of contact
		'*  services to save, assigns them to the load as additional bids.
		'*
		'************************************************************************************************************
		Public Function AssignCarrier(ByVal objDRSelectedContactService As DataRow, ByVal objDSContactServices As DataSet, ByVal intNumberofExtraBidsToSave As Integer, ByVal objDVContactServicesSorted As DataView, ByVal intLoadInvoiceScreenID As Integer, ByVal intExistingCustomerLoadInvoiceScreenID As Integer, ByVal intExistingClientLoadInvoiceScreenID As Integer, ByVal bOverrideInsuranceWarning As Boolean, ByRef strWarnings As String) As Boolean
			' The method throws on every failure except a failed insurance check that produced
			' warnings. That case returns False with strWarnings filled. True means the carrier,
			' charges and bids were applied.
			Dim drCustomerRateProfile As DataRow
			Dim drClientRateProfile As DataRow
			Dim drCurrentLoadInvoice As DataRow
			Dim drCarrierContactService As DataRow
			Dim drNewChargeRow As DataRow
			Dim drFoundRows() As DataRow
			Dim drBillToShipmentCharges() As DataRow
			Dim objRateProfiles As IRateProfiles
			Dim dsCarrier As DataSet
			Dim dsChargeGLCodes As DataSet
			Dim objContacts As IContacts
			Dim intCustomerRateProfileID As Integer
			Dim intClientRateProfileID As Integer
			Dim strCarrierCode As String
			Dim strCarrierName As String
			Dim strCarrierContactName As String
			Dim strCarrierContactPhone As String
			Dim strCarrierContactFax As String
			Dim strPRONumber As String
			Dim intCarrierContactID As Integer
			Dim intCarrierParentContactID As Integer
			Dim intCarrierServiceID As Integer
			Dim intBillToContactID As Integer
			Dim intBidID As Integer
			Dim strCarrierServiceDescription As String
			Dim strErrorMessage As String
			Dim drCarrier As DataRow
			Dim drLoadInvoiceStop As DataRow
			Dim strCarrierAgentSCAC As String
			Dim strCarrierAgentName As String
			Dim strCarrierAgentServiceDescription As String
			Dim intCarrierAgentRateProfilePricingID As Integer
			Dim drCarrierLoadStop As DataRow
			Dim drDestinationLoadStop As DataRow
			Dim intAccountingInvoiceRows() As Integer
			Dim strCustomerBillToContactType As String
			Dim intInvoiceScreenID As Integer
			Dim intClientInvoiceScreenID As Integer
			Dim objBids As IBids
			Dim intNewBidID As Integer
			Dim i As Integer
			Dim iNextDVRow As Integer
			Dim intCarrierAgentContactAgentAccountID As Integer = 0

			Try

				If CanAssignCarrier = False Then Throw New Exception("You do not have the necessary permissions to assign a carrier.")

				'Reset these, because they will be reused as both 'new' and 'existing' invoices are saved.
				mintNewCostLoadInvoiceScreenID = 0
				' The charge screen ID stays 0 unless a customer pricing profile leads to a new
				' charge invoice below.
				mintNewChargeLoadInvoiceScreenID = 0

				'The Cost invoice that is being assigned is the active row in the underlying DataSet.
				'Find it - it is the base object row.
				drCurrentLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
				If drCurrentLoadInvoice Is Nothing Then Throw New Exception("Could not specified find freight bill in underlying data set.")
				' Only a Cost freight bill can take a carrier. Charge invoices are built from it,
				' not assigned directly.
				If clsStringFunctions.Nz(drCurrentLoadInvoice("LoadInvoiceType")) <> "Cost" Then Throw New Exception("Assign Carrier function must take a carrier freight bill.")

				'Get load information from the underlying objects. These will be used to populate information on the assigned carrier bid.
				drCarrierLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(mobjCurrentLoadInvoice.OriginLoadStopScreenID)
				' The stops are found through mobjCurrentLoadInvoice rather than
				' drCurrentLoadInvoice. Nothing here compares the two.
				If drCarrierLoadStop Is Nothing Then Throw New Exception("Could not determine origin for specified freight bill.")
				drDestinationLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(mobjCurrentLoadInvoice.DestinationLoadStopScreenID)
				If drDestinationLoadStop Is Nothing Then Throw New Exception("Could not determine destination for specified freight bill.")

				'Check to see if we are allowed to modify the row.
				strErrorMessage = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, intLoadInvoiceScreenID, "LoadInvoice", mobjUserInfo)
				' A read-only message from the row lock check stops the method before anything is
				' changed.
				If strErrorMessage <> "" Then Throw New Exception(strErrorMessage)

				'Load pricing information.
				intCustomerRateProfileID = clsStringFunctions.Nz(objDRSelectedContactService("CustomerRateProfileID"), 0)
				' A missing or zero profile ID leaves drCustomerRateProfile as Nothing, so no
				' customer charge invoice is built.
				If intCustomerRateProfileID > 0 Then
					objRateProfiles = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
					dsCarrier = objRateProfiles.GetRateProfile(mRequestSettings, mobjUserInfo.CompanyID, 0, intCustomerRateProfileID, False)
					' An ID that finds no profile is an error, not a skip.
					If dsCarrier.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find customer pricing profile in underlying data table.")
					drCustomerRateProfile = dsCarrier.Tables(0).Rows(0)
				End If

				intClientRateProfileID = clsStringFunctions.Nz(objDRSelectedContactService("ClientRateProfileID"), 0)
				If intClientRateProfileID > 0 Then
					objRateProfiles = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
					dsCarrier = objRateProfiles.GetRateProfile(mRequestSettings, mobjUserInfo.CompanyID, 0, intClientRateProfileID, False)
					If dsCarrier.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find client pricing profile in underlying data table.")
					drClientRateProfile = dsCarrier.Tables(0).Rows(0)
				End If

				'First, get rid of any existing charge invoices.
				drBillToShipmentCharges = mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Charge'", "")
				' Existing charge invoices are removed only when there is a SourceQuote and at
				' least one pricing profile. Otherwise they stay, and the existing invoice IDs
				' passed in are handed to CreateChargeInvoice.
				If SourceQuote IsNot Nothing AndAlso (intCustomerRateProfileID > 0 Or intClientRateProfileID > 0) Then
					For Each drCarrier In drBillToShipmentCharges
						' The Select result is an array taken before any removal, so removing
						' invoices inside the loop does not disturb the iteration.
						RemoveInvoiceFromLoad(drCarrier("LoadInvoiceScreenID"))
					Next
				End If

				'Using the objects passed in, find the selected carrier, service and pricing.
				With objDRSelectedContactService
					intCarrierContactID = clsStringFunctions.Nz(.Item("ContactID"), 0)
					intCarrierServiceID = clsStringFunctions.Nz(.Item("ContactServiceID"), 0)
					strCarrierServiceDescription = clsStringFunctions.Nz(.Item("ServiceDescription"))
					intBidID = clsStringFunctions.Nz(.Item("BidID"), 0)
					clsStringFunctions.Nz(.Item("BidStatus"))

					strCarrierAgentSCAC = clsStringFunctions.Nz(.Item("CarrierSCAC"))
					strCarrierAgentName = clsStringFunctions.Nz(.Item("CarrierName"))
					strCarrierAgentServiceDescription = clsStringFunctions.Nz(.Item("CarrierServiceDescription"))
					intCarrierAgentRateProfilePricingID = clsStringFunctions.Nz(.Item("CarrierRateProfilePricingID"), 0)

					intCarrierAgentContactAgentAccountID = clsStringFunctions.Nz(.Item("CarrierContactAgentAccountID"), 0)
				End With

				'A new load becomes assigned.
				If AddNew = True Then mobjDSLoad.Tables("Loads").Rows(0)("LoadStatusID") = clsTFEnums.LoadStatusID.Assigned

				'Load agent information.
				objContacts = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
				' The final flag is True only when the selected row had no CarrierName. The
				' ContactServices table is read below only in that case.
				dsCarrier = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intCarrierContactID, CBool(IIf(strCarrierAgentName = "", True, False)))
				If dsCarrier.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find selected carrier in database.")

				'Get some values from carrier row.
				With dsCarrier.Tables(0).Rows(0)
					strCarrierCode = clsStringFunctions.Nz(.Item("ContactCode"))
					strCarrierName = clsStringFunctions.Nz(.Item("ContactName"))
					strCarrierContactName = clsStringFunctions.Nz(.Item("ContactPersonName"))
					' The contact person's phone wins. The company phone is used when the person's
					' phone is blank or only spaces, and fax follows the same rule.
					If Trim(clsStringFunctions.Nz(.Item("ContactPersonPhone"))) = "" Then
						strCarrierContactPhone = clsStringFunctions.Nz(.Item("ContactPhone"))
					Else
						strCarrierContactPhone = clsStringFunctions.Nz(.Item("ContactPersonPhone"))
					End If
					If Trim(clsStringFunctions.Nz(.Item("ContactPersonFax"))) = "" Then
						strCarrierContactFax = clsStringFunctions.Nz(.Item("ContactFax"))
					Else
						strCarrierContactFax = clsStringFunctions.Nz(.Item("ContactPersonFax"))
					End If

					intCarrierParentContactID = clsStringFunctions.Nz(.Item("ParentContactID"), 0)

					'If no carrier was given with the selected service, make sure that a value has been set for these variables.
					If strCarrierAgentName = "" Then
						' When the selected row named no carrier, the contact itself is the
						' carrier. The service description comes from the ContactServices row
						' whose ID matches, and falls back to DefaultServiceDescription when none
						' matches.
						strCarrierAgentSCAC = clsStringFunctions.Nz(.Item("SCACCode"))
						strCarrierAgentName = clsStringFunctions.Nz(.Item("ContactName"))
						strCarrierAgentServiceDescription = ""
						For Each drCarrier In dsCarrier.Tables("ContactServices").Rows
							If drCarrier("ContactServiceID") = intCarrierServiceID Then
								strCarrierAgentServiceDescription = drCarrier("ServiceDescription").ToString
								Exit For
							End If
						Next
						If strCarrierAgentServiceDescription = "" Then strCarrierAgentServiceDescription = clsStringFunctions.Nz(.Item("DefaultServiceDescription"))
					End If
				End With

				'Check insurance if not requested to supress.
				If bOverrideInsuranceWarning = False AndAlso clsDataFunctions.CheckCarrierInsurance(dsCarrier.Tables(0).Rows(0), strWarnings) = False Then
					' A failed check with no warning text is treated as an error, so the caller
					' never gets False without a reason to show.
					If strWarnings = "" Then
						Throw New Exception("Carrier insurance check failed for an unknown reason.")
					Else
						Return False
					End If
				End If

				'Copy the selected agent to the load.
				'Load all invoice stops with data from selected agent.
				With LoadDataRow
					.Item("DefaultAgentContactID") = intCarrierContactID
					.Item("DefaultAgentContactCode") = strCarrierCode
					.Item("DefaultAgentContactName") = strCarrierName
				End With
				' Only stops linked to this freight bill get the carrier details. Each stop must
				' pass its own lock check.
				For Each drLoadInvoiceStop In drCurrentLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

					'Find the stop.
					drCarrier = mobjDSLoad.Tables("LoadStops").Rows.Find(CInt(drLoadInvoiceStop("LoadStopScreenID")))

					'CHECK ENTRY LOCKS HERE.
					strErrorMessage = clsDataFunctions.GetRowReadOnlyStatus(mobjDSLoad, CInt(drCarrier("LoadStopScreenID")), "LoadStop", mobjUserInfo)
					If strErrorMessage <> "" Then Throw New Exception(strErrorMessage)

					'Poke carrier information in the stop.
					drCarrier("AgentContactID") = intCarrierContactID
					drCarrier("AgentContactCode") = strCarrierCode
					drCarrier("AgentContactName") = strCarrierName
					drCarrier("AgentContactPersonName") = strCarrierContactName
					drCarrier("AgentContactPersonPhone") = strCarrierContactPhone
					drCarrier("AgentContactPersonFax") = strCarrierContactFax
				Next

				' Zero here means no customer charge invoice, so the carrier fields are not copied
				' below.
				intInvoiceScreenID = 0
				'Use the pricing of the assigned carrier to populate the tariff charges going to the customer.
				If drCustomerRateProfile IsNot Nothing Then

					With mobjCurrentLoadInvoice
						'What type of account is the bill to? PPD, COL and 3P are allowed.
						If .CustomerBillToContactID = .PPDBillToContactID Then
							strCustomerBillToContactType = "PPD"
						ElseIf .CustomerBillToContactID = .COLBillToContactID Then
							strCustomerBillToContactType = "COL"
						Else
							strCustomerBillToContactType = "3P"
						End If

						' Without a bid, charges are matched by carrier, service and BidID 0. With
						' a bid, every Charge row of that bid is taken regardless of carrier.
						If intBidID = 0 Then
							drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Charge' AND BidID = 0")
						Else
							drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("BidID = " & intBidID & " AND ChargeOrCost = 'Charge'")
						End If

						' With no load orders, ReDim to -1 yields an empty array rather than
						' failing.
						ReDim intAccountingInvoiceRows(mobjCurrentLoadInvoice.LoadOrderScreenIDs.Count - 1)
						For i = 0 To mobjCurrentLoadInvoice.LoadOrderScreenIDs.Count - 1
							intAccountingInvoiceRows(i) = mobjCurrentLoadInvoice.LoadOrderScreenIDs.Item(i)
						Next

						' The pickup date comes from the origin stop and is 0 when that value is
						' missing.
						intInvoiceScreenID = CreateChargeInvoice(intExistingCustomerLoadInvoiceScreenID, .CustomerBillToContactID, clsStringFunctions.Nz(drCustomerRateProfile("AgentContactServiceID"), 0), intAccountingInvoiceRows, clsStringFunctions.Nz(drCarrierLoadStop("PickupOrDropoffDateTimeBeginInt"), 0), strCustomerBillToContactType, drBillToShipmentCharges, intBidID)
						mintNewChargeLoadInvoiceScreenID = intInvoiceScreenID
					End With
				End If

				If intInvoiceScreenID = 0 Then
					strPRONumber = ""
				Else
					drCarrier = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intInvoiceScreenID)
					strPRONumber = clsStringFunctions.Nz(drCarrier("PRONumber"))
					'Set additional fields that need to be updated,
					'Since they are part of the LoadInvoices table.
					drCarrier("CarrierSCAC") = strCarrierAgentSCAC
					drCarrier("CarrierName") = strCarrierAgentName
					drCarrier("CarrierServiceDescription") = strCarrierAgentServiceDescription
				End If

				'Second, create client charges.
				intClientInvoiceScreenID = 0
				If drClientRateProfile IsNot Nothing Then

					' Client charge invoices are always PPD and are created with bill-to contact
					' 0.
					strCustomerBillToContactType = "PPD"

					If intBidID = 0 Then
						drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Client' AND BidID = 0")
					Else
						drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("BidID = " & intBidID & " AND ChargeOrCost = 'Client'")
					End If

					ReDim intAccountingInvoiceRows(mobjCurrentLoadInvoice.LoadOrderScreenIDs.Count - 1)
					For i = 0 To mobjCurrentLoadInvoice.LoadOrderScreenIDs.Count - 1
						intAccountingInvoiceRows(i) = mobjCurrentLoadInvoice.LoadOrderScreenIDs.Item(i)
					Next

					intClientInvoiceScreenID = CreateChargeInvoice(intExistingClientLoadInvoiceScreenID, 0, clsStringFunctions.Nz(drClientRateProfile("AgentContactServiceID"), 0), intAccountingInvoiceRows, clsStringFunctions.Nz(drCarrierLoadStop("PickupOrDropoffDateTimeBeginInt"), 0), strCustomerBillToContactType, drBillToShipmentCharges, intBidID)
					drCarrier = LoadDataSet.Tables("LoadInvoices").Rows.Find(intClientInvoiceScreenID)
					' The client invoice is marked Client Quote, which keeps it apart from the
					' customer charge invoice built above.
					drCarrier("InvoiceStatus") = "Client Quote"

					'Set additional fields that need to be updated,
					'Since they are part of the LoadInvoices table.
					drCarrier("CarrierSCAC") = strCarrierAgentSCAC
					drCarrier("CarrierName") = strCarrierAgentName
					drCarrier("CarrierServiceDescription") = strCarrierAgentServiceDescription
				End If

				'Third and last, create carrier cost.
				'Define source of carrier cost.
				drBillToShipmentCharges = Nothing
				If objDSContactServices.Tables("ShipmentContactServiceCharges") IsNot Nothing Then
					If intBidID = 0 Then
						drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Cost' AND BidID = 0")
					Else
						drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("BidID = " & intBidID & " AND ChargeOrCost = 'Cost'")
					End If
				End If

				'Copy the selected agent to the LoadInvoices row.
				With drCurrentLoadInvoice
					.Item("AgentContactID") = intCarrierContactID
					.Item("ParentAgentContactID") = intCarrierParentContactID
					.Item("AgentContactName") = strCarrierName
					.Item("AgentContactCode") = strCarrierCode
					.Item("AgentContactServiceID") = intCarrierServiceID
					.Item("ServiceModeID") = objDRSelectedContactService("ServiceModeID")
					.Item("ServiceDescription") = strCarrierServiceDescription

					' The service is Direct only when both origin and destination are direct. A
					' missing value counts as direct.
					If CBool(clsStringFunctions.Nz(objDRSelectedContactService("ServiceGuideOriginIsDirect"), True)) And CBool(clsStringFunctions.Nz(objDRSelectedContactService("ServiceGuideDestinationIsDirect"), True)) Then
						.Item("DirectOrIndirect") = "Direct"
					Else
						.Item("DirectOrIndirect") = "Indirect"
					End If

					' This is replaced by the newly saved bid ID when the selected service was not
					' yet a bid.
					.Item("BidID") = intBidID

					'GET A NEW PRO NUMBER FOR THE BILL TO CONTACT, IF ONE IS AVAILABLE.
					intBillToContactID = clsStringFunctions.Nz(.Item("BillToContactID"), 0)
					If intBillToContactID <> 0 Then
						strPRONumber = ""
						' Any exception from the PRO lookup is discarded. An empty result leaves
						' the existing PRONumber unchanged.
						Try
							strPRONumber = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.ILoadInvoices,BridaLin")), ILoadInvoices).GetNewContactAgentPRONumber(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intBillToContactID, intCarrierContactID, drCarrierLoadStop.Item("StopCity").ToString, drCarrierLoadStop.Item("StopState").ToString, drCarrierLoadStop.Item("StopZip").ToString, drCarrierLoadStop.Item("StopCountry").ToString, "", intCarrierAgentContactAgentAccountID, intCarrierAgentRateProfilePricingID, mobjUserInfo.UserName)
						Catch ex As Exception
							strPRONumber = ""
						End Try
						If strPRONumber <> "" Then .Item("PRONumber") = strPRONumber
					End If

					.Item("RateBaseDescription") = objDRSelectedContactService("CarrierRateBaseDescription")
					.Item("RateBaseUserName") = objDRSelectedContactService("CarrierRateBaseUserName")
					.Item("RateBasePassword") = objDRSelectedContactService("CarrierRateBasePassword")
					.Item("RateBaseAccountNumber") = objDRSelectedContactService("CarrierRateBaseAccountNumber")
					.Item("RateBaseAccessKey") = objDRSelectedContactService("CarrierRateBaseAccessKey")
					.Item("RateReferenceNumber") = objDRSelectedContactService("RateReferenceNumber")
					.Item("ServiceGuideTransitDays") = objDRSelectedContactService("ServiceGuideTransitDays")

					.Item("CarrierSCAC") = strCarrierAgentSCAC
					.Item("CarrierName") = strCarrierAgentName
					.Item("CarrierServiceDescription") = strCarrierAgentServiceDescription
					' The selected row's SCACCode is compared with the resolved SCAC. That SCAC
					' may have come from the contact when the row had no CarrierName.
					.Item("AgentIsCarrier") = (objDRSelectedContactService("SCACCode") = strCarrierAgentSCAC)


					'When selecting a record from the rate analysis screen, the user is selecting a carrier rate profile price.
					.Item("RateProfilePricingID") = intCarrierAgentRateProfilePricingID
					If intCarrierAgentRateProfilePricingID <> 0 Then
						'Need to load bill to information from the selected tariff.
						If objRateProfiles Is Nothing Then objRateProfiles = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
						' A pricing ID requires CarrierRateProfileBillToContactID on the selected
						' row, because Convert.ToInt32 throws on DBNull.
						dsCarrier = objRateProfiles.GetRateProfilePricingBillToAddress(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intCarrierAgentRateProfilePricingID, Convert.ToInt32(objDRSelectedContactService("CarrierRateProfileBillToContactID")), mobjUserInfo.UserName)
						' The address is applied only when exactly one row comes back. Zero or
						' several rows leave the bill-to fields as they were.
						If dsCarrier.Tables(0).Rows.Count = 1 Then
							.Item("BillToName") = dsCarrier.Tables(0).Rows(0).Item("BillToName")
							.Item("BillToStreet") = dsCarrier.Tables(0).Rows(0).Item("BillToStreet")
							.Item("BillToCity") = dsCarrier.Tables(0).Rows(0).Item("BillToCity")
							.Item("BillToState") = dsCarrier.Tables(0).Rows(0).Item("BillToState")
							.Item("BillToZip") = dsCarrier.Tables(0).Rows(0).Item("BillToZip")
							.Item("BillToCountry") = dsCarrier.Tables(0).Rows(0).Item("BillToCountry")
							.Item("BillToAttention") = dsCarrier.Tables(0).Rows(0).Item("BillToAttention")
							.Item("BillToPhone") = dsCarrier.Tables(0).Rows(0).Item("BillToPhone")
							.Item("BillToFax") = dsCarrier.Tables(0).Rows(0).Item("BillToFax")
							.Item("BillToEmail") = dsCarrier.Tables(0).Rows(0).Item("BillToEmail")
							' The bill-to contact is switched after intBillToContactID was read
							' above. The PRO number and the GL codes below still use the contact
							' from before the move.
							If clsStringFunctions.Nz(dsCarrier.Tables(0).Rows(0).Item("MoveToBillToContactID"), 0) <> 0 Then
								'CONVERT BROKERAGE BILLING OF AGENT TO CUSTOMER BILLING.
								.Item("BillToContactID") = dsCarrier.Tables(0).Rows(0).Item("MoveToBillToContactID")
								.Item("MethodOfPayment") = "3P"
								mobjDSLoad.Tables("Loads").Rows(0).Item("LoadTypeID") = clsTFEnums.LoadTypeID.Brokerage
							End If
						End If
					End If
				End With

				'Need to clear out the existing charge rows of the freight bill.
				For Each drCarrier In drCurrentLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
					' Rows already marked deleted are skipped, and all remaining cost charges are
					' removed before the new ones are added.
					If drCarrier.RowState <> DataRowState.Deleted Then drCarrier.Delete()
				Next

				'Add the carrier cost charges, if any, to the freight bill.
				'If charges do not exist, skip over this code.
				If drBillToShipmentCharges IsNot Nothing Then
					' GL codes are loaded only for a bill-to contact. Without one, the new charges
					' get no GL code.
					If intBillToContactID <> 0 Then
						dsChargeGLCodes = objContacts.GetContactChargeGLCodes(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, 0, intBillToContactID)
					End If

					For Each drCarrier In drBillToShipmentCharges
						If drCarrier.RowState <> DataRowState.Deleted Then
							'Create new record for each load invoice charge.
							drNewChargeRow = CreateInvoiceChargeRow(drCurrentLoadInvoice("LoadInvoiceScreenID"), clsStringFunctions.Nz(drCurrentLoadInvoice("LoadInvoiceID"), 0))
							'Add new record to load invoice charges.
							With drNewChargeRow
								.Item("ChargeID") = drCarrier("ChargeID")
								.Item("ChargeCode") = drCarrier("ChargeCode")
								.Item("ChargeDescription") = drCarrier("ChargeDescription")
								.Item("ChargeType") = drCarrier("ChargeType")
								.Item("ChargeUnits") = drCarrier("ChargeUnits")
								.Item("ChargeUnitQuantity") = drCarrier("ChargeUnitQuantity")
								.Item("UnitCharge") = drCarrier("UnitCharge")
								.Item("ChargeAmount") = drCarrier("ChargeAmount")
								.Item("ChargeComments") = drCarrier("ChargeComments")

								'Take the cost GL codes of the bill to contact.
								If dsChargeGLCodes IsNot Nothing Then
									If clsStringFunctions.Nz(drCarrier("ChargeID"), 0) <> 0 Then
										drFoundRows = dsChargeGLCodes.Tables(0).Select("ChargeID=" & drCarrier("ChargeID").ToString)
										' A GL code is set only on exactly one match. A missing or
										' duplicated ChargeID entry leaves the code blank.
										If drFoundRows.Length = 1 Then
											.Item("GLCodeID") = drFoundRows(0).Item("CostGLCodeID")
											.Item("GLCode") = drFoundRows(0).Item("CostGLCode")
										End If
									End If
								End If
							End With
							mobjDSLoad.Tables("LoadInvoiceCharges").Rows.Add(drNewChargeRow)
						End If
					Next
				End If

				' iNextDVRow is kept across iterations, so each DataView row is examined at most
				' once even when several extra bids are saved.
				iNextDVRow = 0
				' An already-saved bid is reused as is. New bid records are written only when the
				' selected service is not yet a bid.
				If intBidID = 0 Then

					'Process for loading bids into database.
					'The variable intNumberofExtraBidsToSave determines the process.
					'If intNumberofExtraBidsToSave = 0, we are saving a single manually selected rate shop.
					'If intNumberofExtraBidsToSave > 0, we are also saving a bunch of records from the DataView.
					For i = 0 To intNumberofExtraBidsToSave
						If i = 0 Then
							drCarrierContactService = objDRSelectedContactService
						Else
							If objDVContactServicesSorted Is Nothing Then
								Exit For
							Else
								'Find the next record in the DataView that still needs a bid.
								drCarrierContactService = Nothing
								Do While iNextDVRow < objDVContactServicesSorted.Count()
									' These assignments overwrite the carrier, service, bid and
									' pricing IDs read from the selected row. Iteration 0 uses the
									' selected row's values, and every later iteration uses the
									' last DataView row examined.
									intCarrierContactID = clsStringFunctions.Nz(objDVContactServicesSorted.Item(iNextDVRow).Item("ContactID"), 0)
									intCarrierServiceID = clsStringFunctions.Nz(objDVContactServicesSorted.Item(iNextDVRow).Item("ContactServiceID"), 0)
									intBidID = clsStringFunctions.Nz(objDVContactServicesSorted.Item(iNextDVRow).Item("BidID"), 0)
									intCarrierAgentRateProfilePricingID = clsStringFunctions.Nz(objDVContactServicesSorted.Item(iNextDVRow).Item("CarrierRateProfilePricingID"), 0)

									'Situations handled below:
									'The record has already been saved as a bid.
									'The record is the same as the selected contact service selection.
									'No carrier charges exist for the proposed contact service assignment.
									'The contact service can't be found, or a new record must be added.
									If intBidID <> 0 Then
										iNextDVRow += 1
									ElseIf intCarrierContactID = objDRSelectedContactService("ContactID") And intCarrierServiceID = objDRSelectedContactService("ContactServiceID") Then
										iNextDVRow += 1
									ElseIf clsStringFunctions.Nz(objDVContactServicesSorted.Item(iNextDVRow).Item("CarrierNetRate"), 0) <= 0 Then
										iNextDVRow += 1
									Else
										' The candidate must still exist as an unsaved
										' ShipmentContactServices row. When several rows match,
										' the first one is used.
										drFoundRows = objDSContactServices.Tables("ShipmentContactServices").Select("ContactID=" & intCarrierContactID & " AND ContactServiceID=" & intCarrierServiceID & " AND BidID=0")
										If drFoundRows.Length = 0 Then
											iNextDVRow += 1
										Else
											'Exit the Do While loop to save a new row.
											'Increment the iNextDVRow variable, if another bid happens, the next row is read from the DataView.
											iNextDVRow += 1
											drCarrierContactService = drFoundRows(0)
											Exit Do
										End If
									End If
								Loop
								'Nothing left to do.
								If drCarrierContactService Is Nothing Then Exit For
							End If
						End If

						'Create Bid record.
						objBids = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))
						dsCarrier = objBids.GetBid(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, -1)
						drCarrier = dsCarrier.Tables("Bids").NewRow

						drCarrier("BidID") = 0
						' Extra bids point to the bid saved on iteration 0, which is why that one
						' must be saved first.
						If i > 0 Then drCarrier("ParentBidID") = mintAssignedCarrierBidID

						drCarrier("LoadID") = drCurrentLoadInvoice("LoadID")
						drCarrier("LoadInvoiceID") = drCurrentLoadInvoice("LoadInvoiceID")

						If i = 0 Then
							drCarrier("BidType") = "Bid"
						Else
							drCarrier("BidType") = "Rateshop Bid"
						End If
						drCarrier("BidStatus") = "Active"

						drCarrier("AgentContactID") = intCarrierContactID
						drCarrier("AgentContactServiceID") = intCarrierServiceID

						'Only set contact name on first interation.
						If i = 0 Then drCarrier("AgentContactPersonName") = strCarrierContactName

						'Carrier information will come from ContactServiceCharge or ContactService tables.
						'Set for all bids.
						drCarrier("CarrierSCAC") = drCarrierContactService("CarrierSCAC")
						drCarrier("CarrierName") = drCarrierContactService("CarrierName")
						drCarrier("CarrierServiceDescription") = drCarrierContactService("CarrierServiceDescription")

						'Set for all bids.
						drCarrier("ReferenceNumber") = ""

						'Use same bid amount as the Charge record.
						drCarrier("BidAmount") = drCarrierContactService("CarrierNetRate")

						drCarrier("OriginName") = drCarrierLoadStop("StopName")
						drCarrier("OriginStreet") = drCarrierLoadStop("StopStreet")
						drCarrier("OriginCity") = drCarrierLoadStop("StopCity")
						drCarrier("OriginState") = drCarrierLoadStop("StopState")
						drCarrier("OriginZip") = drCarrierLoadStop("StopZip")
						drCarrier("OriginCountry") = drCarrierLoadStop("StopCountry")
						drCarrier("OriginAirportCode") = drCarrierLoadStop("StopAirportCode")

						drCarrier("DestinationName") = drDestinationLoadStop("StopName")
						drCarrier("DestinationStreet") = drDestinationLoadStop("StopStreet")
						drCarrier("DestinationCity") = drDestinationLoadStop("StopCity")
						drCarrier("DestinationState") = drDestinationLoadStop("StopState")
						drCarrier("DestinationZip") = drDestinationLoadStop("StopZip")
						drCarrier("DestinationCountry") = drDestinationLoadStop("StopCountry")
						drCarrier("DestinationAirportCode") = drDestinationLoadStop("StopAirportCode")

						'Totals are taken from the origin stop.
						drCarrier("Mileage") = drCarrierLoadStop("TotalMileage")
						drCarrier("Pieces") = drCarrierLoadStop("TotalPieces")
						drCarrier("Pallets") = drCarrierLoadStop("TotalPallets")
						drCarrier("ActualWeight") = drCarrierLoadStop("TotalActualWeight")
						drCarrier("DimWeight") = drCarrierLoadStop("TotalDimWeight")
						drCarrier("Cube") = drCarrierLoadStop("TotalCube")

						drCarrier("PickupRequestedDateTimeBeginInt") = drCarrierLoadStop("PickupOrDropoffDateTimeBeginInt")
						drCarrier("PickupRequestedDateTimeBeginTime") = drCarrierLoadStop("PickupOrDropoffDateTimeBeginTime")
						drCarrier("PickupRequestedDateTimeEndInt") = drCarrierLoadStop("PickupOrDropoffDateTimeEndInt")
						drCarrier("PickupRequestedDateTimeEndTime") = drCarrierLoadStop("PickupOrDropoffDateTimeEndTime")

						'All Dropoff variables are taken from the destination stop of the load invoice.
						drCarrier("DropoffRequestedDateTimeBeginInt") = drDestinationLoadStop("PickupOrDropoffDateTimeBeginInt")
						drCarrier("DropoffRequestedDateTimeBeginTime") = drDestinationLoadStop("PickupOrDropoffDateTimeBeginTime")
						drCarrier("DropoffRequestedDateTimeEndInt") = drDestinationLoadStop("PickupOrDropoffDateTimeEndInt")
						drCarrier("DropoffRequestedDateTimeEndTime") = drDestinationLoadStop("PickupOrDropoffDateTimeEndTime")

						'Pricing related info.
						drCarrier("RateBaseDescription") = drCarrierContactService("CarrierRateBaseDescription")
						drCarrier("RateBaseUserName") = drCarrierContactService("CarrierRateBaseUserName")
						drCarrier("RateBasePassword") = drCarrierContactService("CarrierRateBasePassword")
						drCarrier("RateBaseAccountNumber") = drCarrierContactService("CarrierRateBaseAccountNumber")
						drCarrier("RateBaseAccessKey") = drCarrierContactService("CarrierRateBaseAccessKey")
						drCarrier("RateReferenceNumber") = drCarrierContactService("RateReferenceNumber")
						drCarrier("ServiceGuideTransitDays") = drCarrierContactService("ServiceGuideTransitDays")

						drCarrier("RateProfilePricingID") = drCarrierContactService("CarrierRateProfilePricingID")

						' For extra bids, this tests the DataView row's pricing ID. The bill-to is
						' copied from the freight bill as updated above, including any move.
						If intCarrierAgentRateProfilePricingID <> 0 Then
							If objRateProfiles Is Nothing Then objRateProfiles = mobjObjectActivator.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))
							drCarrier("MethodOfPayment") = drCarrierContactService("CarrierRateProfileMethodOfPayment")
							drCarrier("BillToContactID") = drCurrentLoadInvoice("BillToContactID")
							drCarrier("BillToName") = drCurrentLoadInvoice("BillToName")
							drCarrier("BillToStreet") = drCurrentLoadInvoice("BillToStreet")
							drCarrier("BillToCity") = drCurrentLoadInvoice("BillToCity")
							drCarrier("BillToState") = drCurrentLoadInvoice("BillToState")
							drCarrier("BillToZip") = drCurrentLoadInvoice("BillToZip")
							drCarrier("BillToCountry") = drCurrentLoadInvoice("BillToCountry")
						End If

						drCarrier("MessageReferenceID") = 0
						dsCarrier.Tables("Bids").Rows.Add(drCarrier)

						'Parse the contact service charge datatable for carrier charges
						'and create a BidCharge record for each of them.
						drBillToShipmentCharges = objDSContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactID = " & intCarrierContactID & " AND AgentContactServiceID = " & intCarrierServiceID & " AND ChargeOrCost = 'Cost' AND BidID = 0")

						'Create bid charge records.
						For Each drNewChargeRow In drBillToShipmentCharges
							drCarrier = dsCarrier.Tables("BidCharges").NewRow

							drCarrier("BidID") = 0

							drCarrier("ChargeID") = drNewChargeRow("ChargeID")
							drCarrier("ChargeCode") = drNewChargeRow("ChargeCode")
							drCarrier("ChargeDescription") = drNewChargeRow("ChargeDescription")

							drCarrier("ChargeUnits") = drNewChargeRow("ChargeUnits")
							drCarrier("ChargeUnitQuantity") = drNewChargeRow("ChargeUnitQuantity")
							drCarrier("UnitCharge") = drNewChargeRow("UnitCharge")
							drCarrier("ChargeAmount") = drNewChargeRow("ChargeAmount")

							drCarrier("ChargeComments") = drNewChargeRow("ChargeComments")

							dsCarrier.Tables("BidCharges").Rows.Add(drCarrier)
						Next

						intNewBidID = objBids.SaveBid(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, dsCarrier, mobjUserInfo.UserName)
						' Only the first saved bid becomes the assigned bid and is stored on the
						' freight bill, replacing the BidID set earlier.
						If i = 0 Then
							mintAssignedCarrierBidID = intNewBidID
							drCurrentLoadInvoice("BidID") = intNewBidID
						End If

						' This runs after every saved bid and passes the assigned bid ID. It is
						' skipped while the freight bill has no database ID.
						If clsStringFunctions.Nz(drCurrentLoadInvoice("LoadInvoiceID"), 0) > 0 Then
							objBids.DeleteRateshopBids(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, drCurrentLoadInvoice("LoadInvoiceID"), mintAssignedCarrierBidID, mobjUserInfo.UserName)
						End If
					Next
				Else
					' No bid records are created for an existing bid. Its ID becomes the assigned
					' one.
					mintAssignedCarrierBidID = intBidID
				End If

				'Recalculate totals with information from the assigned carrier pricing.
				SyncLoadTotals(False)

				' Totals are recalculated only on this path. The insurance False return skips the
				' recalculation.
				Return True
			Catch ex As Exception
				Throw ex
			Finally

				drCarrier = Nothing
				drFoundRows = Nothing

				If dsCarrier IsNot Nothing Then dsCarrier.Dispose()

				objContacts = Nothing
				drNewChargeRow = Nothing
				drBillToShipmentCharges = Nothing
				drCustomerRateProfile = Nothing
				drLoadInvoiceStop = Nothing

				drCurrentLoadInvoice = Nothing
				objRateProfiles = Nothing
				drCarrierLoadStop = Nothing
			End Try
		End Function

	End Class
End Namespace
