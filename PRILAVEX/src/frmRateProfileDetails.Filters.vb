Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class frmRateProfileDetails
    Inherits frmTFBase

    'reference to pricing datarow currently being edited
    'reference to fak datarow currently being edited

    'collections of ID's that need to be deleted when saving

#Region " Filter Handling "

    'Shows the dialog used to specify a filter value by the user.
    Private Sub ShowFiltersDialog(ByVal strFilterFamily As String, ByVal intID As Integer)
        Dim objDialog As frmRateProfileFilters
        Dim objRow As DataRow 'Working filter data row.
        Dim arrRows() As DataRow 'Array of existing filter rows.

        Try
            objDialog = New frmRateProfileFilters

            ' An ID of 0 means add a new row, so existing filters must never carry ID 0. With
            ' Option Compare Text the family check ignores case, and any family other than
            ' "Pricing" is handled as FAK.
            If intID = 0 Then
                ' Create New Filter Row
                If strFilterFamily = "Pricing" Then
                    'create a new datarow in the dataset
                    objRow = mobjDSProfile.Tables("RateProfilePricingFilters").NewRow()

                    'store parent id
                    objRow("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")

                    'initialize required fields
                    objRow("RateProfileFilterTypeID") = 0
                    ' New rows start with 0 in the ID and filter type columns until the dialog
                    ' fills them in.
                    objRow("RateProfilePricingFilterID") = 0

                    'add the new row to the dataset
                    mobjDSProfile.Tables("RateProfilePricingFilters").Rows.Add(objRow)
                Else
                    'create a new datarow in the dataset
                    objRow = mobjDSProfile.Tables("RateProfileFAKFilters").NewRow()

                    'store parent id
                    objRow("RateProfileFAKID") = mobjDRFAK("RateProfileFAKID")

                    'initialize required fields
                    objRow("RateProfileFilterTypeID") = 0
                    objRow("RateProfileFAKFilterID") = 0

                    'add the new row to the dataset
                    mobjDSProfile.Tables("RateProfileFAKFilters").Rows.Add(objRow)
                End If
            Else
                ' Find Existing Filter Row for ID
                If strFilterFamily = "Pricing" Then
                    ' Rows.Find looks up by the table's primary key, so that key must be the value
                    ' stored in the list item's Tag.
                    objRow = mobjDSProfile.Tables("RateProfilePricingFilters").Rows.Find(intID)
                    If objRow Is Nothing Then
                        Throw New Exception("Could not find selected filter in underlying dataset.")
                    End If
                Else
                    objRow = mobjDSProfile.Tables("RateProfileFAKFilters").Rows.Find(intID)
                    If objRow Is Nothing Then
                        Throw New Exception("Could not find selected filter in underlying dataset.")
                    End If
                End If
            End If

            'find all existing filters related to this parent record
            If strFilterFamily = "Pricing" Then
                arrRows = mobjDRPricing.GetChildRows("PricingToFilters")
            Else
                arrRows = mobjDRFAK.GetChildRows("FAKToFilters")
            End If

            'Set Form Data
            objDialog.ReturnForm = Me
            ' A new row was already added to its table with its parent ID set, so it is among
            ' arrRows when the dialog receives them.
            objDialog.SetFilterDataRow(objRow, arrRows, strFilterFamily)

            'show the dialog
            With objDialog
                .ShowDialog()
                ' Closing the dialog with its close box also gives Cancel; any other result is
                ' taken as accepted.
                If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                    'no changes
                    If intID = 0 Then objRow.RejectChanges()
                Else
                    If strFilterFamily = "Pricing" Then
                        PopulatePricingFilters()
                    ElseIf strFilterFamily = "FAK" Then
                        PopulateFAKFilters()
                    End If
                    Modify()
                End If
            End With


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' objDialog is still Nothing if the constructor threw, hence the check before Dispose.
            ' UpdateUI runs after success, cancel and error alike.
            If Not objDialog Is Nothing Then
                objDialog.Dispose()
            End If
            objDialog = Nothing
            UpdateUI()

        End Try

    End Sub

    'Shows the dialog used to specify a discount value by the user.
    Private Sub ShowDiscountsDialog(ByVal intID As Integer)
        Dim objDialog As frmRateProfilePricingDiscount
        Dim objRow As DataRow 'Working discount data row.
        Dim arrRows() As DataRow 'Array of existing discount rows.
        Dim objRowTemp As DataRow

        Try
            objDialog = New frmRateProfilePricingDiscount

            If intID = 0 Then
                'create a new datarow in the dataset
                objRow = mobjDSProfile.Tables("RateProfilePricingDiscounts").NewRow()

                'store parent id
                objRow("RateProfilePricingID") = mobjDRPricing("RateProfilePricingID")

                'initialize required fields
                objRow("RateProfilePricingDiscountID") = 0

                'add the new row to the dataset
                mobjDSProfile.Tables("RateProfilePricingDiscounts").Rows.Add(objRow)
            Else
                arrRows = mobjDRPricing.GetChildRows("PricingToDiscounts")
                For Each objRowTemp In arrRows
                    ' Edit matches the list item's Tag against RateProfilePricingDiscountScreenID,
                    ' while delete matches SubItems(5) against RateProfilePricingDiscountID, so
                    ' both list values must stay in step with those two columns.
                    If intID = objRowTemp("RateProfilePricingDiscountScreenID") Then
                        objRow = objRowTemp
                        Exit For
                    End If
                Next objRowTemp

            End If
            'Set Form Data
            objDialog.ReturnForm = Me
            objDialog.SetDiscountDataRow(objRow, Me.cboDiscountType.Text)

            'show the dialog
            With objDialog
                .ShowDialog()
                If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                    'no changes
                    If intID = 0 Then objRow.RejectChanges()
                Else
                    PopulatePricingDiscounts()
                    Modify()
                End If
            End With


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The dialog is disposed whether it succeeded, was cancelled or failed, and UpdateUI
            ' always runs last.
            If Not objDialog Is Nothing Then
                objDialog.Dispose()
            End If
            objDialog = Nothing
            objRow = Nothing
            objRowTemp = Nothing
            UpdateUI()

        End Try

    End Sub

    Private Sub lnkAddPricingFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddPricingFilter.LinkClicked
        'Add new filter to current pricing record
        ShowFiltersDialog("Pricing", 0)
    End Sub

    Private Sub lnkEditPricingFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditPricingFilter.LinkClicked

        'make sure there is a record selected to edit
        If tflvwPricingFilters.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' The Tag must hold an integer ID. A Tag that cannot be converted makes CInt throw, and
        ' this handler does not catch it.
        ShowFiltersDialog("Pricing", CInt(tflvwPricingFilters.SelectedItems(0).Tag))

    End Sub

    Private Sub lnkDeletePricingFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeletePricingFilter.LinkClicked
        Dim intID As Integer
        Dim arrRows() As DataRow
        Dim objTFRow As DataRow

        Try

            If tflvwPricingFilters.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            'get selected filter id
            intID = CType(tflvwPricingFilters.SelectedItems(0).SubItems(3).Text, Integer)

            'find and delete pricing filter
            If Not mobjDRPricing Is Nothing Then
                'find the selected subitem that's linked to the rate/charge record we are currently updating and delete it (not really delete it, just set the row delete flag in the dataset)
                arrRows = mobjDRPricing.GetChildRows("PricingToFilters")
                For Each objTFRow In arrRows
                    If objTFRow("RateProfilePricingFilterID") = intID Then
                        ' Delete on a row that was added but never saved takes it out of the table
                        ' at once; a saved row is only marked deleted until the dataset accepts
                        ' changes.
                        objTFRow.Delete()
                        'add pricing filter to list of filters that need to be deleted from database
                        mcolPricingFiltersToDelete.Add(intID)
                        Modify()
                        ' Only the first row with a matching ID is deleted.
                        Exit For
                    End If
                Next
                ' The list is rebuilt even when no row matched, so it always mirrors the dataset.
                PopulatePricingFilters()
            End If

            UpdateUI()


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    'Shows the dialog used to specify a fak filter value by the user.
    Private Sub lnkAddFAKFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddFAKFilter.LinkClicked
        'Add new filter to current fak record
        ShowFiltersDialog("FAK", 0)
    End Sub

    Private Sub lnkEditFAKFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditFAKFilter.LinkClicked

        'make sure there is a record selected to edit
        If tflvwFAKFilters.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ShowFiltersDialog("FAK", CInt(tflvwFAKFilters.SelectedItems(0).Tag))
    End Sub

    Private Sub lnkDeleteFAKFilter_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteFAKFilter.LinkClicked
        Dim intID As Integer
        Dim arrRows() As DataRow
        Dim objTFRow As DataRow

        Try

            If tflvwFAKFilters.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            'get selected filter id
            intID = CType(tflvwFAKFilters.SelectedItems(0).SubItems(3).Text, Integer)

            'find and delete fak filter
            If Not mobjDRFAK Is Nothing Then
                'find the selected subitem that's linked to the rate/charge record we are currently updating and delete it (not really delete it, just set the row delete flag in the dataset)
                arrRows = mobjDRFAK.GetChildRows("FAKToFilters")
                For Each objTFRow In arrRows
                    If objTFRow("RateProfileFAKFilterID") = intID Then
                        objTFRow.Delete()
                        'add fak filter to list of filters that need to be deleted from database
                        mcolFAKFiltersToDelete.Add(intID)
                        Modify()
                        Exit For
                    End If
                Next
                PopulateFAKFilters()
            End If

            UpdateUI()


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkDeletePricingDiscount_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeletePricingDiscount.LinkClicked
        Dim intID As Integer
        Dim arrRows() As DataRow
        Dim objTFRow As DataRow

        Try

            If tflvwPricingDiscounts.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            'get selected discount id
            intID = CType(tflvwPricingDiscounts.SelectedItems(0).SubItems(5).Text, Integer)


            'find and delete pricing discount
            If Not mobjDRPricing Is Nothing Then
                'find the selected subitem that's linked to the rate/charge record we are currently updating and delete it (not really delete it, just set the row delete flag in the dataset)
                arrRows = mobjDRPricing.GetChildRows("PricingToDiscounts")
                For Each objTFRow In arrRows
                    If objTFRow("RateProfilePricingDiscountID") = intID Then
                        objTFRow.Delete()
                        'add pricing discount to list of discounts that need to be deleted from database
                        mcolPricingDiscountsToDelete.Add(intID)
                        Modify()
                        Exit For
                    End If
                Next
                PopulatePricingDiscounts()
            End If

            UpdateUI()


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub lnkAddPricingDiscount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddPricingDiscount.LinkClicked
        'Add new discount to current pricing record
        ShowDiscountsDialog(0)
    End Sub

    Private Sub lnkEditPricingDiscount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditPricingDiscount.LinkClicked
        'make sure there is a record selected to edit
        If tflvwPricingDiscounts.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        ' The Tag must hold a value comparable to the discount screen ID column; CInt throws if it
        ' cannot be converted.
        ShowDiscountsDialog(CInt(tflvwPricingDiscounts.SelectedItems(0).Tag))
    End Sub

#End Region

#Region " Key Handling In Listviews "

    Private Sub tflvwFAK_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFAK.KeyUp

        ' The Delete key acts only when exactly one item is selected, so a multi-selection is
        ' never passed to DeleteRecord.
        If e.KeyCode = Keys.Delete AndAlso tflvwFAK.SelectedItems.Count = 1 Then
            DeleteRecord()
        End If
    End Sub

    Private Sub tflvwPricing_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPricing.KeyUp

        If e.KeyCode = Keys.Delete AndAlso tflvwPricing.SelectedItems.Count = 1 Then
            DeleteRecord()
        End If
    End Sub

    Private Sub tflvwFuelSurcharge_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFuelSurcharge.KeyUp

        If e.KeyCode = Keys.Delete AndAlso tflvwFuelSurcharge.SelectedItems.Count = 1 Then
            DeleteRecord()
        End If
    End Sub

    Private Sub tflvwAccessorial_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwAccessorial.KeyUp

        If e.KeyCode = Keys.Delete AndAlso tflvwAccessorial.SelectedItems.Count = 1 Then
            DeleteRecord()
        End If
    End Sub


    Private Sub tflvwFAKFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwFAKFilters.KeyUp

        ' Routing through the link handler makes the Delete key obey the same Enabled state as the
        ' delete link. Links(0) is the label's default link.
        If e.KeyCode = Keys.Delete AndAlso lnkDeleteFAKFilter.Enabled Then
            lnkDeleteFAKFilter_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeleteFAKFilter.Links(0)))
        End If

    End Sub

    Private Sub tflvwPricingFilters_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPricingFilters.KeyUp

        If e.KeyCode = Keys.Delete AndAlso lnkDeletePricingFilter.Enabled Then
            lnkDeletePricingFilter_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeletePricingFilter.Links(0)))
        End If

    End Sub

    Private Sub tflvwPricingFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPricingFilters.ItemActivate

        ' Activating an item, by double-click or Enter, opens the same edit path as the link, and
        ' only while that link is enabled.
        If lnkEditPricingFilter.Enabled Then
            lnkEditPricingFilter_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkEditPricingFilter.Links(0)))
        End If

    End Sub

    Private Sub tflvwFAKFilters_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwFAKFilters.ItemActivate

        If lnkEditFAKFilter.Enabled Then
            lnkEditFAKFilter_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkEditFAKFilter.Links(0)))
        End If
    End Sub

    Private Sub tflvwPricingDiscounts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tflvwPricingDiscounts.KeyUp

        If e.KeyCode = Keys.Delete AndAlso lnkDeletePricingDiscount.Enabled Then
            lnkDeletePricingDiscount_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkDeletePricingDiscount.Links(0)))
        End If

    End Sub

    Private Sub tflvwPricingDiscounts_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPricingDiscounts.ItemActivate

        If lnkEditPricingDiscount.Enabled Then
            lnkEditPricingDiscount_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkEditPricingDiscount.Links(0)))
        End If
    End Sub


#End Region

#Region " Other form object event handling "

    Private Sub cboCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCharge.SelectedIndexChanged
        ' While the form is being populated, the label is left as it is.
        If Not Populating Then
            If cboCharge.SelectedItem Is Nothing Then
                Me.lblChargeType.Text = ""
            Else
                ' Relies on mstrChargeTypes lining up with the combo items; a shorter array throws
                ' IndexOutOfRangeException.
                Me.lblChargeType.Text = mstrChargeTypes(cboCharge.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub txtRateBaseDescription_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRateBaseDescription.KeyUp
        Try
            If e.KeyCode = Keys.Delete Then
                'delete rate base association
                mintRateBaseID = 0

                ' Clear Rate Check Value
                txtRateBaseDescription.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Private Sub txtContactAgentAccountDescription_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtContactAgentAccountDescription.KeyUp
        Try
            If e.KeyCode = Keys.Delete Then
                'delete contact agent account association
                mintContactAgentAccountID = 0

                ' Clear value
                txtContactAgentAccountDescription.Text = ""
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)

        End Try
    End Sub

    Private Sub RateBaseWeb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optRateBase.CheckedChanged
        If Not Populating Then
            ' Only the description text is cleared when the option is unchecked; mintRateBaseID
            ' keeps its value.
            If Not optRateBase.Checked Then
                txtRateBaseDescription.Text = ""

            End If
        End If
    End Sub

    Private Sub lnkGetContactAgentAccount_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetContactAgentAccount.LinkClicked

        Dim objDialog As frmContactAgentAccountSearch

        Try
            objDialog = New frmContactAgentAccountSearch
            objDialog.ReturnForm = Me
            ' No result is read back here after ShowDialog; any selection has to reach this form
            ' through ReturnForm.
            objDialog.ShowDialog()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDialog Is Nothing Then
                objDialog.Dispose()
            End If
            UpdateUI()

        End Try
    End Sub

    Private Sub lnkGetRateBase_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetRateBase.LinkClicked

        Dim objDialog As frmRateBaseSearch

        Try
            objDialog = New frmRateBaseSearch
            objDialog.ReturnForm = Me
            ' As with the contact search, the chosen rate base is not read here and can only come
            ' back through ReturnForm.
            objDialog.ShowDialog()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDialog Is Nothing Then
                objDialog.Dispose()
            End If
            UpdateUI()

        End Try

    End Sub
#End Region

End Class
