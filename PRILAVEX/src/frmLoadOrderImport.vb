' Turns freight data from outside this subscriber into load records in two ways: a booking becomes
' a new brokerage load order, and an existing brokerage load in another subscriber's database is
' copied in. The booking path reads one booking header, maps its agent to a user ID and contact
' code, and fills an order row, up to five item rows and accessorial rows on a clsLoad dataset. It
' then saves that dataset through ILoadOrders and opens the result in frmLoadOrder. The load path
' reads the load through a cloned settings table, zeroes its keys, keeps only closed cost
' invoices, remaps their carrier and builds a charge invoice from each one before saving. Option
' Compare Text makes the =, <> and Select Case string tests here case-insensitive, so "pallets"
' matches "PALLETS".
Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

''' <summary>
''' Every handler depends on shared globals such as pobjUser, pRequestSettings and
''' pobjRemotingHelper, which must be set before any link is clicked.
''' </summary>
Public Class frmLoadOrderImport

    ''' <summary>
    ''' Builds and saves a new load order from the booking number typed in txtBookingNumber. The
    ''' link is disabled at the start and re-enabled only when an error occurs, so a successful
    ''' import cannot be run a second time from the same form.
    ''' </summary>
    Private Sub lnkCreateLoadOrder_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        ' Set only in the Catch block; the Finally block reads it to decide whether to re-enable
        ' the link.
        Dim blnError As Boolean = False
        ' Both are declared outside the Try and start as Nothing, so the Finally block can dispose
        ' them whether or not the remote calls got far enough to assign them.
        Dim dtContact As DataTable = Nothing
        Dim dstFM As DataSet = Nothing
        Dim drOrderItem As DataRow
        Dim drOrderAccessorial As DataRow

        Try
            ' The wait cursor stays on through the remote calls and is reset in Finally on both
            ' success and failure.
            Cursor.Current = Cursors.WaitCursor

            ' The link is disabled before DoEvents. The repaint then shows it greyed out during
            ' the blocking calls, and any click already queued reaches a disabled link and is
            ' ignored.
            lnkCreateLoadOrder.Enabled = False
            Application.DoEvents()

            Dim intUserID As Integer
            Dim strAgentContactCode As String

            'get the booking information from the booking_header, booking_stops and booking_item tables
            dstFM = CType(pobjRemotingHelper.GetObject(GetType(ISystemIntegration)), ISystemIntegration).FM_GetBookingInformation( _
                        pRequestSettings, _
                        pobjUser.CompanyID, _
                        pobjUser.SubscriberID, _
                        txtBookingNumber.Text, _
                        pobjUser.UserName _
                    )

            ' Exactly one header row is required. Zero rows and several rows both abort through
            ' the Catch block, which re-enables the link so the number can be corrected.
            If dstFM.Tables(0).Rows.Count = 0 Then Throw New Exception("Booking not found.")
            If dstFM.Tables(0).Rows.Count > 1 Then Throw New Exception("ERROR: Multiple bookings found.")

            'set the columns for better readability
            Dim drBookingHeader As DataRow = dstFM.Tables(0).Rows(0)

            'The agent is not looked up in SYSADEX_USER.  If we ever start importing PB and DL we'll need to change this
            'routine to modify the code etc. based on the agent and subscriber
            Select Case drBookingHeader.Item("booking_agent").ToString.ToLower.Trim

                ' The agent text is lower-cased and trimmed before matching. Each case pairs the
                ' user ID passed later to SaveLoadOrder with the contact code looked up below. Two
                ' agents share user 2 but still get different contacts.
                Case "alex carter"
                    intUserID = 2
                    strAgentContactCode = "JPCUST"
                Case "blake dunn"
                    intUserID = 2
                    strAgentContactCode = "DTCUST"
                Case "casey ford"
                    intUserID = 4
                    strAgentContactCode = "RSCUST"
                Case "drew gale"
                    intUserID = 46
                    strAgentContactCode = "WVCUST"
                Case "emery hale"
                    intUserID = 44          'need to create in live
                    strAgentContactCode = "EMCUST"
                Case "finley irwin"
                    intUserID = 45          'need to create in live
                    strAgentContactCode = "ALCUST"
                Case "gray jensen"
                    intUserID = 47          'need to create in live
                    strAgentContactCode = "BDCUST"
                Case "harper kemp"
                    intUserID = 48          'need to create in live
                    strAgentContactCode = "JICUST"
                ' Because of the Trim above, a blank agent and a whitespace-only agent both land
                ' here and get their own contact code instead of failing.
                Case ""
                    intUserID = 2          'need to create in live
                    strAgentContactCode = "BOCUST"
                ' An unknown agent aborts before any server write, so nothing is saved for that
                ' booking.
                Case Else
                    Throw New Exception("Agent " & drBookingHeader.Item("booking_agent").ToString & " not recognized.")
            End Select


            ' The contact is looked up by code in SearchContextSubscriberID, while the booking was
            ' fetched with SubscriberID. Only the first returned row is used below.
            dtContact = CType(pobjRemotingHelper.GetObject(GetType(IContacts)), IContacts). _
                                            GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, strAgentContactCode).Tables(0)

            If dtContact.Rows.Count = 0 Then Throw New Exception("Order contact " & strAgentContactCode & " not found.")

            Dim obj As New ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)

            obj.LoadID = 0      'this makes this a new load
            obj.LoadDataRow("LoadTypeID") = clsTFEnums.LoadTypeID.Brokerage     '1 = brokerage load

            ' The new row's LoadOrderScreenID is the key that later ties every item and
            ' accessorial row to this order.
            Dim drOrder As DataRow = obj.CreateNewOrderRow(0, "", "")

            'add the order to the load so the dataset gets initialized
            obj.AddOrderToLoad(drOrder)
            ' After this, the order row is Unchanged, so the assignments below leave it Modified
            ' rather than Added. Item and accessorial rows added later stay Added.
            obj.LoadDataSet.AcceptChanges()

            'OK, now assign Order values from the info from FreightMaster
            drOrder("SystemOfMeasurement") = "English"
            ' These two fields tag the order as coming from system integration rather than manual
            ' entry.
            drOrder("OrderSourceTypeID") = clsTFEnums.OrderSourceTypeID.SystemIntegration
            drOrder("OrderSourceDescription") = "From FreightMaster"

            ' The order contact's ID, code and name all come from the single agent contact row
            ' found above.
            drOrder("OrderContactID") = dtContact.Rows(0).Item("ContactID")
            drOrder("OrderContactCode") = dtContact.Rows(0).Item("ContactCode")
            drOrder("OrderContactName") = dtContact.Rows(0).Item("ContactName")

            ' The booking number becomes the order number, and ReferenceNumber is left blank.
            drOrder("OrderNumber") = drBookingHeader.Item("booking_number").ToString
            drOrder("ReferenceNumber") = ""
            drOrder("EquipmentTypeID") = pobjUser.DefaultEquipmentTypeID

            ' The requested pickup start is the import day converted by ConvertDateToInteger; no
            ' date is taken from the booking.
            drOrder("PickupRequestedDateTimeBeginInt") = basMain.ConvertDateToInteger(CDate(System.DateTime.Today))

            drOrder("SpecialInstructions") = drBookingHeader.Item("notes").ToString

            'use fields from FM booking_header to update current order row
            drOrder("OrderContactPersonName") = drBookingHeader.Item("arr_contact_name").ToString
            drOrder("OrderContactPersonPhone") = drBookingHeader.Item("arr_telephone").ToString
            drOrder("OrderContactPersonFax") = drBookingHeader.Item("arr_fax").ToString
            ' The person's name, phone and fax come from the booking's arr_ fields.
            ' contact_email_address is reused for the order, pickup and dropoff emails alike.
            drOrder("OrderContactPersonEmail") = drBookingHeader.Item("contact_email_address").ToString

            ' With PPD the agent contact becomes the pickup contact, and with COL it becomes the
            ' dropoff contact. Any other choice is written as 3P with both set to 0, which is also
            ' the value written for the unused side in PPD and COL.
            If optPPD.Checked Then
                drOrder("MethodOfPayment") = "PPD"
                drOrder("PickupRequestedContactID") = dtContact.Rows(0).Item("ContactID")
                drOrder("DropoffRequestedContactID") = 0
            ElseIf optCOL.Checked Then
                drOrder("MethodOfPayment") = "COL"

                drOrder("PickupRequestedContactID") = 0
                drOrder("DropoffRequestedContactID") = dtContact.Rows(0).Item("ContactID")
            Else
                drOrder("MethodOfPayment") = "3P"
                drOrder("PickupRequestedContactID") = 0
                drOrder("DropoffRequestedContactID") = 0
            End If

            ' Nz turns a DBNull parent into 0. For example, a null ParentContactID bills the
            ' contact itself, while a ParentContactID of 17 bills contact 17.
            If basMain.Nz(dtContact.Rows(0).Item("ParentContactID"), 0) = 0 Then
                drOrder("BillToContactID") = dtContact.Rows(0).Item("ContactID")
            Else
                drOrder("BillToContactID") = dtContact.Rows(0).Item("ParentContactID")
            End If

            ' An empty business name falls back to the contact name. For example, business "" with
            ' contact "J. Smith" gives a pickup name of "J. Smith". The same rule is applied to
            ' dropoff and bill-to below.
            If drBookingHeader.Item("ship_from_business").ToString = "" Then
                drOrder("PickupRequestedName") = drBookingHeader.Item("ship_from_contact_name").ToString
            Else
                drOrder("PickupRequestedName") = drBookingHeader.Item("ship_from_business").ToString
            End If
            drOrder("PickupRequestedStreet") = drBookingHeader.Item("ship_from_address").ToString
            drOrder("PickupRequestedCity") = drBookingHeader.Item("ship_from_city").ToString
            drOrder("PickupRequestedState") = drBookingHeader.Item("ship_from_state").ToString
            drOrder("PickupRequestedZip") = drBookingHeader.Item("ship_from_zip").ToString
            ' An empty origin country defaults to "US"; any other value is copied as given.
            If drBookingHeader.Item("ship_from_country").ToString = "" Then
                drOrder("PickupRequestedCountry") = "US"
            Else
                drOrder("PickupRequestedCountry") = drBookingHeader.Item("ship_from_country").ToString
            End If
            drOrder("PickupRequestedContactPersonName") = drBookingHeader.Item("ship_from_contact_name").ToString
            drOrder("PickupRequestedContactPersonPhone") = drBookingHeader.Item("ship_from_telephone").ToString
            drOrder("PickupRequestedContactPersonFax") = drBookingHeader.Item("ship_from_fax").ToString
            drOrder("PickupRequestedContactPersonEmail") = drBookingHeader.Item("contact_email_address").ToString


            If drBookingHeader.Item("ship_to_business").ToString = "" Then
                drOrder("DropoffRequestedName") = drBookingHeader.Item("ship_to_contact_name").ToString
            Else
                drOrder("DropoffRequestedName") = drBookingHeader.Item("ship_to_business").ToString
            End If
            drOrder("DropoffRequestedStreet") = drBookingHeader.Item("ship_to_address").ToString
            drOrder("DropoffRequestedCity") = drBookingHeader.Item("ship_to_city").ToString
            drOrder("DropoffRequestedState") = drBookingHeader.Item("ship_to_state").ToString
            drOrder("DropoffRequestedZip") = drBookingHeader.Item("ship_to_zip").ToString
            If drBookingHeader.Item("ship_to_country").ToString = "" Then
                drOrder("DropoffRequestedCountry") = "US"
            Else
                drOrder("DropoffRequestedCountry") = drBookingHeader.Item("ship_to_country").ToString
            End If
            drOrder("DropoffRequestedContactPersonName") = drBookingHeader.Item("ship_to_contact_name").ToString
            drOrder("DropoffRequestedContactPersonPhone") = drBookingHeader.Item("ship_to_telephone").ToString
            drOrder("DropoffRequestedContactPersonFax") = drBookingHeader.Item("ship_to_fax").ToString
            drOrder("DropoffRequestedContactPersonEmail") = drBookingHeader.Item("contact_email_address").ToString

            If drBookingHeader.Item("inv_business").ToString = "" Then
                drOrder("BillToName") = drBookingHeader.Item("inv_contact_name").ToString
            Else
                drOrder("BillToName") = drBookingHeader.Item("inv_business").ToString
            End If

            drOrder("BillToStreet") = drBookingHeader.Item("inv_address").ToString
            drOrder("BillToCity") = drBookingHeader.Item("inv_city").ToString
            drOrder("BillToState") = drBookingHeader.Item("inv_state").ToString
            drOrder("BillToZip") = drBookingHeader.Item("inv_zip").ToString
            ' Unlike pickup and dropoff, the bill-to country is always "US" and no booking country
            ' column is read for it.
            drOrder("BillToCountry") = "US"
            drOrder("BillToAttention") = drBookingHeader.Item("inv_contact_name").ToString
            drOrder("BillToPhone") = drBookingHeader.Item("inv_telephone").ToString
            drOrder("BillToFax") = drBookingHeader.Item("inv_fax").ToString
            ' PPD and COL both end up with contact_email_address by way of the pickup or dropoff
            ' email. For 3P, BillToEmail keeps whatever value CreateNewOrderRow gave it.
            If optPPD.Checked Then
                drOrder("BillToEmail") = drOrder("PickupRequestedContactPersonEmail")
            ElseIf optCOL.Checked Then
                drOrder("BillToEmail") = drOrder("DropoffRequestedContactPersonEmail")
            End If

            'add relevant spec weights to loadorderitems
            Dim intSlot As Integer
            ' A slot becomes an item only when its spec_ws_tw weight is numeric, and IsNumeric is
            ' False for DBNull and blank text. For example, weights "500", "", "200" in slots 1 to
            ' 3 give two items with ItemSequence 1 and 3; the sequence keeps the gap.
            For intSlot = 1 To 5
                If IsNumeric(drBookingHeader.Item("spec_ws_tw" & intSlot.ToString)) Then

                    ' The new item row is only linked to the order here. It joins the
                    ' LoadOrderItems table at the Rows.Add call after all its fields are set.
                    drOrderItem = obj.CreateNewOrderItemRow(CInt(drOrder("LoadOrderScreenID")))
                    drOrderItem("ItemSequence") = intSlot
                    drOrderItem("ItemCode") = drBookingHeader.Item("spec_nmfc" & intSlot.ToString).ToString
                    drOrderItem("ItemDescription") = drBookingHeader.Item("spec_comm_desc" & intSlot.ToString).ToString
                    ' A non-numeric or missing freight class is stored as 0 rather than failing
                    ' the import.
                    If IsNumeric(drBookingHeader.Item("spec_class" & intSlot.ToString).ToString) Then
                        drOrderItem("FreightClass") = CType(drBookingHeader.Item("spec_class" & intSlot.ToString), Decimal)
                    Else
                        drOrderItem("FreightClass") = 0
                    End If

                    ' The handling-unit text is trimmed and matched without regard to case. "FULL
                    ' TRUCKLOAD" and every unlisted type both become "Pallet".
                    Select Case drBookingHeader.Item("spec_hu_type" & intSlot.ToString).ToString.Trim
                        Case "PALLETS"
                            drOrderItem("PackageType") = "Pallet"
                        Case "BOXES"
                            drOrderItem("PackageType") = "Box"
                        Case "CRATES"
                            drOrderItem("PackageType") = "Crate"
                        Case "EACH", "PIECES"
                            drOrderItem("PackageType") = "Piece"
                        Case "FULL TRUCKLOAD"
                            drOrderItem("PackageType") = "Pallet"
                        Case Else
                            drOrderItem("PackageType") = "Pallet"      'assign pallet to all other packages for now
                    End Select


                    ' A non-numeric or missing quantity is stored as 0 pallets.
                    If IsNumeric(drBookingHeader.Item("spec_hu_qty" & intSlot.ToString).ToString) Then
                        drOrderItem("Pallets") = Convert.ToInt32(drBookingHeader.Item("spec_hu_qty" & intSlot.ToString))
                    Else
                        drOrderItem("Pallets") = 0
                    End If

                    ' The booking holds one quantity per slot, so pieces are set equal to pallets;
                    ' 4 pallets gives 4 pieces.
                    drOrderItem("Pieces") = drOrderItem("Pallets")

                    drOrderItem("IsStackable") = False

                    ' This reads the same column that gated the slot at the loop head, so the
                    ' value has already passed IsNumeric.
                    drOrderItem("ActualWeight") = CDec(drBookingHeader.Item("spec_ws_tw" & intSlot.ToString))


                    ' Slot 1 reads dimension columns with no suffix, and slots 2 to 5 add the slot
                    ' number. For example, slot 1 reads ship_desc_length and slot 3 reads
                    ' ship_desc_length3. Missing or non-numeric dimensions become 0.
                    If IsNumeric(drBookingHeader.Item("ship_desc_length" & IIf(intSlot = 1, "", intSlot.ToString)).ToString) Then
                        drOrderItem("Length") = CDec(drBookingHeader.Item("ship_desc_length" & IIf(intSlot = 1, "", intSlot.ToString)))
                    Else
                        drOrderItem("Length") = 0
                    End If

                    If IsNumeric(drBookingHeader.Item("ship_desc_width" & IIf(intSlot = 1, "", intSlot.ToString)).ToString) Then
                        drOrderItem("Width") = CDec(drBookingHeader.Item("ship_desc_width" & IIf(intSlot = 1, "", intSlot.ToString)))
                    Else
                        drOrderItem("Width") = 0
                    End If

                    If IsNumeric(drBookingHeader.Item("ship_desc_height" & IIf(intSlot = 1, "", intSlot.ToString)).ToString) Then
                        drOrderItem("Height") = CDec(drBookingHeader.Item("ship_desc_height" & IIf(intSlot = 1, "", intSlot.ToString)))
                    Else
                        drOrderItem("Height") = 0
                    End If

                    ' Cube and dimensional weight are derived from the values just stored, in
                    ' English units. Any dimension left at 0 above feeds into both calculations as
                    ' 0.
                    drOrderItem("Cube") = clsDataFunctions.CalculateCube(CInt(drOrderItem("Pallets")), CInt(drOrderItem("Pieces")), CDec(drOrderItem("Length")), CDec(drOrderItem("Width")), CDec(drOrderItem("Height")), "English")

                    drOrderItem("DimWeight") = clsDataFunctions.CalculateDimWeight(CDec(drOrderItem("ActualWeight")), CInt(drOrderItem("Pallets")), CInt(drOrderItem("Pieces")), CDec(drOrderItem("Length")), CDec(drOrderItem("Width")), CDec(drOrderItem("Height")), "English", True)
                    ' Only at this point does the finished item row enter the dataset that is
                    ' later saved.
                    obj.LoadDataSet.Tables("LoadOrderItems").Rows.Add(drOrderItem)
                End If
            Next intSlot


            ' Write the services/descriptions as Accessorials
            Dim blnPUIsRES As Boolean = False
            ' Each flag yields at most one accessorial row below. A flag raised by several
            ' sources, such as HAZ on both origin and destination, still produces a single row.
            Dim blnPUIsRESPreferred As Boolean = False
            Dim blnDOIsRES As Boolean = False

            Dim blnDOIsLFT As Boolean = False

            Dim blnPUIsCNUP As Boolean = False
            Dim blnDOIsAPT As Boolean = False
            Dim blnPUIsIPU As Boolean = False
            Dim blnDOIsIDL As Boolean = False
            Dim blnIsHAZ As Boolean = False

            ' Notify Consignee 24 hours before delivery (MNC)
            Dim blnPUIsMNC As Boolean = False
            Dim blnDOIsMNC As Boolean = False


            ' Use columns instead of liftgate, residential, inside, etc.
            ' using descriptions introduces inconsistencies when writing logic
            ' Must use ship_to_liftgate, ship_to_type, ship_from_liftgate, and ship_from_type
            Select Case drBookingHeader.Item("ship_from_type").ToString
                ' Residential-like origins raise the REP flag. A business without a dock or
                ' forklift raises the LGP pickup-liftgate flag instead.
                Case "Residential", "Church, School or Farm", "Limited Access Area"
                    blnPUIsRES = True
                Case "Business without Dock or Forklift"
                    blnPUIsRESPreferred = True
            End Select
            ' The destination works the same way: residential-like types give RES, and a business
            ' without a dock gives LFT.
            Select Case drBookingHeader.Item("ship_to_type").ToString
                Case "Residential", "Church, School or Farm", "Limited Access Area"
                    blnDOIsRES = True
                Case "Business without Dock or Forklift"
                    blnDOIsLFT = True
            End Select


            ' ship_from_liftgate values that equal one of these location-type texts raise the same
            ' pickup flags as ship_from_type above.
            Select Case drBookingHeader.Item("ship_from_liftgate").ToString
                Case "Residential", "Church, School or Farm", "Limited Access Area"
                    blnPUIsRES = True
                Case "Business without Dock or Forklift"
                    blnPUIsRESPreferred = True
            End Select
            ' Only "yes" or "checked", after trimming and lower-casing, add the destination
            ' liftgate. Any other value leaves the flag as the type check set it.
            Select Case drBookingHeader.Item("ship_to_liftgate").ToString.Trim.ToLower
                Case "yes", "checked"
                    blnDOIsLFT = True
            End Select

            ' "yes" or "checked" in the origin liftgate column sets the same LGP flag as the
            ' origin type and origin services can set.
            Select Case drBookingHeader.Item("ship_from_liftgate").ToString.Trim.ToLower
                Case "yes", "checked"

                    blnPUIsRESPreferred = True
            End Select

            'ship_from_services
            If drBookingHeader.Item("ship_from_services").ToString <> "" Then
                If drBookingHeader.Item("ship_from_services").ToString.Contains(",") Then
                    For Each strSpecOrigin As String In drBookingHeader.Item("ship_from_services").ToString.Split(","c)
                        Select Case strSpecOrigin.Trim
                            Case "liftgate_origin"
                                blnPUIsRESPreferred = True
                            Case "inside_pickup_origin"
                                blnPUIsIPU = True
                            Case "call_appointment_origin"
                                blnPUIsCNUP = True
                            Case "hazardous_materials"
                                blnIsHAZ = True
                            Case "notify_delivery_origin"
                                blnPUIsMNC = True
                        End Select
                    Next strSpecOrigin
                Else
                    Select Case drBookingHeader.Item("ship_from_services").ToString
                        Case "liftgate_origin"
                            blnPUIsRESPreferred = True
                        Case "inside_pickup_origin"
                            blnPUIsIPU = True
                        Case "call_appointment_origin"
                            blnPUIsCNUP = True
                        Case "hazardous_materials"
                            blnIsHAZ = True
                        Case "notify_delivery_origin"
                            blnPUIsMNC = True
                    End Select
                End If
            End If

            'ship_to_services
            If drBookingHeader.Item("ship_to_services").ToString <> "" Then
                If drBookingHeader.Item("ship_to_services").ToString.Contains(",") Then
                    For Each strSpecDestination As String In drBookingHeader.Item("ship_to_services").ToString.Split(","c)
                        Select Case strSpecDestination.Trim
                            Case "liftgate_destination"
                                blnDOIsLFT = True
                            Case "notify_delivery_destination"
                                blnDOIsMNC = True
                            Case "inside_delivery_destination"
                                blnDOIsIDL = True
                            Case "hazardous_materials"
                                blnIsHAZ = True
                            Case "call_appointment_destination"
                                blnDOIsAPT = True
                        End Select
                    Next strSpecDestination
                Else
                    Select Case drBookingHeader.Item("ship_to_services").ToString
                        Case "liftgate_destination"
                            blnDOIsLFT = True
                        Case "notify_delivery_destination"
                            blnDOIsMNC = True
                        Case "inside_delivery_destination"
                            blnDOIsIDL = True
                        Case "hazardous_materials"
                            blnIsHAZ = True
                        Case "call_appointment_destination"
                            blnDOIsAPT = True
                    End Select
                End If
            End If

            ' These two warnings are informational only. Both APT rows, or both MNC rows, are
            ' still added below.
            If blnDOIsAPT And blnPUIsCNUP Then
                MessageBox.Show("FenvaLix cannot currently handle Appointment accessorial on both Pickup and Dropoff", pstrMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            If blnDOIsMNC And blnPUIsMNC Then
                MessageBox.Show("FenvaLix cannot currently handle Notification accessorial on both Pickup and Dropoff", pstrMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


            ' Each accessorial row gets only its order key and a charge code. The rows are added
            ' in a fixed order: REP, RES, LGP, LFT, APT, APT, IPU, IDL, MNC, MNC, HAZ.
            If blnPUIsRES Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "REP"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If

            If blnDOIsRES Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "RES"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If

            If blnPUIsRESPreferred Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "LGP"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            If blnDOIsLFT Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "LFT"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            ' The pickup appointment flag writes the same APT code as the dropoff appointment
            ' below, so when both flags are set the order gets two APT rows.
            If blnPUIsCNUP = True Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "APT"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            If blnDOIsAPT Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "APT"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            If blnPUIsIPU Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "IPU"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            If blnDOIsIDL Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "IDL"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If

            ' Pickup and dropoff notification both write MNC, so when both flags are set the order
            ' gets two MNC rows.
            If blnPUIsMNC Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "MNC"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If
            If blnDOIsMNC Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "MNC"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If

            If blnIsHAZ Then
                drOrderAccessorial = obj.LoadDataSet.Tables("LoadOrderAccessorials").NewRow()
                drOrderAccessorial("LoadOrderScreenID") = drOrder("LoadOrderScreenID")
                drOrderAccessorial("ChargeCode") = "HAZ"
                obj.LoadDataSet.Tables("LoadOrderAccessorials").Rows.Add(drOrderAccessorial)
            End If

            Dim intLoadOrderID As Integer

            ' This must run after every item and accessorial row is added and before the save,
            ' because SaveLoadOrder receives the dataset as it stands.
            obj.SyncLoadTotals(False)   'recalcs the totals in the load header based on the above load order records.

            ' The order is saved under the user ID chosen from the booking agent, not the
            ' logged-in user's ID. The returned LoadOrderID is what opens the order in the next
            ' step.
            intLoadOrderID = CType(pobjRemotingHelper.GetObject(GetType(ILoadOrders)), ILoadOrders). _
                           SaveLoadOrder(pRequestSettings, pobjUser.CompanyID, intUserID, 1, obj.LoadDataSet, Nothing, pobjUser.UserName)

            ' The saved order opens as an MDI child of the main window. Modified is cleared and
            ' DialogResult set to OK only after SaveLoadOrder has returned.
            Dim frmLoadOrder As New frmLoadOrder
            frmLoadOrder.MdiParent = pfrmMDIMain
            frmLoadOrder.SetLoadOrder(intLoadOrderID, False)
            Modified = False
            Me.DialogResult = DialogResult.OK

            'show what FM's matching load's carrier and costs were, for review while pricing
            Dim strWindowMessage As String = "Carrier = " & drBookingHeader.Item("carrier").ToString & ControlChars.CrLf & _
                                            "Our Cost = " & drBookingHeader.Item("our_cost").ToString & ControlChars.CrLf & _
                                            "Cust Cost = " & drBookingHeader.Item("total_cost").ToString

            ' The order form is shown and focused before the message box, so the message appears
            ' over the new order.
            frmLoadOrder.Show()
            frmLoadOrder.Focus()
            MessageBox.Show(strWindowMessage, pstrMsgBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)

            drBookingHeader = Nothing

        Catch ex As Exception

            ' A failure raised after SaveLoadOrder has returned still lands here, and the order
            ' already saved stays saved while the link is re-enabled.
            blnError = True
            ShowErrorMsg(ex, False)

        Finally

            drOrderItem = Nothing
            drOrderAccessorial = Nothing

            ' The contact table and the booking dataset are disposed on both success and failure.
            If Not dtContact Is Nothing Then
                dtContact.Dispose()
            End If

            If Not dstFM Is Nothing Then
                dstFM.Dispose()
            End If

            Cursor.Current = Cursors.Default
            ' On success the link stays disabled, so the same booking is not imported twice from
            ' this form.
            If blnError Then lnkCreateLoadOrder.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Calls the quote pull starting from the number in txtLastQuoteNumber. The returned count is
    ''' shown by throwing an exception whose message ShowErrorMsg displays. Non-numeric text makes
    ''' CInt throw, and that error appears in the same dialog.
    ''' </summary>
    Private Sub lnkPullQuotes_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Throw New Exception(CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemIntegration,BridaLin")), ISystemIntegration). _
                                FM_GetQuotes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                                         CInt(txtLastQuoteNumber.Text), pobjUser.UserName).ToString & " quotes imported.")
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one brokerage load from the other subscriber's database into a new load here. Every
    ''' validation failure throws, so nothing is saved unless every check passes.
    ''' </summary>
    Private Sub lnkImportLoad_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImportLoad.LinkClicked

        Try

            ' This is tightly coupled with the LoadExtract utility - if you change DB structure on one, 
            ' you must change it on the other.

            Dim hashNewRequestSettings As Hashtable
            Dim objLoad As ClientObjects.clsLoad
            Dim intToCompanyID As Integer
            Dim intToSubscriberID As Integer
            Dim intFreightBillToContactID As Integer
            Dim strFreightBillToCode As String

            Dim intBillishChargeReasonCode As Integer
            Dim intBillishChargeCode As Integer
            Dim dstLoad As DataSet

            ' The global settings table is cloned before CnnName is changed, so other calls that
            ' use pRequestSettings keep their connection. Hashtable.Clone is a shallow copy, which
            ' is enough for replacing a string value.
            hashNewRequestSettings = CType(basMain.pRequestSettings, Hashtable)
            hashNewRequestSettings = CType(hashNewRequestSettings.Clone, Hashtable)

            hashNewRequestSettings("CnnName") = "TFCPROD_C24"       'this makes the client object connect to the other subscriber directly
            ' These fixed values are used further down. The company and subscriber IDs go to
            ' GetLoad and the import comment, the contact ID and code fill the orders and the new
            ' charge invoices, and the two codes go to SetLoadInvoiceBillTo and
            ' CreateChargeInvoice.
            intToCompanyID = 24
            intToSubscriberID = 30
            intFreightBillToContactID = 1237
            strFreightBillToCode = "CNT"
            intBillishChargeReasonCode = 1     'billish charge reason
            intBillishChargeCode = 1     'billish charge

            ' A load ID of 0 is rejected before any remote call.
            If tfdecLoadID.Value = 0 Then
                Throw New Exception("Please enter a load id.")
            End If

            ' The load is read through the cloned settings, so the other connection is used. The
            ' import requires exactly one header row.
            dstLoad = CType(basMain.pobjRemotingHelper.GetObject(GetType(ILoads)), ILoads).GetLoad(hashNewRequestSettings, intToCompanyID, _
                                                                            intToSubscriberID, CInt(tfdecLoadID.Value), False)
            If dstLoad.Tables(0).Rows.Count <> 1 Then
                Throw New Exception("Specified Load ID was not found in subscriber's database.")
            End If


            ' The working clsLoad is built with the unmodified pRequestSettings, unlike the
            ' GetLoad call above. It receives a Copy of the fetched dataset, so dstLoad itself is
            ' never edited.
            objLoad = New ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
            objLoad.SetLoadDataSet(dstLoad.Copy, True, 0, True, True)

            ' Only brokerage loads are accepted, checked on the header as loaded.
            If Convert.ToInt32(objLoad.LoadDataRow("LoadTypeID")) <> CInt(clsTFEnums.LoadTypeID.Brokerage) Then
                Throw New Exception("This feature can only be used to import brokerage loads.")
            End If

            Dim intOrigLoadID As Integer
            Dim strImportComment As String

            ' The original LoadID must be read before the loop below zeroes every LoadID column.
            intOrigLoadID = CInt(objLoad.LoadDataRow("LoadID"))
            strImportComment = "Imported from Subscriber " & intToSubscriberID.ToString & ", Load " & intOrigLoadID.ToString

            Dim dtbl As DataTable
            Dim drow As DataRow
            Dim dcol As DataColumn


            ' Each non-deleted row in every table has its key columns reset to 0, which makes the
            ' save treat them as new records. The loop also swaps in the import contact, clears
            ' the workflow state, stamps the importing user and nulls the last-edit fields. Only
            ' columns that exist in a table are visited, so, for example, a LoadStops row with
            ' LoadStopID 5531 ends with 0.
            For Each dtbl In objLoad.LoadDataSet.Tables
                For Each drow In objLoad.LoadDataSet.Tables(dtbl.TableName).Rows
                    If drow.RowState <> DataRowState.Deleted Then
                        For Each dcol In dtbl.Columns
                            Select Case dcol.ColumnName
                                Case "LoadID", "BidID", "LoadInvoiceChargeID", "LoadInvoiceID", "LoadInvoiceChargeID", "LoadOrderID", _
                                    "LoadOrderItemID", "LoadStopID", "LoadStopOrderID", "CustomerOrderID", "StopContactID"
                                    drow(dcol.ColumnName) = 0
                                Case "OrderContactID"
                                    drow(dcol.ColumnName) = intFreightBillToContactID
                                ' The contact code is written into OrderContactName too. For
                                ' LoadOrders rows, the name is later replaced with the fixed
                                ' imported-subscriber text.
                                Case "OrderContactCode", "OrderContactName"
                                    drow(dcol.ColumnName) = strFreightBillToCode
                                Case "WorkflowStatusID"
                                    drow(dcol.ColumnName) = 0
                                Case "WorkflowStatusNotes"
                                    drow(dcol.ColumnName) = strImportComment
                                Case "CreatedUserName"
                                    drow(dcol.ColumnName) = basMain.pobjUser.UserName
                                Case "LastEditDate", "LastEditUserName"
                                    drow(dcol.ColumnName) = DBNull.Value
                                Case "AgentContactPersonName", "AgentContactPersonPhone"
                                    drow(dcol.ColumnName) = ""
                            End Select
                        Next dcol
                    End If
                Next drow
            Next dtbl

            ' The loop runs backward so deleting does not shift rows that have not been visited
            ' yet. It removes every Charge invoice, and every Cost invoice whose AgentContactID
            ' differs from 185. Charge and invoice-order children are deleted before their parent
            ' invoice.
            For intCount As Integer = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Count - 1 To 0 Step -1
                drow = objLoad.LoadDataSet.Tables("LoadInvoices").Rows(intCount)
                If drow("LoadInvoiceType") = "Charge" _
                        OrElse (drow("LoadInvoiceType") = "Cost" AndAlso drow("AgentContactID") <> 185) Then
                    Dim drowsCharges As DataRow() = drow.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                    For intChild As Integer = drowsCharges.Length - 1 To 0 Step -1
                        drowsCharges(intChild).Delete()
                    Next intChild
                    Dim drowsOrders As DataRow() = drow.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
                    For intChild As Integer = drowsOrders.Length - 1 To 0 Step -1
                        drowsOrders(intChild).Delete()
                    Next intChild
                    drow.Delete()
                End If
            Next intCount

            ' AcceptChanges removes the rows just marked Deleted and makes every remaining row
            ' Unchanged, so the next loop sees only the kept cost invoices.
            objLoad.LoadDataSet.AcceptChanges()

            ' The upper bound is fixed when the loop starts. Charge invoices appended by
            ' CreateChargeInvoice inside the loop are therefore not visited.
            For intCount As Integer = 0 To objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Count - 1
                drow = objLoad.LoadDataSet.Tables("LoadInvoices").Rows(intCount)
                If drow.RowState <> DataRowState.Deleted Then

                    ' Every kept invoice must be Closed and of type Cost, or the whole import
                    ' aborts. A kept invoice is then reopened as Open in the new load.
                    If drow("InvoiceStatus") <> "Closed" Then Throw New Exception("All freight bills must be Closed before importing.")
                    If drow("LoadInvoiceType") <> "Cost" Then Throw New Exception("Unknown invoice type encountered.")
                    drow("InvoiceStatus") = "Open"

                    ' The kept invoice's contact is replaced by a contact and service pair chosen
                    ' by carrier SCAC. For example, "RDWY" gives contact 4 and service 4. An
                    ' unlisted SCAC aborts the import.
                    If drow("AgentContactID") = 185 Then
                        Select Case drow("CarrierSCAC").ToString
                            Case "NEMF"
                                drow("AgentContactID") = 201
                                drow("AgentContactServiceID") = 196
                            Case "RDFS"
                                drow("AgentContactID") = 31
                                drow("AgentContactServiceID") = 20
                            Case "RDWY"
                                drow("AgentContactID") = 4
                                drow("AgentContactServiceID") = 4
                            Case Else
                                Throw New Exception("Carrier " & drow("CarrierSCAC").ToString & " has not been configured for import.")
                        End Select
                    Else
                        Throw New Exception("Carrier remit to on import load should be SYSADEX.")
                    End If

                    ' With several cost invoices, the load's default agent contact ends up as the
                    ' contact of the last invoice processed.
                    objLoad.LoadDataRow("DefaultAgentContactID") = drow("AgentContactID")

                    ' Each stop linked to this invoice is found by its LoadStopScreenID key and
                    ' given the same remapped contact.
                    For Each drowStop As DataRow In drow.GetChildRows("LoadInvoicesToLoadInvoiceStops")
                        objLoad.LoadDataSet.Tables("LoadStops").Rows.Find(drowStop("LoadStopScreenID"))("AgentContactID") = drow("AgentContactID")
                    Next

                    ' SetCurrentLoadInvoice must come first, because CurrentLoadInvoice is read on
                    ' the next lines to collect the invoice's order screen IDs.
                    objLoad.SetCurrentLoadInvoice(CInt(drow("LoadInvoiceScreenID")))
                    objLoad.SetLoadInvoiceBillTo(CInt(drow("LoadInvoiceScreenID")), intBillishChargeReasonCode, False)
                    ' The array is sized from the count. Zero orders gives Dim (-1), which is an
                    ' empty array.
                    Dim intOrders(objLoad.CurrentLoadInvoice.LoadOrderScreenIDs.Count - 1) As Integer
                    Dim intIndex As Integer
                    For intIndex = 0 To objLoad.CurrentLoadInvoice.LoadOrderScreenIDs.Count - 1
                        intOrders(intIndex) = CInt(objLoad.CurrentLoadInvoice.LoadOrderScreenIDs(intIndex))
                    Next
                    Dim drows As DataRow()
                    ' The cost invoice's own charge rows are passed to CreateChargeInvoice as its
                    ' charges, billed 3P with today's date. The returned ID is used with
                    ' Rows.Find, which depends on the LoadInvoices primary key.
                    drows = drow.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                    Dim intNewLoadInvoiceID As Integer
                    intNewLoadInvoiceID = objLoad.CreateChargeInvoice(0, intFreightBillToContactID, intBillishChargeCode, intOrders, _
                                                                         ConvertDateToInteger(Today), "3P", drows, 0)
                    With objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intNewLoadInvoiceID)
                        .Item("PRONumber") = ""
                        .Item("Comments") = strImportComment
                        ' With code "CNT" and original load 812, the reference becomes "CNT Load
                        ' 812".
                        .Item("ReferenceBOLNumber") = strFreightBillToCode & " Load " & intOrigLoadID.ToString

                    End With

                    Dim drowExtractCharge As DataRow
                    ' The loop runs backward over the charge rows already passed to
                    ' CreateChargeInvoice. On the cost invoice, charge 5 is deleted and every
                    ' other charge takes the default cost GL code from the user's "K1" load type
                    ' preference.
                    For Count As Integer = drows.Length - 1 To 0 Step -1
                        drowExtractCharge = drows(Count)
                        If drowExtractCharge.RowState <> DataRowState.Deleted Then
                            If drowExtractCharge("ChargeID") = 5 Then       'this is the fuel charge
                                drowExtractCharge.Delete()
                            Else
                                drowExtractCharge("GLCodeID") = CType(basMain.pobjUser.LoadTypePreferences("K1"), ClientObjects.clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID
                            End If
                        End If
                    Next

                End If
            Next


            ' Every order is pointed at the import contact with a fixed display name, overwriting
            ' the code that the first loop put into OrderContactName.
            For Each dtrow As DataRow In objLoad.LoadDataSet.Tables("LoadOrders").Rows
                dtrow("OrderContactID") = intFreightBillToContactID
                dtrow("OrderContactName") = "(Imported Subscriber)"
            Next

            ' Totals are recalculated after invoices, charges and stops have all changed, and
            ' before the save.
            objLoad.SyncLoadTotals(False)

            Dim strNewCarrierPRONumber As String = Nothing
            Dim strCashVendors As String = Nothing

            ' A False return is turned into an exception, so the Catch block reports it and the
            ' form stays open. objLoad.LoadID is read only after the save has returned.
            If objLoad.SaveLoad(True, True, True, strNewCarrierPRONumber, strCashVendors, True) Then

                Dim frmLoad As New frmLoad

                frmLoad.MdiParent = CType(basMain.pfrmMDIMain, System.Windows.Forms.Form)
                frmLoad.LoadID = objLoad.LoadID
                frmLoad.Show()
                ' This form closes only on a successful save. The new load form is then focused
                ' and the success message shown over it.
                Me.Close()
                frmLoad.Focus()
                MessageBox.Show("Import Successful", basMain.pstrMsgBoxTitle)

            Else
                Throw New Exception("Save Load failed!")
            End If

        Catch ex As Exception
            ' Every validation exception thrown above, and any failure from the remote calls, ends
            ' here, and nothing further is saved.
            basErrorHandler.ShowErrorMsg(ex, False)

        End Try

    End Sub

End Class
