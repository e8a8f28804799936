' Chooses who one invoice (PRO) in the in-memory load dataset is billed to, then copies that
' contact's billing details onto the invoice row. SetLoadInvoiceBillTo first finds the invoice's
' pickup and dropoff stops: through its first order for Charge invoices, otherwise through
' LoadInvoiceStops. It turns each stop into a bill-to contact ID. Then it either sets the method
' of payment from a supplied contact, or picks the contact from the existing method of payment.
' Last, it reads the contact through IContacts, rebuilds the sales reps on Charge invoices and
' fills the BillTo fields and a formatted address. With Option Strict Off, Object values from
' DataRow.Item are compared to strings and assigned to Integers without casts.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Namespace ClientObjects
Partial Public Class clsLoad
	Inherits clsClientObject
	Implements ICloneable

	''' <summary>
	''' intLoadInvoiceScreenID is the LoadInvoices primary key. int3PBillToContactID is the
	''' third-party contact, or with bOverrideMethodOfPayment the contact that decides the method of
	''' payment. Every path that does not throw returns True.
	''' </summary>
	Public Function SetLoadInvoiceBillTo(ByVal intLoadInvoiceScreenID As Integer, ByVal int3PBillToContactID As Integer, ByVal bOverrideMethodOfPayment As Boolean) As Boolean
		Dim dsGetContact As DataSet
		Dim dtContact As DataTable = Nothing
		Dim drLoadInvoice As DataRow
		Dim drLoadStop As DataRow
		Dim drPickupStop As DataRow = Nothing
		Dim drDropoffStop As DataRow = Nothing
		Dim drLoadOrder As DataRow = Nothing
		Dim arLoadInvoiceOrders() As DataRow
		Dim arLoadStopOrders() As DataRow
		Dim intCounter As Integer
		Dim intPickupBillToContactID As Integer
		Dim intBillToContactID As Integer
		Dim intDropoffBillToContactID As Integer
		Dim bGetSalesRepData As Boolean
		Dim bGetAddressData As Boolean
		Dim drContactSalesRep As DataRow
		Dim drLoadInvoiceSalesRep As DataRow
		Dim dtContactAddresses As DataTable = Nothing
		Dim arContactAddresses() As DataRow
		Dim objSystemUtilities As ISystemUtilities
		
		Try
			
			drPickupStop = Nothing
			drDropoffStop = Nothing
			drLoadOrder = Nothing
			drLoadInvoice = Nothing
			
			' An override must name a real contact, because the method of payment is worked out by
			' comparing that contact with the stop bill-tos.
			If bOverrideMethodOfPayment And int3PBillToContactID <= 0 Then
				Throw New Exception("Cannot specify override MOP to SetLoadInvoiceBillTo without passing a billto contactid.")
			End If
			
			' Rows.Find searches by the table's primary key, so LoadInvoices must have one
			' defined.
			drLoadInvoice = mobjDSLoad.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
			
			If drLoadInvoice Is Nothing Then
				Throw New Exception("Could not find PRO in underlying dataset.")
			End If
			
			' For Charge invoices the stops come from the invoice's first order by OrderSequence.
			' The first pickup is kept and each later dropoff overwrites the last, so stops P1,
			' P2, D1, D2 give pickup P1 and dropoff D2.
			If drLoadInvoice.Item("LoadInvoiceType") = "Charge" Then
				arLoadInvoiceOrders = mobjDSLoad.Tables("LoadInvoiceOrders").Select("LoadInvoiceScreenID = " & drLoadInvoice.Item("LoadInvoiceScreenID"), "OrderSequence")
				If arLoadInvoiceOrders.Length > 0 Then
					drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(arLoadInvoiceOrders(0).Item("LoadOrderScreenID"))
					arLoadStopOrders = mobjDSLoad.Tables("LoadStopOrders").Select("LoadOrderScreenID = " & drLoadOrder.Item("LoadOrderScreenID"), "OrderSequence")
					For intCounter = 0 To arLoadStopOrders.Length - 1
						drLoadStop = mobjDSLoad.Tables("LoadStops").Rows.Find(arLoadStopOrders(intCounter).Item("LoadStopScreenID"))
						If drLoadStop.Item("PickupOrDropoff") = "P" Then
							If drPickupStop Is Nothing Then
								drPickupStop = drLoadStop
							End If
						ElseIf drLoadStop.Item("PickupOrDropoff") = "D" Then
							
							drDropoffStop = drLoadStop
							
						End If
					Next intCounter
				End If
			Else
				' Other invoice types walk every stop in StopSequence and keep only stops linked
				' to this invoice in LoadInvoiceStops. As with Charge, the first pickup and the
				' last dropoff win.
				For Each drLoadStop In mobjDSLoad.Tables("LoadStops").Select("", "StopSequence")
					If drLoadStop.RowState <> DataRowState.Deleted Then
						arLoadStopOrders = mobjDSLoad.Tables("LoadInvoiceStops").Select("LoadInvoiceScreenID = " & drLoadInvoice.Item("LoadInvoiceScreenID") & " AND LoadStopScreenID = " & drLoadStop.Item("LoadStopScreenID"))
						If arLoadStopOrders.Length > 0 Then
							'Grab the stop(s) associated with the invoice.  At most, only 2 will be returned with one being the pickup and the other a dropoff for a transfer PRO.
							If drLoadStop.Item("PickupOrDropoff") = "P" Then
								If drPickupStop Is Nothing Then
									drPickupStop = drLoadStop
								End If
							ElseIf drLoadStop.Item("PickupOrDropoff") = "D" Then
								drDropoffStop = drLoadStop
							End If
						End If
					End If
				Next drLoadStop
				If Not drPickupStop Is Nothing Then
					arLoadStopOrders = mobjDSLoad.Tables("LoadStopOrders").Select("LoadStopScreenID = " & drPickupStop.Item("LoadStopScreenID"), "OrderSequence")
					If arLoadStopOrders.Length > 0 Then
						drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(arLoadStopOrders(0).Item("LoadOrderScreenID"))
					End If
				End If
			End If
			
			' A stop's bill-to is its parent contact when set, otherwise its own contact.
			' ParentStopContactID null with StopContactID 42 gives 42; with no pickup stop the ID
			' stays 0.
			If Not drPickupStop Is Nothing Then
				If Nz(drPickupStop.Item("ParentStopContactID"), 0) = 0 Then
					intPickupBillToContactID = Nz(drPickupStop.Item("StopContactID"), 0)
				Else
					intPickupBillToContactID = Nz(drPickupStop.Item("ParentStopContactID"), 0)
				End If
			End If
			
			If Not drDropoffStop Is Nothing Then
				If Nz(drDropoffStop.Item("ParentStopContactID"), 0) = 0 Then
					intDropoffBillToContactID = Nz(drDropoffStop.Item("StopContactID"), 0)
				Else
					intDropoffBillToContactID = Nz(drDropoffStop.Item("ParentStopContactID"), 0)
				End If
			End If
			
			' The supplied contact, rolled up to its parent, sets the method of payment: PPD if it
			' matches the pickup bill-to, COL if it matches the dropoff, else 3P. The pickup is
			' tested first, so when both stops share one bill-to the result is PPD. Example:
			' contact 57 with parent 12 and pickup bill-to 12 gives PPD and bill-to 12.
			If bOverrideMethodOfPayment Then
				intBillToContactID = int3PBillToContactID
				
				' The last argument is False because only the main contact table is needed to
				' compare IDs here.
				dsGetContact = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intBillToContactID, False)
				dtContact = dsGetContact.Tables(0)
				' An unknown contact leaves MethodOfPayment unchanged and sets the bill-to to 0,
				' so every BillTo field is cleared further down.
				If dtContact.Rows.Count = 0 Then
					intBillToContactID = 0
				Else
					If Nz(dtContact.Rows(0).Item("ParentContactID"), 0) <> 0 Then
						intBillToContactID = dtContact.Rows(0).Item("ParentContactID")
					End If
					
					If intBillToContactID = intPickupBillToContactID Then
						drLoadInvoice.Item("MethodOfPayment") = "PPD"
					ElseIf intBillToContactID = intDropoffBillToContactID Then 
						drLoadInvoice.Item("MethodOfPayment") = "COL"
					Else
						drLoadInvoice.Item("MethodOfPayment") = "3P"
					End If
				End If
				
				' dtContact stays assigned after Dispose, so the block further down reuses this
				' table unless sales reps must be reloaded.
				dtContact.Dispose()
				
			Else
				' Without an override the existing method of payment picks the contact: PPD uses
				' the pickup, COL the dropoff, and any other value, including none, uses the
				' supplied third-party ID.
				Select Case Nz(drLoadInvoice.Item("MethodOfPayment"))
					Case "PPD"
						intBillToContactID = intPickupBillToContactID
					Case "COL"
						intBillToContactID = intDropoffBillToContactID
					Case Else
						intBillToContactID = int3PBillToContactID
				End Select
			End If
			
			' A negative ID ends the call without touching the invoice row. For example, MOP 3P
			' with int3PBillToContactID -1 returns at once.
			If intBillToContactID < 0 Then
				Return True
			End If
			
			bGetSalesRepData = False
			' Payment terms and sales reps are reloaded only for Charge invoices whose bill-to is
			' actually changing. The same rule for Cost invoices (next condition) decides whether
			' contact addresses are fetched.
			If drLoadInvoice.Item("LoadInvoiceType") = "Charge" And Nz(drLoadInvoice.Item("BillToContactID"), 0) <> intBillToContactID Then bGetSalesRepData = True
			
			bGetAddressData = False
			If drLoadInvoice.Item("LoadInvoiceType") = "Cost" And Nz(drLoadInvoice.Item("BillToContactID"), 0) <> intBillToContactID Then bGetAddressData = True
			
			'Now set up the BillToXYZ fields on the Invoice
			If dtContact Is Nothing OrElse bGetSalesRepData Then
				' The contact already read on the override path is reused unless sales reps are
				' needed. This lookup asks for the extra tables only when sales reps or addresses are needed.
				dsGetContact = CType(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, intBillToContactID, (bGetSalesRepData Or bGetAddressData))
				' On this path dtContact is the row for intBillToContactID itself, after any
				' parent roll-up.
				dtContact = dsGetContact.Tables(0)
				
				' The address table is used only when it was returned; otherwise the billing
				' fields on the contact row are used.
				If bGetAddressData AndAlso dsGetContact.Tables.Contains("ContactAddresses") Then
					dtContactAddresses = dsGetContact.Tables("ContactAddresses")
				End If
				
			End If
			
			' A contact with no row is treated like no contact, so the BillTo fields are cleared.
			If dtContact.Rows.Count = 0 Then
				intBillToContactID = 0
			Else
				If bGetSalesRepData Then
					
					' Payment terms are copied only when the sales reps are refreshed, that is on
					' a Charge invoice whose bill-to changed.
					drLoadInvoice.Item("PaymentTerms") = dtContact.Rows(0).Item("PaymentTerms")
					
					'Remove all existing rows from the LoadInvoiceSalesReps datatable.first
					For Each drLoadInvoiceSalesRep In drLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceSalesReps")
						' Deleted rows stay among the child rows until changes are accepted, so
						' rows already marked are skipped.
						If drLoadInvoiceSalesRep.RowState <> DataRowState.Deleted Then
							drLoadInvoiceSalesRep.Delete()
						End If
					Next drLoadInvoiceSalesRep
					
					'Now add in all of the rows from the contact.
					For Each drContactSalesRep In dsGetContact.Tables("ContactSalesReps").Rows
						
						If drContactSalesRep.RowState <> DataRowState.Deleted Then
							drLoadInvoiceSalesRep = mobjDSLoad.Tables("LoadInvoiceSalesReps").NewRow
							
							' Each copied rep gets LoadInvoiceSalesRepID 0 and both invoice keys,
							' which link it to this invoice.
							drLoadInvoiceSalesRep.Item("LoadInvoiceSalesRepID") = 0
							drLoadInvoiceSalesRep.Item("LoadInvoiceScreenID") = drLoadInvoice.Item("LoadInvoiceScreenID")
							drLoadInvoiceSalesRep.Item("LoadInvoiceID") = drLoadInvoice.Item("LoadInvoiceID")
							drLoadInvoiceSalesRep.Item("SalesRepID") = drContactSalesRep.Item("SalesRepID")
							drLoadInvoiceSalesRep.Item("FirstName") = drContactSalesRep.Item("FirstName")
							drLoadInvoiceSalesRep.Item("MiddleName") = drContactSalesRep.Item("MiddleName")
							drLoadInvoiceSalesRep.Item("LastName") = drContactSalesRep.Item("LastName")
							drLoadInvoiceSalesRep.Item("SalesRepName") = drContactSalesRep.Item("SalesRepName")
							drLoadInvoiceSalesRep.Item("CommissionPercentage") = drContactSalesRep.Item("CommissionPercentage")
							
							mobjDSLoad.Tables("LoadInvoiceSalesReps").Rows.Add(drLoadInvoiceSalesRep)
						End If
					Next drContactSalesRep
				End If
			End If
			
			' No bill-to contact, from a zero ID, an unknown contact or an empty lookup, resets
			' the IDs to 0 and every text field to an empty string.
			If intBillToContactID = 0 Then
				
                drLoadInvoice.Item("BillToContactID") = 0
                drLoadInvoice.Item("ParentBillToContactID") = 0
                drLoadInvoice.Item("BillToContactCode") = ""
                drLoadInvoice.Item("BillToContactName") = ""
                drLoadInvoice.Item("BillToName") = ""
                drLoadInvoice.Item("BillToAttention") = ""
                drLoadInvoice.Item("BillToStreet") = ""
                drLoadInvoice.Item("BillToCity") = ""
                drLoadInvoice.Item("BillToState") = ""
                drLoadInvoice.Item("BillToZip") = ""
                drLoadInvoice.Item("BillToCountry") = ""
                drLoadInvoice.Item("BillToAddress") = ""
                drLoadInvoice.Item("BillToPhone") = ""
                drLoadInvoice.Item("BillToFax") = ""
                drLoadInvoice.Item("BillToEmail") = ""
			Else
                With drLoadInvoice
                    ' BillToContactID is taken from the contact row, not from intBillToContactID.
                    ' When the override table is reused this is the supplied contact, and
                    ' ParentBillToContactID holds its parent.
                    .Item("BillToContactID") = Nz(dtContact.Rows(0).Item("ContactID"))
                    .Item("ParentBillToContactID") = Nz(dtContact.Rows(0).Item("ParentContactID"), 0)
                    .Item("BillToContactCode") = Nz(dtContact.Rows(0).Item("ContactCode"))
                    .Item("BillToContactName") = Nz(dtContact.Rows(0).Item("ContactName"))
                    ' For Cost invoices with address data, exactly one 'Carrier Bill To' address
                    ' is used. No match or several matches fall back to the contact's billing
                    ' fields.
                    If bGetAddressData And Not (dtContactAddresses Is Nothing) Then
                        arContactAddresses = dtContactAddresses.Select("ContactAddressType = 'Carrier Bill To'")
                        If arContactAddresses.Length = 1 Then
                            .Item("BillToName") = Nz(arContactAddresses(0).Item("Name"))
                            .Item("BillToAttention") = Nz(arContactAddresses(0).Item("Attention"))
                            .Item("BillToStreet") = Nz(arContactAddresses(0).Item("Street"))
                            .Item("BillToCity") = Nz(arContactAddresses(0).Item("City"))
                            .Item("BillToState") = Nz(arContactAddresses(0).Item("State"))
                            .Item("BillToZip") = Nz(arContactAddresses(0).Item("Zip"))
                            ' A missing country falls back to the user's default country, so the
                            ' formatted address always gets a country value.
                            .Item("BillToCountry") = Nz(arContactAddresses(0).Item("Country"), mobjUserInfo.DefaultCountry)
                            .Item("BillToPhone") = Nz(arContactAddresses(0).Item("Phone"))
                            .Item("BillToFax") = Nz(arContactAddresses(0).Item("Fax"))
                            .Item("BillToEmail") = Nz(arContactAddresses(0).Item("Email"))
                        Else
                            .Item("BillToName") = Nz(dtContact.Rows(0).Item("ContactBillingName"))
                            ' An empty billing attention falls back to the contact person's name;
                            ' the email uses the contact person's email the same way.
                            If Nz(dtContact.Rows(0).Item("ContactBillingAttention")) = "" Then
                                .Item("BillToAttention") = Nz(dtContact.Rows(0).Item("ContactPersonName"))
                            Else
                                .Item("BillToAttention") = Nz(dtContact.Rows(0).Item("ContactBillingAttention"))
                            End If
                            .Item("BillToStreet") = Nz(dtContact.Rows(0).Item("ContactBillingStreet"))
                            .Item("BillToCity") = Nz(dtContact.Rows(0).Item("ContactBillingCity"))
                            .Item("BillToState") = Nz(dtContact.Rows(0).Item("ContactBillingState"))
                            .Item("BillToZip") = Nz(dtContact.Rows(0).Item("ContactBillingZip"))
                            .Item("BillToCountry") = Nz(dtContact.Rows(0).Item("ContactBillingCountry"), mobjUserInfo.DefaultCountry)
                            .Item("BillToPhone") = Nz(dtContact.Rows(0).Item("ContactBillingPhone"))
                            .Item("BillToFax") = Nz(dtContact.Rows(0).Item("ContactBillingFax"))
                            If Nz(dtContact.Rows(0).Item("ContactBillingEmail")) = "" Then
                                .Item("BillToEmail") = Nz(dtContact.Rows(0).Item("ContactPersonEmail"))
                            Else
                                .Item("BillToEmail") = Nz(dtContact.Rows(0).Item("ContactBillingEmail"))
                            End If

                        End If
                    Else
                        ' Same billing-field mapping and fallbacks as the branch above, used when
                        ' no address data was fetched.
                        .Item("BillToName") = Nz(dtContact.Rows(0).Item("ContactBillingName"))
                        If Nz(dtContact.Rows(0).Item("ContactBillingAttention")) = "" Then
                            .Item("BillToAttention") = Nz(dtContact.Rows(0).Item("ContactPersonName"))
                        Else
                            .Item("BillToAttention") = Nz(dtContact.Rows(0).Item("ContactBillingAttention"))
                        End If
                        .Item("BillToStreet") = Nz(dtContact.Rows(0).Item("ContactBillingStreet"))
                        .Item("BillToCity") = Nz(dtContact.Rows(0).Item("ContactBillingCity"))
                        .Item("BillToState") = Nz(dtContact.Rows(0).Item("ContactBillingState"))
                        .Item("BillToZip") = Nz(dtContact.Rows(0).Item("ContactBillingZip"))
                        .Item("BillToCountry") = Nz(dtContact.Rows(0).Item("ContactBillingCountry"), mobjUserInfo.DefaultCountry)
                        .Item("BillToPhone") = Nz(dtContact.Rows(0).Item("ContactBillingPhone"))
                        .Item("BillToFax") = Nz(dtContact.Rows(0).Item("ContactBillingFax"))
                        If Nz(dtContact.Rows(0).Item("ContactBillingEmail")) = "" Then
                            .Item("BillToEmail") = Nz(dtContact.Rows(0).Item("ContactPersonEmail"))
                        Else
                            .Item("BillToEmail") = Nz(dtContact.Rows(0).Item("ContactBillingEmail"))
                        End If
                    End If

                    ' The formatted address is built from the BillTo values just written, so it
                    ' has to come after them.
                    objSystemUtilities = mobjObjectActivator.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
                    .Item("BillToAddress") = objSystemUtilities.GetFormattedAddress(mRequestSettings, Nz(.Item("BillToName")), Nz(.Item("BillToAttention")), Nz(.Item("BillToStreet")), Nz(.Item("BillToCity")), Nz(.Item("BillToState")), Nz(.Item("BillToZip")), Nz(.Item("BillToCountry")), True)
                End With
            End If
            
            Return True
            
        Catch ex As Exception
            ' The error goes to the caller. Changes already made to the invoice and sales-rep rows
            ' are not undone.
            Throw ex
            
        Finally
            
            drPickupStop = Nothing
                drDropoffStop = Nothing
                drLoadOrder = Nothing
                arLoadInvoiceOrders = Nothing
                arLoadStopOrders = Nothing
                drLoadStop = Nothing
                drLoadInvoice = Nothing
                arContactAddresses = Nothing
                drContactSalesRep = Nothing
                
                ' Finally runs on every exit, including both Return True paths, so the contact
                ' tables and dataset are disposed each time.
                If Not dtContact Is Nothing Then
                    dtContact.Dispose()
                End If
                If Not dtContactAddresses Is Nothing Then
                    dtContactAddresses.Dispose()
                End If
                If Not dsGetContact Is Nothing Then
                    dsGetContact.Dispose()
                End If
                drLoadInvoiceSalesRep = Nothing
                objSystemUtilities = Nothing
            
        End Try
		
	End Function
	
End Class
End Namespace
