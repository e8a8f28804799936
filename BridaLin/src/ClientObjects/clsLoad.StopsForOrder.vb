' Builds the pickup and dropoff stops for one load order row in the load dataset, then links the
' order to both stops. For each side it first searches the LoadStops table for a non-deleted stop
' of the same type. That stop's contact and address fields must equal the order's requested
' values, and it is reused only when GetRowReadOnlyStatus returns an empty status. Otherwise it
' builds a new stop row from the order and fills any blank contact-person details and comments
' from the contact record. The chosen stop IDs are kept in NewPickupLoadStopScreenID and
' NewDropoffLoadStopScreenID, which the last step passes to CreateNewStopOrderRow and
' AddLoadStopOrder, pickup first.
Imports System.Math
Imports System.Runtime.CompilerServices

Namespace ClientObjects
    Partial Public Class clsLoad
        Inherits clsClientObject
        Implements ICloneable

#Region "Create Load Order Stops"
        ''' <summary>
        ''' Returns True whenever it reaches the end, so a failure reaches the caller as an
        ''' exception rather than as False. The order row must carry every Pickup and Dropoff column
        ''' read below, and mobjDSLoad must hold a LoadStops table, because indexing a missing
        ''' column or table throws.
        ''' </summary>
        Public Function CreateStopsForLoadOrder(ByVal objDRLoadOrder As DataRow) As Boolean
            Dim objDRLoadStop, objDRStopOrder As DataRow
            Dim bolFound As Boolean
            Dim objDTContact As DataTable
            Dim objContacts As IContacts

            Try
                objDTContact = Nothing
                ' The contacts service is resolved once per call from its type name through the
                ' object activator. Both the pickup and the dropoff lookups share it, even when
                ' neither side has a contact ID.
                objContacts = DirectCast(mobjObjectActivator.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

                bolFound = False
                ' AndAlso tests RowState first because reading the values of a Deleted row throws.
                ' The inner terms use And, so every field is compared even after one differs. Only
                ' the first row that matches on all fields is considered, because the loop exits
                ' on it whether or not it can be reused.
                For Each objDRLoadStop In mobjDSLoad.Tables("LoadStops").Rows
                    If objDRLoadStop.RowState <> DataRowState.Deleted _
                        AndAlso (objDRLoadStop("StopContactID") = Nz(objDRLoadOrder("PickupRequestedContactID"), 0) _
                        And objDRLoadStop("StopName") = Nz(objDRLoadOrder("PickupRequestedName")) _
                        And objDRLoadStop("StopStreet") = Nz(objDRLoadOrder("PickupRequestedStreet")) _
                        And objDRLoadStop("StopCity") = Nz(objDRLoadOrder("PickupRequestedCity")) _
                        And objDRLoadStop("StopState") = Nz(objDRLoadOrder("PickupRequestedState")) _
                        And objDRLoadStop("StopZip") = Nz(objDRLoadOrder("PickupRequestedZip")) _
                        And objDRLoadStop("StopCountry") = Nz(objDRLoadOrder("PickupRequestedCountry")) _
                        And objDRLoadStop("StopAirportCode") = Nz(objDRLoadOrder("PickupRequestedAirportCode")) _
                        And objDRLoadStop("PickupOrDropoff") = "P") Then
                        ' An empty status means the stop may be changed. For example, a matching
                        ' stop with a non-empty status leaves bolFound False, so a new pickup stop
                        ' is created below and the order is not attached to the read-only one.
                        If GetRowReadOnlyStatus(mobjDSLoad, CInt(objDRLoadStop("LoadStopScreenID")), "LoadStop", mobjUserInfo) = "" Then
                            bolFound = True
                            NewPickupLoadStopScreenID = CInt(objDRLoadStop("LoadStopScreenID"))
                        Else
                            bolFound = False
                            ' This zero never survives, because the creation branch below runs
                            ' whenever bolFound is False and overwrites it with the new row's ID.
                            NewPickupLoadStopScreenID = 0
                        End If
                        Exit For
                    End If
                Next objDRLoadStop
                If Not bolFound Then
                    ' The new row's screen ID is taken right away on the next line, before the row
                    ' is added to the table.
                    objDRLoadStop = CreateNewStopRow("P")
                    With objDRLoadStop
                        NewPickupLoadStopScreenID = CInt(.Item("LoadStopScreenID"))

                        ' Rows.Count includes rows marked Deleted and is read before this row is
                        ' added at the end of the branch. For example, with three existing rows,
                        ' one of them deleted, the new stop gets sequence 4.
                        .Item("StopSequence") = mobjDSLoad.Tables("LoadStops").Rows.Count + 1

                        ' The window and open/close values are copied without Nz, so a null on the
                        ' order stays null on the stop.
                        .Item("PickupOrDropoffDateTimeBeginInt") = objDRLoadOrder("PickupRequestedDateTimeBeginInt")
                        .Item("PickupOrDropoffDateTimeBeginTime") = objDRLoadOrder("PickupRequestedDateTimeBeginTime")
                        .Item("PickupOrDropoffDateTimeEndInt") = objDRLoadOrder("PickupRequestedDateTimeEndInt")
                        .Item("PickupOrDropoffDateTimeEndTime") = objDRLoadOrder("PickupRequestedDateTimeEndTime")

                        .Item("StopOpenTime") = objDRLoadOrder("PickupOpenTime")
                        .Item("StopOpenTimeInt") = objDRLoadOrder("PickupOpenTimeInt")
                        .Item("StopOpenTimeTime") = objDRLoadOrder("PickupOpenTimeTime")
                        .Item("StopCloseTime") = objDRLoadOrder("PickupCloseTime")
                        .Item("StopCloseTimeInt") = objDRLoadOrder("PickupCloseTimeInt")
                        .Item("StopCloseTimeTime") = objDRLoadOrder("PickupCloseTimeTime")

                        ' The contact ID and the address fields use the same Nz forms as the match
                        ' test above, so this stop will match the same order values on a later
                        ' call.
                        .Item("StopContactID") = Nz(objDRLoadOrder("PickupRequestedContactID"), 0)
                        .Item("ParentStopContactID") = Nz(objDRLoadOrder("ParentPickupRequestedContactID"), 0)

                        .Item("StopContactCode") = Nz(objDRLoadOrder("PickupRequestedContactCode"))
                        .Item("StopContactName") = Nz(objDRLoadOrder("PickupRequestedContactName"))

                        .Item("StopAirportCode") = ""

                        .Item("StopName") = Nz(objDRLoadOrder("PickupRequestedName"))
                        .Item("StopStreet") = Nz(objDRLoadOrder("PickupRequestedStreet"))
                        .Item("StopCity") = Nz(objDRLoadOrder("PickupRequestedCity"))
                        .Item("StopState") = Nz(objDRLoadOrder("PickupRequestedState"))
                        .Item("StopZip") = Nz(objDRLoadOrder("PickupRequestedZip"))
                        .Item("StopAddress") = Nz(objDRLoadOrder("PickupRequestedAddress"))
                        .Item("StopCountry") = Nz(objDRLoadOrder("PickupRequestedCountry"))
                        .Item("StopAirportCode") = Nz(objDRLoadOrder("PickupRequestedAirportCode"))

                        .Item("StopContactPersonName") = Nz(objDRLoadOrder("PickupRequestedContactPersonName"))
                        .Item("StopContactPersonPhone") = Nz(objDRLoadOrder("PickupRequestedContactPersonPhone"))
                        .Item("StopContactPersonFax") = Nz(objDRLoadOrder("PickupRequestedContactPersonFax"))
                        .Item("StopContactPersonEmail") = Nz(objDRLoadOrder("PickupRequestedContactPersonEmail"))
                        .Item("Comments") = Nz(objDRLoadOrder("PickupInstructions"))

                        .Item("EquipmentTypeID") = Nz(objDRLoadOrder("EquipmentTypeID"), 0)
                        ' Contact defaults apply only when the contact ID is nonzero and the
                        ' lookup returns exactly one row. Each default fills only a field that is
                        ' still blank, so a value supplied by the order always wins.
                        If Nz(objDRLoadOrder("PickupRequestedContactID"), 0) <> 0 Then
                            objDTContact = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(Nz(objDRLoadOrder("PickupRequestedContactID"), 0)), False).Tables(0)
                            If objDTContact.Rows.Count = 1 Then
                                If Nz(.Item("StopContactPersonName")) = "" AndAlso Nz(objDTContact.Rows(0)("ContactPersonName")) <> "" Then
                                    .Item("StopContactPersonName") = Nz(objDTContact.Rows(0)("ContactPersonName"))
                                End If
                                ' Phone falls back in two steps. For example, if the order phone
                                ' and the contact-person phone are both blank but the contact's
                                ' main phone is set, the main phone is used.
                                If Nz(.Item("StopContactPersonPhone")) = "" Then
                                    If Nz(objDTContact.Rows(0)("ContactPersonPhone")) <> "" Then
                                        .Item("StopContactPersonPhone") = Nz(objDTContact.Rows(0)("ContactPersonPhone"))
                                    Else
                                        .Item("StopContactPersonPhone") = Nz(objDTContact.Rows(0)("ContactPhone"))
                                    End If
                                End If
                                ' Fax uses the same two-step fallback as phone: contact-person fax
                                ' first, then the contact's main fax.
                                If Nz(.Item("StopContactPersonFax")) = "" Then
                                    If Nz(objDTContact.Rows(0)("ContactPersonFax")) <> "" Then
                                        .Item("StopContactPersonFax") = Nz(objDTContact.Rows(0)("ContactPersonFax"))
                                    Else
                                        .Item("StopContactPersonFax") = Nz(objDTContact.Rows(0)("ContactFax"))
                                    End If
                                End If
                                ' Email has no contact-level fallback, so the contact-person email
                                ' is copied even when it is blank.
                                If Nz(.Item("StopContactPersonEmail")) = "" Then
                                    .Item("StopContactPersonEmail") = Nz(objDTContact.Rows(0)("ContactPersonEmail"))
                                End If
                                ' Comments default to the contact's pickup instructions. ToString
                                ' turns a database null into an empty string.
                                If Nz(.Item("Comments")) = "" Then
                                    .Item("Comments") = objDTContact.Rows(0)("PickupInstructions").ToString
                                End If
                            End If
                        End If
                    End With
                    ' The row is added only after all its fields are set. It then becomes visible
                    ' to the dropoff search below, but that search ignores it because it also
                    ' requires PickupOrDropoff to be "D".
                    mobjDSLoad.Tables("LoadStops").Rows.Add(objDRLoadStop)
                End If

                bolFound = False
                ' Mirrors the pickup search using the Dropoff columns and type "D", with the same
                ' first-match and read-only rules.
                For Each objDRLoadStop In mobjDSLoad.Tables("LoadStops").Rows
                    If objDRLoadStop.RowState <> DataRowState.Deleted _
                        AndAlso (objDRLoadStop("StopContactID") = Nz(objDRLoadOrder("DropoffRequestedContactID"), 0) _
                        And objDRLoadStop("StopName") = Nz(objDRLoadOrder("DropoffRequestedName")) _
                        And objDRLoadStop("StopStreet") = Nz(objDRLoadOrder("DropoffRequestedStreet")) _
                        And objDRLoadStop("StopCity") = Nz(objDRLoadOrder("DropoffRequestedCity")) _
                        And objDRLoadStop("StopState") = Nz(objDRLoadOrder("DropoffRequestedState")) _
                        And objDRLoadStop("StopZip") = Nz(objDRLoadOrder("DropoffRequestedZip")) _
                        And objDRLoadStop("StopCountry") = Nz(objDRLoadOrder("DropoffRequestedCountry")) _
                        And objDRLoadStop("StopAirportCode") = Nz(objDRLoadOrder("DropoffRequestedAirportCode")) _
                        And objDRLoadStop("PickupOrDropoff") = "D") Then
                        ' As on the pickup side, a matching but read-only dropoff stop ends the
                        ' search and leads to a new stop.
                        If GetRowReadOnlyStatus(mobjDSLoad, CInt(objDRLoadStop("LoadStopScreenID")), "LoadStop", mobjUserInfo) = "" Then
                            bolFound = True
                            NewDropoffLoadStopScreenID = CInt(objDRLoadStop("LoadStopScreenID"))
                        Else
                            bolFound = False
                            NewDropoffLoadStopScreenID = 0
                        End If
                        Exit For
                    End If
                Next objDRLoadStop
                If Not bolFound Then
                    objDRLoadStop = CreateNewStopRow("D")
                    With objDRLoadStop
                        NewDropoffLoadStopScreenID = CInt(.Item("LoadStopScreenID"))

                        ' This count includes any pickup stop added above, so within one call a
                        ' new dropoff always sequences after a new pickup. For example, with two
                        ' existing rows, the new pickup gets 3 and the new dropoff gets 4.
                        .Item("StopSequence") = mobjDSLoad.Tables("LoadStops").Rows.Count + 1

                        ' As for pickup, the dropoff window and hours pass through without null
                        ' substitution.
                        .Item("PickupOrDropoffDateTimeBeginInt") = objDRLoadOrder("DropoffRequestedDateTimeBeginInt")
                        .Item("PickupOrDropoffDateTimeBeginTime") = objDRLoadOrder("DropoffRequestedDateTimeBeginTime")
                        .Item("PickupOrDropoffDateTimeEndInt") = objDRLoadOrder("DropoffRequestedDateTimeEndInt")
                        .Item("PickupOrDropoffDateTimeEndTime") = objDRLoadOrder("DropoffRequestedDateTimeEndTime")

                        .Item("StopOpenTime") = objDRLoadOrder("DropoffOpenTime")
                        .Item("StopOpenTimeInt") = objDRLoadOrder("DropoffOpenTimeInt")
                        .Item("StopOpenTimeTime") = objDRLoadOrder("DropoffOpenTimeTime")
                        .Item("StopCloseTime") = objDRLoadOrder("DropoffCloseTime")
                        .Item("StopCloseTimeInt") = objDRLoadOrder("DropoffCloseTimeInt")
                        .Item("StopCloseTimeTime") = objDRLoadOrder("DropoffCloseTimeTime")

                        ' These values must stay in the same Nz forms as the dropoff match test,
                        ' so a later order with the same address reuses this stop.
                        .Item("StopContactID") = Nz(objDRLoadOrder("DropoffRequestedContactID"), 0)
                        .Item("ParentStopContactID") = Nz(objDRLoadOrder("ParentDropoffRequestedContactID"), 0)

                        .Item("StopContactCode") = Nz(objDRLoadOrder("DropoffRequestedContactCode"))
                        .Item("StopContactName") = Nz(objDRLoadOrder("DropoffRequestedContactName"))

                        .Item("StopAirportCode") = ""

                        .Item("StopName") = Nz(objDRLoadOrder("DropoffRequestedName"))
                        .Item("StopStreet") = Nz(objDRLoadOrder("DropoffRequestedStreet"))
                        .Item("StopCity") = Nz(objDRLoadOrder("DropoffRequestedCity"))
                        .Item("StopState") = Nz(objDRLoadOrder("DropoffRequestedState"))
                        .Item("StopZip") = Nz(objDRLoadOrder("DropoffRequestedZip"))
                        .Item("StopCountry") = Nz(objDRLoadOrder("DropoffRequestedCountry"))
                        .Item("StopAirportCode") = Nz(objDRLoadOrder("DropoffRequestedAirportCode"))
                        .Item("StopAddress") = Nz(objDRLoadOrder("DropoffRequestedAddress"))

                        .Item("StopContactPersonName") = Nz(objDRLoadOrder("DropoffRequestedContactPersonName"))
                        .Item("StopContactPersonPhone") = Nz(objDRLoadOrder("DropoffRequestedContactPersonPhone"))
                        .Item("StopContactPersonFax") = Nz(objDRLoadOrder("DropoffRequestedContactPersonFax"))
                        .Item("StopContactPersonEmail") = Nz(objDRLoadOrder("DropoffRequestedContactPersonEmail"))
                        .Item("Comments") = Nz(objDRLoadOrder("DropoffInstructions"))

                        .Item("EquipmentTypeID") = Nz(objDRLoadOrder("EquipmentTypeID"), 0)

                        ' Same contact defaulting as for pickup, except that blank comments come
                        ' from the contact's DropoffInstructions.
                        If Nz(objDRLoadOrder("DropoffRequestedContactID"), 0) <> 0 Then
                            objDTContact = objContacts.GetContact(mRequestSettings, mobjUserInfo.CompanyID, mintSubscriberID, CInt(Nz(objDRLoadOrder("DropoffRequestedContactID"), 0)), False).Tables(0)
                            If objDTContact.Rows.Count = 1 Then
                                If Nz(.Item("StopContactPersonName")) = "" AndAlso Nz(objDTContact.Rows(0)("ContactPersonName")) <> "" Then
                                    .Item("StopContactPersonName") = Nz(objDTContact.Rows(0)("ContactPersonName"))
                                End If
                                If Nz(.Item("StopContactPersonPhone")) = "" Then
                                    If Nz(objDTContact.Rows(0)("ContactPersonPhone")) <> "" Then
                                        .Item("StopContactPersonPhone") = Nz(objDTContact.Rows(0)("ContactPersonPhone"))
                                    Else
                                        .Item("StopContactPersonPhone") = Nz(objDTContact.Rows(0)("ContactPhone"))
                                    End If
                                End If
                                If Nz(.Item("StopContactPersonFax")) = "" Then
                                    If Nz(objDTContact.Rows(0)("ContactPersonFax")) <> "" Then
                                        .Item("StopContactPersonFax") = Nz(objDTContact.Rows(0)("ContactPersonFax"))
                                    Else
                                        .Item("StopContactPersonFax") = Nz(objDTContact.Rows(0)("ContactFax"))
                                    End If
                                End If
                                If Nz(.Item("StopContactPersonEmail")) = "" Then
                                    .Item("StopContactPersonEmail") = Nz(objDTContact.Rows(0)("ContactPersonEmail"))
                                End If
                                If Nz(.Item("Comments")) = "" Then
                                    .Item("Comments") = objDTContact.Rows(0)("DropoffInstructions").ToString
                                End If
                            End If
                        End If
                    End With
                    ' Adds the finished dropoff stop. Both stop IDs are now set, so the stop-order
                    ' rows below always refer to real stops.
                    mobjDSLoad.Tables("LoadStops").Rows.Add(objDRLoadStop)
                End If

                ' Both links use the order's LoadOrderScreenID. The pickup link is created and
                ' added before the dropoff link, and both rows go through AddLoadStopOrder rather
                ' than straight into a table.
                objDRStopOrder = CreateNewStopOrderRow(NewPickupLoadStopScreenID, Convert.ToInt32(objDRLoadOrder("LoadOrderScreenID")))
                AddLoadStopOrder(objDRStopOrder)

                objDRStopOrder = CreateNewStopOrderRow(NewDropoffLoadStopScreenID, Convert.ToInt32(objDRLoadOrder("LoadOrderScreenID")))
                AddLoadStopOrder(objDRStopOrder)

                Return True
            Catch ex As Exception
                Throw ex
            Finally
                ' Runs on both success and exception. The Nothing check covers calls where no
                ' contact lookup took place.
                objDRStopOrder = Nothing
                If objDTContact IsNot Nothing Then objDTContact.Dispose()
                objDTContact = Nothing
            End Try
        End Function
#End Region

    End Class

End Namespace
