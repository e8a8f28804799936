' Builds, loads, saves and tenders a bill of lading held in a DataSet with BillOfLadings,
' BillOfLadingStops, BillOfLadingItems and BillOfLadingAccessorials tables. CreateBOLFromLoadID
' fetches a load and picks its single Charge or Cost invoice. CreateBOLFromLoadDS then copies
' invoice, carrier, order and stop data into a new header row plus stop, item and accessorial
' rows, and calls SaveBillOfLading. SaveBillOfLading fills default open and close times,
' recomputes totals through SyncBillOfLadingTotals and sends the DataSet to the ILoadInvoices
' service. Most members read the first header row, so a BOL must first be loaded through the
' BillOfLadingID setter, SetBillOfLadingDataSet or CreateBOLFromLoadDS. GetEDispatchInfo and
' IsEDispatchInfoValid fill and check the carrier login fields that TenderBillOfLading relies on.
Namespace ClientObjects
''' <summary>
''' Client-side wrapper over one bill-of-lading DataSet. Every service object is obtained through
''' mobjObjectActivator and called with mRequestSettings and the company, subscriber and user name
''' from mobjUserInfo; these members are not declared here and come from clsClientObject.
''' </summary>
Public Class clsBillOfLading
	Inherits clsClientObject

	''' <summary>
	''' The current bill-of-lading DataSet. It is replaced by the BillOfLadingID setter, by
	''' SetBillOfLadingDataSet and by CreateBOLFromLoadDS, and every header, item and total member
	''' works on it.
	''' </summary>
	Dim mobjDSBOL As DataSet
	''' <summary>
	''' Load DataSet kept from the last CreateBOLFromLoadDS call. SyncBillOfLadingTotals copies
	''' mileage, stop count and length from it only when it is set, so a BOL loaded by ID alone
	''' skips that step.
	''' </summary>
	Dim mobjDSLoad As DataSet
	Dim mbAddNew As Boolean ' Indicates whether the data object is new
	Dim mlngWriteLockID As Long ' Object write lock ID
	Dim mbIsReadOnly As Boolean ' Indicates whether the data object is read only
	''' <summary>
	''' First pickup and last dropoff stop IDs. SetBillOfLadingDataSet fills them from
	''' BillOfLadingStops row positions, while CreateBOLFromLoadDS picks them by StopSequence. Both
	''' stay 0 until one of those runs.
	''' </summary>
	Dim mintFirstPickupLoadStopID As Integer
	Dim mintLastDropoffLoadStopID As Integer

	Public ReadOnly Property FirstPickupLoadStopID() As Integer
		Get
			Return mintFirstPickupLoadStopID
		End Get
	End Property

	Public ReadOnly Property LastDropoffLoadStopID() As Integer
		Get
			Return mintLastDropoffLoadStopID
		End Get
	End Property

	Public ReadOnly Property BillOfLadingDataSet() As DataSet
		Get
			Return mobjDSBOL
		End Get
	End Property

	Public Property BillOfLadingID() As Integer ' The BillOfLadingID in the underlying dataset
		Get

			' Get bill of lading id
			Try
				' Any failure, such as no DataSet, no header row or a DBNull ID, yields 0. The
				' setter treats 0 as a request for a new BOL.
				Return Convert.ToInt32(mobjDSBOL.Tables("BillOfLadings").Rows(0)("BillOfLadingID"))
			Catch
				Return 0
			End Try

		End Get
		Set(value As Integer)

			Dim dsBOL As Data.DataSet = Nothing
			Dim AddNew As Boolean = False
			Dim dr As Data.DataRow = Nothing

			' The service is asked for the BOL with the given ID. When value is 0, the returned
			' DataSet only supplies the table shapes, and a default header row is appended with ID
			' 0 and the user's company and subscriber.
			Try
				' Get bill of lading
				dsBOL = DirectCast(mobjObjectActivator.GetObject( _
				 Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
				 ILoadInvoices).GetBillOfLading( _
				 mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
				 value, mobjUserInfo.UserName)
				If value = 0 Then
					AddNew = True
					dr = dsBOL.Tables("BillOfLadings").NewRow
					' Set default values
					dr("BillOfLadingID") = 0
					dr("CompanyID") = mobjUserInfo.CompanyID
					dr("SubscriberID") = mobjUserInfo.SubscriberID
					dsBOL.Tables("BillOfLadings").Rows.Add(dr)
				Else
					AddNew = False
					Dim bError As Boolean = False
					' An existing ID must come back with at least one header row. An empty table
					' and a missing table both end in the same exception.
					Try
						dr = dsBOL.Tables("BillOfLadings").Rows(0)
					Catch ex As Exception
						bError = True
					End Try
					If dr Is Nothing Then bError = True
					If bError = True Then Throw New Exception("Error retrieving bill of lading from database.")
				End If

				' Passes write lock 0 and resets changes. SetBillOfLadingDataSet also recomputes
				' the first pickup and last dropoff stop IDs from the loaded stops.
				SetBillOfLadingDataSet(dsBOL, AddNew, 0, True)

			Catch ex As Exception
				Throw ex
			Finally
				dsBOL = Nothing
				dr = Nothing
			End Try

		End Set
	End Property

	Public ReadOnly Property BillOfLadingDataRow() As DataRow ' The updateable bill of lading row
		Get

			Try
				' Relies on BillOfLadings being the first table, since other members reach the
				' same row by name. Callers that index the result directly, as SaveBillOfLading
				' does, fail when nothing is loaded. IsEDispatchSupported and IsEDispatchInfoValid
				' catch that case and return False.
				Return mobjDSBOL.Tables(0).Rows(0)
			Catch
				Return Nothing
			End Try

		End Get
	End Property

	Public Sub SetBillOfLadingDataSet(ByRef objDSBOL As DataSet, ByVal bAddNew As Boolean, _
		lngWriteLockID As Long, ByVal bResetChanges As Boolean, Optional bAddEventHandlers As Boolean = True)

		' Set class vars.
		Try
			' Takes the caller's DataSet reference as the working BOL.
			mbAddNew = bAddNew
			mobjDSBOL = objDSBOL
			If mbAddNew Then
				mlngWriteLockID = 0
				mbIsReadOnly = False
			Else
				mlngWriteLockID = 0
				mbIsReadOnly = False
			End If

			' Stop IDs are taken by row position, not by sequence. The first row gives the first
			' pickup, and the last row gives the last dropoff only when there are two or more
			' rows. For example, rows with LoadStopID 11, 12, 13 give 11 and 13; a single row 11
			' gives 11 and 0; no rows give 0 and 0. A missing BillOfLadingStops table throws.
			mintFirstPickupLoadStopID = 0
			mintLastDropoffLoadStopID = 0
			For intCtr As Integer = 0 To mobjDSBOL.Tables("BillOfLadingStops").Rows.Count - 1
				If intCtr = 0 Then
					mintFirstPickupLoadStopID = mobjDSBOL.Tables("BillOfLadingStops").Rows(intCtr)("LoadStopID")
				ElseIf intCtr = mobjDSBOL.Tables("BillOfLadingStops").Rows.Count - 1 Then
					mintLastDropoffLoadStopID = mobjDSBOL.Tables("BillOfLadingStops").Rows(intCtr)("LoadStopID")
				End If
			Next

		Catch ex As Exception
			Throw ex
		End Try

	End Sub

	Public Sub New(ByRef RequestSettings As IDictionary, ByRef objObjectActivator As clsObjectActivator, ByVal objUserInfo As clsUserInfo)
		' The three arguments go to the base class, which supplies the request settings, activator
		' and user info used by every service call here.
		MyBase.New(RequestSettings, objObjectActivator, objUserInfo)
	End Sub

	Public ReadOnly Property IsCanadian() As Boolean
		Get
			Try
				' True only when both origin and destination country are exactly "CA". Both sides
				' are evaluated because And is used. A missing header row, or a DBNull country
				' that cannot be compared, raises inside the Try and returns False.
				Return CBool(mobjDSBOL.Tables("BillOfLadings").Rows(0)("OriginCountry") = "CA" And _
					mobjDSBOL.Tables("BillOfLadings").Rows(0)("DestinationCountry") = "CA")
			Catch
				Return False
			End Try
		End Get
	End Property

	Public Function CreateBOLFromLoadID(ByVal intLoadID As Integer, ByVal strLoadInvoiceType As String, _
		ByVal strComments As String, ByVal decCODAmount As Decimal, _
		ByVal strTrailerLoadedBy As String, ByVal strFreightCountedBy As String) As Integer

		Dim dsLoad As DataSet = Nothing
		Dim drs() As DataRow

		Try
			' Get the load dataset
			dsLoad = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.ILoads,BridaLin")), _
			  ILoads).GetLoad(mRequestSettings, mobjUserInfo.CompanyID, _
				 mobjUserInfo.SubscriberID, intLoadID, False)

			' Only checks that the load header table has a row. Invoice selection below depends on
			' the LoadInvoices table.
			If dsLoad.Tables(0).Rows.Count = 0 Then Throw New Exception("Could not retrieve load from database.")

			' Find the load invoice
			If strLoadInvoiceType = "Charge" Then
				drs = dsLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Charge'", "")
				If drs.Length <> 1 Then
					Throw New Exception("Could not determine invoice to create bill of lading.")
				End If
			Else
				drs = dsLoad.Tables("LoadInvoices").Select("LoadInvoiceType='Cost'", "")
				If drs.Length <> 1 Then
					Throw New Exception("Could not determine invoice to create bill of lading.")
				End If
			End If

			' Passes Nothing for the stop IDs, so every stop on the load is used, in StopSequence
			' order.
			Return CreateBOLFromLoadDS(dsLoad, Convert.ToInt32(drs(0)("LoadInvoiceID")), strComments, Nothing, strTrailerLoadedBy, strFreightCountedBy)

		Catch ex As Exception
			Throw ex
		Finally
			' The load DataSet is disposed here even though CreateBOLFromLoadDS kept a reference
			' to it in mobjDSLoad.
			If dsLoad IsNot Nothing Then dsLoad.Dispose()
			drs = Nothing
		End Try

	End Function

	Public Function CreateBOLFromLoadDS(ByRef objDSLoad As Data.DataSet, ByVal intLoadInvoiceID As Integer, _
		ByVal strComments As String, ByVal intLoadStopIDs As Integer(), _
		ByVal strTrailerLoadedBy As String, ByVal strFreightCountedBy As String) As Integer

		Dim intCtr As Integer
		Dim objLoadInvoices As ILoadInvoices
		Dim dr As DataRow
		Dim drLoadInvoice As DataRow = Nothing
		Dim drOrigin As DataRow = Nothing
		Dim drDestination As DataRow = Nothing
		Dim intOriginSequence As Integer = 0
		Dim intDestinationSequence As Integer = 0
		Dim ds As Data.DataSet
		Dim drs() As DataRow
		Dim bFound As Boolean
		Dim drLoadOrder As DataRow
		Dim drLoadStop As DataRow
		Dim drConsItems() As DataRow
		Dim alConsIDs As ArrayList
		Dim drRateBase As DataRow
		Dim htConsIDs As Hashtable

		Dim intAgentContactID As Integer = 0

		Try

			' Stored so that SyncBillOfLadingTotals, reached through SaveBillOfLading at the end
			' of this method, can copy invoice mileage, stops and length into the header.
			mobjDSLoad = objDSLoad

			' Enumerate load invoices until we find the one specified
			For Each drInvoice As DataRow In mobjDSLoad.Tables("LoadInvoices").Rows
				' Late-bound comparison of the column value with the requested ID. The first match
				' wins.
				If drInvoice("LoadInvoiceID") = intLoadInvoiceID Then
					drLoadInvoice = drInvoice
					Exit For
				End If
			Next
			' Make sure we found what we were looking for
			If drLoadInvoice Is Nothing Then Throw New Exception( _
				"Could not find load invoice in underlying dataset.")

			' With no stop list, every stop's ID is taken in StopSequence order. For example,
			' stops 20, 10 and 30 at sequences 2, 1 and 3 give {10, 20, 30}. With a caller's list,
			' the BillOfLadingStops rows added later follow the caller's order.
			' SetBillOfLadingDataSet later reads first and last by that order.
			If intLoadStopIDs Is Nothing Then
				' Select all load stops
				ReDim intLoadStopIDs(mobjDSLoad.Tables("LoadStops").Rows.Count - 1)
				drs = mobjDSLoad.Tables("LoadStops").Select("", "StopSequence")
				For intCtr = 0 To drs.Length - 1
					intLoadStopIDs(intCtr) = Convert.ToInt32(drs(intCtr)("LoadStopID"))
				Next
			End If

			' Enumerate load stops until we find the origin and destinations specified
			intOriginSequence = 9999
			intDestinationSequence = 0
			For Each drLoadStop In mobjDSLoad.Tables("LoadStops").Rows
				bFound = False
				' Linear search of the selected IDs for each load stop. Stops not in the list are
				' skipped entirely.
				For intCtr = 0 To intLoadStopIDs.Count - 1
					If drLoadStop("LoadStopID") = intLoadStopIDs(intCtr) Then
						bFound = True
						Exit For
					End If
				Next
				If bFound = True Then
					' Make sure this is for the carrier on the load invoice
					If clsStringFunctions.Nz(drLoadStop("AgentContactID"), 0) = 0 Then
						Throw New Exception("One or more selected stops does not have a carrier specified.")
					ElseIf intAgentContactID = 0 Then
						intAgentContactID = Convert.ToInt32(clsStringFunctions.Nz(drLoadStop("AgentContactID"), 0))
					ElseIf intAgentContactID <> Convert.ToInt32(clsStringFunctions.Nz(drLoadStop("AgentContactID"), 0)) Then
						' If a carrier has already been set and it's not the same, then error
						Throw New Exception("Unable to create BOL: the stops on the selected freight bill reference more than one carrier.")
					End If
					' Stops whose PickupOrDropoff is neither "P" nor "D" still pass the carrier
					' check and are copied as BOL stops, but can never be origin or destination.
					If drLoadStop("PickupOrDropoff") = "P" Then
						If Convert.ToInt32(drLoadStop("StopSequence")) < intOriginSequence Then
							intOriginSequence = drLoadStop("StopSequence")
							drOrigin = drLoadStop
						End If
					ElseIf drLoadStop("PickupOrDropoff") = "D" Then
						If Convert.ToInt32(drLoadStop("StopSequence")) > intDestinationSequence Then
							intDestinationSequence = drLoadStop("StopSequence")
							drDestination = drLoadStop
						End If
					End If
				End If
			Next
			' Make sure we found origin and destination
			If drOrigin Is Nothing Then Throw New Exception( _
				"Could not find origin for bill of lading.")
			If drDestination Is Nothing Then Throw New Exception( _
				"Could not find destination for bill of lading.")
			' Save first pickup and last dropoff load stop id
			mintFirstPickupLoadStopID = Convert.ToInt32(drOrigin("LoadStopID"))
			mintLastDropoffLoadStopID = Convert.ToInt32(drDestination("LoadStopID"))

			' Get first order (origin) from the order stops
			drs = drOrigin.GetChildRows("LoadStopsToLoadStopOrders")
			If drs.Length = 0 Then
				Throw New Exception("Unable to determine first order on load.")
			End If
			' Rows.Find needs a primary key on LoadOrders. The key value searched is the
			' stop-order's LoadOrderScreenID.
			drLoadOrder = mobjDSLoad.Tables("LoadOrders").Rows.Find(drs(0)("LoadOrderScreenID"))
			If drLoadOrder Is Nothing Then
				Throw New Exception("Could not find first order for bill of lading.")
			End If

			objLoadInvoices = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
			  ILoadInvoices)
			Dim objContacts As IContacts = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.IContacts,BridaLin")), _
			  IContacts)

			' Now get a new bill of lading
			mobjDSBOL = objLoadInvoices.GetBillOfLading( _
			 mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
			 -1, mobjUserInfo.UserName)

			' Add a row to the bill of ladings table
			dr = mobjDSBOL.Tables("BillOfLadings").NewRow

			' Move fields from the load into the BOL
			dr("BillOfLadingID") = 0
			' Get system of measurement
			dr("SystemOfMeasurement") = mobjDSLoad.Tables(0).Rows(0)("SystemOfMeasurement")

			dr("LoadInvoiceID") = drLoadInvoice("LoadInvoiceID")
			dr("LoadInvoiceType") = drLoadInvoice("LoadInvoiceType")
			dr("LoadID") = drLoadInvoice("LoadID")
			' Tender fields start blank. TenderBillOfLading reports the tender outcome through its
			' result object.
			dr("TenderDate") = DBNull.Value
			dr("TenderMethod") = ""
			dr("TenderLocation") = ""
			dr("TenderReferenceNumber") = ""
			dr("TenderStatus") = ""

			dr("AgentContactID") = drLoadInvoice("AgentContactID")
			dr("AgentContactServiceID") = drLoadInvoice("AgentContactServiceID")
			' Overwritten again below, in both branches of the CarrierName check.
			dr("CarrierServiceDescription") = drLoadInvoice("ServiceDescription")

			' Amounts are split by invoice type. Choosing Cost: the Cost amount becomes
			' AgentChargeAmount, and CustomerChargeAmount comes from the single Charge invoice not
			' in 'Client Quote' status. Choosing Charge: the reverse, with no status filter on
			' Cost. Any match count other than one leaves the field unset. For Cost 800, Charge
			' 1000 and a quote Charge 950, choosing Cost gives agent 800, customer 1000 and client
			' 950.
			If drLoadInvoice("LoadInvoiceType") = "Cost" Then
				dr("AgentChargeAmount") = drLoadInvoice("LoadInvoiceAmount")
				drs = mobjDSLoad.Tables("LoadInvoices").Select("(LoadInvoiceType = " _
				 & "'Charge') AND (InvoiceStatus <> 'Client Quote')")
				If drs.Length = 1 Then
					dr("CustomerChargeAmount") = drs(0)("LoadInvoiceAmount")
				End If
			Else
				dr("CustomerChargeAmount") = drLoadInvoice("LoadInvoiceAmount")
				drs = mobjDSLoad.Tables("LoadInvoices").Select("(LoadInvoiceType = " _
				 & "'Cost')")
				If drs.Length = 1 Then
					dr("AgentChargeAmount") = drs(0)("LoadInvoiceAmount")
				End If
			End If
			' ClientChargeAmount is set only when exactly one Charge invoice is in 'Client Quote'
			' status.
			drs = mobjDSLoad.Tables("LoadInvoices").Select("(LoadInvoiceType = " _
			 & "'Charge') AND (InvoiceStatus = 'Client Quote')")
			If drs.Length = 1 Then
				dr("ClientChargeAmount") = drs(0)("LoadInvoiceAmount")
			End If

			' Retrieve the carrier info and move info into BOL
			ds = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
				CInt(drLoadInvoice("AgentContactID")), False)
			If ds.Tables(0).Rows.Count = 0 Then Throw New Exception("Carrier not found in database.")

			dr("AgentSCAC") = ds.Tables(0).Rows(0)("SCACCode")
			dr("AgentName") = ds.Tables(0).Rows(0)("ContactName")
			dr("AgentStreet") = ds.Tables(0).Rows(0)("ContactStreet")
			dr("AgentCity") = ds.Tables(0).Rows(0)("ContactCity")
			dr("AgentState") = ds.Tables(0).Rows(0)("ContactState")
			dr("AgentZip") = ds.Tables(0).Rows(0)("ContactZip")
			dr("AgentCountry") = ds.Tables(0).Rows(0)("ContactCountry")
			dr("AgentWATTS") = ds.Tables(0).Rows(0)("ContactWATTS")
			dr("AgentPhone") = ds.Tables(0).Rows(0)("ContactPhone")
			' Contact person details come from the origin stop rather than the contact record. The
			' carrier contact fields below take the same origin values.
			dr("AgentContactName") = drOrigin("AgentContactPersonName")
			dr("AgentContactPhone") = drOrigin("AgentContactPersonPhone")
			dr("AgentContactFax") = drOrigin("AgentContactPersonFax")
			dr("AgentContactEmail") = drOrigin("AgentContactPersonEmail")

			' When the invoice has no CarrierName (empty or DBNull, since DBNull.ToString is ""),
			' SCAC and name come from the contact record. Otherwise they come from the invoice's
			' own carrier fields. Address and phone always come from the contact record.
			If drLoadInvoice("CarrierName").ToString = "" Then
				dr("CarrierSCAC") = ds.Tables(0).Rows(0)("SCACCode")
				dr("CarrierName") = ds.Tables(0).Rows(0)("ContactName")
				dr("CarrierServiceDescription") = drLoadInvoice("ServiceDescription")
			Else
				dr("CarrierSCAC") = drLoadInvoice("CarrierSCAC")
				dr("CarrierName") = drLoadInvoice("CarrierName")
				dr("CarrierServiceDescription") = drLoadInvoice("CarrierServiceDescription")
			End If
			dr("CarrierStreet") = ds.Tables(0).Rows(0)("ContactStreet")
			dr("CarrierCity") = ds.Tables(0).Rows(0)("ContactCity")
			dr("CarrierState") = ds.Tables(0).Rows(0)("ContactState")
			dr("CarrierZip") = ds.Tables(0).Rows(0)("ContactZip")
			dr("CarrierCountry") = ds.Tables(0).Rows(0)("ContactCountry")
			dr("CarrierWATTS") = ds.Tables(0).Rows(0)("ContactWATTS")
			dr("CarrierPhone") = ds.Tables(0).Rows(0)("ContactPhone")
			dr("CarrierContactName") = drOrigin("AgentContactPersonName")
			dr("CarrierContactPhone") = drOrigin("AgentContactPersonPhone")
			dr("CarrierContactFax") = drOrigin("AgentContactPersonFax")

			' Carrier credentials are copied from the invoice. GetEDispatchInfo replaces them from
			' the payer's account when IsEDispatchInfoValid finds a required one blank.
			dr("CarrierUserName") = drLoadInvoice("RateBaseUserName")
			dr("CarrierPassword") = drLoadInvoice("RateBasePassword")
			dr("CarrierAccountNumber") = drLoadInvoice("RateBaseAccountNumber")
			dr("CarrierWebServiceAccessKey") = drLoadInvoice("RateBaseAccessKey")

			dr("OrderNumber") = drLoadOrder("OrderNumber")
			dr("OrderReferenceNumber") = drLoadOrder("ReferenceNumber")
			dr("OrderContactID") = drLoadOrder("OrderContactID")
			dr("OrderContactName") = drLoadOrder("OrderContactName")
			dr("OrderContactPersonName") = drLoadOrder("OrderContactPersonName")
			dr("OrderContactPersonPhone") = drLoadOrder("OrderContactPersonPhone")
			dr("OrderContactPersonEmail") = drLoadOrder("OrderContactPersonEmail")

			dr("OriginName") = drOrigin("StopName")
			dr("OriginStreet") = drOrigin("StopStreet")
			dr("OriginCity") = drOrigin("StopCity")
			dr("OriginState") = drOrigin("StopState")
			dr("OriginZip") = drOrigin("StopZip")
			dr("OriginCountry") = drOrigin("StopCountry")
			dr("OriginContactName") = drOrigin("StopContactPersonName")
			dr("OriginContactPhone") = drOrigin("StopContactPersonPhone")
			dr("OriginContactFax") = drOrigin("StopContactPersonFax")
			dr("OriginContactEmail") = drOrigin("StopContactPersonEmail")
			dr("OriginSpecialInstructions") = drOrigin("Comments")
			dr("OriginOpenTimeInt") = drOrigin("StopOpenTimeInt")
			dr("OriginOpenTimeTime") = drOrigin("StopOpenTimeTime")
			dr("OriginCloseTimeInt") = drOrigin("StopCloseTimeInt")
			dr("OriginCloseTimeTime") = drOrigin("StopCloseTimeTime")
			dr("OriginAirportCode") = drOrigin("StopAirportCode")
			dr("RequestedPickupDateTimeBeginInt") = drOrigin("PickupOrDropoffDateTimeBeginInt")
			dr("RequestedPickupDateTimeBeginTime") = drOrigin("PickupOrDropoffDateTimeBeginTime")
			dr("RequestedPickupDateTimeEndInt") = _
			 drOrigin("PickupOrDropoffDateTimeEndInt")
			dr("RequestedPickupDateTimeEndTime") = _
			 drOrigin("PickupOrDropoffDateTimeEndTime")

			dr("DestinationName") = drDestination("StopName")
			dr("DestinationStreet") = drDestination("StopStreet")
			dr("DestinationCity") = drDestination("StopCity")
			dr("DestinationState") = drDestination("StopState")
			dr("DestinationZip") = drDestination("StopZip")
			dr("DestinationCountry") = drDestination("StopCountry")
			dr("DestinationContactName") = drDestination("StopContactPersonName")
			dr("DestinationContactPhone") = drDestination("StopContactPersonPhone")
			dr("DestinationContactFax") = drDestination("StopContactPersonFax")
			dr("DestinationContactEmail") = drDestination("StopContactPersonEmail")
			dr("DestinationSpecialInstructions") = drDestination("Comments")
			dr("DestinationOpenTimeInt") = drDestination("StopOpenTimeInt")
			dr("DestinationOpenTimeTime") = drDestination("StopOpenTimeTime")
			dr("DestinationCloseTimeInt") = drDestination("StopCloseTimeInt")
			dr("DestinationCloseTimeTime") = drDestination("StopCloseTimeTime")
			dr("DestinationAirportCode") = drDestination("StopAirportCode")
			dr("RequestedDropoffDateTimeBeginInt") = _
			 drDestination("PickupOrDropoffDateTimeBeginInt")
			dr("RequestedDropoffDateTimeBeginTime") = _
			 drDestination("PickupOrDropoffDateTimeBeginTime")
			dr("RequestedDropoffDateTimeEndInt") = _
			 drDestination("PickupOrDropoffDateTimeEndInt")
			dr("RequestedDropoffDateTimeEndTime") = _
			 drDestination("PickupOrDropoffDateTimeEndTime")

			dr("ReferenceNumber") = drLoadInvoice("ReferenceNumber")
			dr("ReferenceBOLNumber") = drLoadInvoice("ReferenceBOLNumber")
			dr("MasterBOLNumber") = drLoadInvoice("MasterBOLNumber")
			dr("PRONumber") = drLoadInvoice("PRONumber")
			dr("PRODateInt") = drLoadInvoice("PRODateInt")

			dr("BillToContactID") = drLoadInvoice("BillToContactID")
			dr("BillToName") = drLoadInvoice("BillToName")
			dr("BillToAttention") = drLoadInvoice("BillToAttention")
			dr("BillToStreet") = drLoadInvoice("BillToStreet")
			dr("BillToCity") = drLoadInvoice("BillToCity")
			dr("BillToState") = drLoadInvoice("BillToState")
			dr("BillToZip") = drLoadInvoice("BillToZip")
			dr("BillToCountry") = drLoadInvoice("BillToCountry")
			dr("BillToContactName") = drLoadInvoice("BillToAttention")
			dr("BillToContactPhone") = drLoadInvoice("BillToPhone")
			dr("BillToContactFax") = drLoadInvoice("BillToFax")
			dr("BillToContactEmail") = drLoadInvoice("BillToEmail")

			dr("CODAmount") = drLoadInvoice("CODAmount")
			dr("CODRemitToName") = drLoadInvoice("CODRemitToName")
			dr("CODRemitToStreet") = drLoadInvoice("CODRemitToStreet")
			dr("CODRemitToCity") = drLoadInvoice("CODRemitToCity")
			dr("CODRemitToState") = drLoadInvoice("CODRemitToState")
			dr("CODRemitToZip") = drLoadInvoice("CODRemitToZip")
			dr("CODRemitToCountry") = drLoadInvoice("CODRemitToCountry")
			dr("CODPaymentType") = drLoadInvoice("CODPaymentType")
			dr("CODPaidBy") = drLoadInvoice("CODPaidBy")

			' Check to see if there is a pricing id
			Dim blnBlanketPricing As Boolean = False
			Dim lngPricingID As Integer = 0
			Dim objRateProfiles As IRateProfiles = Nothing
			' A nonzero pricing ID triggers a lookup for the bill-to contact. Only exactly one
			' returned row with IsBlanketPricing true switches the payment method to "3P".
			' Otherwise the invoice's MethodOfPayment is used.
			lngPricingID = clsStringFunctions.Nz(drLoadInvoice("RateProfilePricingID"), 0)
			If lngPricingID <> 0 Then
				If objRateProfiles Is Nothing Then objRateProfiles = DirectCast(mobjObjectActivator.GetObject( _
				  Type.GetType("BridaLin.IRateProfiles,BridaLin")), _
				  IRateProfiles)
				' ds is reused here, so the carrier contact DataSet loaded earlier is replaced by
				' the pricing result.
				ds = objRateProfiles.GetRateProfilePricingBillToAddress(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
				 lngPricingID, Convert.ToInt32(drLoadInvoice("BillToContactID")), mobjUserInfo.UserName)
				If ds.Tables(0).Rows.Count = 1 Then
					If clsStringFunctions.Nz(ds.Tables(0).Rows(0)("IsBlanketPricing"), False) Then
						blnBlanketPricing = True
					End If
				End If

			End If

			' Check to see if this is a pricing profile with blanket pricing
			If blnBlanketPricing Then
				' Blanket pricing: always change to 3rd party
				dr("MethodOfPayment") = "3P"
			Else
				' Move billing info from the load to the BOL
				dr("MethodOfPayment") = drLoadInvoice("MethodOfPayment")
			End If

			' Order specific fields
			dr("FreightValue") = drLoadOrder("FreightValue")
			dr("IsHazMat") = drLoadOrder("IsHazMat")

			dr("ServiceModeDescription") = drLoadInvoice("ServiceModeDescription")

			' Caller strings are stored as given, with no trimming or null handling.
			dr("Comments") = strComments

			dr("TrailerLoadedBy") = strTrailerLoadedBy
			dr("FreightCountedBy") = strFreightCountedBy

			dr("RateReferenceNumber") = drLoadInvoice("RateReferenceNumber")
			dr("ContainerNumber") = drLoadInvoice("ContainerNumber")
			dr("OriginContainerNumber") = drLoadInvoice("OriginContainerNumber")
			dr("InbondTransitNumber") = drLoadInvoice("InbondTransitNumber")
			dr("SealNumber") = drLoadInvoice("SealNumber")
			dr("PickupAppointmentNumber") = drOrigin("AppointmentNumber")
			dr("DeliveryAppointmentNumber") = drDestination("AppointmentNumber")
			dr("ExportBookingNumber") = drLoadInvoice("ExportBookingNumber")
			dr("ImportExportDomestic") = drLoadInvoice("ImportExportDomestic")
			dr("FreightForwarderName") = drLoadInvoice("FreightForwarderName")
			dr("FreightForwarderStreet") = drLoadInvoice("FreightForwarderStreet")
			dr("FreightForwarderCity") = drLoadInvoice("FreightForwarderCity")
			dr("FreightForwarderState") = drLoadInvoice("FreightForwarderState")
			dr("FreightForwarderZip") = drLoadInvoice("FreightForwarderZip")
			dr("FreightForwarderCountry") = drLoadInvoice("FreightForwarderCountry")
			dr("FreightForwarderPhone") = drLoadInvoice("FreightForwarderPhone")
			dr("FreightForwarderFax") = drLoadInvoice("FreightForwarderFax")

			' Add the new row to the BOL
			mobjDSBOL.Tables("BillOfLadings").Rows.Add(dr)

			' Next, copy each selected load stop to the BillOfLadingStops table
			htConsIDs = New Hashtable
			alConsIDs = New ArrayList
			For intCtr = 0 To intLoadStopIDs.Length - 1
				' One BillOfLadingStops row per ID in the list. A duplicated ID adds two rows.
				' drLoadStop and drRateBase are reused below as loop variables for unrelated row
				' types.
				drLoadStop = mobjDSBOL.Tables("BillOfLadingStops").NewRow
				drLoadStop("LoadStopID") = intLoadStopIDs(intCtr)
				mobjDSBOL.Tables("BillOfLadingStops").Rows.Add(drLoadStop)

				' Import Load Orders meta data for bol
				drs = objDSLoad.Tables("LoadStops").Select("LoadStopID=" & intLoadStopIDs(intCtr).ToString, "")
				drs = drs(0).GetChildRows("LoadStopsToLoadStopOrders")
				' Loop through orders
				For Each drLoadStop In drs
					' Loop through items
					drConsItems = drLoadStop.GetChildRows("LoadStopOrdersToLoadStopOrderItems")
					For Each drRateBase In drConsItems
						' Add consolidation row if neccessary
						Try
							htConsIDs.Add(Convert.ToInt32(drRateBase("LoadOrderItemID")), Convert.ToInt32(drRateBase("LoadOrderItemID")))
							alConsIDs.Add(Convert.ToInt32(drRateBase("LoadOrderItemID")))
						Catch
						End Try
					Next
				Next
			Next

			' Create BOl Line Items from stops
			For intCtr = 0 To htConsIDs.Count - 1
				drs = objDSLoad.Tables("LoadOrderItems").Select("LoadOrderItemID=" & alConsIDs(intCtr).ToString)
				drLoadStop = mobjDSBOL.Tables("BillOfLadingItems").NewRow
				drConsItems = objDSLoad.Tables("LoadOrders").Select("LoadOrderID=" & drs(0)("LoadOrderID").ToString)
				drLoadStop("OrderNumber") = drConsItems(0)("OrderNumber")
				drLoadStop("ItemSequence") = intCtr + 1
				drLoadStop("ItemCode") = drs(0)("ItemCode")
				drLoadStop("ItemDescription") = drs(0)("ItemDescription")
				drLoadStop("FreightClass") = drs(0)("FreightClass")
				drLoadStop("Pallets") = drs(0)("Pallets")
				drLoadStop("Pieces") = drs(0)("Pieces")
				drLoadStop("Length") = drs(0)("Length")
				drLoadStop("Width") = drs(0)("Width")
				drLoadStop("Height") = drs(0)("Height")
				drLoadStop("ActualWeight") = drs(0)("ActualWeight")
				drLoadStop("DimWeight") = drs(0)("DimWeight")
				drLoadStop("Cube") = drs(0)("Cube")
				drLoadStop("PackageType") = drs(0)("PackageType")
				drLoadStop("IsStackable") = drs(0)("IsStackable")
				drLoadStop("IsHazMat") = drs(0)("IsHazMat")
				mobjDSBOL.Tables("BillOfLadingItems").Rows.Add(drLoadStop)
			Next

			' Accessorials come only from the first order, and only each ChargeCode is copied.
			drs = drLoadOrder.GetChildRows("LoadOrdersToLoadOrderAccessorials")
			For Each drLoadStop In drs
				drRateBase = mobjDSBOL.Tables("BillOfLadingAccessorials").NewRow
				drRateBase("ChargeCode") = drLoadStop("ChargeCode")
				mobjDSBOL.Tables("BillOfLadingAccessorials").Rows.Add(drRateBase)
			Next

			' Save Bill of Lading
			If SaveBillOfLading() Then
				Return BillOfLadingID
			Else
				Throw New Exception("An error occurred Bill of Lading.")
			End If

		Catch ex As Exception
			Throw ex
		Finally
			objLoadInvoices = Nothing
			' Only the DataSet last assigned to ds is disposed.
			If ds IsNot Nothing Then ds.Dispose()
			drLoadStop = Nothing
			drLoadInvoice = Nothing
			drLoadStop = Nothing
			drOrigin = Nothing
			drDestination = Nothing
			drLoadOrder = Nothing
			drs = Nothing
			dr = Nothing
			drs = Nothing
			drConsItems = Nothing
			alConsIDs = Nothing
			drRateBase = Nothing
			htConsIDs = Nothing
		End Try

	End Function

	Public Function SaveBillOfLading() As Boolean
		Dim objLoadInvoices As ILoadInvoices
		Try
			' Handle times appropriately
			If Me.BillOfLadingDataRow("OriginOpenTimeTime").ToString = "" _
			 Or Me.BillOfLadingDataRow("OriginOpenTimeTime").ToString = "00:00" Then
				Me.BillOfLadingDataRow("OriginOpenTime") = #1/1/1900 9:00:00 AM#
				Me.BillOfLadingDataRow("OriginOpenTimeInt") = 19000101
				Me.BillOfLadingDataRow("OriginOpenTimeTime") = "09:00"
			End If
			If Me.BillOfLadingDataRow("DestinationOpenTimeTime").ToString = "" _
			 Or Me.BillOfLadingDataRow("DestinationOpenTimeTime").ToString = "00:00" Then
				Me.BillOfLadingDataRow("DestinationOpenTime") = #1/1/1900 9:00:00 AM#
				Me.BillOfLadingDataRow("DestinationOpenTimeInt") = 19000101
				Me.BillOfLadingDataRow("DestinationOpenTimeTime") = "09:00"
			End If
			If Me.BillOfLadingDataRow("OriginCloseTimeTime").ToString = "" _
			 Or Me.BillOfLadingDataRow("OriginCloseTimeTime").ToString = "00:00" Then
				Me.BillOfLadingDataRow("OriginCloseTime") = #1/1/1900 5:00:00 PM#
				Me.BillOfLadingDataRow("OriginCloseTimeInt") = 19000101
				Me.BillOfLadingDataRow("OriginCloseTimeTime") = "17:00"
			End If
			If Me.BillOfLadingDataRow("DestinationCloseTimeTime").ToString = "" _
			 Or Me.BillOfLadingDataRow("DestinationCloseTimeTime").ToString = "00:00" Then
				Me.BillOfLadingDataRow("DestinationCloseTime") = #1/1/1900 5:00:00 PM#
				Me.BillOfLadingDataRow("DestinationCloseTimeInt") = 19000101
				Me.BillOfLadingDataRow("DestinationCloseTimeTime") = "17:00"
			End If

			' Totals are recomputed first, so the saved header matches the items. AcceptChanges
			' then commits pending edits and removes rows marked Deleted. The DataSet sent to the
			' service therefore holds only current rows, all in Unchanged state.
			SyncBillOfLadingTotals()
			mobjDSBOL.AcceptChanges()
			objLoadInvoices = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
			  ILoadInvoices)
			' The ID returned by the service is written into the header after AcceptChanges,
			' leaving that row Modified. The creation path reads its result from here.
			Me.BillOfLadingDataRow("BillOfLadingID") = objLoadInvoices.SaveBillOfLading( _
			 mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
			 mobjDSBOL, mobjUserInfo.UserName)

			Return True
		Catch ex As Exception
			Throw ex
		Finally
			objLoadInvoices = Nothing
		End Try

	End Function

	Public Shared Function IsEDispatchSupported(ByVal strSCAC As String) As Boolean
		' Exact, case-sensitive match on the untrimmed code, so a lower-case or padded SCAC
		' returns False, as does Nothing.
		Select Case strSCAC
			Case "AACT", "ABFS", "AVRT", "CENF", "CNWY", "CTII", "DAFG", "DAYR", "DPHE", _
			   "DHRN", "EXLA", "FAWD", "FXFE", "FXFW", "FXNL", "HMES", "JPXS", "NEMF", _
				"NPME", "ODFL", "PITD", "RDFS", "RDWY", "RETL", "RLTI", "RLCA", "GMLS", _
				"SAIA", "SEFL", "UPGF", "VITR", "VOLT", "WTVA", "YFSY", "MIDW", "MTJG"
				Return True
			Case Else
				Return False
		End Select
	End Function

	Public Function IsEDispatchSupported() As Boolean
		Try
			' Checks the header row's CarrierSCAC. When no BOL is loaded, the exception is caught
			' and False is returned.
			Return IsEDispatchSupported(Me.BillOfLadingDataRow("CarrierSCAC").ToString)
		Catch
			Return False
		End Try
	End Function

	Public Function SyncBillOfLadingTotals() As Boolean

		Dim dr As DataRow
		Dim intCtr2 As Integer
		Dim intAccessorialCtr As Integer
		Dim sngDimWeight As Decimal
		Dim sngCube As Decimal
		Dim strSystemOfMeasurement As String
		Dim strCountry As String
		Dim blnIsUS As Boolean
		Dim intTotalPallets As Integer
		Dim intTotalPieces As Integer
		Dim decTotalActualWeight As Decimal
		Dim decTotalDimWeight As Decimal
		Dim decTotalCube As Decimal
		Dim intLoadInvoiceID As Integer
		Dim drs() As DataRow

		Try
			' The measurement system is read only when a header row exists. It is passed unchanged
			' to both calculations.
			If mobjDSBOL.Tables(0).Rows.Count > 0 Then strSystemOfMeasurement = _
			  clsStringFunctions.Nz(mobjDSBOL.Tables(0).Rows(0)("SystemOfMeasurement"))
			If mobjUserInfo Is Nothing Then
				strCountry = "US"
			Else
				strCountry = mobjUserInfo.DefaultCountry
			End If
			' Counts as US only when both origin and destination country are exactly "US". This
			' flag goes only into the dim weight calculation.
			If mobjDSBOL.Tables(0).Rows(0)("OriginCountry").ToString <> "US" Or _
				mobjDSBOL.Tables(0).Rows(0)("DestinationCountry").ToString <> "US" Then
				blnIsUS = False
			Else
				blnIsUS = True
			End If

			' Calculate totals from items
			intTotalPallets = 0
			intTotalPieces = 0
			decTotalActualWeight = 0
			decTotalDimWeight = 0
			decTotalCube = 0
			For Each dr In mobjDSBOL.Tables("BillOfLadingItems").Rows
				' Deleted rows are skipped because their current values cannot be read.
				If dr.RowState <> DataRowState.Deleted Then
					' Dim weight is recomputed from weight, pallets, pieces and dimensions, with
					' nulls treated as 0. The stored value is replaced only when it is DBNull or
					' differs, so a matching value is left untouched.
					sngDimWeight = clsDataFunctions.CalculateDimWeight(clsStringFunctions.Nz(dr("ActualWeight"), 0), _
					 clsStringFunctions.Nz(dr("Pallets"), 0), clsStringFunctions.Nz(dr("Pieces"), 0), clsStringFunctions.Nz(dr("Length"), 0), _
					 clsStringFunctions.Nz(dr("Width"), 0), clsStringFunctions.Nz(dr("Height"), 0), strSystemOfMeasurement, blnIsUS)
					If IsDBNull(dr("DimWeight")) Then
						dr("DimWeight") = sngDimWeight
					Else
						If Convert.ToDecimal(dr("DimWeight")) = sngDimWeight Then
							' Make no change
						Else
							dr("DimWeight") = sngDimWeight
						End If
					End If
					' Cube follows the same pattern as dim weight, but without the US flag.
					sngCube = clsDataFunctions.CalculateCube(clsStringFunctions.Nz(dr("Pallets"), 0), _
					 clsStringFunctions.Nz(dr("Pieces"), 0), clsStringFunctions.Nz(dr("Length"), 0), clsStringFunctions.Nz(dr("Width"), 0), _
					 clsStringFunctions.Nz(dr("Height"), 0), strSystemOfMeasurement)
					If IsDBNull(dr("Cube")) Then
						dr("Cube") = sngCube
					Else
						If Convert.ToDecimal(dr("Cube")) = sngCube Then
							' Make no change
						Else
							dr("Cube") = sngCube
						End If
					End If

					' Sums are taken after the recompute, so TotalDimWeight and TotalCube reflect
					' the fresh per-item values. Items with 2 and 3 pallets give TotalPallets 5.
					intTotalPallets = intTotalPallets + clsStringFunctions.Nz(dr("Pallets"), 0)
					intTotalPieces = intTotalPieces + clsStringFunctions.Nz(dr("Pieces"), 0)
					decTotalActualWeight = decTotalActualWeight + clsStringFunctions.Nz(dr("ActualWeight"), 0)
					decTotalDimWeight = decTotalDimWeight + clsStringFunctions.Nz(dr("DimWeight"), 0)
					decTotalCube = decTotalCube + clsStringFunctions.Nz(dr("Cube"), 0)

				End If
			Next

				' Update BOL totals
				With mobjDSBOL.Tables(0).Rows(0)
					If IsDBNull(.Item("TotalPallets")) Then
						.Item("TotalPallets") = intTotalPallets
					Else
						If Convert.ToInt32(.Item("TotalPallets")) = intTotalPallets Then
							' Do nothing
						Else
							.Item("TotalPallets") = intTotalPallets
						End If
					End If
					If IsDBNull(.Item("TotalPieces")) Then
						.Item("TotalPieces") = intTotalPieces
					Else
						If Convert.ToInt32(.Item("TotalPieces")) = intTotalPieces Then
							' Do nothing
						Else
							.Item("TotalPieces") = intTotalPieces
						End If
					End If
					If IsDBNull(.Item("TotalActualWeight")) Then
						.Item("TotalActualWeight") = decTotalActualWeight
					Else
						If Convert.ToDecimal(.Item("TotalActualWeight")) = decTotalActualWeight Then
							' Do nothing
						Else
							.Item("TotalActualWeight") = decTotalActualWeight
						End If
					End If
					If IsDBNull(.Item("TotalDimWeight")) Then
						.Item("TotalDimWeight") = decTotalDimWeight
					Else
						If Convert.ToDecimal(.Item("TotalDimWeight")) = decTotalDimWeight Then
							' Do nothing
						Else
							.Item("TotalDimWeight") = decTotalDimWeight
						End If
					End If
					If IsDBNull(.Item("TotalCube")) Then
						.Item("TotalCube") = decTotalCube
					Else
						If Convert.ToDecimal(.Item("TotalCube")) = decTotalCube Then
							' Do nothing
						Else
							.Item("TotalCube") = decTotalCube
						End If
					End If

					' Make the invoice match if appropriate
					intLoadInvoiceID = clsStringFunctions.Nz(.Item("LoadInvoiceID"), 0)
					If mobjDSLoad IsNot Nothing AndAlso intLoadInvoiceID <> 0 Then
						drs = mobjDSLoad.Tables("LoadInvoices").Select("LoadInvoiceID=" & intLoadInvoiceID.ToString)
						If drs.Length = 1 Then
							.Item("BillableMileage") = drs(0)("BillableMileage")
							.Item("TotalStops") = drs(0)("TotalStops")
							.Item("TotalLength") = drs(0)("TotalLength")
						End If
					End If

				End With

			Return True
		Catch ex As Exception
			Throw ex
		Finally
			dr = Nothing
		End Try

	End Function

	Public Function IsEDispatchInfoValid() As Boolean
		Try
			' A blank SCAC throws and is caught as False, as is a missing header row. FXFE, FXFW
			' and FXNL also need a web service access key. Every other code needs only user name,
			' password and account number, each nonblank after trimming.
			Select Case Me.BillOfLadingDataRow("CarrierSCAC").ToString.Trim
				Case ""
					Throw New Exception("No SCAC")
				Case "FXFE", "FXFW", "FXNL"
					If Me.BillOfLadingDataRow("CarrierUserName").ToString.Trim = "" _
					 Or Me.BillOfLadingDataRow("CarrierPassword").ToString.Trim = "" _
					 Or Me.BillOfLadingDataRow("CarrierAccountNumber").ToString.Trim = "" _
					 Or Me.BillOfLadingDataRow("CarrierWebServiceAccessKey").ToString.Trim = "" Then
						Return False
					Else
						Return True
					End If
				Case Else
					If Me.BillOfLadingDataRow("CarrierUserName").ToString.Trim = "" _
					 Or Me.BillOfLadingDataRow("CarrierPassword").ToString.Trim = "" _
					 Or Me.BillOfLadingDataRow("CarrierAccountNumber").ToString.Trim = "" Then
						Return False
					Else
						Return True
					End If
			End Select
		Catch ex As Exception
			Return False
		End Try
	End Function

	Public Function GetEDispatchInfo() As Boolean

		Dim lngBillToContactID As Integer
		Dim lngCarrierContactID As Integer
		Dim strCarrierSCAC As String
		Dim dsAccount As DataSet

		Try

			' Check if we already have eDispatch
			If IsEDispatchInfoValid() Then Return True

			lngBillToContactID = clsStringFunctions.Nz(Me.BillOfLadingDataRow("BillToContactID"), 0)
			lngCarrierContactID = clsStringFunctions.Nz(Me.BillOfLadingDataRow("AgentContactID"), 0)
			strCarrierSCAC = clsStringFunctions.Nz(Me.BillOfLadingDataRow("CarrierSCAC"))
			' Each of these throws is caught below. The caller only sees False, without the
			' message.
			If lngBillToContactID = 0 Then Throw New Exception("Freight payer not specified.")
			If lngCarrierContactID = 0 Then Throw New Exception("Carrier not specified.")
			If strCarrierSCAC = "" Then Throw New Exception("Carrier SCAC not specified.")

			' Find the payer's account with the carrier
			dsAccount = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.IContacts,BridaLin")), _
			  IContacts).FindContactAgentAccount( _
			  mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
			 lngBillToContactID, lngCarrierContactID, mobjUserInfo.UserName)

			' Check results
			If dsAccount.Tables(0).Rows.Count = 0 Then
				Throw New Exception("Could not locate carrier account info for the specified payer.")
			ElseIf dsAccount.Tables(0).Rows.Count > 1 Then
				Throw New Exception("More than one carrier account was found for the specified payer.")
			Else
				' For NPME, the web service user name and password are used. Every other carrier
				' gets the web site user name and password. Account number and access key come
				' from the same columns in both branches.
				If strCarrierSCAC = "NPME" Then
					Me.BillOfLadingDataRow("CarrierUserName") = dsAccount.Tables(0).Rows(0)("WebServiceUserName").ToString
					Me.BillOfLadingDataRow("CarrierPassword") = dsAccount.Tables(0).Rows(0)("WebServicePassword").ToString
					Me.BillOfLadingDataRow("CarrierAccountNumber") = dsAccount.Tables(0).Rows(0)("AccountNumber").ToString
					Me.BillOfLadingDataRow("CarrierWebServiceAccessKey") = dsAccount.Tables(0).Rows(0)("WebServiceAccessKey").ToString
				Else
					Me.BillOfLadingDataRow("CarrierUserName") = dsAccount.Tables(0).Rows(0)("WebSiteUserName").ToString
					Me.BillOfLadingDataRow("CarrierPassword") = dsAccount.Tables(0).Rows(0)("WebSitePassword").ToString
					Me.BillOfLadingDataRow("CarrierAccountNumber") = dsAccount.Tables(0).Rows(0)("AccountNumber").ToString
					Me.BillOfLadingDataRow("CarrierWebServiceAccessKey") = dsAccount.Tables(0).Rows(0)("WebServiceAccessKey").ToString
				End If
				' Rechecked with the same rules. For example, carrier FXFE with an account lacking
				' WebServiceAccessKey still returns False. The values stay in the in-memory row,
				' and nothing here saves them.
				Return IsEDispatchInfoValid()
			End If

		Catch ex As Exception
			Return False
		Finally
			dsAccount = Nothing
		End Try

	End Function

	''' <summary>
	''' WebService is 2 by implicit numbering. TenderBillOfLading maps these values to "E-mail" and
	''' "Web Service", and any other value throws.
	''' </summary>
	Public Enum BillOfLadingTenderMethod
		Email = 1
		WebService
	End Enum

	''' <summary>
	''' Update and Cancel take 2 and 3 by implicit numbering.
	''' </summary>
	Public Enum BillOfLadingTenderAction
		Create = 1
		Update
		Cancel
	End Enum

	Public Function TenderBillOfLading(ByVal typMethod As BillOfLadingTenderMethod, _
		ByVal strTenderLocation As String, ByVal strFromEmailAddress As String, _
		ByVal strCCEmailAddress As String, ByVal bTesting As Boolean) As clsBillOfLadingTenderResult

		Dim objResult As New clsBillOfLadingTenderResult
		Dim strTenderMethod As String
		Dim dr As DataRow

		Try

			' The method is turned into the text the service expects before any call is made.
			If typMethod = BillOfLadingTenderMethod.Email Then
				strTenderMethod = "E-mail"
			ElseIf typMethod = BillOfLadingTenderMethod.WebService Then
				strTenderMethod = "Web Service"
			Else
				Throw New Exception("Unsupported tender method specified.")
			End If

			' Tender bill of lading
			dr = DirectCast(mobjObjectActivator.GetObject( _
			  Type.GetType("BridaLin.ILoadInvoices,BridaLin")), _
			  ILoadInvoices).TenderBillOfLading(mRequestSettings, mobjUserInfo.CompanyID, mobjUserInfo.SubscriberID, _
			 Me.BillOfLadingID, strTenderMethod, strTenderLocation, _
				Me.BillOfLadingDataRow.Item("CarrierSCAC").ToString, _
			 strFromEmailAddress, strCCEmailAddress, bTesting, mobjUserInfo.UserName).Tables(0).Rows(0)

			' Every field goes through ToString, so DBNull values become empty strings in the
			' result object.
			objResult.TenderMethod = dr("TenderMethod").ToString
			objResult.TenderLocation = dr("TenderLocation").ToString
			objResult.TenderReferenceNumber = dr("TenderReferenceNumber").ToString
			objResult.TenderPRONumberAssigned = dr("TenderPRONumberAssigned").ToString
			objResult.TenderStatus = dr("TenderStatus").ToString
			objResult.TenderBOLNumber = dr("TenderBOLNumber").ToString
			objResult.TenderBOLURL = dr("TenderBOLURL").ToString
			objResult.TenderBOLLabelURL = dr("TenderBOLLabelURL").ToString
			objResult.TenderErrorMessage = dr("TenderErrorMessage").ToString
			objResult.TenderPickupTerminalCode = dr("TenderPickupTerminalCode").ToString
			objResult.TenderPickupTerminalName = dr("TenderPickupTerminalName").ToString
			objResult.TenderPickupTerminalContactName = dr("TenderPickupTerminalContactName").ToString
			objResult.TenderPickupTerminalPhone = dr("TenderPickupTerminalPhone").ToString
			objResult.TenderPickupTerminalFaxNumber = dr("TenderPickupTerminalFaxNumber").ToString
			objResult.TenderPickupTerminalStreet = dr("TenderPickupTerminalStreet").ToString
			objResult.TenderPickupTerminalCity = dr("TenderPickupTerminalCity").ToString
			objResult.TenderPickupTerminalState = dr("TenderPickupTerminalState").ToString
			objResult.TenderPickupTerminalZip = dr("TenderPickupTerminalZip").ToString
			objResult.TenderPickupTerminalCountry = dr("TenderPickupTerminalCountry").ToString
			objResult.TenderPickupTerminalEmailAddress = dr("TenderPickupTerminalEmailAddress").ToString
			dr = Nothing

			Return objResult

		Catch ex As Exception
			Throw ex
		Finally
		End Try

	End Function

End Class
End Namespace
