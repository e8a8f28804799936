Option Compare Text

Imports BridaLin

Partial Public Class frmRateProfileDetails
    Inherits frmTFBase

    ' Key field value...

    ' Fields to hold the current rate base ID and contact agent account ID

    ' Modified flags...

    ' Active record...

    ' Collections to hold filters and discount to be deleted from tables on save...

    ' Public routine to clear out current transaction in process...
    Public Sub CancelRecord()

        ' Only the visible tab is undone. Indexes 0 to 3 are pricing, FAK, fuel surcharge and
        ' accessorials, and any other index changes nothing.
        Try
            ' Undo pricing changes...
            If tabMain.SelectedIndex = TAB_PRICING Then
                ' Reset deleted filter/discounts collection...
                mcolPricingFiltersToDelete = Nothing
                ' The delete lists are rebuilt before the undo so that a later save does not
                ' delete filters or discounts the undo brings back.
                mcolPricingFiltersToDelete = New Collection

                mcolPricingDiscountsToDelete = Nothing
                mcolPricingDiscountsToDelete = New Collection

                ' An ID of 0 means the row was added by NewPricing and never saved, so it is
                ' simply dropped instead of being rolled back.
                If mobjDRPricing("RateProfilePricingID") = 0 Then
                    ' New record, just remove from table and listview...
                    mobjDSProfile.Tables("RateProfilePricing").Rows.Remove(mobjDRPricing)
                    ' The selected item's tag is used here, so this must run before any other item
                    ' is selected. Afterwards the last item is picked, and an empty list leaves
                    ' nothing selected.
                    tflvwPricing.RemoveRow(tflvwPricing.SelectedItems(0).Tag)
                    If tflvwPricing.Items.Count > 0 Then
                        tflvwPricing.Items(tflvwPricing.Items.Count - 1).Selected = True
                        tflvwPricing.SelectedItems(0).EnsureVisible()
                    End If
                Else
                    ' Else, existing record...
                    ' Undo all changes to underlying record since last save...
                    mobjDRPricing.RejectChanges()
                    ' These calls undo every unsaved filter and discount edit in the tables, not
                    ' only the current row's. Added children are dropped and removed ones come
                    ' back, which is why the delete lists are emptied above.
                    mobjDSProfile.Tables("RateProfilePricingFilters").RejectChanges()
                    mobjDSProfile.Tables("RateProfilePricingDiscounts").RejectChanges()

                    ' Update listitem to reflect changes (in case description changed)...
                    tflvwPricing.UpdateRow(tflvwPricing.SelectedItems(0).Tag)
                End If

                ' Re-pick current record...
                PickPricing()

                ' Reset modified flag...
                mbPricingModified = False

                ' Undo FAK changes...
            ElseIf tabMain.SelectedIndex = TAB_FAK Then
                ' Reset deleted filter collection...
                mcolFAKFiltersToDelete = Nothing
                mcolFAKFiltersToDelete = New Collection

                If mobjDRFAK("RateProfileFAKID") = 0 Then
                    ' New record, just remove from table and listview...
                    mobjDSProfile.Tables("RateProfileFAK").Rows.Remove(mobjDRFAK)
                    tflvwFAK.RemoveRow(tflvwFAK.SelectedItems(0).Tag)
                    If tflvwFAK.Items.Count > 0 Then
                        tflvwFAK.Items(tflvwFAK.Items.Count - 1).Selected = True
                        tflvwFAK.SelectedItems(0).EnsureVisible()
                    End If
                Else
                    ' Else, existing record...
                    ' Undo all changes to underlying record since last save...
                    mobjDRFAK.RejectChanges()
                    mobjDSProfile.Tables("RateProfileFAKFilters").RejectChanges()

                    ' Update listitem to reflect changes (in case description changed)...
                    tflvwFAK.UpdateRow(tflvwFAK.SelectedItems(0).Tag, mobjDRFAK)
                End If

                ' Re-pick current record...
                PickFAK()

                ' Reset modified flag...
                mbFAKModified = False

                ' Undo fuel surcharge changes...
            ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then
                ' Fuel surcharge rows have no child lists, so there is nothing queued for delete
                ' to reset.
                If mobjDRFuelSurcharge("RateProfileFuelSurchargeDetailID") = 0 Then
                    ' New record, just remove from table and listview...
                    mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").Rows.Remove(mobjDRFuelSurcharge)
                    tflvwFuelSurcharge.RemoveRow(tflvwFuelSurcharge.SelectedItems(0).Tag)
                    If tflvwFuelSurcharge.Items.Count > 0 Then
                        tflvwFuelSurcharge.Items(tflvwFuelSurcharge.Items.Count - 1).Selected = True
                        tflvwFuelSurcharge.SelectedItems(0).EnsureVisible()
                    End If
                Else
                    ' Else, existing record...
                    ' Undo all changes to underlying record since last save...
                    mobjDRFuelSurcharge.RejectChanges()
                    mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").RejectChanges()

                    ' Update listitem to reflect changes (in case description changed)...
                    tflvwFuelSurcharge.UpdateRow(tflvwFuelSurcharge.SelectedItems(0).Tag, mobjDRFuelSurcharge)
                End If

                ' Re-pick current record...
                PickFuelSurcharge()

                ' Reset modified flag...
                mbFuelSurchargeModified = False

                ' Undo accessorial changes...
            ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then
                If mobjDRAccessorial("RateProfileAccessorialID") = 0 Then
                    ' New record, just remove from table and listview...
                    mobjDSProfile.Tables("RateProfileAccessorials").Rows.Remove(mobjDRAccessorial)
                    tflvwAccessorial.RemoveRow(tflvwAccessorial.SelectedItems(0).Tag)
                    If tflvwAccessorial.Items.Count > 0 Then
                        tflvwAccessorial.Items(tflvwAccessorial.Items.Count - 1).Selected = True
                        tflvwAccessorial.SelectedItems(0).EnsureVisible()
                    End If
                Else
                    ' Else, existing record...
                    ' Undo all changes to underlying record since last save...
                    mobjDRAccessorial.RejectChanges()
                    mobjDSProfile.Tables("RateProfileAccessorials").RejectChanges()

                    ' Update listitem to reflect changes (in case description changed)...
                    tflvwAccessorial.UpdateRow(tflvwAccessorial.SelectedItems(0).Tag, mobjDRAccessorial)
                End If

                ' Re-pick current record...
                PickAccessorial()

                ' Reset modified flag...
                mbAccessorialModified = False
            End If

        Catch excError As Exception
            ShowErrorMsg(excError, False)
        Finally
            ' This runs on success and on error, so buttons match the state left behind even after
            ' a failed undo.
            UpdateUI()
        End Try

    End Sub

    ' Accessor for record ID property
    Public Property RateProfileID() As Integer

        Get
            Return mintRateProfileID
        End Get

        Set(ByVal Value As Integer)
            Dim strCurrentForm As String
            Dim objRateProfile As IRateProfiles
            Dim dtbRateProfile As DataTable
            Dim drwRateProfile As DataRow
            Dim objCurrentForm As Form

            Try
                ' First, make sure this record is not already open for edit...
                If Value <> 0 And Value <> mintRateProfileID Then
                    For Each objCurrentForm In basFormUtilities.Forms
                        If objCurrentForm.Name = "frmRateProfileDetails" Then
                            If CType(objCurrentForm, frmRateProfileDetails).RateProfileID = Value Then
                                ' Set base form to close without saving changes on error...
                                Me.Dispose()

                                ' Raise error to exit...
                                Throw New Exception("This rate profile is already open.")
                            End If
                        End If
                    Next
                End If

                ' Show the wait cursor...
                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' Get an instance of the rate profile object...
                objRateProfile = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)

                ' Get rate profile record...
                dtbRateProfile = objRateProfile.GetRateProfile(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value, True).Tables(0)
                ' No row means the ID does not exist for this company and subscriber, and the load
                ' stops before any state changes.
                If dtbRateProfile.Rows.Count = 0 Then
                    Throw New Exception("Rate profile record not found.")
                End If
                drwRateProfile = dtbRateProfile.Rows(0)

                ' Set mode...
                mintRateProfileID = Value

                ' Update form's display info...
                strCurrentForm = ""
                ' The title keeps a leading space. For example, a description of "Standard" gives
                ' " Rating Profile - Standard".
                strCurrentForm = strCurrentForm & " Rating Profile - " & Nz(drwRateProfile("RateProfileDescription"))
                Me.Text = strCurrentForm
                lblFuelSurchargeAverageType.Text = Nz(drwRateProfile("FuelSurchargeAverageType"))

                ' Get managable Rate Profile record set...
                mobjDSProfile = objRateProfile.GetRateProfileDetails(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mintRateProfileID)
                ' Accepting here makes the loaded rows the baseline. RejectChanges in CancelRecord
                ' returns to these values.
                mobjDSProfile.AcceptChanges()

                ' Pick all details...
                PopulatePricing()
                PopulateFAK()
                PopulateFuelSurcharge()
                PopulateAccessorial()

                ' Reset deleted filter collection...
                mcolPricingFiltersToDelete = Nothing
                mcolPricingFiltersToDelete = New Collection

                ' Reset deleted discount collection
                mcolPricingDiscountsToDelete = Nothing
                mcolPricingDiscountsToDelete = New Collection

                ' Reset deleted filter collection...
                mcolFAKFiltersToDelete = Nothing
                mcolFAKFiltersToDelete = New Collection

                ' Reset modified flag...
                Modified = False

            Catch excError As Exception
                Throw excError

            Finally
                Windows.Forms.Cursor.Current = Cursors.Default
                drwRateProfile = Nothing
                objCurrentForm = Nothing
                ' The table is Nothing when the failure came before the fetch, such as for an
                ' already open profile.
                If dtbRateProfile IsNot Nothing Then
                    dtbRateProfile.Dispose()
                End If
                objRateProfile = Nothing
                UpdateUI()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Adds a pricing row. If exactly one row is selected it is copied with its filters and
    ''' discounts. Otherwise wildcard and zero defaults are used.
    ''' </summary>
    Private Sub NewPricing()
        Dim intRateProfilePricingID As Integer
        Dim drwCopyFrom As DataRow

        Try
            ' Get a new Pricing record initialized from the RateProfilePricing table's defaults...
            mobjDRPricing = mobjDSProfile.Tables("RateProfilePricing").NewRow

            ' If one is selected, copy from selected record to provide defaults...
            If tflvwPricing.SelectedItems.Count = 1 Then
                ' Yes, copy to the new record...
                intRateProfilePricingID = tflvwPricing.SelectedItems(0).Tag
                ' Rows.Find needs the table's primary key. The listview tag holds the pricing ID
                ' of the selected row.
                drwCopyFrom = mobjDSProfile.Tables("RateProfilePricing").Rows.Find(intRateProfilePricingID)
                If drwCopyFrom Is Nothing Then
                    Throw New Exception("Could not find selected pricing record in underlying data table.")
                End If
                ' Every column is copied, including the source ID, which is replaced just below.
                mobjDRPricing.ItemArray = drwCopyFrom.ItemArray
            Else
                With mobjDRPricing
                    .Item("DirectOrIndirect") = "*"
                    .Item("MethodOfPayment") = "*"
                    .Item("IntrastateOrInterstate") = "*"
                    .Item("Filters") = "0"
                    .Item("RateBaseType") = ""
                    .Item("RateBaseDescription") = ""
                    .Item("MinimumCharge") = 0
                    .Item("MaximumCharge") = 0
                    .Item("MinimumWeight") = 0
                    .Item("MaximumWeight") = 0
                    .Item("Discount") = 0
                    .Item("Rebate") = 0
                End With
            End If

            ' We can default set these ourselves...
            mobjDRPricing("RateProfileID") = mintRateProfileID
            ' Zero marks the row as unsaved. Cancel, save and PickItem("0") all rely on it.
            ' Rows.Find shows this ID is the table's primary key, so a second unsaved row with ID
            ' 0 fails Rows.Add, and only one new pricing row can exist at a time.
            mobjDRPricing("RateProfilePricingID") = 0

            ' Add to table...
            mobjDSProfile.Tables("RateProfilePricing").Rows.Add(mobjDRPricing)

            ' Also copy any filters from the one copied
            If tflvwPricing.SelectedItems.Count = 1 Then
                Dim drwCopyChild As DataRow
                Dim drwNewChild As DataRow

                ' Init the screen id to the max from the database for filters associated to this pricing record
                Dim intScreenID As Integer = 0
                ' Select with an empty filter sorts every filter row in the table, not only this
                ' pricing record's rows, so the first row gives the highest screen ID in the whole
                ' table. For example, existing screen IDs 3, 7 and 5 give copied filters 8, 9 and
                ' so on. An empty table starts them at 1.
                For Each drwCopyChild In mobjDSProfile.Tables("RateProfilePricingFilters").Select("", "RateProfilePricingFilterScreenID DESC")
                    intScreenID = drwCopyChild("RateProfilePricingFilterScreenID")
                    Exit For
                Next
                ' drwCopyFrom is set only when exactly one row was selected, and this repeats that
                ' test. It holds because the selection does not change until AddRow and PickItem
                ' below, so the children must be copied before those calls.
                For Each drwCopyChild In drwCopyFrom.GetChildRows("PricingToFilters")
                    drwNewChild = mobjDSProfile.Tables("RateProfilePricingFilters").NewRow
                    drwNewChild.ItemArray = drwCopyChild.ItemArray
                    ' The copy takes the new parent's ID of 0 and a child ID of 0, so it hangs
                    ' under the new row and is inserted, not updated, on save.
                    drwNewChild("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")
                    drwNewChild("RateProfilePricingFilterID") = 0
                    drwNewChild("RateProfilePricingFilterScreenID") = intScreenID + 1
                    mobjDSProfile.Tables("RateProfilePricingFilters").Rows.Add(drwNewChild)
                    intScreenID = intScreenID + 1
                Next

                ' Init the screen id to the max from the database for discounts associated to this pricing record
                intScreenID = 0
                For Each drwCopyChild In mobjDSProfile.Tables("RateProfilePricingDiscounts").Select("", "RateProfilePricingDiscountScreenID DESC")
                    intScreenID = drwCopyChild("RateProfilePricingDiscountScreenID")
                    Exit For
                Next
                For Each drwCopyChild In drwCopyFrom.GetChildRows("PricingToDiscounts")
                    drwNewChild = mobjDSProfile.Tables("RateProfilePricingDiscounts").NewRow
                    drwNewChild.ItemArray = drwCopyChild.ItemArray
                    drwNewChild("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")
                    drwNewChild("RateProfilePricingDiscountID") = 0
                    drwNewChild("RateProfilePricingDiscountScreenID") = intScreenID + 1
                    mobjDSProfile.Tables("RateProfilePricingDiscounts").Rows.Add(drwNewChild)
                    intScreenID = intScreenID + 1
                Next
            End If

            ' Add to listview and pick back...
            tflvwPricing.AddRow(mobjDRPricing)
            ' The new item is picked by its tag of "0", the marker given to unsaved rows.
            tflvwPricing.PickItem("0")

            ' Set modified flags...
            Modify()

        Catch excError As Exception
            ShowErrorMsg(excError, False)
        Finally
            drwCopyFrom = Nothing
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the current pricing row, its filters and discounts, and the queued deletes, then
    ''' reloads the row from the service.
    ''' </summary>
    Private Sub SavePricing()
        Dim objRateProfile As IRateProfiles
        Dim blnNewRecord As Boolean
        Dim intPrimaryID As Integer
        Dim drwCurrentChild As DataRow
        Dim intIdx As Integer
        Dim dstReturn As DataSet

        Try
            ' Validations
            If optRateBase.Checked And mintRateBaseID = 0 Then
                Throw New Exception("Rate base must be specified for rate base rating.")
            End If
            If optWeb.Checked And mintContactAgentAccountID = 0 Then
                Throw New Exception("Carrier account must be specified for Web rating.")
            End If

            ' Get an instance of the rate profile object...
            objRateProfile = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)

            ' Get a local copy of the active pricing row for more readable code...
            With mobjDRPricing
                ' Need this flag to know whether to adding new listview item or update in place...
                blnNewRecord = (.Item("RateProfilePricingID") = 0)

                ' Set all row values from form's current state...
                .Item("ContactAgentAccountID") = mintContactAgentAccountID
                If optRateBase.Checked Then
                    .Item("RateBaseID") = mintRateBaseID
                Else
                    ' -1 is stored for the rate base whenever rate-base rating is not chosen,
                    ' whatever ID was last picked.
                    .Item("RateBaseID") = -1
                End If
                .Item("RateBaseDescription") = txtRateBaseDescription.Text

                .Item("DirectOrIndirect") = cboDirectOrIndirect_Pricing.Text
                .Item("MethodOfPayment") = cboMethodOfPayment_Pricing.Text
                .Item("IntrastateOrInterstate") = cboIntrastateOrInterstate_Pricing.Text
                .Item("MinimumCharge") = tfdecMinimumCharge.Value
                .Item("MaximumCharge") = tfdecMaximumCharge.Value
                .Item("MinimumWeight") = tfdecMinimumWeight.Value
                .Item("MaximumWeight") = tfdecMaximumWeight.Value
                .Item("MinimumLength") = tfdecMinimumLength.Value
                .Item("MaximumLength") = tfdecMaximumLength.Value
                .Item("MinimumDensity") = tfdecMinimumDensity.Value
                .Item("MaximumDensity") = tfdecMaximumDensity.Value
                .Item("MinimumFreightClass") = tfdecMinimumFreightClass.Value
                .Item("MaximumFreightClass") = tfdecMaximumFreightClass.Value
                .Item("MinimumCube") = tfdecMinimumCube.Value
                .Item("MaximumCube") = tfdecMaximumCube.Value
                .Item("MinimumUnitWeight") = tfdecMinimumUnitWeight.Value
                .Item("MaximumUnitWeight") = tfdecMaximumUnitWeight.Value
                .Item("MinimumPallets") = tfdecMinimumPallets.Value
                .Item("MaximumPallets") = tfdecMaximumPallets.Value
                .Item("DiscountType") = cboDiscountType.Text
                ' The form shows percentages and the row stores fractions. For example, 12.5
                ' entered becomes 0.125.
                .Item("Discount") = tfdecDiscount.Value / 100
                .Item("Rebate") = tfdecRebate.Value / 100

                ' Alway save pricing record first to get new primary key (if applicable)
                intPrimaryID = objRateProfile.SaveRateProfilePricing(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                                                        .Item("RateProfilePricingID"), .Item("RateProfileID"), _
                                                                        .Item("DirectOrIndirect").ToString, .Item("MethodOfPayment").ToString, .Item("IntrastateOrInterstate").ToString, _
                                                                        .Item("RateBaseID"), .Item("MinimumCharge"), .Item("MaximumCharge"), .Item("MinimumWeight"), .Item("MaximumWeight"), _
                                                                        .Item("DiscountType").ToString, .Item("Discount"), .Item("Rebate"), _
                                                                        .Item("MinimumLength"), .Item("MaximumLength"), _
                                                                        .Item("MinimumDensity"), .Item("MaximumDensity"), _
                                                                        .Item("MinimumFreightClass"), .Item("MaximumFreightClass"), _
                                                                        .Item("MinimumCube"), .Item("MaximumCube"), _
                                                                        .Item("MinimumUnitWeight"), .Item("MaximumUnitWeight"), _
                                                                        .Item("MinimumPallets"), .Item("MaximumPallets"), _
                                                                        .Item("ContactAgentAccountID"), basMain.pobjUser.UserName)
                ' Update primary key
                .Item("RateProfilePricingID") = intPrimaryID

                ' Need to accept changes else later rejectchanges would rollback to the db's original values even though the record is saved
                .AcceptChanges()
            End With

            ' Save any new or updated filters...
            For Each drwCurrentChild In mobjDRPricing.GetChildRows("PricingToFilters")
                ' Update primary key in child row
                drwCurrentChild("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")

                ' Save
                intPrimaryID = objRateProfile.SaveRateProfilePricingFilter(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                                          drwCurrentChild("RateProfilePricingFilterID"), drwCurrentChild("RateProfilePricingID"), _
                                                          drwCurrentChild("RateProfileFilterTypeID"), drwCurrentChild("FilterValue1"), _
                                                          drwCurrentChild("FilterValue2"), basMain.pobjUser.UserName)

                ' Update primary key
                drwCurrentChild("RateProfilePricingFilterID") = intPrimaryID
            Next
            ' Need to accept changes else later rejectchanges would rollback to the db's original values even though the record is saved
            mobjDSProfile.Tables("RateProfilePricingFilters").AcceptChanges()

            ' Delete any filters removed...
            For intIdx = 1 To mcolPricingFiltersToDelete.Count
                ' Only positive IDs are sent. An entry of 0 or less is a child that was never
                ' stored.
                intPrimaryID = mcolPricingFiltersToDelete(intIdx)
                If intPrimaryID > 0 Then
                    objRateProfile.DeleteRateProfilePricingFilter(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                                                  intPrimaryID, basMain.pobjUser.UserName)
                End If
            Next
            ' The list is cleared only after every delete call returns. If one throws, the
            ' remaining IDs stay queued for the next save.
            mcolPricingFiltersToDelete = Nothing
            mcolPricingFiltersToDelete = New Collection

            ' Save any new or updated discounts...
            For Each drwCurrentChild In mobjDRPricing.GetChildRows("PricingToDiscounts")
                ' Update primary key in child row
                drwCurrentChild("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")

                ' Save
                intPrimaryID = objRateProfile.SaveRateProfilePricingDiscount(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                                          drwCurrentChild("RateProfilePricingDiscountID"), drwCurrentChild("RateProfilePricingID"), _
                                                          drwCurrentChild("FilterValue1"), drwCurrentChild("FilterValue2"), _
                                                          drwCurrentChild("Discount"), drwCurrentChild("Rebate"), drwCurrentChild("MinimumCharge"), drwCurrentChild("MaximumCharge"), basMain.pobjUser.UserName)

                ' Update primary key
                drwCurrentChild("RateProfilePricingDiscountID") = intPrimaryID
            Next
            ' Need to accept changes else later rejectchanges would rollback to the db's original values even though the record is saved
            mobjDSProfile.Tables("RateProfilePricingDiscounts").AcceptChanges()

            ' Delete any discounts removed...
            For intIdx = 1 To mcolPricingDiscountsToDelete.Count
                intPrimaryID = mcolPricingDiscountsToDelete(intIdx)
                If intPrimaryID > 0 Then
                    objRateProfile.DeleteRateProfilePricingDiscount(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, _
                                                                  intPrimaryID, basMain.pobjUser.UserName)
                End If

            Next
            mcolPricingDiscountsToDelete = Nothing
            mcolPricingDiscountsToDelete = New Collection

            ' Re-acquire the Pricing record to retrieve auto-fields set by triggers...
            dstReturn = objRateProfile.GetRateProfilePricing(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, mobjDRPricing("RateProfilePricingID"))
            ' This re-read assumes the service returns the saved row. Its values replace the local
            ' ones, including fields filled in on the server side.
            mobjDRPricing.ItemArray = dstReturn.Tables("RateProfilePricing").Rows(0).ItemArray
            ' Need to accept changes else later rejectchanges would rollback to the db's original values even though the record is saved
            mobjDRPricing.AcceptChanges()

            ' Update listview with changes...

            ' Show populate in progress to avoid change triggers...
            Populating = True

            ' Need to handle list view different if a new record...
            If blnNewRecord Then
                ' First remove temp new record and then re-add...
                tflvwPricing.RemoveRow("0")
                With tflvwPricing.AddRow(mobjDRPricing)
                    .Selected = True
                    .EnsureVisible()
                End With
            Else
                ' Else update description in place in case it changed...
                tflvwPricing.UpdateRow(tflvwPricing.SelectedItems(0).Tag, mobjDRPricing)
            End If

            ' Clear populate in progress to resume change triggers...
            Populating = False

            ' Reset the pricing's modification status, etc...
            PickPricing()

        Catch excError As Exception
            ShowErrorMsg(excError, False)
        Finally
            objRateProfile = Nothing
            If dstReturn IsNot Nothing Then
                dstReturn.Dispose()
            End If
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a FAK row. If exactly one row is selected its values are copied without filters.
    ''' Otherwise wildcard and zero defaults are used.
    ''' </summary>
    Private Sub NewFAK()
        Dim intRateProfileFAKID As Integer
        Dim drwCopyFrom As DataRow

        Try
            ' Get a new FAK record initialized from the RateProfileFAK table's defaults...
            mobjDRFAK = mobjDSProfile.Tables("RateProfileFAK").NewRow

            ' If one is selected, copy from selected record to provide defaults...
            If tflvwFAK.SelectedItems.Count = 1 Then
                ' Yes, copy to the new record...
                intRateProfileFAKID = tflvwFAK.SelectedItems(0).Tag
                drwCopyFrom = mobjDSProfile.Tables("RateProfileFAK").Rows.Find(intRateProfileFAKID)
                If drwCopyFrom Is Nothing Then
                    Throw New Exception("Could not find selected FAK record in underlying data table.")
                End If
                mobjDRFAK.ItemArray = drwCopyFrom.ItemArray
                ' FAK filters are not copied with the row, so the copied filter count is reset to
                ' 0. Pricing keeps its count because its filters are copied.
                mobjDRFAK("Filters") = 0
            Else
                With mobjDRFAK
                    .Item("DirectOrIndirect") = "*"
                    .Item("MethodOfPayment") = "*"
                    .Item("IntrastateOrInterstate") = "*"
                    .Item("FreightClassFrom") = 0
                    .Item("FreightClassTo") = 0
                    .Item("NegotiatedFreightClass") = 0
                End With
            End If

            ' We can default set these ourselves...
            mobjDRFAK("RateProfileID") = mintRateProfileID
            ' As with pricing, 0 marks the single unsaved FAK row that cancel removes and
            ' PickItem("0") finds.
            mobjDRFAK("RateProfileFAKID") = 0

            ' Add to table...
            mobjDSProfile.Tables("RateProfileFAK").Rows.Add(mobjDRFAK)

            ' Add to listview and pick back...
            tflvwFAK.AddRow(mobjDRFAK)
            tflvwFAK.PickItem("0")

            ' Set modified flags...
            Modify()

        Catch excError As Exception
            ShowErrorMsg(excError, False)
        Finally
            drwCopyFrom = Nothing
            UpdateUI()
        End Try
    End Sub

End Class
