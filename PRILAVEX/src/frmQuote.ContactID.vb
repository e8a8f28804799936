' Assigns a contact to one of the quote's party roles and tracks edits in the contact code boxes.
' The ContactID setter reads the role from mstrContactType. It loads the contact through the
' remote IContacts service and copies its code, name, address, phone, time and instruction data
' into mobjQuote.QuoteDataRow and the matching form controls, or clears them when the ID is not
' positive. While Populating is False it also calls Modify and follow-up refreshes such as
' UpdateAddresses and GetBillToInformation. Callers must therefore set mstrContactType before
' assigning ContactID. The Enter and TextChanged handlers keep a flag per code box saying whether
' its text changed since the box last gained focus.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient


Partial Public Class frmQuote    
    Inherits frmTFBase

#Region "Public Properties"

    ''' <summary>
    ''' Write-only; the value is the contact ID for the role named in mstrContactType. Zero skips
    ''' the lookup and clears the role. Any nonzero value is looked up, but only a positive one is
    ''' copied in, so a negative ID is fetched (failing if absent) and then handled as a clear.
    ''' Errors are caught and reported through ShowErrorMsg rather than thrown to the caller.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Dim dTable As DataTable
            ' Text box that receives the previous contact code again if the assignment fails.
            Dim ctlCallingControl As ctlTFTextBox
            ' Code stored on the quote before this change, taken from the row so it can be put
            ' back into ctlCallingControl on error.
            Dim strCurrentContactCode As String
            ' Reused for two values: first the contact's shipping begin time, then the current
            ' time in the pickup or dropoff box.
            Dim dteShftimeBegin As Date
            Dim objItem As basStringUtils.ComboItem

            Try

                ' This first pass only picks the box and prior code to restore on failure.
                ' CostAgent has no entry here, so a failure for that role restores nothing. Option
                ' Compare Text makes these role matches case-insensitive.
                Select Case mstrContactType
                    Case "Order"
                        ctlCallingControl = txtOrderContactCode
                        strCurrentContactCode = Nz(mobjQuote.QuoteDataRow.Item("OrderContactCode"))
                    Case "BillTo"
                        ctlCallingControl = txtBillToContactCode
                        strCurrentContactCode = Nz(mobjQuote.QuoteDataRow.Item("BillToContactCode"))
                    Case "Shipper"
                        ctlCallingControl = txtShipperContactCode
                        strCurrentContactCode = Nz(mobjQuote.QuoteDataRow.Item("ShipperContactCode"))
                    Case "Consignee"
                        ctlCallingControl = txtConsigneeContactCode
                        strCurrentContactCode = Nz(mobjQuote.QuoteDataRow.Item("ConsigneeContactCode"))
                    Case "ChargeAgent"
                        ctlCallingControl = txtChargeAgentContactName
                        strCurrentContactCode = Nz(mobjQuote.QuoteDataRow.Item("ChargeAgentContactCode"))
                    Case Else
                End Select

                ' An Integer used as a condition is True for any nonzero value, so ID 0 leaves
                ' dTable Nothing. Every later read of dTable.Rows(0) sits under Value > 0, and by
                ' then this lookup has proven a row exists.
                If Value Then
                    dTable = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                    ' Throwing here, before Modify and before any row field is written, sends
                    ' control to the Catch with the quote data still unchanged.
                    If dTable.Rows.Count = 0 Then
                        Throw New Exception("Contact record not found in database.")
                    End If
                End If


                ' Called before any field is written. It is skipped while Populating is True, as
                ' are the UpdateAddresses and GetBillToInformation refreshes below.
                If Not Populating Then Modify()

                Select Case mstrContactType
                    Case "Order"
                        Dim OrderContactID_ As Integer

                        OrderContactID_ = Nz(mobjQuote.QuoteDataRow.Item("OrderContactID"), 0)

                        mobjQuote.QuoteDataRow.Item("OrderContactID") = Value

                        ' The item grid style is rebuilt on every Order change. With ID 0 there is
                        ' no table, so an empty default commodity is passed.
                        Me.SetupItemsTableStyle(Value, If(dTable Is Nothing, "", dTable.Rows(0).Item("DefaultCommodity").ToString))

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentOrderContactID") = dTable.Rows(0).Item("ParentContactID")
                            mobjQuote.QuoteDataRow.Item("OrderContactCode") = dTable.Rows(0).Item("ContactCode")
                            mobjQuote.QuoteDataRow.Item("OrderContactName") = Nz(dTable.Rows(0).Item("ContactName"))
                            mobjQuote.QuoteDataRow.Item("OrderContactCountry") = Nz(dTable.Rows(0).Item("ContactCountry"))

                            txtOrderContactCode.Text = mobjQuote.QuoteDataRow.Item("OrderContactCode")
                            txtOrderContactName.Text = Nz(dTable.Rows(0).Item("ContactName"))
                            mobjQuote.QuoteDataRow.Item("OrderContactCountry") = Nz(dTable.Rows(0).Item("ContactCountry"))

                            ' The Order, Shipper and Consignee cases all set the same form-level
                            ' ContactPersonID, so the role assigned last decides its value.
                            Me.ContactPersonID = Nz(dTable.Rows(0).Item("ContactPersonID"), 0)

                            ' Phone and fax are filled only when blank, so numbers already entered
                            ' survive a contact change. The country stored just above is passed
                            ' along with each number.
                            If Trim(tfphoOrderContactPersonPhone.Text) = "" Then tfphoOrderContactPersonPhone.SetValue(Nz(dTable.Rows(0).Item("ContactPhone")), mobjQuote.QuoteDataRow.Item("OrderContactCountry"))
                            If Trim(tfphoOrderContactPersonFax.Text) = "" Then tfphoOrderContactPersonFax.SetValue(Nz(dTable.Rows(0).Item("ContactFax")), mobjQuote.QuoteDataRow.Item("OrderContactCountry"))

                            ' A non-empty default payment method on the contact overrides the
                            ' quote's value. The combo is then moved to the first item whose Value
                            ' matches, and left unchanged if none matches.
                            If Nz(dTable.Rows(0).Item("DefaultMethodOfPayment")) <> "" Then
                                mobjQuote.QuoteDataRow.Item("MethodOfPayment") = dTable.Rows(0).Item("DefaultMethodOfPayment")

                                For Each objItem In cboMOP.Items
                                    If objItem.Value = Nz(mobjQuote.QuoteDataRow.Item("MethodOfPayment")) Then
                                        cboMOP.SelectedItem = objItem
                                        Exit For
                                    End If
                                Next
                            End If

                            If Not Populating Then
                                Me.UpdateAddresses("Order")
                            End If
                        Else
                            ' Clearing resets code and name and falls back to the user's default
                            ' country. Payment method, phone and fax keep their current values.
                            mobjQuote.QuoteDataRow.Item("ParentOrderContactID") = 0
                            mobjQuote.QuoteDataRow.Item("OrderContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("OrderContactName") = ""
                            txtOrderContactCode.Text = ""
                            txtOrderContactName.Text = ""
                            mobjQuote.QuoteDataRow.Item("OrderContactCountry") = pobjUser.DefaultCountry
                        End If

                        ' Order, Shipper and Consignee changes all end by refreshing bill-to
                        ' information, because any of them can affect who is billed.
                        If Not Populating Then Me.GetBillToInformation()

                    Case "BillTo"

                        mobjQuote.QuoteDataRow.Item("BillToContactID") = Value

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentBillToContactID") = dTable.Rows(0).Item("ParentContactID")
                            mobjQuote.QuoteDataRow.Item("BillToContactCode") = Nz(dTable.Rows(0).Item("ContactCode"))
                            mobjQuote.QuoteDataRow.Item("BillToContactName") = Nz(dTable.Rows(0).Item("ContactName"))

                            txtBillToContactCode.Text = Nz(mobjQuote.QuoteDataRow.Item("BillToContactCode"))
                            ' BillingAddressIsPhysical picks the source. True copies the contact's
                            ' physical name and address into the bill-to boxes. False or null uses
                            ' the separate ContactBilling* columns.
                            If Nz(dTable.Rows(0).Item("BillingAddressIsPhysical"), False) Then
                                txtBillToContactName.Text = Nz(dTable.Rows(0).Item("ContactName"))
                                txtBillToName.Text = Nz(dTable.Rows(0).Item("ContactName"))
                                txtBillToStreet.Text = Nz(dTable.Rows(0).Item("ContactStreet"))
                                txtBillToCity.Text = Nz(dTable.Rows(0).Item("ContactCity"))
                                txtBillToState.Text = Nz(dTable.Rows(0).Item("ContactState"))
                                txtBillToZip.Text = Nz(dTable.Rows(0).Item("ContactZip"))
                                tfcouBillToCountry.Value = Nz(dTable.Rows(0).Item("ContactCountry"))
                            Else
                                txtBillToContactName.Text = Nz(dTable.Rows(0).Item("ContactBillingName"))
                                txtBillToName.Text = Nz(dTable.Rows(0).Item("ContactBillingName"))
                                txtBillToStreet.Text = Nz(dTable.Rows(0).Item("ContactBillingStreet"))
                                txtBillToCity.Text = Nz(dTable.Rows(0).Item("ContactBillingCity"))
                                txtBillToState.Text = Nz(dTable.Rows(0).Item("ContactBillingState"))
                                txtBillToZip.Text = Nz(dTable.Rows(0).Item("ContactBillingZip"))
                                tfcouBillToCountry.Value = Nz(dTable.Rows(0).Item("ContactBillingCountry"))
                            End If

                        Else
                            ' Unlike the Shipper and Consignee clears, this blanks every visible
                            ' bill-to address box and resets the country to the user's default.
                            mobjQuote.QuoteDataRow.Item("ParentBillToContactID") = 0
                            mobjQuote.QuoteDataRow.Item("BillToContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("BillToContactName") = ""

                            txtBillToContactCode.Text = ""
                            txtBillToContactName.Text = ""
                            txtBillToName.Text = ""
                            txtBillToStreet.Text = ""
                            txtBillToCity.Text = ""
                            txtBillToState.Text = ""
                            txtBillToZip.Text = ""
                            tfcouBillToCountry.Value = pobjUser.DefaultCountry

                        End If

                    Case "Shipper"
                        mobjQuote.QuoteDataRow.Item("ShipperContactID") = Value

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentShipperContactID") = dTable.Rows(0).Item("ParentContactID")
                            mobjQuote.QuoteDataRow.Item("ShipperContactCode") = Nz(dTable.Rows(0).Item("ContactCode"))
                            mobjQuote.QuoteDataRow.Item("ShipperContactName") = Nz(dTable.Rows(0).Item("ContactName"))

                            txtShipperContactCode.Text = Nz(mobjQuote.QuoteDataRow.Item("ShipperContactCode"))
                            txtShipperContactName.Text = Nz(dTable.Rows(0).Item("ContactName"))
                            ' The shipper's display name mirrors the contact name just shown, not
                            ' a separate column.
                            txtShipperName.Text = txtShipperContactName.Text
                            txtShipperStreet.Text = Nz(dTable.Rows(0).Item("ContactStreet"))
                            txtShipperCity.Text = Nz(dTable.Rows(0).Item("ContactCity"))
                            txtShipperState.Text = Nz(dTable.Rows(0).Item("ContactState"))
                            txtShipperZip.Text = Nz(dTable.Rows(0).Item("ContactZip"))
                            tfcouShipperCountry.Value = Nz(dTable.Rows(0).Item("ContactCountry"))

                            Me.ContactPersonID = Nz(dTable.Rows(0).Item("ContactPersonID"), 0)

                            If Trim(tfphoShipperContactPersonPhone.Text) = "" Then tfphoShipperContactPersonPhone.SetValue(Nz(dTable.Rows(0).Item("ContactPhone")), Nz(dTable.Rows(0).Item("ContactCountry")))
                            If Trim(tfphoShipperContactPersonFax.Text) = "" Then tfphoShipperContactPersonFax.SetValue(Nz(dTable.Rows(0).Item("ContactFax")), Nz(dTable.Rows(0).Item("ContactCountry")))

                            ' The contact's begin time is used only if it parses as a date with a
                            ' non-midnight time, and only if the pickup box is empty, unparseable
                            ' or at midnight. Example: contact time 08:30 with the box at 00:00
                            ' sets 08:30; with the box at 14:00, 14:00 stays.
                            If Nz(dTable.Rows(0).Item("ShippingTimeBeginTime")) <> "" AndAlso IsDate(Nz(dTable.Rows(0).Item("ShippingTimeBeginTime"))) = True Then
                                dteShftimeBegin = Nz(dTable.Rows(0).Item("ShippingTimeBeginTime"))
                                If dteShftimeBegin.Hour <> 0 Or dteShftimeBegin.Minute <> 0 Then
                                    Dim Apply As Boolean = False

                                    If Me.timPickupRequestedTimeBegin.Value = "" Then
                                        Apply = True
                                    ElseIf IsDate(Me.timPickupRequestedTimeBegin.Value) = True Then
                                        ' Holds the box's current time for the midnight test; the
                                        ' contact's value is read again from the row when applied.
                                        dteShftimeBegin = Me.timPickupRequestedTimeBegin.Value
                                        If dteShftimeBegin.Hour = 0 And dteShftimeBegin.Minute = 0 Then
                                            Apply = True
                                        End If
                                    Else
                                        Apply = True
                                    End If

                                    If Apply Then
                                        Me.timPickupRequestedTimeBegin.Value = dTable.Rows(0).Item("ShippingTimeBeginTime")
                                    End If
                                End If
                            End If

                            ' Pickup instructions are replaced outright, while special
                            ' instructions below are appended.
                            Me.txtPickupInstructions.Text = dTable.Rows(0).Item("PickupInstructions").ToString

                            'Needed to add the check to see if there were special instructions to avoid inducing an additional carriage return in the case there are none
                            If dTable.Rows(0).Item("ShippingSpecialInstructions").ToString.Trim <> "" Then
                                ' Special instructions are appended to whatever the box holds.
                                ' Choosing both a shipper and a consignee that carry instructions
                                ' therefore accumulates both texts, separated by a new line.
                                If txtSpecialInstructions.Text <> "" Then
                                    txtSpecialInstructions.Text += vbNewLine
                                End If
                                txtSpecialInstructions.Text += dTable.Rows(0).Item("ShippingSpecialInstructions").ToString
                            End If

                            ' Hands the whole contact table to the quote object for the shipper
                            ' defaults it applies itself.
                            mobjQuote.SetDefaultShipperProperties(dTable)

                            If Not Populating Then
                                Me.UpdateAddresses("Shipper")
                            End If

                        Else
                            ' Clearing the shipper blanks only code and name; address, phone, time
                            ' and instruction boxes keep their earlier values.
                            mobjQuote.QuoteDataRow.Item("ParentShipperContactID") = 0
                            mobjQuote.QuoteDataRow.Item("ShipperContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("ShipperContactName") = ""

                            txtShipperContactCode.Text = ""
                            txtShipperContactName.Text = ""
                        End If

                        If Not Populating Then Me.GetBillToInformation()

                    Case "Consignee"

                        mobjQuote.QuoteDataRow.Item("ConsigneeContactID") = Value

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentConsigneeContactID") = dTable.Rows(0).Item("ParentContactID")
                            mobjQuote.QuoteDataRow.Item("ConsigneeContactCode") = Nz(dTable.Rows(0).Item("ContactCode"))
                            mobjQuote.QuoteDataRow.Item("ConsigneeContactName") = Nz(dTable.Rows(0).Item("ContactName"))

                            txtConsigneeContactCode.Text = Nz(mobjQuote.QuoteDataRow.Item("ConsigneeContactCode"))
                            txtConsigneeContactName.Text = Nz(dTable.Rows(0).Item("ContactName"))
                            txtConsigneeName.Text = txtConsigneeContactName.Text
                            txtConsigneeStreet.Text = Nz(dTable.Rows(0).Item("ContactStreet"))
                            txtConsigneeCity.Text = Nz(dTable.Rows(0).Item("ContactCity"))
                            txtConsigneeState.Text = Nz(dTable.Rows(0).Item("ContactState"))
                            txtConsigneeZip.Text = Nz(dTable.Rows(0).Item("ContactZip"))
                            tfcouConsigneeCountry.Value = Nz(dTable.Rows(0).Item("ContactCountry"))

                            Me.ContactPersonID = Nz(dTable.Rows(0).Item("ContactPersonID"), 0)

                            If Trim(tfphoConsigneeContactPersonPhone.Text) = "" Then tfphoConsigneeContactPersonPhone.SetValue(Nz(dTable.Rows(0).Item("ContactPhone")), Nz(dTable.Rows(0).Item("ContactCountry")))
                            If Trim(tfphoConsigneeContactPersonFax.Text) = "" Then tfphoConsigneeContactPersonFax.SetValue(Nz(dTable.Rows(0).Item("ContactFax")), Nz(dTable.Rows(0).Item("ContactCountry")))

                            ' Same rule as the shipper case, applied to the dropoff begin time: a
                            ' non-midnight contact time fills an empty, unparseable or midnight
                            ' box.
                            If Nz(dTable.Rows(0).Item("ShippingTimeBeginTime")) <> "" AndAlso IsDate(Nz(dTable.Rows(0).Item("ShippingTimeBeginTime"))) = True Then
                                dteShftimeBegin = Nz(dTable.Rows(0).Item("ShippingTimeBeginTime"))
                                If dteShftimeBegin.Hour <> 0 Or dteShftimeBegin.Minute <> 0 Then
                                    Dim Apply As Boolean = False

                                    If Me.timDropoffRequestedTimeBegin.Value = "" Then
                                        Apply = True
                                    ElseIf IsDate(Me.timDropoffRequestedTimeBegin.Value) = True Then
                                        dteShftimeBegin = Me.timDropoffRequestedTimeBegin.Value
                                        If dteShftimeBegin.Hour = 0 And dteShftimeBegin.Minute = 0 Then
                                            Apply = True
                                        End If
                                    Else
                                        Apply = True
                                    End If

                                    If Apply Then
                                        Me.timDropoffRequestedTimeBegin.Value = dTable.Rows(0).Item("ShippingTimeBeginTime")
                                    End If
                                End If
                            End If

                            ' Dropoff instructions are replaced outright, as pickup instructions
                            ' are for the shipper.
                            Me.txtDropoffInstructions.Text = dTable.Rows(0).Item("DropoffInstructions").ToString

                            'Needed to add the check to see if there were special instructions to avoid inducing an additional carriage return in the case there are none
                            If dTable.Rows(0).Item("ShippingSpecialInstructions").ToString.Trim <> "" Then
                                If txtSpecialInstructions.Text <> "" Then
                                    txtSpecialInstructions.Text += vbNewLine
                                End If
                                txtSpecialInstructions.Text += dTable.Rows(0).Item("ShippingSpecialInstructions").ToString
                            End If

                            ' The consignee drives an address update only when the payment method
                            ' text is COL. Under Option Compare Text that match ignores case.
                            If Not Populating Then
                                If cboMOP.Text = "COL" Then
                                    Me.UpdateAddresses("Consignee")
                                End If
                            End If

                        Else
                            ' As with the shipper, clearing resets only code and name, leaving
                            ' address and other boxes untouched.
                            mobjQuote.QuoteDataRow.Item("ParentConsigneeContactID") = 0
                            mobjQuote.QuoteDataRow.Item("ConsigneeContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("ConsigneeContactName") = ""

                            txtConsigneeContactCode.Text = ""
                            txtConsigneeContactName.Text = ""
                        End If

                        If Not Populating Then Me.GetBillToInformation()

                    ' CostAgent has no restore target in the first Select. Its code and name are
                    ' shown together in one box; for example, code X1 with name Depot shows as "X1
                    ' - Depot".
                    Case "CostAgent"
                        mobjQuote.QuoteDataRow.Item("CostAgentContactID") = Value

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentCostAgentContactID") = Nz(dTable.Rows(0).Item("ParentContactID"), 0)
                            mobjQuote.QuoteDataRow.Item("CostAgentContactCode") = Nz(dTable.Rows(0).Item("ContactCode"))
                            mobjQuote.QuoteDataRow.Item("CostAgentContactName") = Nz(dTable.Rows(0).Item("ContactName"))

                            txtCostAgentContactName.Text = mobjQuote.QuoteDataRow.Item("CostAgentContactCode") & " - " & mobjQuote.QuoteDataRow.Item("CostAgentContactName")

                        Else
                            mobjQuote.QuoteDataRow.Item("ParentCostAgentContactID") = 0
                            mobjQuote.QuoteDataRow.Item("CostAgentContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("CostAgentContactName") = ""

                            txtCostAgentContactName.Text = ""

                        End If

                    Case "ChargeAgent"
                        Dim ServiceID_ As Integer

                        ' The ID is written before the lookup data, so a cleared agent still
                        ' stores its zero ID.
                        mobjQuote.QuoteDataRow.Item("ChargeAgentContactID") = Value

                        If Value > 0 Then

                            mobjQuote.QuoteDataRow.Item("ParentChargeAgentContactID") = Nz(dTable.Rows(0).Item("ParentContactID"), 0)
                            mobjQuote.QuoteDataRow.Item("ChargeAgentContactCode") = Nz(dTable.Rows(0).Item("ContactCode"))
                            mobjQuote.QuoteDataRow.Item("ChargeAgentContactName") = Nz(dTable.Rows(0).Item("ContactName"))
                            ServiceID_ = Nz(dTable.Rows(0).Item("ContactServiceID"), 0)

                            txtChargeAgentContactName.Text = Nz(mobjQuote.QuoteDataRow.Item("ChargeAgentContactCode")) & " - " & Nz(mobjQuote.QuoteDataRow.Item("ChargeAgentContactName"))

                            ' Reloads the service list for the newly chosen agent. A clear just
                            ' empties the combo instead.
                            Me.PopulateChargeAgentContactServices(True)

                        Else
                            mobjQuote.QuoteDataRow.Item("ParentChargeAgentContactID") = 0
                            mobjQuote.QuoteDataRow.Item("ChargeAgentContactCode") = ""
                            mobjQuote.QuoteDataRow.Item("ChargeAgentContactName") = ""

                            txtChargeAgentContactName.Text = ""

                            cboChargeAgentContactServiceDescription.Items.Clear()

                        End If

                    Case Else
                End Select

                ' Exit Property still runs the Finally block, so cleanup and UpdateUI happen on
                ' success as well as after an error.
                Exit Property

            Catch ex As Exception
                ' ctlCallingControl is Nothing for CostAgent or an unknown role, so no text is put
                ' back then. Row fields already written before the failure keep their new values.
                If Not ctlCallingControl Is Nothing Then
                    ctlCallingControl.Text = strCurrentContactCode
                End If
                ShowErrorMsg(ex, False)
            Finally
                ' Runs on every exit path, so UpdateUI always reflects whatever state the row and
                ' controls reached.
                If Not dTable Is Nothing Then dTable.Dispose()
                dTable = Nothing
                ctlCallingControl = Nothing
                objItem = Nothing
                UpdateUI()
            End Try

        End Set

    End Property

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Entering one of the four code boxes resets only that box's modified flag. The sender is
    ''' matched by control name through late binding, which Option Strict Off permits.
    ''' </summary>
    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.Enter, txtConsigneeContactCode.Enter, txtBillToContactCode.Enter, txtShipperContactCode.Enter
        Dim ctlContact As Object
        ctlContact = sender
        Select Case ctlContact.name
            Case "txtShipperContactCode"
                mbShipperContactCodeModified = False
            Case "txtConsigneeContactCode"
                mbConsigneeContactCodeModified = False
            Case "txtBillToContactCode"
                mbBillToContactCodeModified = False
            Case "txtOrderContactCode"
                mbOrderContactCodeModified = False
        End Select

    End Sub
    ''' <summary>
    ''' Sets the flag for the box whose text changed; any other sender is ignored. Together with the
    ''' Enter handler, a flag is True only when the text changed after the box last gained focus.
    ''' </summary>
    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderContactCode.TextChanged, txtConsigneeContactCode.TextChanged, txtBillToContactCode.TextChanged, txtShipperContactCode.TextChanged
        Dim ctlContact As Object
        ctlContact = sender

        Select Case ctlContact.name
            Case "txtShipperContactCode"
                mbShipperContactCodeModified = True
            Case "txtConsigneeContactCode"
                mbConsigneeContactCodeModified = True
            Case "txtBillToContactCode"
                mbBillToContactCodeModified = True
            Case "txtOrderContactCode"
                mbOrderContactCodeModified = True
        End Select

    End Sub

#End Region

End Class
