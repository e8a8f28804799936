' Creates, saves and lists the detail records of a rate profile on the form's FAK, fuel surcharge
' and accessorial tabs, loads the list views of those tabs and the pricing tab, lays out all four
' tabs on resize, and guards closing. Each Save method copies control values into the tab's
' current DataRow and sends them to the rate-profile service fetched through pobjRemotingHelper.
' It then writes the returned key back, reloads the row from the service, refreshes the list view
' between Populating = True and False, and calls the tab's Pick method. Each New method adds a row
' keyed 0 to the shared dataset mobjDSProfile and a list item tagged "0", which the matching Save
' later removes and replaces. Modify records which tab holds unsaved edits, and OnClosing asks
' before those edits are dropped.
Option Compare Text

Imports PRILAVEX.basMain
Imports PRILAVEX.basStringUtils
Imports PRILAVEX.basErrorHandler

Partial Public Class frmRateProfileDetails
    Inherits frmTFBase

    ''' <summary>
    ''' Saves mobjDRFAK, then each of its child filter rows, then deletes the filters queued in
    ''' mcolFAKFiltersToDelete, and finally reloads the FAK row from the service. A key of 0 is sent
    ''' for a row that was never saved, and the key the service returns is used for everything that
    ''' follows.
    ''' </summary>
    Private Sub SaveFAK()

        Dim objRateProfile As BridaLin.IRateProfiles
        Dim blnNewRecord As Boolean
        Dim intNewRecordID As Integer
        Dim drFilter As DataRow
        Dim intCounter, intNewFilterID As Integer
        ' Starts as Nothing so the Finally block disposes the reload result only if the reload
        ' actually ran.
        Dim objRecordSet As DataSet = Nothing

        Try

            ' The service object is looked up by interface type name on every save rather than
            ' held by the form.
            objRateProfile = _
             CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            With mobjDRFAK

                ' A key of 0 marks an unsaved row; the result decides below whether the
                ' placeholder list item "0" is replaced or the selected item is updated in place.
                blnNewRecord = (.Item("RateProfileFAKID") = 0)

                'Copy values from form to table
                .Item("DirectOrIndirect") = cboDirectOrIndirect_FAK.Text
                .Item("MethodOfPayment") = cboMethodOfPayment_FAK.Text
                .Item("IntrastateOrInterstate") = cboIntrastateOrInterstate_FAK.Text
                .Item("FreightClassFrom") = tfdecFreightClassFrom.Value
                .Item("FreightClassTo") = tfdecFreightClassTo.Value
                .Item("NegotiatedFreightClass") = tfdecNegotiatedFreightClass.Value

                intNewRecordID = objRateProfile.SaveRateProfileFAK(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                     CInt(.Item("RateProfileFAKID")), _
                     CInt(.Item("RateProfileID")), _
                     CStr(.Item("DirectOrIndirect")), _
                     CStr(.Item("MethodOfPayment")), _
                     CStr(.Item("IntrastateOrInterstate")), _
                     CDec(.Item("FreightClassFrom")), _
                     CDec(.Item("FreightClassTo")), _
                     CDec(.Item("NegotiatedFreightClass")), _
                     pobjUser.UserName)

                ' The saved key must be in the row before the filter loop, because each filter is
                ' stamped with the key taken from this row.
                .Item("RateProfileFAKID") = intNewRecordID
                ' Marks the row unchanged, so the dataset no longer reports the values just sent
                ' as pending edits.
                .AcceptChanges()

                ' Children are reached through the "FAKToFilters" relation. Every filter is sent
                ' whether or not it changed. For example, a new FAK saved as 57 gives each filter
                ' RateProfileFAKID 57 before that filter's own save, and a filter keyed 0 gets its
                ' new key from the service.
                For Each drFilter In mobjDRFAK.GetChildRows("FAKToFilters")

                    'Update the parent PK on the child tables
                    drFilter.Item("RateProfileFAKID") = mobjDRFAK.Item("RateProfileFAKID")

                    'Save the child record
                    intNewFilterID = objRateProfile.SaveRateProfileFAKFilter(pRequestSettings, _
                     pobjUser.CompanyID, _
                     pobjUser.SubscriberID, _
                     CInt(drFilter.Item("RateProfileFAKFilterID")), _
                     CInt(drFilter.Item("RateProfileFAKID")), _
                     CInt(drFilter.Item("RateProfileFilterTypeID")), _
                     CStr(drFilter.Item("FilterValue1")), _
                     CStr(drFilter.Item("FilterValue2")), _
                     pobjUser.UserName)

                    'Update the child PK on the child tables
                    drFilter.Item("RateProfileFAKFilterID") = intNewFilterID
                Next

                ' Accepts changes on the whole filter table, not only on this FAK's children.
                mobjDSProfile.Tables("RateProfileFAKFilters").AcceptChanges()


                'Delete filters that were removed from the form.
                With mcolFAKFiltersToDelete
                    ' Collection is 1-based, hence 1 To Count. Keys of 0 or less are skipped
                    ' because those filters were never stored and so have nothing to delete.
                    For intCounter = 1 To .Count
                        intNewFilterID = CInt(.Item(intCounter))
                        If intNewFilterID > 0 Then
                            objRateProfile.DeleteRateProfileFAKFilter(pRequestSettings, _
                             pobjUser.CompanyID, _
                             pobjUser.SubscriberID, _
                             intNewFilterID, _
                             pobjUser.UserName)
                        End If
                    Next
                End With

                'Repopulate the filtersToDelete collection
                mcolFAKFiltersToDelete = Nothing
                ' A fresh empty collection means the same deletes are not sent again on the next
                ' save.
                mcolFAKFiltersToDelete = New Collection

                'reload the RateProfileFAK record, to get any information from the stored procedure
                objRecordSet = objRateProfile.GetRateProfileFAK(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                        CInt(.Item("RateProfileFAKID")))

                ' Overwrites every column with the server's copy of the row. Rows(0) needs the
                ' result to hold a row, and an empty result raises an exception that the Catch
                ' reports.
                .ItemArray() = objRecordSet.Tables("RateProfileFAK").Rows(0).ItemArray()

            End With

            'Update LVW
            Populating = True

            ' A new record's placeholder item "0" is removed and a fresh item is added and
            ' selected for the saved row. Otherwise the selected item is updated using its Tag as
            ' the key, which needs an item to be selected.
            If blnNewRecord Then
                tflvwFAK.RemoveRow("0")
                With tflvwFAK.AddRow(mobjDRFAK)
                    .Selected = True
                    .EnsureVisible()
                End With
            Else
                tflvwFAK.UpdateRow(CStr(tflvwFAK.SelectedItems(0).Tag), mobjDRFAK)
            End If

            Populating = False

            ' Refreshes the FAK controls from the current selection after the list changes.
            PickFAK()

        Catch exc As Exception
            ' The error is shown and swallowed. Steps already done are not undone, so if a filter
            ' save fails the FAK row and any earlier filters stay saved.
            ShowErrorMsg(exc, False)
        Finally
            objRateProfile = Nothing
            If Not objRecordSet Is Nothing Then
                objRecordSet.Dispose()
            End If
            ' Runs on success and on failure, so the UI state is always refreshed.
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Starts an unsaved fuel surcharge row. If exactly one item is selected, that row's values
    ''' serve as a template; otherwise defaults are used. Either way the key is reset to 0 and the
    ''' row is tied to mintRateProfileID.
    ''' </summary>
    Private Sub NewFuelSurcharge()

        Dim intProfileFuelSurchargeID As Integer
        Dim drSource As DataRow

        Try

            mobjDRFuelSurcharge = mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").NewRow()

            If tflvwFuelSurcharge.SelectedItems.Count = 1 Then

                intProfileFuelSurchargeID = CInt(tflvwFuelSurcharge.SelectedItems(0).Tag)

                ' Rows.Find looks up by the table's primary key, which the selected item's Tag
                ' holds.
                drSource = mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").Rows.Find(intProfileFuelSurchargeID)
                If drSource Is Nothing Then
                    Throw New Exception("Could not find selected fuel surcharge record in underlying data table.")
                End If

                ' Copies every column, key included; the key is overwritten with 0 below, so the
                ' copy becomes a new record.
                mobjDRFuelSurcharge.ItemArray = drSource.ItemArray

            Else

                'Set default values for a new record
                With mobjDRFuelSurcharge

                    .Item("FuelSurchargeAverageAmountFrom") = 0
                    .Item("FuelSurchargeAverageAmountTo") = 0
                    ' The default method contains "%", so SaveFuelSurcharge will divide whatever
                    ' factor is entered by 100.
                    .Item("FuelSurchargePricingMethod") = "% of Net"
                    .Item("FuelSurchargePricingMethodFactor") = 0

                End With

            End If

            mobjDRFuelSurcharge.Item("RateProfileID") = mintRateProfileID
            ' Key 0 is what the Save methods test to detect a new record and what the placeholder
            ' list item is tagged with.
            mobjDRFuelSurcharge.Item("RateProfileFuelSurchargeDetailID") = 0
            mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").Rows.Add(mobjDRFuelSurcharge)

            'Add the new record to the list view at the top.  Once the record is saved, the list view
            'will be re-sorted.
            tflvwFuelSurcharge.AddRow(mobjDRFuelSurcharge)
            ' Selects the placeholder by its tag "0", so the Pick logic shows the new row in the
            ' controls.
            tflvwFuelSurcharge.PickItem("0")

            ' Flags the tab that is currently selected, which is expected to be the fuel surcharge
            ' tab when this runs.
            Modify()

            tfdecFuelSurchargeAverageAmountFrom.Focus()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            drSource = Nothing
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Validates the pricing method, copies the fuel surcharge controls into mobjDRFuelSurcharge,
    ''' saves it, reloads it, and refreshes the list view in the same way as SaveFAK.
    ''' </summary>
    Private Sub SaveFuelSurcharge()

        Dim blnNewRecord As Boolean
        Dim intNewRecordID As Integer
        Dim objRecordSet As DataSet = Nothing

        Try

            ' Checked before the service is contacted, so a blank method saves nothing. Under
            ' Option Compare Text this is a text comparison.
            If cboFuelSurchargePricingMethod.Text.Trim = "" Then Throw New Exception("Please choose a fuel surcharge pricing method.")

            Dim objRateProfile As BridaLin.IRateProfiles
            objRateProfile = _
             CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            With mobjDRFuelSurcharge

                blnNewRecord = (.Item("RateProfileFuelSurchargeDetailID") = 0)

                'Copy values from form to table
                .Item("FuelSurchargeAverageAmountFrom") = tfdecFuelSurchargeAverageAmountFrom.Value
                .Item("FuelSurchargeAverageAmountTo") = tfdecFuelSurchargeAverageAmountTo.Value
                .Item("FuelSurchargePricingMethod") = cboFuelSurchargePricingMethod.Text

                ' When the method name contains "%", the factor is entered as a percentage and
                ' stored as a fraction: 12.5 entered becomes 0.125. Other methods store the value
                ' as typed.
                If cboFuelSurchargePricingMethod.Text.IndexOf("%") >= 0 Then
                    ' Divides as Double; the result is converted back to Decimal by CDec when sent
                    ' to the service.
                    .Item("FuelSurchargePricingMethodFactor") = CType(tfdecFuelSurchargePricingMethodFactor.Value, Double) / 100
                Else
                    .Item("FuelSurchargePricingMethodFactor") = tfdecFuelSurchargePricingMethodFactor.Value
                End If

                intNewRecordID = objRateProfile.SaveRateProfileFuelSurchargeDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                     CInt(.Item("RateProfileFuelSurchargeDetailID")), _
                     CInt(.Item("RateProfileID")), _
                     CDec(.Item("FuelSurchargeAverageAmountFrom")), _
                     CDec(.Item("FuelSurchargeAverageAmountTo")), _
                     CStr(.Item("FuelSurchargePricingMethod")), _
                     CDec(.Item("FuelSurchargePricingMethodFactor")), _
                     pobjUser.UserName)

                .Item("RateProfileFuelSurchargeDetailID") = intNewRecordID
                .AcceptChanges()

                'reload the RateProfileFuelSurchargeDetail record, to get any information from the stored procedure
                objRecordSet = objRateProfile.GetRateProfileFuelSurchargeDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                         CInt(.Item("RateProfileFuelSurchargeDetailID")))

                ' Replaces the row with the server's copy; an empty result throws and is reported
                ' by the Catch.
                .ItemArray() = objRecordSet.Tables("RateProfileFuelSurchargeDetails").Rows(0).ItemArray()

            End With

            Populating = True

            ' Swaps the placeholder "0" for the saved row, or updates the selected item when
            ' editing an existing record.
            If blnNewRecord Then
                tflvwFuelSurcharge.RemoveRow("0")
                With tflvwFuelSurcharge.AddRow(mobjDRFuelSurcharge)
                    .Selected = True
                    .EnsureVisible()
                End With
            Else
                tflvwFuelSurcharge.UpdateRow(CStr(tflvwFuelSurcharge.SelectedItems(0).Tag), mobjDRFuelSurcharge)
            End If

            Populating = False

            PickFuelSurcharge()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not objRecordSet Is Nothing Then
                objRecordSet.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Starts an unsaved accessorial row, using the single selected item as a template or else
    ''' defaults, and adds a placeholder list item tagged "0" in the same way as NewFuelSurcharge.
    ''' </summary>
    Private Sub NewAccessorial()

        Dim intProfileAccessorialID As Integer
        Dim drSource As DataRow

        Try

            mobjDRAccessorial = mobjDSProfile.Tables("RateProfileAccessorials").NewRow()

            If tflvwAccessorial.SelectedItems.Count = 1 Then

                intProfileAccessorialID = CInt(tflvwAccessorial.SelectedItems(0).Tag)

                drSource = mobjDSProfile.Tables("RateProfileAccessorials").Rows.Find(intProfileAccessorialID)
                If drSource Is Nothing Then
                    Throw New Exception("Could not find selected accessorial record in underlying data table.")
                End If

                mobjDRAccessorial.ItemArray = drSource.ItemArray

            Else

                'Set default values for a new record
                With mobjDRAccessorial

                    ' Blank charge and rate type with an ApplyWhen of "Requested", which has no
                    ' "Range", so SaveAccessorial will zero the range columns.
                    .Item("ChargeID") = 0
                    .Item("ChargeDescription") = ""
                    .Item("ChargeType") = ""
                    .Item("RateTypeID") = 0
                    .Item("RateTypeDescription") = ""
                    .Item("Rate") = 0
                    .Item("ApplyWhen") = "Requested"

                End With

            End If

            mobjDRAccessorial.Item("RateProfileID") = mintRateProfileID
            mobjDRAccessorial.Item("RateProfileAccessorialID") = 0
            mobjDSProfile.Tables("RateProfileAccessorials").Rows.Add(mobjDRAccessorial)

            'Add the new record to the list view at the top.  Once the record is saved, the list view
            'will be re-sorted.
            tflvwAccessorial.AddRow(mobjDRAccessorial)
            tflvwAccessorial.PickItem("0")

            Modify()

            ' Focus goes to the charge combo because SaveAccessorial refuses to save without a
            ' charge.
            cboCharge.Focus()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            drSource = Nothing
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Validates the charge and rate type selections, copies the accessorial controls into
    ''' mobjDRAccessorial, saves, reloads, and refreshes the list view in the same way as the other
    ''' Save methods.
    ''' </summary>
    Private Sub SaveAccessorial()

        Dim blnNewRecord As Boolean
        Dim intNewRecordID As Integer
        Dim objRecordSet As DataSet = Nothing

        Try

            Dim objRateProfile As BridaLin.IRateProfiles
            objRateProfile = _
             CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin")), BridaLin.IRateProfiles)

            With mobjDRAccessorial

                blnNewRecord = (.Item("RateProfileAccessorialID") = 0)

                'Copy values from form to table
                If cboCharge.SelectedItem Is Nothing Then
                    ' Validation throws before anything is sent. If the rate type check fails,
                    ' ChargeID has already been written into the row even though nothing is saved.
                    Throw New Exception("Please choose a charge code.")
                Else
                    ' The combo holds ComboItem objects, whose ID supplies the stored key.
                    .Item("ChargeID") = CType(cboCharge.SelectedItem, basStringUtils.ComboItem).ID
                End If
                If cboRateType.SelectedItem Is Nothing Then
                    Throw New Exception("Please select a rate type.")
                Else
                    .Item("RateTypeID") = CType(cboRateType.SelectedItem, basStringUtils.ComboItem).ID
                End If
                .Item("Rate") = tfdecRate.Value
                .Item("MinimumCharge") = tfdecAccessorialMinimumCharge.Value
                .Item("MaximumCharge") = tfdecAccessorialMaximumCharge.Value
                .Item("ApplyWhen") = cboApplyWhen.Text
                ' Range bounds are kept only when the ApplyWhen text contains "Range". For
                ' example, "Requested" saves 0 and 0 whatever the range boxes show.
                If cboApplyWhen.Text.IndexOf("Range") >= 0 Then
                    .Item("ApplyWhenRangeFrom") = tfdecApplyWhenRangeFrom.Value
                    .Item("ApplyWhenRangeTo") = tfdecApplyWhenRangeTo.Value
                Else
                    .Item("ApplyWhenRangeFrom") = 0
                    .Item("ApplyWhenRangeTo") = 0
                End If

                intNewRecordID = objRateProfile.SaveRateProfileAccessorial(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                     CInt(.Item("RateProfileAccessorialID")), _
                     CInt(.Item("RateProfileID")), _
                     CInt(.Item("ChargeID")), _
                     CInt(.Item("RateTypeID")), _
                     CDec(.Item("Rate")), _
                     CStr(.Item("ApplyWhen")), _
                     CDec(.Item("MinimumCharge")), _
                     CDec(.Item("MaximumCharge")), _
                     CDec(.Item("ApplyWhenRangeFrom")), _
                     CDec(.Item("ApplyWhenRangeTo")), _
                     pobjUser.UserName)

                .Item("RateProfileAccessorialID") = intNewRecordID
                .AcceptChanges()

                'reload the RateProfileAccessorial record, to get any information from the stored procedure
                objRecordSet = objRateProfile.GetRateProfileAccessorial(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, _
                            CInt(.Item("RateProfileAccessorialID")))

                ' Replaces the row with the server's copy, which may contain columns the form does
                ' not send.
                .ItemArray() = objRecordSet.Tables("RateProfileAccessorials").Rows(0).ItemArray()

            End With

            Populating = True

            If blnNewRecord Then
                tflvwAccessorial.RemoveRow("0")
                With tflvwAccessorial.AddRow(mobjDRAccessorial)
                    .Selected = True
                    .EnsureVisible()
                End With
            Else
                tflvwAccessorial.UpdateRow(CStr(tflvwAccessorial.SelectedItems(0).Tag), mobjDRAccessorial)
            End If

            Populating = False

            PickAccessorial()

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            If Not objRecordSet Is Nothing Then
                objRecordSet.Dispose()
            End If
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Sets up the pricing list columns, binds the list to the RateProfilePricing table keyed by
    ''' RateProfilePricingID, and selects the first item if there is one. PickPricing also runs in
    ''' Finally on every path, so with an empty table it runs twice.
    ''' </summary>
    Private Sub PopulatePricing()

        Try

            With tflvwPricing
                SetupColumnHeaders("tflvwPricing")
                .SetDataTable(mobjDSProfile.Tables("RateProfilePricing"), New String() {"RateProfilePricingID"})

                If .Items.Count() > 0 Then
                    .Items(0).Selected = True
                    .Items(0).EnsureVisible()
                Else
                    PickPricing()
                End If

            End With

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            PickPricing()
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as PopulatePricing for the FAK table, keyed by RateProfileFAKID, ending with
    ''' PickFAK.
    ''' </summary>
    Private Sub PopulateFAK()

        Try

            With tflvwFAK
                SetupColumnHeaders("tflvwFAK")
                .SetDataTable(mobjDSProfile.Tables("RateProfileFAK"), New String() {"RateProfileFAKID"})

                If .Items.Count() > 0 Then
                    .Items(0).Selected = True
                    .Items(0).EnsureVisible()
                Else
                    PickFAK()
                End If

            End With

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            PickFAK()
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as PopulatePricing for the fuel surcharge table, keyed by
    ''' RateProfileFuelSurchargeDetailID, ending with PickFuelSurcharge.
    ''' </summary>
    Private Sub PopulateFuelSurcharge()

        Try

            With tflvwFuelSurcharge
                SetupColumnHeaders("tflvwFuelSurcharge")
                .SetDataTable(mobjDSProfile.Tables("RateProfileFuelSurchargeDetails"), New String() {"RateProfileFuelSurchargeDetailID"})

                If .Items.Count() > 0 Then
                    .Items(0).Selected = True
                    .Items(0).EnsureVisible()
                Else
                    PickFuelSurcharge()
                End If

            End With

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            PickFuelSurcharge()
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as PopulatePricing for the accessorial table, keyed by RateProfileAccessorialID,
    ''' ending with PickAccessorial.
    ''' </summary>
    Private Sub PopulateAccessorial()

        Try

            With tflvwAccessorial
                SetupColumnHeaders("tflvwAccessorial")
                .SetDataTable(mobjDSProfile.Tables("RateProfileAccessorials"), New String() {"RateProfileAccessorialID"})

                If .Items.Count() > 0 Then
                    .Items(0).Selected = True
                    .Items(0).EnsureVisible()
                Else
                    PickAccessorial()
                End If

            End With

        Catch exc As Exception
            ShowErrorMsg(exc, False)
        Finally
            PickAccessorial()
        End Try

    End Sub

    ''' <summary>
    ''' Stretches the tab control and each tab's frames and list views to the client area. Width and
    ''' height are each adjusted only while the form is not below its minimum size in that
    ''' direction. Any exception during layout is swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try

            MyBase.OnResize(e)

            'Only allow resizing when the form is larger than the minimum size
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then

                ' Keeps the same margin on the right as on the left.
                tabMain.Width = Me.ClientRectangle.Width - (tabMain.Left * 2)

                'Pricing tab --------------------------------------------
                fraPricing.Width = tabMain.Width - (fraPricing.Left * 2) - 8
                tflvwPricing.Width = fraPricing.Width
                ' The filter list is sized to leave room for the button panel with 8-pixel gaps.
                ' For example, with a frame 600 wide, a panel 100 wide and the list at left 10:
                ' 600-8-100-8-10 = 474 wide, and the panel then moves to 10+474+8 = 492.
                tflvwPricingFilters.Width = fraPricing.Width - 8 - panPricingFilters.Width - 8 - tflvwPricingFilters.Left
                panPricingFilters.Left = tflvwPricingFilters.Left + tflvwPricingFilters.Width + 8

                fraPricingDetails.Width = fraPricing.Width - 3 - fraPricingDetails.Left
                ' Same layout rule as the filter list above, using 3-pixel gaps inside the details
                ' frame.
                tflvwPricingDiscounts.Width = fraPricingDetails.Width - 3 - panPricingDiscounts.Width - 3 - tflvwPricingDiscounts.Left
                panPricingDiscounts.Left = tflvwPricingDiscounts.Left + tflvwPricingDiscounts.Width + 3

                'FAK tab -----------------------------------------------
                fraFAK.Width = tabMain.Width - (fraFAK.Left * 2) - 8
                tflvwFAK.Width = fraFAK.Width
                tflvwFAKFilters.Width = fraFAK.Width - 8 - panFAKFilters.Width - 8 - tflvwFAKFilters.Left
                panFAKFilters.Left = tflvwFAKFilters.Left + tflvwFAKFilters.Width + 8
                tflvwFAKFilters.Width = fraFAK.Width - 8 - panFAKFilters.Width - 8 - tflvwFAKFilters.Left

                'Fuel Surcharge tab -----------------------------------------
                fraFuelSurcharge.Width = tabMain.Width - (fraFuelSurcharge.Left * 2) - 8
                tflvwFuelSurcharge.Width = fraFuelSurcharge.Width

                'Accessorial tab -----------------------------------------
                fraAccessorial.Width = tabMain.Width - (fraAccessorial.Left * 2) - 8
                tflvwAccessorial.Width = fraAccessorial.Width

            End If

            'Only allow resizing when the form is larger than the minimum size
            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then

                ' Fills the client height below the tab control's top, leaving 8 pixels at the
                ' bottom.
                tabMain.Height = Me.ClientRectangle.Height - 8 - tabMain.Top

                ' Each list takes the height left after its frame, and the frame is then moved
                ' just below the list. The height must be set first because the frame's Top is
                ' computed from it.
                tflvwPricing.Height = tabMain.Height - 30 - fraPricing.Height - 8 - tflvwPricing.Top
                fraPricing.Top = tflvwPricing.Top + tflvwPricing.Height + 8

                tflvwFAK.Height = tabMain.Height - 30 - fraFAK.Height - 8 - tflvwFAK.Top
                fraFAK.Top = tflvwFAK.Top + tflvwFAK.Height + 8

                tflvwFuelSurcharge.Height = tabMain.Height - 30 - fraFuelSurcharge.Height - 8 - tflvwFuelSurcharge.Top
                fraFuelSurcharge.Top = tflvwFuelSurcharge.Top + tflvwFuelSurcharge.Height + 8

                tflvwAccessorial.Height = tabMain.Height - 30 - fraAccessorial.Height - 8 - tflvwAccessorial.Top
                fraAccessorial.Top = tflvwAccessorial.Top + tflvwAccessorial.Height + 8

            End If

        Catch exc As Exception
        End Try

    End Sub
    ''' <summary>
    ''' If any tab has unsaved edits, asks before closing. No cancels the close; Yes clears Modified
    ''' and lets the base class continue. Exceptions are swallowed.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        Try

            If mbPricingModified Or mbFAKModified Or mbFuelSurchargeModified Or mbAccessorialModified Then
                ' MsgBox returns a MsgBoxResult, which is converted and compared with No.
                If CShort(MsgBox("Abandon changes?", _
                 MsgBoxStyle.YesNo, _
                 pstrMsgBoxTitle)) = MsgBoxResult.No Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                    Modified = False
                    MyBase.OnClosing(e)
                End If
            Else
                ' Clears Modified even when no tab flag was set before handing off to the base
                ' class.
                Modified = False
                MyBase.OnClosing(e)
            End If

        Catch exc As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Sets the unsaved-changes flag for the tab that is currently selected only; an index matching
    ''' none of the four constants sets no flag. The flags checked by OnClosing are set here, and
    ''' UpdateUI runs in either case.
    ''' </summary>
    Public Overrides Sub Modify()

        If tabMain.SelectedIndex() = TAB_PRICING Then
            mbPricingModified = True
        ElseIf tabMain.SelectedIndex() = TAB_FAK Then
            mbFAKModified = True
        ElseIf tabMain.SelectedIndex() = TAB_FUELSURCHARGE Then
            mbFuelSurchargeModified = True
        ElseIf tabMain.SelectedIndex() = TAB_ACCESSORIAL Then
            mbAccessorialModified = True
        End If

        UpdateUI()

    End Sub

End Class
