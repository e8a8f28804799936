' Attaches the open quote to a freight load, and copies the quote's data row into the screen
' controls. AddQuoteToLoad checks the quote first. It then reuses an open load window for the same
' load ID, or builds a new load object, adds the quote to it and shows the window. The quote's
' write lock is released only after that window reports a successful save.
' RefreshScreenFromQuoteObject fills every control while Populating is set, then restores the
' earlier value in its Finally block before recalculating totals and calling UpdateUI. Option
' Compare Text makes the string comparisons below ignore case.
Option Compare Text

Imports BridaLin.ClientObjects
Imports BridaLin

Partial Public Class frmQuote
    Inherits frmTFBase

    ''' <summary>
    ''' Returns the load ID the quote was placed on, or 0 in three cases: a check fails, an
    ''' exception is raised, or the load window's save does not succeed. The function value is never
    ''' assigned on that last path, so it stays at its default of 0.
    ''' </summary>
    Public Function AddQuoteToLoad(intLoadID As Integer) As Integer
        Dim objLoad As clsLoad = Nothing
        Dim frm As frmLoad = Nothing
        Dim objForm As Form = Nothing
        Try
            ' Both guards run before any load object is touched, so a failure here leaves every
            ' load unchanged.
            If IsReadOnly Then Throw New Exception("Quote is read only.")
            Dim strMsg As String = ""
            ' A null or zero BillToContactID counts as missing. Messages build up in strMsg, so
            ' any later check can add its own line before the single throw.
            If Nz(mobjQuote.QuoteDataRow("BillToContactID"), 0) = 0 Then strMsg &= "You must select a bill to contact before continuing." & vbCrLf
            If strMsg <> "" Then Throw New Exception(strMsg)

            ' An ID of 0 skips the search for an open window, so a brand-new load object with
            ' LoadID 0 is built below.
            If intLoadID <> 0 Then
                For Each objForm In basFormUtilities.Forms
                    ' The form name is tested before the DirectCast, so the cast is only tried on
                    ' load windows and cannot fail on other forms.
                    If objForm.Name = "frmLoad" Then
                        If DirectCast(objForm, frmLoad).LoadID = intLoadID Then
                            frm = DirectCast(objForm, frmLoad)
                            ' Reusing the open window's load object adds the quote to the same
                            ' in-memory load the user may already be editing, instead of to a
                            ' second copy.
                            objLoad = DirectCast(objForm, frmLoad).LoadObject
                            Exit For
                        End If
                    End If
                Next
            End If

            ' Reached when no open window held this load, or when intLoadID was 0.
            If objLoad Is Nothing Then
                objLoad = New clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, True)
                objLoad.LoadID = intLoadID
            End If
            ' These checks come after the load object is resolved because they read its flags.
            ' They come before AddQuoteToLoad so a rejected load is never modified.
            If objLoad.IsReadOnly Then Throw New Exception("Unable to edit this load because it is read only.")
            If objLoad.CanImportCustomerOrder = False Then Throw New Exception("Unable to add this order to the load because you do not have the appropriate rights.")
            objLoad.AddQuoteToLoad(mobjQuote, True, True)

            ' Creates a new window only when no open one was found. Otherwise the existing window
            ' is re-bound and brought forward.
            If frm Is Nothing Then frm = New frmLoad
            With frm
                .MdiParent = pfrmMDIMain
                ' The load is bound before Show, so the window opens with the quote already added.
                .SetLoadObject(objLoad, True)
                .Show()
                .Focus()
                'show the load screen but dont unload or release this screen until we know the load was saved
                If .SaveLoad(True) Then
                    ' The lock is released only on this path. On a failed save the quote keeps its
                    ' lock and this quote form stays open.
                    mobjQuote.ReleaseWriteLock(False)
                Else
                    ' Disposing closes the load window without saving, and leaves the quote form
                    ' and its data as they were.
                    .Dispose() 'close the window
                    Exit Function
                End If
            End With

            ' With no ReturnForm the quote form disposes itself. Otherwise DialogResult OK hands
            ' control back to the caller, which also closes the form when it was shown as a
            ' dialog.
            If ReturnForm Is Nothing Then
                Me.Dispose()
            Else 'this is the 'New Quote from Order' case
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

            ' Read from the window after the save rather than taken from intLoadID. A new load
            ' started with ID 0 therefore reports whatever ID the window holds after saving.
            AddQuoteToLoad = frm.LoadID
        Catch ex As Exception
            ' Any failure clears the cached load ID, shows the error and returns 0, so callers
            ' only have to test for zero.
            mintLoadID = 0 'reset
            basErrorHandler.ShowErrorMsg(ex, False)
            Return 0
        Finally
            objLoad = Nothing
            objForm = Nothing
            frm = Nothing
        End Try
    End Function

#Region " Utility Functions "

    ''' <summary>
    ''' Fills every control from mobjQuote.QuoteDataRow and the CustomerOrderAccessorials table, so
    ''' mobjQuote must already hold a quote. On an error the message is shown, but the Finally block
    ''' still recalculates totals, restores Populating and calls UpdateUI.
    ''' </summary>
    Sub RefreshScreenFromQuoteObject()
        Dim dt As DataTable = Nothing
        Dim objItem As basStringUtils.ComboItem
        Dim bolFound As Boolean
        Dim bolCurrentPopulating As Boolean
        Dim drQuote As DataRow

        Try
            'unregister the dirty flag handler so we dont accidently set the dirty flag when someone
            'changes a value - load is about to do this.
            bolCurrentPopulating = Populating
            ' The earlier value is saved rather than simply reset later. A caller that was already
            ' populating stays in that state when this method returns.
            Populating = True
            ' Totals are synced before the row is read, so the values displayed below come from
            ' after the sync.
            mobjQuote.SyncQuoteTotals()

            'initialize the screen
            drQuote = mobjQuote.QuoteDataRow
            ' These hidden IDs are cached in fields for other form code, and a null becomes 0.
            mintLoadID = Nz(drQuote("LoadID"), 0)
            mintLoadOrderID = Nz(drQuote("LoadOrderID"), 0)
            mintOrderContactPersonID = Nz(drQuote("OrderContactPersonID"), 0)
            mintAgentContactPersonID = Nz(drQuote("CostAgentContactPersonID"), 0)

            'identification
            tfdecCustomerOrderID.Value = drQuote("CustomerOrderID")

            ' DBNull.ToString gives an empty string, so a null name shows as a blank box.
            txtAssignedToUser.Text = drQuote("AssignedToName").ToString

            'load status
            'default color
            bolFound = False
            'customerorderstatus 3 (Assigned) should only be editable by the system when quote is applied to a load
            'customerorderstatus 5 (Canceled) can be set with the Cancel launchpad
            'so if quote status is 3 or 5 disable the user from editing
            If CInt(Nz(drQuote("CustomerOrderStatusID"), 0)) = clsTFEnums.CustomerOrderStatusID.Load Or CInt(Nz(drQuote("CustomerOrderStatusID"), 0)) = clsTFEnums.CustomerOrderStatusID.Canceled Then
                ' For the Load and Canceled statuses, a read-only text box shows the status
                ' description and the combo is hidden at the end of this block. Example: a
                ' canceled quote shows its description text and no combo.
                mbCanEditCustomerOrderStatus = False
                txtCustomerOrderStatusDescription.Visible = True
                txtCustomerOrderStatusDescription.Text = drQuote("CustomerOrderStatusDescription").ToString
            Else
                mbCanEditCustomerOrderStatus = True
                txtCustomerOrderStatusDescription.Visible = False
                ' The status is matched to a combo item by ID. If no item matches, the combo text
                ' is set to New instead.
                For Each objItem In cboCustomerOrderStatus.Items
                    If objItem.ID = CInt(Nz(drQuote("CustomerOrderStatusID"), 0)) Then
                        cboCustomerOrderStatus.SelectedItem = objItem
                        bolFound = True
                        Exit For
                    End If
                Next
                If bolFound = False Then
                    cboCustomerOrderStatus.Text = "New"
                End If
            End If
            cboCustomerOrderStatus.Visible = mbCanEditCustomerOrderStatus

            'contacts
            'order contact
            txtOrderContactCode.Text = Nz(drQuote("OrderContactCode"))
            txtOrderContactName.Text = Nz(drQuote("OrderContactName"))
            txtOrderNumber.Text = Nz(drQuote("OrderNumber"))
            txtReferenceNumber.Text = Nz(drQuote("ReferenceNumber"))
            txtOrderContactPersonName.Text = Nz(drQuote("OrderContactPersonName"))
            ' Phone and fax take the order contact's country, presumably for formatting. The
            ' shipper and consignee numbers below use their own countries.
            tfphoOrderContactPersonPhone.SetValue(Nz(drQuote("OrderContactPersonPhone")), Nz(mobjQuote.QuoteDataRow("OrderContactCountry")))
            tfphoOrderContactPersonFax.SetValue(Nz(drQuote("OrderContactPersonFax")), Nz(mobjQuote.QuoteDataRow("OrderContactCountry")))
            txtOrderContactPersonEmail.Text = Nz(drQuote("OrderContactPersonEmail"))
            ' Method of payment is matched on the item's Value, not its ID. With no match, the
            ' current selection is left as it is.
            For Each objItem In cboMOP.Items
                If objItem.Value = Nz(drQuote("MethodOfPayment")) Then
                    cboMOP.SelectedItem = objItem
                    Exit For
                End If
            Next

            'bill to
            txtBillToContactCode.Text = Nz(drQuote("BillToContactCode"))
            txtBillToContactName.Text = Nz(drQuote("BillToContactName"))
            txtBillToName.Text = Nz(drQuote("BillToName"))
            txtBillToStreet.Text = Nz(drQuote("BillToStreet"))
            txtBillToCity.Text = Nz(drQuote("BillToCity"))
            txtBillToState.Text = Nz(drQuote("BillToState"))
            txtBillToZip.Text = Nz(drQuote("BillToZip"))
            ' Country controls take the stored value directly, and an empty string when it is
            ' null.
            tfcouBillToCountry.Value = Nz(drQuote("BillToCountry"))

            'pickup
            txtShipperContactCode.Text = Nz(drQuote("ShipperContactCode"))
            txtShipperContactName.Text = Nz(drQuote("ShipperContactName"))
            txtShipperName.Text = Nz(drQuote("ShipperName"))
            txtShipperStreet.Text = Nz(drQuote("ShipperStreet"))
            txtShipperCity.Text = Nz(drQuote("ShipperCity"))
            txtShipperState.Text = Nz(drQuote("ShipperState"))
            txtShipperZip.Text = Nz(drQuote("ShipperZip"))
            tfcouShipperCountry.Value = Nz(drQuote("ShipperCountry"))
            txtShipperContactPersonName.Text = Nz(drQuote("ShipperContactPersonName"))
            ' These use the shipper's own country, so each party's numbers follow its own
            ' location.
            tfphoShipperContactPersonPhone.SetValue(Nz(drQuote("ShipperContactPersonPhone")), Nz(drQuote("ShipperCountry")))
            tfphoShipperContactPersonFax.SetValue(Nz(drQuote("ShipperContactPersonFax")), Nz(drQuote("ShipperCountry")))
            txtShipperContactPersonEmail.Text = Nz(drQuote("ShipperContactPersonEmail"))

            txtPickupInstructions.Text = Nz(drQuote("PickupInstructions"))

            'consignee
            txtConsigneeContactCode.Text = Nz(drQuote("ConsigneeContactCode"))
            txtConsigneeContactName.Text = Nz(drQuote("ConsigneeContactName"))
            txtConsigneeName.Text = Nz(drQuote("ConsigneeName"))
            txtConsigneeStreet.Text = Nz(drQuote("ConsigneeStreet"))
            txtConsigneeCity.Text = Nz(drQuote("ConsigneeCity"))
            txtConsigneeState.Text = Nz(drQuote("ConsigneeState"))
            txtConsigneeZip.Text = Nz(drQuote("ConsigneeZip"))
            tfcouConsigneeCountry.Value = Nz(drQuote("ConsigneeCountry"))
            txtConsigneeContactPersonName.Text = Nz(drQuote("ConsigneeContactPersonName"))
            tfphoConsigneeContactPersonPhone.SetValue(Nz(drQuote("ConsigneeContactPersonPhone")), Nz(drQuote("ConsigneeCountry")))
            tfphoConsigneeContactPersonFax.SetValue(Nz(drQuote("ConsigneeContactPersonFax")), Nz(drQuote("ConsigneeCountry")))
            txtConsigneeContactPersonEmail.Text = Nz(drQuote("ConsigneeContactPersonEmail"))
            txtDropoffInstructions.Text = Nz(drQuote("DropoffInstructions"))

            'locale-based labels, foot and inch inputs, etc.
            If Nz(drQuote("SystemOfMeasurement")) = "Metric" Then
                lnkCalculateMileage.Text = "Distance (Km):"
                lblTotalLength.Text = "Total Length (m):"
            Else
                lnkCalculateMileage.Text = "Mileage:"
                lblTotalLength.Text = "Total Length (ft):"
            End If

            'quote information
            If drQuote("ImportExportDomestic").ToString = "I" Then
                optImport.Checked = True
            ElseIf drQuote("ImportExportDomestic").ToString = "E" Then
                optExport.Checked = True
            Else
                optDomestic.Checked = True
            End If

            'note: do not convert pickup or dropoff dates to
            'user's timezone as they are eventual pickup or
            'dropoff times in the pickup or dropoff's location
            'and that is what should be displayed to the user.
            datPickupRequestedDate.IntValue = mobjQuote.QuoteDataRow("PickupRequestedDateTimeBeginInt")
            timPickupRequestedTimeBegin.Value = Nz(mobjQuote.QuoteDataRow("PickupRequestedDateTimeBeginTime"))
            timPickupRequestedTimeEnd.Value = Nz(mobjQuote.QuoteDataRow("PickupRequestedDateTimeEndTime"))
            datDropoffRequestedDate.IntValue = mobjQuote.QuoteDataRow("DropoffRequestedDateTimeBeginInt")
            timDropoffRequestedTimeBegin.Value = Nz(mobjQuote.QuoteDataRow("DropoffRequestedDateTimeBeginTime"))
            timDropoffRequestedTimeEnd.Value = Nz(mobjQuote.QuoteDataRow("DropoffRequestedDateTimeEndTime"))

            'equipment information
            For Each objItem In cboEquipmentType.Items
                If objItem.ID = Nz(drQuote("EquipmentTypeID"), 0) Then
                    cboEquipmentType.SelectedItem = objItem
                    Exit For
                End If
            Next
            tfdecTotalLength.Value = Nz(drQuote("TotalLength"), 0)
            tfdecMileage.Value = Nz(drQuote("Mileage"), 0)
            txtSpecialInstructions.Text = Nz(drQuote("SpecialInstructions"))
            tfdecFreightValue.Value = Nz(drQuote("FreightValue"), 0)
            tfdecCODAmount.Value = Nz(drQuote("CODAmount"), 0)

            '*** accessorial checkboxes ***
            ' for each row in quote accessorials table set checkbox for charge code
            For Each drQuoteAccessorial As DataRow In mobjQuote.QuoteDataSet.Tables("CustomerOrderAccessorials").Rows
                Select Case drQuoteAccessorial("ChargeCode").ToString
                    Case "APD"
                        chkAPD.Checked = True
                    Case "MNC"
                        chkMNC.Checked = True
                    Case "APT"
                        chkAPT.Checked = True
                    Case "HAZ"
                        chkHAZ.Checked = True
                    Case "LGP"
                        chkLGP.Checked = True
                    Case "LFT"
                        chkLFT.Checked = True
                    Case "IPU"
                        chkIPU.Checked = True
                    Case "IDL"
                        chkIDL.Checked = True
                    Case "REP"
                        chkREP.Checked = True
                    Case "RES"
                        chkRES.Checked = True
                    Case "CSP"
                        chkCSP.Checked = True
                    Case "CSD"
                        chkCSD.Checked = True
                    Case "LAP"
                        chkLAP.Checked = True
                    Case "LAD"
                        chkLAD.Checked = True
                    Case "TSP"
                        chkTSP.Checked = True
                    Case "TSD"
                        chkTSD.Checked = True
                    Case "APP"
                        chkAPP.Checked = True
                    Case "PSH"
                        chkPSH.Checked = True
                End Select
            Next

            'cargo information
            For Each objItem In cboRequestedServiceMode.Items
                ' A null service mode is treated as FTL when matching, so a new quote selects that
                ' mode when the list contains it.
                If objItem.ID = Nz(drQuote("RequestedServiceModeID"), clsTFEnums.ServiceModeID.FTL) Then
                    cboRequestedServiceMode.SelectedItem = objItem
                    Exit For
                End If
            Next
            For Each objItem In cboLoadType.Items
                If objItem.ID = Nz(drQuote("LoadTypeID"), 0) Then
                    cboLoadType.SelectedItem = objItem
                    Exit For
                End If
            Next
            ' A positive agent ID shows the agent's code and name and selects the saved service.
            ' PopulateChargeAgentContactServices is called in both branches, so the service list
            ' is rebuilt either way.
            If Nz(drQuote("ChargeAgentContactID"), 0) > 0 Then
                'charge agency 
                txtChargeAgentContactName.Text = drQuote("ChargeAgentContactCode") & " - " & drQuote("ChargeAgentContactName")
                PopulateChargeAgentContactServices(False)
                For Each objItem In cboChargeAgentContactServiceDescription.Items
                    If objItem.ID = Nz(drQuote("ChargeAgentContactServiceID"), 0) Then
                        cboChargeAgentContactServiceDescription.SelectedItem = objItem
                        Exit For
                    End If
                Next
                ' The Currency format follows the current culture's currency settings, and a null
                ' total displays as a zero amount.
                txtTotalChargeAmount.Text = Format(Nz(drQuote("TotalChargeAmount"), 0), "Currency")
            Else
                txtChargeAgentContactName.Text = ""
                PopulateChargeAgentContactServices(False)
                txtTotalChargeAmount.Text = ""
            End If

            ' With no cost agent, all three cost boxes are blanked rather than showing zero.
            If Nz(drQuote("CostAgentContactID"), 0) > 0 Then
                'cost agency
                txtCostAgentContactName.Text = drQuote("CostAgentContactCode") & " - " & drQuote("CostAgentContactName")
                txtCostAgentContactServiceDescription.Text = Nz(drQuote("CostAgentServiceDescription"))
                txtTotalCostAmount.Text = Format(Nz(drQuote("TotalCostAmount"), 0), "Currency")
            Else
                txtCostAgentContactName.Text = ""
                txtCostAgentContactServiceDescription.Text = ""
                txtTotalCostAmount.Text = ""
            End If

            '*** Follow-up Date/Time ***
            If Nz(drQuote("FollowUpDateInt"), 0) = 0 Then
                datFollowUpDate.IntValue = 0
                tftimFollowUpTime.Value = ""
            Else
                datFollowUpDate.IntValue = drQuote("FollowUpDateInt")
                ' followup time is a string in HH:MM or HH:MM:SS format
                tftimFollowUpTime.Value = drQuote("FollowUpDateTime")
            End If

            ' A null expiration becomes 0, the same value used above to clear the follow-up date.
            datRateExpirationDate.IntValue = Nz(drQuote("RateExpirationDateTimeInt"), 0)

            'change label and display the followupnotes or cancel reason depending on quote status
            If Nz(mobjQuote.QuoteDataRow("CustomerOrderStatusID"), 0) = clsTFEnums.CustomerOrderStatusID.Canceled Then
                lblFollowUpNotes.Text = "Cancel Reason:"
                txtFollowUpNotes.Text = drQuote("CancelReason").ToString
            Else
                lblFollowUpNotes.Text = "Follow-Up Notes:"
                txtFollowUpNotes.Text = drQuote("FollowUpNotes").ToString
            End If

            txtRateComments.Text = Nz(drQuote("RateComments"))

            'instructions, notes
            If Nz(mobjQuote.QuoteDataRow("CustomerOrderStatusID"), 0) = clsTFEnums.CustomerOrderStatusID.Canceled Then
                lnkCancelOrder.Text = "Re-Open Quote"
            ElseIf Nz(mobjQuote.QuoteDataRow("LoadID"), 0) = 0 Then
                lnkCancelOrder.Text = "Cancel Quote"
            Else
                lnkCancelOrder.Text = "Re-Open Quote"
            End If

            drQuote = Nothing

            'the quote being canceled / reset below/above should be handled by the db but we need to update the user screen
            If AddNew Then
                Me.Text = "Quote (New)"
                IsReadOnly = False
            Else
                IsReadOnly = mobjQuote.IsReadOnly
                Me.Text = "Quote " & mobjQuote.QuoteDataRow("CustomerOrderID") & IIf(IsReadOnly, " (Read Only)", "")
            End If

            'now setup the grids - call functions to do this for us
            'populate item lines
            SetupItemsTableStyle(0, "")
            SetupChargesTableStyle()

            'get the metadata for the max lengths of input controles
            Dim intLength As Integer
            ' DataColumn.MaxLength is -1 when no limit is known, and that is mapped to 0. A
            ' WinForms TextBox treats a MaxLength of 0 as its default large limit, so -1 means
            ' effectively unlimited, while a limit of 500 caps typing at 500 characters.
            intLength = mobjQuote.QuoteDataRow.Table.Columns("SpecialInstructions").MaxLength
            txtSpecialInstructions.MaxLength = IIf(intLength < 0, 0, intLength)
            intLength = mobjQuote.QuoteDataRow.Table.Columns("RateComments").MaxLength
            txtRateComments.MaxLength = IIf(intLength < 0, 0, intLength)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
            dt = Nothing

            ' Totals are recalculated even when filling failed partway. This happens while
            ' Populating is still set, so the recalculation does not count as a user edit.
            Call CalculateItemsTotals(0, 0, 0, 0, 0)
            Call CalculateCustomerQuoteTotal(0)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


            'now restore the handler
            Populating = bolCurrentPopulating

            ' UpdateUI runs last, after IsReadOnly and Populating have their final values, so
            ' control states match the quote just shown.
            UpdateUI()
        End Try

    End Sub

#End Region

End Class
