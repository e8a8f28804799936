' Builds a serializable snapshot of one invoice from a load's in-memory DataSet. The snapshot
' holds its origin and destination stops, the order, item and stop screen IDs it covers, a length
' figure, accessorial charge codes and a hazmat flag. The constructor does all of the work in one
' pass: it finds the invoice row, resolves its stops and walks DataSet child relations to collect
' IDs and lengths. When user info is present, it then resolves the bill-as, customer, PPD and COL
' contacts through an IContacts object from the object activator, and a contact with a parent is
' replaced by that parent. Afterwards only the customer bill-to contact, the third-party bill-to
' contact and the rate profile description can change, and setting the third-party ID runs its own
' contact lookup.
Option Explicit On
Imports System.Data.SqlClient
Imports BridaLin.modCoreUtilityFunctions

Namespace ClientObjects

<Serializable()> _
Public Class clsLoadInvoice
	Inherits clsClientObject

	Private mintLoadInvoiceScreenID As Integer
	Private mintOriginLoadStopScreenID As Integer
	Private mintDestinationLoadStopScreenID As Integer
	''' <summary>
	''' These ArrayLists hold boxed Integer screen IDs filled by the constructor, and their
	''' properties return these same list instances, so a caller that edits a returned list edits
	''' this object's state.
	''' </summary>
	Private marrLoadOrderScreenIDs As New ArrayList
	Private marrLoadOrderItemScreenIDs As New ArrayList
	Private marrLoadStopScreenIDs As New ArrayList

	' This is the customer bill to contact ID uploaded with the load.
	Private mintCustomerBillToContactID As Integer
	Private mstrCustomerBillToContactCode As String
	Private mstrCustomerBillToContactName As String
	Private mstrCustomerMethodOfPayment As String

	' This is the PPD contact data.
	Private mintPPDBillToContactID As Integer
	Private mstrPPDBillToContactCode As String

	' This is the COL contact data
	Private mintCOLBillToContactID As Integer
	Private mstrCOLBillToContactCode As String

	' This is the 3P bill to contact data provided by the LoadInvoice.bill_to_contact_id when
	' LoadInvoice.method_of_payment = '3P'.  The LoadInvoice.bill_to_contact_id will contain
	' the contact we should link the outsourced to with this quote.

	Private mint3PBillToContactID As Integer
	Private mstr3PBillToContactCode As String
	Private mstr3PBillToContactName As String

	' This property will hold the bill as contact id to use in outsourcing for this invoice
	Private mintBillAsContactID As Integer

	''' <summary>
	''' For Cost invoices this is the largest per-stop sum of order TotalLength; for any other
	''' invoice type it is the total over all of the invoice's orders.
	''' </summary>
	Private mdecMaxStopLength As Decimal

	Private mint3PBillToContactIDX As Integer
	Private mstr3PBillToContactCodeX As String

	''' <summary>
	''' Copied from the origin stop's PickupOrDropoffDateTimeBeginInt, or 0 when that column is
	''' null.
	''' </summary>
	Private mintPickupRequestedDateInt As Integer

	''' <summary>
	''' Charge codes are kept in the order they are met, and duplicates across orders are kept.
	''' </summary>
	Private marrAccessorials As New ArrayList
	Private mbIsHazMat As Boolean

	Private mstrRateProfileDescription As String


	''' <summary>
	''' Needs LoadDataSet tables with primary keys on screen IDs so Rows.Find works. It throws when
	''' the invoice row, the origin stop or the destination stop cannot be found. Contact lookups
	''' run only when mobjUserInfo is set.
	''' </summary>
	Public Sub New(ByRef RequestSettings As IDictionary, _
			ByRef objObjectActivator As clsObjectActivator, _
			ByVal objUserInfo As clsUserInfo, _
			ByRef objLoad As clsLoad, _
			ByVal intLoadInvoiceScreenID As Integer)

		MyBase.New(RequestSettings, objObjectActivator, objUserInfo)

		Dim objContacts As IContacts
		Dim dtbCustomerBillToContact As DataTable = Nothing
		Dim drLoadOrder As DataRow
		Dim drLoadOrderItem As DataRow
		Dim drLoadInvoice As DataRow
		Dim decStopLength As Decimal
		Dim drLoadStopOrder As DataRow
		Dim bFound As Boolean
		Dim intLoadOrderScreenID As Integer
		Dim drOriginLoadStop As DataRow
		Dim drDestinationLoadStop As DataRow

		Try

			mintLoadInvoiceScreenID = intLoadInvoiceScreenID

			drLoadInvoice = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

			If drLoadInvoice Is Nothing Then
				Throw New Exception("Could not find specified freight bill in underlying data set.")
			End If

			' Determine the origin and destination stop based on the first pickup and last dropoff stops.
			drOriginLoadStop = objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CType(drLoadInvoice("FirstPickupLoadStopScreenID"), Integer))
			drDestinationLoadStop = objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CType(drLoadInvoice("LastDropoffLoadStopScreenID"), Integer))

			' This usually throws on a ConsolidatedInvoice.
			If drOriginLoadStop Is Nothing Then
				Throw New Exception("Cannot determine origin for specified freight bill.")
			End If

			mintOriginLoadStopScreenID = CType(drOriginLoadStop("LoadStopScreenID"), Integer)
			' The origin date is read before the destination check, so it is filled even on the
			' path that goes on to throw for a missing destination.
			mintPickupRequestedDateInt = CInt(clsStringFunctions.Nz(drOriginLoadStop("PickupOrDropoffDateTimeBeginInt"), 0))

			If drDestinationLoadStop Is Nothing Then
				Throw New Exception("Cannot determine destination for specified freight bill.")
			End If

			mintDestinationLoadStopScreenID = CType(drDestinationLoadStop("LoadStopScreenID"), Integer)

			' Now loop through this LoadInvoice, and find the longest length.
			marrLoadOrderScreenIDs.Clear()
			marrLoadOrderItemScreenIDs.Clear()
			marrLoadStopScreenIDs.Clear()
			mdecMaxStopLength = 0

			' Cost invoices reach orders through their invoice stops, and all other invoices link
			' to orders directly. The branches differ in deduplication and in how the length is
			' computed.
			If drLoadInvoice("LoadInvoiceType") = "Cost" Then

				For Each drLoadInvoiceStop As DataRow In drLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

					marrLoadStopScreenIDs.Add(CType(drLoadInvoiceStop("LoadStopScreenID"), Integer))

					With objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CType(drLoadInvoiceStop("LoadStopScreenID"), Integer))

						' The sum is reset for each stop so that stops are compared independently
						' rather than cumulatively.
						decStopLength = 0

						For Each drLoadStopOrder In .GetChildRows("LoadStopsToLoadStopOrders")

							' Nz maps a null TotalLength to 0. A LoadStopOrder whose order is
							' missing from LoadOrders makes Find return Nothing, so indexing it
							' throws.
							decStopLength += clsStringFunctions.Nz(objLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(CType(drLoadStopOrder("LoadOrderScreenID"), Integer))("TotalLength"), 0)

							' The same order can be reached from more than one invoice stop, so
							' the list is scanned linearly and an ID is added only once.
							bFound = False
							For Each intLoadOrderScreenID In marrLoadOrderScreenIDs
								If intLoadOrderScreenID = drLoadStopOrder("LoadOrderScreenID") Then
									bFound = True
									Exit For
								End If
							Next

							If Not bFound Then
								marrLoadOrderScreenIDs.Add(CType(drLoadStopOrder("LoadOrderScreenID"), Integer))
							End If

							For Each drLoadOrderItem In drLoadStopOrder.GetChildRows("LoadStopOrdersToLoadStopOrderItems")

								' Items get the same linear duplicate check; they are read from
								' the stop-order relation, not from the order's own item relation.
								bFound = False
								For Each intLoadOrderItemScreenID As Integer In marrLoadOrderItemScreenIDs
									If intLoadOrderItemScreenID = drLoadOrderItem("LoadOrderItemScreenID") Then
										bFound = True
										Exit For
									End If
								Next

								If Not bFound Then
									marrLoadOrderItemScreenIDs.Add(CType(drLoadOrderItem("LoadOrderItemScreenID"), Integer))
								End If
							Next
						Next

						' Worked example: stop A carries orders of 20 and 15, giving 35, and stop
						' B carries one order of 40, so the maximum becomes 40.
						If decStopLength > mdecMaxStopLength Then
							mdecMaxStopLength = decStopLength
						End If

					End With

				Next

			Else

				' This branch adds IDs without a duplicate check, and items come from the order's
				' own LoadOrdersToLoadOrderItems relation.
				Dim drLoadInvoiceOrder As DataRow
				Dim drLoadOrderX As DataRow

				For Each drLoadInvoiceOrder In drLoadInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")

					drLoadOrderX = objLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(drLoadInvoiceOrder("LoadOrderScreenID"))

					marrLoadOrderScreenIDs.Add(CType(drLoadInvoiceOrder("LoadOrderScreenID"), Integer))
					decStopLength += clsStringFunctions.Nz(drLoadOrderX("TotalLength"), 0)
					For Each drLoadOrderItem In drLoadOrderX.GetChildRows("LoadOrdersToLoadOrderItems")

						marrLoadOrderItemScreenIDs.Add(CType(drLoadOrderItem("LoadOrderItemScreenID"), Integer))

					Next

				Next

				' Here the value is the running total, not a maximum: orders of 20 and 15 give 35.
				' The local starts at 0 because VB initializes numeric locals.
				mdecMaxStopLength = decStopLength

			End If

			marrAccessorials = New ArrayList
			mbIsHazMat = False

			' The hazmat flag becomes True if any collected order has IsHazMat set or carries an
			' accessorial with charge code "HAZ".
			For Each intLoadOrderScreenID In marrLoadOrderScreenIDs

				drLoadOrder = objLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

				If Convert.ToBoolean(clsStringFunctions.Nz(drLoadOrder("IsHazMat"), False)) = True Then
					mbIsHazMat = True
				End If

				' drLoadOrder is reused as the loop variable, and GetChildRows is evaluated once
				' before the loop, so iteration walks the current order's accessorial rows.
				For Each drLoadOrder In drLoadOrder.GetChildRows("LoadOrdersToLoadOrderAccessorials")
					marrAccessorials.Add(drLoadOrder("ChargeCode").ToString)

					' Do we need to reprofile?
					If drLoadOrder("ChargeCode") = "HAZ" Then
						mbIsHazMat = True
					End If
				Next

			Next

			' Go get the customer bill to contact data
			' If the mobjUserInfo object is not set, then we can not do subsequent lookups below.
			' This is really here to accomodate the script code, not for the WinPRILAVEX contact data.

			If Not mobjUserInfo Is Nothing Then

				' We get the bill as contact id (for outsourcing reasons) here;
				' Need to obtain this value from the quote object if it exists; 
				' else, grab it from the user info object
				mintBillAsContactID = 0
				' The bill-as contact comes first from the source quote's ChargeAgentContactID
				' when that value is non-zero.
				If objLoad.SourceQuote IsNot Nothing Then
					If clsStringFunctions.Nz(objLoad.SourceQuote.QuoteDataRow("ChargeAgentContactID"), 0) <> 0 Then
						mintBillAsContactID = clsStringFunctions.Nz(objLoad.SourceQuote.QuoteDataRow("ChargeAgentContactID"), 0)
					End If
				End If

				' The fallback is the user's load type preference keyed "K" plus the first Loads
				' row's LoadTypeID. A missing key, a failed cast or a zero result all end at 0
				' through the Catch.
				If mintBillAsContactID = 0 Then
					Try
						mintBillAsContactID = CType(mobjUserInfo.LoadTypePreferences("K" & objLoad.LoadDataSet.Tables("Loads").Rows(0).Item("LoadTypeID")), clsUserLoadTypePreference).BillAsContactID
						If mintBillAsContactID = 0 Then
							Throw New Exception("not found")
						End If
					Catch e As Exception
						mintBillAsContactID = 0
					End Try
				End If

				' One IContacts instance, resolved by type name through the activator, serves the
				' customer, PPD and COL lookups.
				objContacts = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

				' An invoice with no orders gets zero and empty customer fields, and no lookup is
				' made.
				If marrLoadOrderScreenIDs.Count = 0 Then  ' If no orders in the invoice...

					mintCustomerBillToContactID = 0
					mstrCustomerMethodOfPayment = ""
					mstrCustomerBillToContactCode = ""
					mstrCustomerBillToContactName = ""

				Else

					' Only the first collected order decides the customer. Its BillToContactID is
					' preferred, with OrderContactID used when BillToContactID is null or 0.
					drLoadOrder = objLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(marrLoadOrderScreenIDs.Item(0))

					If clsStringFunctions.Nz(drLoadOrder("BillToContactID"), 0) = 0 Then
						mintCustomerBillToContactID = clsStringFunctions.Nz(drLoadOrder("OrderContactID"), 0)
					Else
						mintCustomerBillToContactID = clsStringFunctions.Nz(drLoadOrder("BillToContactID"), 0)
					End If

					mstrCustomerMethodOfPayment = drLoadOrder("MethodOfPayment").ToString

					' This throws if the contact is not found. A contact with a ParentContactID is
					' replaced by its parent: contact 12 with parent 5 stores ID 5 and the
					' parent's code and name.
					dtbCustomerBillToContact = objContacts.GetContact(mRequestSettings, _
						mobjUserInfo.CompanyID, _
						mobjUserInfo.SubscriberID, _
						mintCustomerBillToContactID, _
						False).Tables(0)

					If dtbCustomerBillToContact.Rows.Count = 0 Then
						Throw New Exception("Could not retrieve customer bill to contact information from database.")
					End If

					If clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactID"), 0) = 0 Then
						mstrCustomerBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ContactCode"))
						mstrCustomerBillToContactName = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ContactName"))
					Else
						mintCustomerBillToContactID = CType(dtbCustomerBillToContact.Rows(0)("ParentContactID"), Integer)
						mstrCustomerBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactCode"))
						mstrCustomerBillToContactName = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactName"))
					End If

					' The table variable is reused for later lookups; the Finally block disposes
					' whatever it last holds.
					dtbCustomerBillToContact.Dispose()

				End If

				' Go collect the PPD Bill to contact data
				With drOriginLoadStop

					' The PPD contact is the origin stop's StopContactID, using the same parent
					' substitution; only the ID and code are kept, not a name.
					If clsStringFunctions.Nz(.Item("StopContactID"), 0) = 0 Then

						mintPPDBillToContactID = 0
						mstrPPDBillToContactCode = ""

					Else

						mintPPDBillToContactID = CType(.Item("StopContactID"), Integer)
						dtbCustomerBillToContact = objContacts.GetContact(mRequestSettings, _
							mobjUserInfo.CompanyID, _
							mobjUserInfo.SubscriberID, _
							mintPPDBillToContactID, _
							False).Tables(0)

						If dtbCustomerBillToContact.Rows.Count = 0 Then
							Throw New Exception("Could not retrieve PPD bill to contact information from database.")
						End If

						If clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactID"), 0) = 0 Then
							mstrPPDBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ContactCode"))
						Else
							mintPPDBillToContactID = CType(dtbCustomerBillToContact.Rows(0)("ParentContactID"), Integer)
							mstrPPDBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactCode"))
						End If

						dtbCustomerBillToContact.Dispose()

					End If

				End With

				' Go collect the COL Bill to contact data
				With drDestinationLoadStop

					' The COL contact is the destination stop's StopContactID, resolved the same
					' way as PPD.
					If clsStringFunctions.Nz(.Item("StopContactID"), 0) = 0 Then

						mintCOLBillToContactID = 0
						mstrCOLBillToContactCode = ""

					Else

						mintCOLBillToContactID = CType(.Item("StopContactID"), Integer)
						dtbCustomerBillToContact = objContacts.GetContact(mRequestSettings, _
							mobjUserInfo.CompanyID, _
							mobjUserInfo.SubscriberID, _
							mintCOLBillToContactID, _
							False).Tables(0)

						If dtbCustomerBillToContact.Rows.Count = 0 Then
							Throw New Exception("Could not retrieve COL bill to contact information from database.")
						End If

						If clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactID"), 0) = 0 Then
							mstrCOLBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ContactCode"))
						Else
							mintCOLBillToContactID = CType(dtbCustomerBillToContact.Rows(0)("ParentContactID"), Integer)
							mstrCOLBillToContactCode = clsStringFunctions.Nz(dtbCustomerBillToContact.Rows(0)("ParentContactCode"))
						End If

						dtbCustomerBillToContact.Dispose()

					End If

				End With

			End If

			' This runs even without user info. It stores the invoice's BillToContactID directly,
			' with no lookup and no parent substitution, so the third-party code and name stay
			' unset until the ThirdPartyBillToContactID setter runs.
			If drLoadInvoice("MethodOfPayment").ToString = "3P" Then

				mint3PBillToContactID = CType(clsStringFunctions.Nz(drLoadInvoice("BillToContactID"), 0), Integer)

			End If

		Catch e As Exception

			Throw e

		Finally

			' References are released, and the last contact table is disposed even when a lookup
			' threw.
			objContacts = Nothing
			If Not dtbCustomerBillToContact Is Nothing Then
				dtbCustomerBillToContact.Dispose()
			End If

			drLoadOrder = Nothing
			drLoadOrderItem = Nothing
			drLoadInvoice = Nothing
			drLoadStopOrder = Nothing
			drOriginLoadStop = Nothing
			drDestinationLoadStop = Nothing

		End Try

	End Sub

	''' <summary>
	''' Returns a new String array copy on each call, and a zero-length array (declared with bound
	''' -1) rather than Nothing when there are no accessorials.
	''' </summary>
	Public ReadOnly Property Accessorials() As String()
		Get
			Dim i As Integer
			Dim arrAccessorials(-1) As String

			If marrAccessorials.Count = 0 Then
				Return arrAccessorials
			Else
				ReDim arrAccessorials(marrAccessorials.Count - 1)
				For i = 0 To marrAccessorials.Count - 1
					arrAccessorials(i) = marrAccessorials(i).ToString
				Next i
				Return arrAccessorials
			End If
		End Get
	End Property

	''' <summary>
	''' The constructor never assigns this; it is only filled through this setter.
	''' </summary>
	Public Property RateProfileDescription() As String
		Get
			Return mstrRateProfileDescription
		End Get
		Set(ByVal Value As String)
			mstrRateProfileDescription = Value
		End Set
	End Property

	Public ReadOnly Property IsHazMat() As Boolean
		Get
			Return mbIsHazMat
		End Get
	End Property

	Public ReadOnly Property OriginLoadStopScreenID() As Integer
		Get
			Return mintOriginLoadStopScreenID
		End Get
	End Property

	Public ReadOnly Property DestinationLoadStopScreenID() As Integer
		Get
			Return mintDestinationLoadStopScreenID
		End Get
	End Property

	''' <summary>
	''' Returns the live list, not a copy, unlike Accessorials.
	''' </summary>
	Public ReadOnly Property LoadOrderScreenIDs() As ArrayList
		Get
			Return marrLoadOrderScreenIDs
		End Get
	End Property

	Public ReadOnly Property LoadOrderItemScreenIDs() As ArrayList
		Get
			Return marrLoadOrderItemScreenIDs
		End Get
	End Property

	Public ReadOnly Property LoadStopScreenIDs() As ArrayList
		Get
			Return marrLoadStopScreenIDs
		End Get
	End Property

	Public ReadOnly Property LoadInvoiceScreenID() As Integer
		Get
			Return mintLoadInvoiceScreenID
		End Get
	End Property

	Public ReadOnly Property CustomerBillToContactID() As Integer
		Get
			Return mintCustomerBillToContactID
		End Get
	End Property

	Public ReadOnly Property CustomerBillToContactCode() As String
		Get
			Return mstrCustomerBillToContactCode
		End Get
	End Property

	Public ReadOnly Property CustomerBillToContactName() As String
		Get
			Return mstrCustomerBillToContactName
		End Get
	End Property

	Public ReadOnly Property CustomerMethodOfPayment() As String
		Get
			Return mstrCustomerMethodOfPayment
		End Get
	End Property

	''' <summary>
	''' Overwrites the customer bill-to fields with no database check, and leaves
	''' CustomerMethodOfPayment unchanged.
	''' </summary>
	Public Sub SetCustomerBillToContact(ByVal intContactID As Integer, ByVal strContactCode As String, ByVal strContactName As String)

		mintCustomerBillToContactID = intContactID
		mstrCustomerBillToContactCode = strContactCode
		mstrCustomerBillToContactName = strContactName

	End Sub

	Public ReadOnly Property PPDBillToContactID() As Integer
		Get
			Return mintPPDBillToContactID
		End Get
	End Property

	Public ReadOnly Property PPDBillToContactCode() As String
		Get
			Return mstrPPDBillToContactCode
		End Get
	End Property

	Public ReadOnly Property COLBillToContactID() As Integer
		Get
			Return mintCOLBillToContactID
		End Get
	End Property

	Public ReadOnly Property COLBillToContactCode() As String
		Get
			Return mstrCOLBillToContactCode
		End Get
	End Property

	Public ReadOnly Property BillAsContactID() As Integer
		Get
			Return mintBillAsContactID
		End Get
	End Property

	''' <summary>
	''' The meaning depends on invoice type: the per-stop maximum for Cost invoices, otherwise the
	''' sum over all of the invoice's orders.
	''' </summary>
	Public ReadOnly Property MaxStopLength() As Decimal
		Get
			Return mdecMaxStopLength
		End Get
	End Property

	''' <summary>
	''' The getter may hold a raw ID from the constructor. The setter clears all three fields on 0;
	''' otherwise it looks the contact up, switches to its parent when one exists, and throws when
	''' either lookup returns no rows. It needs mobjUserInfo set.
	''' </summary>
	Public Property ThirdPartyBillToContactID() As Integer
		Get
			Return mint3PBillToContactID
		End Get
		Set(ByVal Value As Integer)

			Dim objContacts As IContacts
			Dim dtbContact As DataTable = Nothing

			Try

				If Value = 0 Then
					mint3PBillToContactID = 0
					mstr3PBillToContactCode = ""
					mstr3PBillToContactName = ""
				Else
					objContacts = CType(mobjObjectActivator.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

					' Go verify the bill to contact is valid, and obtain key attributes for it.
					dtbContact = objContacts.GetContact(mRequestSettings, _
						mobjUserInfo.CompanyID, _
						mobjUserInfo.SubscriberID, _
						Value, _
						False).Tables(0)

					If dtbContact.Rows.Count = 0 Then
						Throw New Exception("Could not retrieve 3P bill to contact information from database.")
					End If

					' Only one level of parent is followed: the parent's row is used as returned,
					' even if it has a parent of its own.
					If clsStringFunctions.Nz(dtbContact.Rows(0)("ParentContactID"), 0) <> 0 Then
						' If the contact has a parent, get the parent's attributes...
						dtbContact = objContacts.GetContact(mRequestSettings, _
							mobjUserInfo.CompanyID, _
							mobjUserInfo.SubscriberID, _
							CType(dtbContact.Rows(0)("ParentContactID"), Integer), _
							False).Tables(0)
						If dtbContact.Rows.Count = 0 Then
							Throw New Exception("Could not retrieve 3P parent bill to contact information from database.")
						End If
					End If

					' All three fields are assigned only after the lookups succeed, so a failed
					' lookup leaves the previous values. Because the ID is read from the returned
					' row, setting 12 when its parent is 5 stores 5.
					mint3PBillToContactID = CType(clsStringFunctions.Nz(dtbContact.Rows(0)("ContactID"), 0), Integer)
					mstr3PBillToContactCode = clsStringFunctions.Nz(dtbContact.Rows(0)("ContactCode"))
					mstr3PBillToContactName = clsStringFunctions.Nz(dtbContact.Rows(0)("ContactName"))
				End If

			Catch e As Exception

				Throw e

			Finally

				If Not dtbContact Is Nothing Then
					dtbContact.Dispose()
				End If

				objContacts = Nothing

			End Try


		End Set
	End Property

	''' <summary>
	''' Empty or unset until the ThirdPartyBillToContactID setter has run, because the constructor
	''' stores only the ID.
	''' </summary>
	Public ReadOnly Property ThirdPartyBillToContactCode() As String
		Get
			Return mstr3PBillToContactCode
		End Get
	End Property

	Public ReadOnly Property ThirdPartyBillToContactName() As String
		Get
			Return mstr3PBillToContactName
		End Get
	End Property

	''' <summary>
	''' Holds the origin stop's begin date-time integer captured in the constructor, or 0 when it
	''' was null.
	''' </summary>
	Public ReadOnly Property PickupRequestedDateInt() As Integer
		Get
			Return mintPickupRequestedDateInt
		End Get
	End Property

End Class

End Namespace
