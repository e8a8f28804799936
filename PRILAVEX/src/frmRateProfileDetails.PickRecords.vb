' Keeps a rate profile's four detail tabs (pricing, FAK, fuel surcharge, accessorials) in step
' with the rows of the profile DataSet mobjDSProfile. A selection change in a tab's list view
' fires its handler. Unless Populating is set, the handler calls the matching Pick routine. That
' routine finds the row whose key is in the list item's Tag and copies its columns into the edit
' controls while Populating is raised. It then clears the tab's modified flag and calls UpdateUI.
' UpdateUI reads the per-tab modified flags and the current rows (mobjDR...) to set the File
' commands, tab captions and control states. Option Compare Text makes every "=" string test here
' case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmRateProfileDetails
    Inherits frmTFBase

#Region "Form Declarations"

    ''' <summary>
    ''' Recomputes the main window's File commands and this form's control states from the per-tab
    ''' modified flags. Every Pick routine calls it from its Finally block, so it runs after each
    ''' row change. Only the selected tab's flag feeds Modified, so unsaved edits on another tab do
    ''' not enable Save. If no tab constant matches, Modified keeps its earlier value.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            Dim blnNewRecord As Boolean
            If tabMain.SelectedIndex = TAB_PRICING Then
                Modified = mbPricingModified
            ElseIf tabMain.SelectedIndex = TAB_FAK Then
                Modified = mbFAKModified
            ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then
                Modified = mbFuelSurchargeModified
            ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then
                Modified = mbAccessorialModified
            End If

            With basMain.pfrmMDIMain
                ' New is offered only while the active tab has no pending edits. Save also
                ' requires the form not to be read-only. Undo simply follows the modified state.
                .SetApplicationFunction("File.New", Not Modified)
                .SetApplicationFunction("File.Open", False)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)

                If tabMain.SelectedIndex = TAB_PRICING Then   'Pricing Tab
                    If mbPricingModified Then
                        ' blnNewRecord is True only while the edited row is still unsaved (ID
                        ' 0). Delete is then disabled, and AddNew below takes the same value.
                        blnNewRecord = (mobjDRPricing("RateProfilePricingID") = 0)
                    Else
                        blnNewRecord = False
                    End If
                    ' Delete needs exactly one selected row that is not a pending new row. On the
                    ' pricing tab it also depends on IsReadOnly.
                    .SetApplicationFunction("File.Delete", tflvwPricing.SelectedItems.Count = 1 And Not blnNewRecord And Not MyBase.IsReadOnly)
                ElseIf tabMain.SelectedIndex = TAB_FAK Then   'FAK Tab
                    If mbFAKModified Then
                        blnNewRecord = (mobjDRFAK("RateProfileFAKID") = 0)
                    Else
                        blnNewRecord = False
                    End If
                    .SetApplicationFunction("File.Delete", tflvwFAK.SelectedItems.Count = 1 And Not blnNewRecord)
                ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then   'FuelSurcharge Tab
                    If mbFuelSurchargeModified Then
                        blnNewRecord = (mobjDRFuelSurcharge("RateProfileFuelSurchargeDetailID") = 0)
                    Else
                        blnNewRecord = False
                    End If
                    .SetApplicationFunction("File.Delete", tflvwFuelSurcharge.SelectedItems.Count = 1 And Not blnNewRecord)
                ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then   'Accesorials Tab
                    If mbAccessorialModified Then
                        blnNewRecord = (mobjDRAccessorial("RateProfileAccessorialID") = 0)
                    Else
                        blnNewRecord = False
                    End If
                    .SetApplicationFunction("File.Delete", tflvwAccessorial.SelectedItems.Count = 1 And Not blnNewRecord)
                End If
            End With
            ' AddNew takes the value from whichever tab is active. For example, a modified pricing
            ' row whose RateProfilePricingID is 0 gives AddNew True and Delete off. With no
            ' pending edits, AddNew is False.
            AddNew = blnNewRecord

            ' An asterisk marks every tab with unsaved changes, whichever tab is currently shown.
            tabMain.TabPages(TAB_PRICING).Text = VB.IIf(mbPricingModified, "Pricing*", "Pricing")
            tabMain.TabPages(TAB_FAK).Text = VB.IIf(mbFAKModified, "FAK*", "FAK")
            tabMain.TabPages(TAB_FUELSURCHARGE).Text = VB.IIf(mbFuelSurchargeModified, "Fuel Surcharge*", "Fuel Surcharge")
            tabMain.TabPages(TAB_ACCESSORIAL).Text = VB.IIf(mbAccessorialModified, "Accessorials*", "Accessorials")

            ' A list is locked while its tab has pending edits. Picking another row would rerun
            ' its Pick routine, which reloads the controls and resets that tab's modified flag.
            tflvwPricing.Enabled = Not mbPricingModified
            tflvwFAK.Enabled = Not mbFAKModified
            tflvwFuelSurcharge.Enabled = Not mbFuelSurchargeModified
            tflvwAccessorial.Enabled = Not mbAccessorialModified

            ' Each edit frame is usable only when exactly one row is selected in its list. With
            ' none or several selected, the Pick routines have cleared the frame.
            fraPricing.Enabled = tflvwPricing.SelectedItems.Count = 1
            fraFAK.Enabled = tflvwFAK.SelectedItems.Count = 1
            fraFuelSurcharge.Enabled = tflvwFuelSurcharge.SelectedItems.Count = 1
            fraAccessorial.Enabled = tflvwAccessorial.SelectedItems.Count = 1

            ' The filter edit and delete links need the filter list enabled and exactly one filter
            ' selected.
            lnkEditPricingFilter.Enabled = tflvwPricingFilters.Enabled And tflvwPricingFilters.SelectedItems.Count = 1
            lnkDeletePricingFilter.Enabled = tflvwPricingFilters.Enabled And tflvwPricingFilters.SelectedItems.Count = 1

            lnkEditFAKFilter.Enabled = tflvwFAKFilters.Enabled And tflvwFAKFilters.SelectedItems.Count = 1
            lnkDeleteFAKFilter.Enabled = tflvwFAKFilters.Enabled And tflvwFAKFilters.SelectedItems.Count = 1

            ' "Simple" shows the single-value discount panel, and any other type shows the
            ' discount list instead. The test is case-insensitive under Option Compare Text.
            panSimpleDiscount.Visible = (cboDiscountType.Text = "Simple")
            tflvwPricingDiscounts.Visible = (cboDiscountType.Text <> "Simple")
            panPricingDiscounts.Visible = (cboDiscountType.Text <> "Simple")

            lnkGetRateBase.Enabled = optRateBase.Checked

            ' The range fields appear when the apply-when text contains "Range". String.IndexOf is
            ' case-sensitive, so "range" in lowercase would not show them.
            lblApplyWhenRangeFrom.Visible = cboApplyWhen.Text.IndexOf("Range") >= 0
            tfdecApplyWhenRangeFrom.Visible = cboApplyWhen.Text.IndexOf("Range") >= 0
            lblApplyWhenRangeTo.Visible = cboApplyWhen.Text.IndexOf("Range") >= 0
            tfdecApplyWhenRangeTo.Visible = cboApplyWhen.Text.IndexOf("Range") >= 0
            MyBase.UpdateUI()
        Catch ex As Exception
            ' Errors are reported without being rethrown, so a failed refresh leaves the controls
            ' partly updated.
            Call basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected pricing row into the pricing frame and its filter and discount lists.
    ''' With anything other than one selected item, it clears the frame instead.
    ''' </summary>
    Private Sub PickPricing()
        Try
            Dim intProfilePricingID As Integer
            Dim intIndex As Integer

            If tflvwPricing.SelectedItems.Count = 1 Then
                ' The item's Tag holds the row's primary key. Option Strict Off lets it convert
                ' implicitly to Integer for Rows.Find.
                intProfilePricingID = tflvwPricing.SelectedItems.Item(0).Tag

                mobjDRPricing = mobjDSProfile.Tables("RateProfilePricing").Rows.Find(intProfilePricingID)
                If mobjDRPricing Is Nothing Then
                    ' A key missing from the table jumps to the Catch. Finally still lowers
                    ' Populating, clears the flag and refreshes the UI.
                    Throw New Exception("Pricing record not found in underlying table.")
                End If

                ' While Populating is True, the list handlers in this file skip their Pick calls,
                ' so setting controls below cannot re-enter this routine.
                Populating = True

                With cboDirectOrIndirect_Pricing
                    intIndex = .FindStringExact(Nz(mobjDRPricing("DirectOrIndirect")))
                    ' FindStringExact returns -1 for a value not in the list, so an unknown or
                    ' missing stored value falls back to the first item.
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                With cboMethodOfPayment_Pricing
                    intIndex = .FindStringExact(Nz(mobjDRPricing("MethodOfPayment")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                With cboIntrastateOrInterstate_Pricing
                    intIndex = .FindStringExact(Nz(mobjDRPricing("IntrastateOrInterstate")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                With cboDiscountType
                    intIndex = .FindStringExact(Nz(mobjDRPricing("DiscountType")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                ' The rate base and contact agent IDs are held both in fields and in properties. A
                ' zero rate base ID means no rate base is linked.
                mintRateBaseID = Nz(mobjDRPricing("RateBaseID"), 0)
                mintContactAgentAccountID = Nz(mobjDRPricing("ContactAgentAccountID"), 0)

                ContactAgentAccountID = mintContactAgentAccountID
                RateBaseID = mintRateBaseID

                ' A positive RateBaseID, say 12, checks the rate base option, which UpdateUI then
                ' uses to enable lnkGetRateBase. Zero selects the web option.
                If mintRateBaseID > 0 Then
                    optRateBase.Checked = True
                Else
                    optWeb.Checked = True
                End If
                tfdecMinimumCharge.Value = Nz(mobjDRPricing("MinimumCharge"), 0)
                tfdecMaximumCharge.Value = Nz(mobjDRPricing("MaximumCharge"), 0)
                tfdecMinimumWeight.Value = Nz(mobjDRPricing("MinimumWeight"), 0)
                tfdecMaximumWeight.Value = Nz(mobjDRPricing("MaximumWeight"), 0)
                tfdecMinimumLength.Value = Nz(mobjDRPricing("MinimumLength"), 0)
                tfdecMaximumLength.Value = Nz(mobjDRPricing("MaximumLength"), 0)
                tfdecMinimumDensity.Value = Nz(mobjDRPricing("MinimumDensity"), 0)
                tfdecMaximumDensity.Value = Nz(mobjDRPricing("MaximumDensity"), 0)
                tfdecMinimumFreightClass.Value = Nz(mobjDRPricing("MinimumFreightClass"), 0)
                tfdecMaximumFreightClass.Value = Nz(mobjDRPricing("MaximumFreightClass"), 0)
                tfdecMinimumCube.Value = Nz(mobjDRPricing("MinimumCube"), 0)
                tfdecMaximumCube.Value = Nz(mobjDRPricing("MaximumCube"), 0)
                tfdecMinimumUnitWeight.Value = Nz(mobjDRPricing("MinimumUnitWeight"), 0)
                tfdecMaximumUnitWeight.Value = Nz(mobjDRPricing("MaximumUnitWeight"), 0)
                tfdecMinimumPallets.Value = Nz(mobjDRPricing("MinimumPallets"), 0)
                tfdecMaximumPallets.Value = Nz(mobjDRPricing("MaximumPallets"), 0)

                ' Discount and rebate are stored as fractions and shown as percentages. For
                ' example, a stored 0.15 displays as 15.
                tfdecDiscount.Value = Nz(mobjDRPricing("Discount"), 0) * 100
                tfdecRebate.Value = Nz(mobjDRPricing("Rebate"), 0) * 100

                ' Both child lists are rebuilt from the newly current row, so they must follow the
                ' assignment of mobjDRPricing above.
                PopulatePricingFilters()
                PopulatePricingDiscounts()
            Else
                ' With no single selection, the frame is emptied, the current row and rate base
                ' are dropped, and the filter list is reset to bare headers.
                MyBase.ClearFields(fraPricing)
                mobjDRPricing = Nothing
                mintRateBaseID = 0
                tflvwPricingFilters.TFClear()
                SetupColumnHeaders("tflvwPricingFilters")
            End If

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Clearing the modified flag is correct here because the controls now mirror the
            ' stored row, or are empty.
            Populating = False
            mbPricingModified = False
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the pricing filter list from the current pricing row's children through the
    ''' "PricingToFilters" relation. Headers are set first, so the list keeps its columns even when
    ''' no pricing row is current.
    ''' </summary>
    Private Sub PopulatePricingFilters()
        Dim drData() As DataRow = Nothing

        Try
            With tflvwPricingFilters
                SetupColumnHeaders("tflvwPricingFilters")
                If Not mobjDRPricing Is Nothing Then
                    drData = mobjDRPricing.GetChildRows("PricingToFilters")
                    .SetDataTable(drData, "RateProfilePricingFilterScreenID")
                End If
            End With

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            drData = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Fills the discount list from the current pricing row's children through the
    ''' "PricingToDiscounts" relation, with headers set before any rows.
    ''' </summary>
    Private Sub PopulatePricingDiscounts()
        Dim drData() As DataRow = Nothing

        Try
            With tflvwPricingDiscounts
                SetupColumnHeaders("tflvwPricingDiscounts")
                If Not mobjDRPricing Is Nothing Then
                    drData = mobjDRPricing.GetChildRows("PricingToDiscounts")
                    .SetDataTable(drData, "RateProfilePricingDiscountScreenID")
                End If
            End With

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            drData = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Fills the FAK filter list from the current FAK row's children through the "FAKToFilters"
    ''' relation. Headers are always set, even with no current row.
    ''' </summary>
    Private Sub PopulateFAKFilters()
        Dim drData() As DataRow = Nothing

        Try
            With tflvwFAKFilters
                SetupColumnHeaders("tflvwFAKFilters")
                If Not mobjDRFAK Is Nothing Then
                    drData = mobjDRFAK.GetChildRows("FAKToFilters")
                    .SetDataTable(drData, "RateProfileFAKFilterScreenID")
                End If
            End With
        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            drData = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same pattern as PickPricing for the FAK tab: it finds the row by the Tag key,
    ''' fills the combos with a fallback to item 0, loads the class values and then the filter list.
    ''' </summary>
    Private Sub PickFAK()
        Try
            Dim intProfileFAKID As Integer
            Dim intIndex As Integer

            If tflvwFAK.SelectedItems.Count = 1 Then
                intProfileFAKID = tflvwFAK.SelectedItems.Item(0).Tag

                mobjDRFAK = mobjDSProfile.Tables("RateProfileFAK").Rows.Find(intProfileFAKID)
                If mobjDRFAK Is Nothing Then
                    Throw New Exception("FAK record not found in underlying table.")
                End If

                Populating = True

                With cboDirectOrIndirect_FAK
                    intIndex = .FindStringExact(Nz(mobjDRFAK("DirectOrIndirect")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                With cboMethodOfPayment_FAK
                    intIndex = .FindStringExact(Nz(mobjDRFAK("MethodOfPayment")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                With cboIntrastateOrInterstate_FAK
                    intIndex = .FindStringExact(Nz(mobjDRFAK("IntrastateOrInterstate")))
                    .SelectedIndex = IIf(intIndex >= 0, intIndex, 0)
                End With

                ' The freight class range and the negotiated class are shown as stored, with 0
                ' when the column is empty.
                tfdecFreightClassFrom.Value = Nz(mobjDRFAK("FreightClassFrom"), 0)
                tfdecFreightClassTo.Value = Nz(mobjDRFAK("FreightClassTo"), 0)
                tfdecNegotiatedFreightClass.Value = Nz(mobjDRFAK("NegotiatedFreightClass"), 0)
                PopulateFAKFilters()

            Else
                MyBase.ClearFields(fraFAK)
                mobjDRFAK = Nothing
                SetupColumnHeaders("tflvwFAKFilters")
            End If

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Populating = False
            mbFAKModified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected fuel surcharge row into its frame, or clears the frame when there is not
    ''' exactly one selection.
    ''' </summary>
    Private Sub PickFuelSurcharge()
        Try
            Dim intIndex As Integer

            If tflvwFuelSurcharge.SelectedItems.Count = 1 Then
                Dim intProfileFuelSurchargeID As Integer
                intProfileFuelSurchargeID = tflvwFuelSurcharge.SelectedItems.Item(0).Tag

                mobjDRFuelSurcharge = mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").Rows.Find(intProfileFuelSurchargeID)
                If mobjDRFuelSurcharge Is Nothing Then
                    Throw New Exception("Fuel surcharge record not found in underlying table.")
                End If

                Populating = True

                tfdecFuelSurchargeAverageAmountFrom.Value = Nz(mobjDRFuelSurcharge("FuelSurchargeAverageAmountFrom"), 0)
                tfdecFuelSurchargeAverageAmountTo.Value = Nz(mobjDRFuelSurcharge("FuelSurchargeAverageAmountTo"), 0)
                ' A pricing method whose text contains "%" stores its factor as a fraction, which
                ' is shown scaled by 100. For example, a stored 0.05 displays as 5. Other methods
                ' show the factor unchanged.
                If Nz(mobjDRFuelSurcharge("FuelSurchargePricingMethod")).ToString().IndexOf("%") >= 0 Then
                    tfdecFuelSurchargePricingMethodFactor.Value = Nz(mobjDRFuelSurcharge("FuelSurchargePricingMethodFactor"), 0) * 100.0
                Else
                    tfdecFuelSurchargePricingMethodFactor.Value = Nz(mobjDRFuelSurcharge("FuelSurchargePricingMethodFactor"), 0)
                End If

                With cboFuelSurchargePricingMethod
                    ' The combo starts on the first item, then moves to the item whose text equals
                    ' the stored method. The match ignores case under Option Compare Text. With no
                    ' match, it stays on item 0.
                    .SelectedIndex = 0
                    For intIndex = 0 To .Items.Count - 1
                        If .Items.Item(intIndex).ToString = Nz(mobjDRFuelSurcharge("FuelSurchargePricingMethod")) Then
                            .SelectedIndex = intIndex
                            Exit For
                        End If
                    Next
                End With
            Else
                MyBase.ClearFields(fraFuelSurcharge)
                mobjDRFuelSurcharge = Nothing
            End If

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Populating = False
            mbFuelSurchargeModified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected accessorial row. The charge and rate type combos hold ComboItem pairs and
    ''' are matched by ID, while apply-when is matched by its text.
    ''' </summary>
    Private Sub PickAccessorial()
        Try
            If tflvwAccessorial.SelectedItems.Count = 1 Then
                Dim intProfileAccessorialID As Integer
                Dim blnFound As Boolean
                Dim objPair As basStringUtils.ComboItem

                intProfileAccessorialID = tflvwAccessorial.SelectedItems.Item(0).Tag
                mobjDRAccessorial = mobjDSProfile.Tables("RateProfileAccessorials").Rows.Find(intProfileAccessorialID)
                If mobjDRAccessorial Is Nothing Then
                    Throw New Exception("Accessorial record not found in underlying table.")
                End If

                Populating = True

                'Populate Charge
                blnFound = False
                For Each objPair In cboCharge.Items
                    ' The ID is compared late-bound with the row value, since Option Strict is
                    ' Off.
                    If objPair.ID = mobjDRAccessorial("ChargeID") Then
                        cboCharge.SelectedItem = objPair
                        blnFound = True
                        Exit For
                    End If
                Next
                ' An unmatched charge falls back to the first item, but only when the combo has
                ' items.
                If Not blnFound AndAlso cboCharge.Items.Count > 0 Then
                    cboCharge.SelectedIndex = 0
                End If
                ' The charge type label comes from the row itself, not from the charge item just
                ' selected.
                lblChargeType.Text = Nz(mobjDRAccessorial("ChargeType"))

                'Populate Rate Type
                blnFound = False
                For Each objPair In cboRateType.Items
                    If objPair.ID = mobjDRAccessorial("RateTypeID") Then
                        cboRateType.SelectedItem = objPair
                        blnFound = True
                        Exit For
                    End If
                Next
                If Not blnFound AndAlso cboRateType.Items.Count > 0 Then
                    cboRateType.SelectedIndex = 0
                End If


                'Populate Apply When
                Dim indexApplyWhen As Integer
                Dim foundApplyWhen As Boolean

                foundApplyWhen = False
                For indexApplyWhen = 0 To cboApplyWhen.Items.Count - 1
                    ' The apply-when match compares item text with the row value's string form,
                    ' ignoring case under Option Compare Text.
                    If cboApplyWhen.Items.Item(indexApplyWhen).ToString = mobjDRAccessorial("ApplyWhen").ToString() Then
                        cboApplyWhen.SelectedIndex = indexApplyWhen
                        foundApplyWhen = True
                        Exit For
                    End If
                Next indexApplyWhen

                ' Unlike the charge and rate type combos, this fallback does not check whether the
                ' combo has any items.
                If Not foundApplyWhen Then
                    cboApplyWhen.SelectedIndex = 0
                End If

                tfdecRate.Value = Nz(mobjDRAccessorial("Rate"), 0)
                tfdecAccessorialMinimumCharge.Value = Nz(mobjDRAccessorial("MinimumCharge"), 0)
                tfdecAccessorialMaximumCharge.Value = Nz(mobjDRAccessorial("MaximumCharge"), 0)
                ' The range values load even when hidden. UpdateUI later shows the range fields
                ' according to the apply-when text.
                tfdecApplyWhenRangeFrom.Value = Nz(mobjDRAccessorial("ApplyWhenRangeFrom"), 0)
                tfdecApplyWhenRangeTo.Value = Nz(mobjDRAccessorial("ApplyWhenRangeTo"), 0)

            Else
                ' The charge type label is emptied explicitly alongside the frame clear, and the
                ' current row is dropped.
                MyBase.ClearFields(fraAccessorial)
                lblChargeType.Text = ""
                mobjDRAccessorial = Nothing
            End If

        Catch ex As Exception
            Call basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Populating = False
            mbAccessorialModified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the profile DataSet, which the Pick routines read from, when the form closes, then
    ''' continues with the base close handling.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        If Not mobjDSProfile Is Nothing Then mobjDSProfile.Dispose()
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Each list handler ignores selection changes raised while Populating is set and otherwise
    ''' reloads its tab from the newly selected row.
    ''' </summary>
    Private Sub tflvwFAK_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFAK.SelectedIndexChanged
        If Not Populating Then
            PickFAK()
        End If
    End Sub

    Private Sub tflvwPricing_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPricing.SelectedIndexChanged
        If Not Populating Then
            PickPricing()
        End If
    End Sub

    Private Sub tflvwFuelSurcharge_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFuelSurcharge.SelectedIndexChanged
        If Not Populating Then
            PickFuelSurcharge()
        End If
    End Sub

    Private Sub tflvwAccessorial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwAccessorial.SelectedIndexChanged
        If Not Populating Then
            PickAccessorial()
        End If
    End Sub

#End Region

End Class
