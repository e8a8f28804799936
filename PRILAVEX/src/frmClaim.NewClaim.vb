' Builds a new freight claim on this form from a load that is already in memory. The parameterless
' NewClaim resets the claim, and the overload then fills the claim header row from one chosen load
' stop, its agent contact and the first invoice that matches. When the load has exactly one stop
' of the opposite kind (pickup versus dropoff), it also fills the other party and adds one claim
' line item per order item on the chosen stop. Both routines save the Populating flag, set it
' while they work and restore it in Finally before calling UpdateUI. Option Compare Text makes the
' string tests case-insensitive, so a stop type of "p" counts as a pickup and "cost" matches
' "Cost".
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Runtime.Remoting
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Math
Imports BridaLin
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Export.Html
Imports GrapeCity.ActiveReports.Export.Word
Imports GrapeCity.ActiveReports.Export.Image

Partial Public Class frmClaim
	Inherits PRILAVEX.frmTFBase

#Region "Windows Controls"

	''' <summary>
	''' Fills the current claim from the stop whose LoadStopID is intLoadStopID within objDSLoad. It
	''' returns True on success and False after showing any error. Remote services come from
	''' pobjRemotingHelper, agent address details come from the contacts service, and orders and
	''' items are read through the data relations in objDSLoad.
	''' </summary>
	Public Function NewClaim(intLoadID As Integer, intLoadStopID As Integer, ByRef objDSLoad As DataSet) As Object
		Dim objISystemUtils As ISystemUtilities
		Dim objIContacts As IContacts
        Dim drLoadStop As DataRow
        Dim strPickupOrDropoff As String
        Dim intStops As Integer
        Dim drLoadStopToUse As DataRow
        Dim drChosenStop As DataRow
        Dim drAgentContact As DataRow
        Dim drLoadStopOrder As DataRow
        Dim drLoadStopOrderItem As DataRow
        Dim drLoadOrder As DataRow
        Dim drLoadOrderItem As DataRow
        Dim drClaimLineItem As DataRow
        Dim drLoadInvoice As DataRow
        Dim blnPopulating As Boolean
        Dim strStopName As String
        Dim blnSuccess As Boolean
        Try
            objISystemUtils = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin"))
            objIContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            Cursor.Current = Cursors.WaitCursor
            ' The caller's Populating value is kept here and restored in Finally, so the flag goes
            ' back to its earlier state even when this call is nested or fails.
            blnPopulating = Populating
            Populating = True
            ' Resets the claim before any header field is written, so values from an earlier claim
            ' are accepted and replaced rather than merged.
            NewClaim()
            With mobjDRClaim
                .Item("LoadID") = intLoadID
                .Item("LoadStopID") = intLoadStopID

                'find the load stop.
                'because it is possible for two load stops to have the same load stop ID (for manual entry stops), we must get the stop information by filtering for the
                'load stop ID, then getting the pickup or dropoff.
                blnSuccess = False
                ' Only the first row with a matching LoadStopID is used. blnSuccess tells a match
                ' apart from a loop that ran out of rows, and a missing stop raises an exception
                ' that the Catch below shows to the user.
                For Each drLoadStop In objDSLoad.Tables("LoadStops").Rows
                    If Nz(drLoadStop.Item("LoadStopID"), 0) = intLoadStopID Then
                        blnSuccess = True
                        Exit For
                    End If
                Next drLoadStop
                If blnSuccess = False Then Throw New Exception("Load stop could not be found in underlying data table.")

                ' Gives the display label, for example "Pickup: " followed by the stop name for a
                ' "P" stop. Any other value, including blank, gives "Dropoff: ".
                strStopName = IIf(Nz(drLoadStop.Item("PickupOrDropoff")) = "P", "Pickup: ", "Dropoff: ") & Nz(drLoadStop.Item("StopName"))
                mobjDRClaim.Item("LoadStop") = strStopName
                .Item("ClaimContactID") = drLoadStop.Item("StopContactID")
                .Item("ClaimContactCode") = drLoadStop.Item("StopContactCode")
                .Item("ClaimContactName") = drLoadStop.Item("StopContactName")
                .Item("ClaimContactPersonName") = drLoadStop.Item("StopContactPersonName")
                .Item("ClaimContactPersonPhone") = drLoadStop.Item("StopContactPersonPhone")
                .Item("ClaimContactPersonFax") = drLoadStop.Item("StopContactPersonFax")

                ' The chosen stop fills the shipper fields when it is a pickup and the consignee
                ' fields otherwise. strPickupOrDropoff records its type for the stop count further
                ' down.
                If Nz(drLoadStop.Item("PickupOrDropoff")) = "P" Then
                    strPickupOrDropoff = Nz(drLoadStop.Item("PickupOrDropoff"))

                    .Item("ShipperContactID") = drLoadStop.Item("StopContactID")
                    .Item("ShipperName") = drLoadStop.Item("StopName")
                    .Item("ShipperStreet") = drLoadStop.Item("StopStreet")
                    .Item("ShipperCity") = drLoadStop.Item("StopCity")
                    .Item("ShipperState") = drLoadStop.Item("StopState")
                    .Item("ShipperZip") = drLoadStop.Item("StopZip")
                    .Item("ShipperCountry") = drLoadStop.Item("StopCountry")
                    .Item("PickupDateTimeInt") = drLoadStop.Item("PickupOrDropoffDateTimeBeginInt")
                    .Item("ShipperAddressFormatted") = objISystemUtils.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(drLoadStop.Item("StopName"))), "", Trim(Nz(drLoadStop.Item("StopStreet"))), Trim(Nz(drLoadStop.Item("StopCity"))), Trim(Nz(drLoadStop.Item("StopState"))), Trim(Nz(drLoadStop.Item("StopZip"))), Trim(Nz(drLoadStop.Item("StopCountry"))), False, Trim(Nz(drLoadStop.Item("StopContactPersonName"))), Trim(Nz(drLoadStop.Item("StopContactPersonPhone"))), Trim(Nz(drLoadStop.Item("StopContactPersonFax"))))
                    .Item("ShipperContactPersonName") = Nz(drLoadStop.Item("StopContactPersonName"))
                    .Item("ShipperContactPersonPhone") = Nz(drLoadStop.Item("StopContactPersonPhone"))
                    .Item("ShipperContactPersonFax") = Nz(drLoadStop.Item("StopContactPersonFax"))

                Else
                    strPickupOrDropoff = Nz(drLoadStop.Item("PickupOrDropoff"))

                    .Item("ConsigneeContactID") = drLoadStop.Item("StopContactID")
                    .Item("ConsigneeName") = drLoadStop.Item("StopName")
                    .Item("ConsigneeStreet") = drLoadStop.Item("StopStreet")
                    .Item("ConsigneeCity") = drLoadStop.Item("StopCity")
                    .Item("ConsigneeState") = drLoadStop.Item("StopState")
                    .Item("ConsigneeZip") = drLoadStop.Item("StopZip")
                    .Item("ConsigneeCountry") = drLoadStop.Item("StopCountry")
                    .Item("DropoffDateTimeInt") = drLoadStop.Item("PickupOrDropoffDateTimeBeginInt")
                    .Item("ConsigneeAddressFormatted") = objISystemUtils.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(drLoadStop.Item("StopName"))), "", Trim(Nz(drLoadStop.Item("StopStreet"))), Trim(Nz(drLoadStop.Item("StopCity"))), Trim(Nz(drLoadStop.Item("StopState"))), Trim(Nz(drLoadStop.Item("StopZip"))), Trim(Nz(drLoadStop.Item("StopCountry"))), False, Trim(Nz(drLoadStop.Item("StopContactPersonName"))), Trim(Nz(drLoadStop.Item("StopContactPersonPhone"))), Trim(Nz(drLoadStop.Item("StopContactPersonFax"))))
                    .Item("ConsigneeContactPersonName") = Nz(drLoadStop.Item("StopContactPersonName"))
                    .Item("ConsigneeContactPersonPhone") = Nz(drLoadStop.Item("StopContactPersonPhone"))
                    .Item("ConsigneeContactPersonFax") = Nz(drLoadStop.Item("StopContactPersonFax"))

                End If

                .Item("AgentContactID") = drLoadStop.Item("AgentContactID")
                .Item("AgentName") = drLoadStop.Item("AgentContactName")
                ' Takes the first row of the first table the contacts service returns for the
                ' stop's agent. CInt fails on a null AgentContactID, and the Catch reports that
                ' failure.
                drAgentContact = objIContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(drLoadStop.Item("AgentContactID")), False).Tables(0).Rows(0)
                If Not drAgentContact Is Nothing Then
                    .Item("AgentStreet") = drAgentContact.Item("ContactStreet")
                    .Item("AgentCity") = drAgentContact.Item("ContactCity")
                    .Item("AgentState") = drAgentContact.Item("ContactState")
                    .Item("AgentZip") = drAgentContact.Item("ContactZip")
                    .Item("AgentCountry") = drAgentContact.Item("ContactCountry")
                End If
                .Item("AgentContactPersonName") = drLoadStop.Item("AgentContactPersonName")
                .Item("AgentContactPersonPhone") = drLoadStop.Item("AgentContactPersonPhone")
                .Item("AgentContactPersonFax") = drLoadStop.Item("AgentContactPersonFax")
                ' Must run after the agent fields above, because the formatted address is built
                ' from the values just written to the claim row, not from the contact row.
                .Item("AgentContactFormatted") = objISystemUtils.GetFormattedAddress(pRequestSettings, Trim(Nz(mobjDRClaim.Item("AgentName"))), "", Trim(Nz(mobjDRClaim.Item("AgentStreet"))), Trim(Nz(mobjDRClaim.Item("AgentCity"))), Trim(Nz(mobjDRClaim.Item("AgentState"))), Trim(Nz(mobjDRClaim.Item("AgentZip"))), Trim(Nz(mobjDRClaim.Item("AgentCountry"))), False)

                ' Uses the first invoice whose AgentContactID equals the stop's agent. For a
                ' "Cost" invoice the agent's bill of lading comes from ReferenceBOLNumber; for any
                ' other type it comes from MasterBOLNumber. If no invoice matches, these agent
                ' fields keep the values NewClaim left.
                For Each drLoadInvoice In objDSLoad.Tables("LoadInvoices").Rows
                    If Nz(drLoadInvoice.Item("AgentContactID"), 0) = CInt(drLoadStop.Item("AgentContactID")) Then
                        If Nz(drLoadInvoice.Item("LoadInvoiceType")) = "Cost" Then
                            .Item("AgentBillOfLadingNumber") = Nz(drLoadInvoice.Item("ReferenceBOLNumber"))
                        Else
                            .Item("AgentBillOfLadingNumber") = Nz(drLoadInvoice.Item("MasterBOLNumber"))
                        End If
                        .Item("AgentPRONumber") = Nz(drLoadInvoice.Item("PRONumber"))
                        .Item("AgentPRODateInt") = Nz(drLoadInvoice.Item("PRODateInt"), 0)
                        Exit For
                    End If
                Next drLoadInvoice

                ' The agent's bill of lading date is always the chosen stop's begin date,
                ' whichever invoice matched.
                .Item("AgentBillOfLadingDateInt") = drLoadStop.Item("PickupOrDropoffDateTimeBeginInt")

                .Item("WasReconsigned") = False

                ' drChosenStop keeps the chosen row because the loop below reuses drLoadStop. The
                ' loop counts the stops whose type differs from the chosen stop's type and
                ' remembers the last one in drLoadStopToUse.
                intStops = 0
                drChosenStop = drLoadStop
                For Each drLoadStop In objDSLoad.Tables("LoadStops").Rows
                    If Nz(drLoadStop.Item("PickupOrDropoff")) <> strPickupOrDropoff Then
                        drLoadStopToUse = drLoadStop
                        intStops = intStops + 1
                    End If
                Next drLoadStop
                ' The opposite party and the line items are filled only when exactly one such stop
                ' exists. For example, with one pickup and two dropoffs, choosing a dropoff gives
                ' a count of 1, so the shipper comes from the pickup. Choosing the pickup gives a
                ' count of 2, which leaves the consignee and the line items untouched.
                If intStops = 1 Then
                    If strPickupOrDropoff = "P" Then
                        .Item("ConsigneeContactID") = drLoadStopToUse.Item("StopContactID")
                        .Item("ConsigneeName") = drLoadStopToUse.Item("StopName")
                        .Item("ConsigneeStreet") = drLoadStopToUse.Item("StopStreet")
                        .Item("ConsigneeCity") = drLoadStopToUse.Item("StopCity")
                        .Item("ConsigneeState") = drLoadStopToUse.Item("StopState")
                        .Item("ConsigneeZip") = drLoadStopToUse.Item("StopZip")
                        .Item("ConsigneeCountry") = drLoadStopToUse.Item("StopCountry")
                        .Item("DropoffDateTimeInt") = drLoadStopToUse.Item("PickupOrDropoffDateTimeBeginInt")
                        .Item("ConsigneeAddressFormatted") = objISystemUtils.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(drLoadStopToUse.Item("StopName"))), "", Trim(Nz(drLoadStopToUse.Item("StopStreet"))), Trim(Nz(drLoadStopToUse.Item("StopCity"))), Trim(Nz(drLoadStopToUse.Item("StopState"))), Trim(Nz(drLoadStopToUse.Item("StopZip"))), Trim(Nz(drLoadStopToUse.Item("StopCountry"))), False, Trim(Nz(drLoadStopToUse.Item("StopContactPersonName"))), Trim(Nz(drLoadStopToUse.Item("StopContactPersonPhone"))), Trim(Nz(drLoadStopToUse.Item("StopContactPersonFax"))))
                    Else
                        .Item("ShipperContactID") = drLoadStopToUse.Item("StopContactID")
                        .Item("ShipperName") = drLoadStopToUse.Item("StopName")
                        .Item("ShipperStreet") = drLoadStopToUse.Item("StopStreet")
                        .Item("ShipperCity") = drLoadStopToUse.Item("StopCity")
                        .Item("ShipperState") = drLoadStopToUse.Item("StopState")
                        .Item("ShipperZip") = drLoadStopToUse.Item("StopZip")
                        .Item("ShipperCountry") = drLoadStopToUse.Item("StopCountry")
                        .Item("PickupDateTimeInt") = drLoadStopToUse.Item("PickupOrDropoffDateTimeBeginInt")
                        .Item("ShipperAddressFormatted") = objISystemUtils.GetFormattedAddressWithContactPerson(pRequestSettings, Trim(Nz(drLoadStopToUse.Item("StopName"))), "", Trim(Nz(drLoadStopToUse.Item("StopStreet"))), Trim(Nz(drLoadStopToUse.Item("StopCity"))), Trim(Nz(drLoadStopToUse.Item("StopState"))), Trim(Nz(drLoadStopToUse.Item("StopZip"))), Trim(Nz(drLoadStopToUse.Item("StopCountry"))), False, Trim(Nz(drLoadStopToUse.Item("StopContactPersonName"))), Trim(Nz(drLoadStopToUse.Item("StopContactPersonPhone"))), Trim(Nz(drLoadStopToUse.Item("StopContactPersonFax"))))
                    End If

                    ' Walks the chosen stop's orders and their items through the dataset
                    ' relations. Rows.Find looks up the matching LoadOrders and LoadOrderItems
                    ' rows by their screen IDs, which are the primary keys those tables must carry
                    ' for Find to work.
                    For Each drLoadStopOrder In drChosenStop.GetChildRows("LoadStopsToLoadStopOrders")
                        drLoadOrder = objDSLoad.Tables("LoadOrders").Rows.Find(drLoadStopOrder.Item("LoadOrderScreenID"))
                        For Each drLoadStopOrderItem In drLoadStopOrder.GetChildRows("LoadStopOrdersToLoadStopOrderItems")
                            drLoadOrderItem = objDSLoad.Tables("LoadOrderItems").Rows.Find(drLoadStopOrderItem.Item("LoadOrderItemScreenID"))

                            ' Each stop order item becomes one claim line. The line copies the
                            ' ordered pieces, pallets, weight and freight class, and takes ClaimID
                            ' from the header row so it links to this claim.
                            drClaimLineItem = mobjDSClaim.Tables("ClaimLineItems").NewRow
                            drClaimLineItem.Item("CompanyID") = pobjUser.CompanyID
                            drClaimLineItem.Item("SubscriberID") = pobjUser.SubscriberID
                            drClaimLineItem.Item("ClaimID") = mobjDRClaim.Item("ClaimID")
                            ' A ClaimLineItemID of zero marks the line as not yet saved, matching
                            ' the zero ClaimID set by NewClaim.
                            drClaimLineItem.Item("ClaimLineItemID") = 0
                            drClaimLineItem.Item("LoadOrderID") = drLoadOrder.Item("LoadOrderID")
                            drClaimLineItem.Item("LoadOrderItemID") = drLoadOrderItem.Item("LoadOrderItemID")
                            drClaimLineItem.Item("OrderNumber") = drLoadOrder.Item("OrderNumber")
                            drClaimLineItem.Item("ItemDescription") = drLoadOrderItem.Item("ItemDescription")
                            drClaimLineItem.Item("ClaimOrderedPieces") = drLoadOrderItem.Item("Pieces")
                            drClaimLineItem.Item("ClaimOrderedPallets") = drLoadOrderItem.Item("Pallets")
                            drClaimLineItem.Item("ClaimOrderedActualWeight") = drLoadOrderItem.Item("ActualWeight")
                            drClaimLineItem.Item("FreightClass") = drLoadOrderItem.Item("FreightClass")
                            mobjDSClaim.Tables("ClaimLineItems").Rows.Add(drClaimLineItem)
                        Next drLoadStopOrderItem
                    Next drLoadStopOrder
                End If
            End With

            ' Pushes the filled dataset onto the form controls. This happens while Populating is
            ' still set.
            RefreshScreenFromDataSet()
            Return True

        Catch ex As Exception
            ' Errors are shown rather than rethrown, and the caller sees only the False result.
            ShowErrorMsg(ex, False)
            Return False
        Finally
            drClaimLineItem = Nothing
            drLoadOrderItem = Nothing
            drLoadStopOrderItem = Nothing
            drLoadStopOrder = Nothing
            drLoadOrder = Nothing
            drLoadInvoice = Nothing
            drLoadStopToUse = Nothing
            objISystemUtils = Nothing
            objIContacts = Nothing
            drLoadStop = Nothing
            drAgentContact = Nothing
            ' Restores the caller's Populating value and refreshes the UI state on both success
            ' and failure. The wait cursor is also cleared here.
            Populating = blnPopulating
            UpdateUI()
            Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Starts an empty claim. It sets ClaimID to zero, commits pending changes in mobjDSClaim so
    ''' existing rows no longer count as edits, and then puts the form into modify mode. It returns
    ''' False only after showing an error.
    ''' </summary>
    Public Function NewClaim() As Boolean

		Dim blnPopulating As Boolean

		Try
			blnPopulating = Populating
			Populating = True
			ClaimID = 0
			' AcceptChanges must come before Modify so that the reset values become the baseline
			' that later edits are measured against.
			mobjDSClaim.AcceptChanges()
			Modify()
			Return True

		Catch ex As Exception
			ShowErrorMsg(ex, False)
			Return False
		Finally
			' Restored here so that the caller, such as the overload above that has already set
			' Populating, keeps its own state.
			Populating = blnPopulating
			UpdateUI()
		End Try

	End Function

#End Region

End Class
