' Handles screen-level behaviour for the quote form: checking contact codes when a contact box
' loses focus, laying out controls when the form resizes, recalculating item figures and totals
' when an item row changes, and enabling or disabling commands and links. The Populating flag ties
' these together: it makes the item-row handler and UpdateUI return early, so values written into
' a row during recalculation do not trigger another pass. Item-row changes always end by calling
' UpdateUI, so command states follow each edit. Option Compare Text makes string comparisons here
' case-insensitive, so "yes", "us" or a differently cased control name still match.
Option Compare Text

Imports System.Data.SqlClient
Imports BridaLin
Imports PRILAVEX.Utilities
Imports BridaLin.ClientObjects
Imports GrapeCity.ActiveReports
Imports System.IO

Partial Public Class frmQuote
    Inherits frmTFBase

    ''' <summary>
    ''' Shared by the four contact-code boxes, and acts only when that box's modified flag is set. A
    ''' blank box sets ContactID to 0 without any lookup. Otherwise the trimmed code is looked up,
    ''' and the first match's ContactID is stored. A failed lookup, or a code with no match, shows
    ''' the error, puts back the value stored in the quote row and returns focus to the box.
    ''' </summary>
    Private Sub txtContactCode_Leave _
        (ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtOrderContactCode.Leave, txtBillToContactCode.Leave, txtShipperContactCode.Leave, txtConsigneeContactCode.Leave
        Dim txt As ctlTFTextBox
        Dim objContacts As IContacts
        Dim dtContact As DataTable
        ' Holds the code currently saved in the quote row, so a rejected entry can be rolled back
        ' to it.
        Dim strCurrentValue As String

        Try
            txt = sender

            ' The box is identified by its control name, and each case records the contact type
            ' and the saved code for that box.
            Select Case sender.name
                Case "txtOrderContactCode"
                    ' Exit Sub inside the Try still runs the Finally block, where dtContact is
                    ' still Nothing and nothing is disposed.
                    If Not mbOrderContactCodeModified Then Exit Sub
                    mstrContactType = "Order"
                    strCurrentValue = Nz(mobjQuote.QuoteDataRow("OrderContactCode"))
                Case "txtBillToContactCode"
                    If Not mbBillToContactCodeModified Then Exit Sub
                    mstrContactType = "BillTo"
                    strCurrentValue = Nz(mobjQuote.QuoteDataRow("BillToContactCode"))
                Case "txtShipperContactCode"
                    If Not mbShipperContactCodeModified Then Exit Sub
                    mstrContactType = "Shipper"
                    strCurrentValue = Nz(mobjQuote.QuoteDataRow("ShipperContactCode"))
                Case "txtConsigneeContactCode"
                    If Not mbConsigneeContactCodeModified Then Exit Sub
                    mstrContactType = "Consignee"
                    strCurrentValue = Nz(mobjQuote.QuoteDataRow("ConsigneeContactCode"))
            End Select

            ' Text that is only spaces counts as empty and clears the contact.
            If Trim(CType(sender, TextBox).Text) = "" Then
                ContactID = 0
                Exit Sub
            End If

            ' The contacts service is resolved from its assembly-qualified type name through the
            ' remoting helper.
            objContacts = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin"))
            ' The search is scoped to the user's company and search-context subscriber and reads
            ' the first table of the returned set.
            dtContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(CType(sender, TextBox).Text)).Tables(0)

            If dtContact.Rows.Count = 0 Then
                ' Thrown so that an unknown code takes the same restore-and-refocus path as a
                ' failed lookup.
                Throw New Exception("Invalid contact code.")
            End If

            ' If several rows match, only the first is used.
            ContactID = dtContact.Rows(0)("ContactID")

        Catch ex As Exception
            ShowErrorMsg(ex, False)

            ' Focus goes back to the box after its text is restored, so the user is returned to
            ' the field that held the rejected code.
            If txt IsNot Nothing Then
                txt.Text = strCurrentValue
                txt.Focus()
            End If
        Finally
            If dtContact IsNot Nothing Then dtContact.Dispose()
            txt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Width changes are applied only when ResizeFormWidth is at least the minimum width, and
    ''' height changes only when ResizeFormHeight is at least the minimum height. Any exception
    ''' during layout is swallowed, so a failed resize leaves controls where they were.
    ''' </summary>
    Protected Overloads Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= Me.MinimumSize.Width Then
                tabMain.Width = Me.ClientSize.Width - (tabMain.Left * 2)
                ' Splits the tab into two equal columns with a 10-pixel allowance. For example, a
                ' tab 1000 wide with fraGeneral.Left = 8 gives (1000 - 8 - 10) / 2 = 491, and
                ' fraBillTo then starts at 8 + 491 + 2 = 501.
                fraGeneral.Width = (((tabMain.Width - fraGeneral.Left - 10) / 2))
                fraBillTo.Width = fraGeneral.Width
                fraBillTo.Left = fraGeneral.Left + fraGeneral.Width + 2
                fraShipper.Width = fraGeneral.Width
                fraConsignee.Width = fraGeneral.Width
                fraConsignee.Left = fraBillTo.Left

                ' Full-width frames on the details page keep a 12-pixel right margin, and the
                ' frames below copy this width.
                fraPickupDropoff.Width = tabMain.Width - fraPickupDropoff.Left - 12
                fraAccessorials.Width = fraPickupDropoff.Width

                fraItems.Width = fraPickupDropoff.Width
                fraSpecialInstructions.Width = fraPickupDropoff.Width
                txtSpecialInstructions.Width = fraSpecialInstructions.Width - (txtSpecialInstructions.Left * 2)

                dgvItems.Width = fraItems.Width - (dgvItems.Left * 2)
                ' The total labels are chained left to right, with 4 pixels between each caption
                ' and its value and 8 pixels before the next caption. Each position depends on the
                ' one before it, so the order of these lines matters.
                lblTotalPalletsData.Left = lblTotalPallets.Left + lblTotalPallets.Width + 4
                lblTotalPieces.Left = lblTotalPalletsData.Left + lblTotalPalletsData.Width + 8
                lblTotalPiecesData.Left = lblTotalPieces.Left + lblTotalPieces.Width + 4
                lblTotalActualWeight.Left = lblTotalPiecesData.Left + lblTotalPiecesData.Width + 8
                lblTotalActualWeightData.Left = lblTotalActualWeight.Left + lblTotalActualWeight.Width + 4
                lblTotalDimWeight.Left = lblTotalActualWeightData.Left + lblTotalActualWeightData.Width + 8
                lblTotalDimWeightData.Left = lblTotalDimWeight.Left + lblTotalDimWeight.Width + 4
                lblTotalCube.Left = lblTotalDimWeightData.Left + lblTotalDimWeightData.Width + 8
                lblTotalCubeData.Left = lblTotalCube.Left + lblTotalCube.Width + 4

                ' The three rating frames share the customer-quote frame's left edge and, just
                ' below, its width.
                fraQuoteInfoCarrierQuote.Left = fraQuoteInfoCustomerQuote.Left
                fraQuoteInfoRateNotes.Left = fraQuoteInfoCustomerQuote.Left

                fraQuoteInfoCustomerQuote.Width = pagRating.Width - (fraQuoteInfoCustomerQuote.Left * 2)
                fraQuoteInfoCarrierQuote.Width = fraQuoteInfoCustomerQuote.Width
                fraQuoteInfoRateNotes.Width = fraQuoteInfoCustomerQuote.Width

                panChargeAgent.Width = fraQuoteInfoCustomerQuote.Width - (panChargeAgent.Left * 2)
                panCostAgent.Width = fraQuoteInfoCarrierQuote.Width - (panCostAgent.Left * 2)
                grdCharges.Width = fraQuoteInfoCustomerQuote.Width - (grdCharges.Left * 2)

                txtRateComments.Width = fraQuoteInfoRateNotes.Width - (txtRateComments.Left * 2)
                ' Follow-up notes end at the same right edge as the rate comments, and the
                ' expiration date picker is right-aligned to that edge with its label 10 pixels to
                ' its left.
                txtFollowUpNotes.Width = (txtRateComments.Left + txtRateComments.Width) - txtFollowUpNotes.Left
                datRateExpirationDate.Left = (txtRateComments.Left + txtRateComments.Width) - datRateExpirationDate.Width
                lblRateExpirationDate.Left = datRateExpirationDate.Left - 10 - lblRateExpirationDate.Width

                ' The action links are right-aligned 5 pixels inside the tab's right edge and
                ' chained leftwards 8 pixels apart. The two load links take the rightmost places
                ' only when routing can be bypassed, and the images link always sits left of the
                ' route link.
                If CanBypassRouting Then
                    lnkAddToExistingLoad.Left = tabMain.Left + tabMain.Width - lnkAddToExistingLoad.Width - 5
                    lnkCreateNewLoad.Left = lnkAddToExistingLoad.Left - 8 - lnkCreateNewLoad.Width
                    lnkRoute.Left = lnkCreateNewLoad.Left - 8 - lnkRoute.Width
                Else
                    lnkRoute.Left = tabMain.Left + tabMain.Width - lnkRoute.Width - 5
                End If

                lnkImages.Left = lnkRoute.Left - lnkImages.Width - 8

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                tabMain.Height = Me.ClientSize.Height - tabMain.Top - 30

                ' The items frame fills the details page above the special-instructions frame,
                ' leaving 10 pixels at the bottom and a 5-pixel gap. The totals panel is pinned to
                ' the frame's bottom, and the grid fills the space between its top and the panel.
                fraItems.Height = pagDetails.Height - 10 - fraSpecialInstructions.Height - 5 - fraItems.Top
                panTotals.Top = fraItems.Height - panTotals.Height - 5
                dgvItems.Height = fraItems.Height - dgvItems.Top - 5 - panTotals.Height

                ' Must follow the fraItems height change, because the special-instructions frame
                ' is placed 5 pixels below the new bottom.
                fraSpecialInstructions.Top = fraItems.Top + fraItems.Height + 5

                ' Rate notes are anchored 8 pixels above the rating page's bottom. For example, a
                ' page 600 high with notes 100 high gives Top = 492. The carrier frame stacks
                ' above the notes only when visible, and the customer frame takes the remaining
                ' height.
                fraQuoteInfoRateNotes.Top = pagRating.Height - fraQuoteInfoRateNotes.Height - 8
                If fraQuoteInfoCarrierQuote.Visible Then
                    fraQuoteInfoCarrierQuote.Top = fraQuoteInfoRateNotes.Top - fraQuoteInfoCarrierQuote.Height - 5
                    fraQuoteInfoCustomerQuote.Height = fraQuoteInfoCarrierQuote.Top - fraQuoteInfoCustomerQuote.Top - 5
                Else
                    fraQuoteInfoCustomerQuote.Height = fraQuoteInfoRateNotes.Top - fraQuoteInfoCustomerQuote.Top - 5
                End If
                ' The agent panel sits 2 pixels above the bottom of the customer frame, and the
                ' charges grid stops above the panel only when the panel is visible.
                panChargeAgent.Top = fraQuoteInfoCustomerQuote.Height - panChargeAgent.Height - 2
                If panChargeAgent.Visible Then
                    grdCharges.Height = panChargeAgent.Top - grdCharges.Top - 2
                Else
                    grdCharges.Height = fraQuoteInfoCustomerQuote.Height - 2 - grdCharges.Top
                End If
                ' Every bottom link shares the events link's top, 6 pixels above the client area's
                ' bottom.
                lnkEvents.Top = Me.ClientSize.Height - 6 - lnkEvents.Height
                lnkCancelOrder.Top = lnkEvents.Top
                lnkAccessLoad.Top = lnkEvents.Top
                lnkMatchContacts.Top = lnkEvents.Top
                lnkBids.Top = lnkEvents.Top
                lnkCreateNewLoad.Top = lnkEvents.Top
                lnkAddToExistingLoad.Top = lnkEvents.Top
                lnkRoute.Top = lnkEvents.Top
                lnkCopyQuote.Top = lnkEvents.Top
                lnkImages.Top = lnkEvents.Top
            End If

        Catch ex As Exception

        End Try

    End Sub
    
#Region "DataRowChanged"

    ''' <summary>
    ''' Returns at once while Populating, which also skips the closing UpdateUI call. Add and Change
    ''' recompute the row's derived values and pass zero deltas to CalculateItemsTotals. Delete
    ''' passes the removed row's values negated. Commit exits without touching totals.
    ''' </summary>
    Private Sub Items_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)

        If Populating Then Exit Sub

        Try
            ' Any item edit marks the form as modified before the figures are recalculated.
            Modify()

            Dim decPieces, decPallets, decActualWeight, decDimWeight, decCube As Decimal

            ' A blank country counts as US, and the dim-weight calculation is told the shipment is
            ' US when either end is US.
            Dim strShipperCountry As String = IIf(tfcouShipperCountry.Value = "", "US", tfcouShipperCountry.Value)
            Dim strConsigneeCountry As String = IIf(tfcouConsigneeCountry.Value = "", "US", tfcouConsigneeCountry.Value)
            Dim bIsUS As Boolean = (strShipperCountry = "US" Or strConsigneeCountry = "US")


            Select Case e.Action
                Case DataRowAction.Add
                    ' Links a newly added item row to the current quote.
                    e.Row("CustomerOrderID") = mobjQuote.QuoteID
                    decDimWeight = BridaLin.ClientObjects.clsDataFunctions.CalculateDimWeight(Nz(e.Row("ActualWeight"), 0), _
                                                                      Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), _
                                                                      Nz(e.Row("Length"), 0), _
                                                                      Nz(e.Row("Width"), 0), _
                                                                      Nz(e.Row("Height"), 0), _
                                                                      Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")), _
                                                                      bIsUS)
                    decCube = BridaLin.ClientObjects.clsDataFunctions.CalculateCube(Nz(e.Row("Pallets"), 0), _
                                                                      Nz(e.Row("Pieces"), 0), _
                                                                      Nz(e.Row("Length"), 0), _
                                                                      Nz(e.Row("Width"), 0), _
                                                                      Nz(e.Row("Height"), 0), _
                                                                      Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")))
                    ' Set before writing into the row, so the RowChanged events raised by these
                    ' assignments return immediately instead of recursing.
                    Populating = True

                    ' Dim weight is rounded to one decimal place and cube to two before being
                    ' stored.
                    e.Row("DimWeight") = FormatNumber(decDimWeight, 1)
                    e.Row("Cube") = FormatNumber(decCube, 2)
                    ' The Yes/No text columns drive the boolean columns, and any value other than
                    ' "Yes" stores False.
                    e.Row("IsStackable") = IIf(e.Row("IsStackableYesNo").ToString = "Yes", True, False)
                    e.Row("IsHazMat") = IIf(e.Row("IsHazMatYesNo").ToString = "Yes", True, False)

                    ' A freight class is calculated only when the row has none or has zero, so a
                    ' class the user entered is kept.
                    If Nz(e.Row("FreightClass"), 0) = 0 Then
                        Dim strCalculatedFreightClass As String
                        strCalculatedFreightClass = BridaLin.ClientObjects.clsDataFunctions.CalculateFreightClass(pobjUser.CompanyID, _
                                                                                                                        pobjUser.SubscriberID, _
                                                                                                                        e.Row("PackageType").ToString, _
                                                                                                                        Nz(e.Row("Pallets"), 0), _
                                                                                                                        Nz(e.Row("Pieces"), 0), _
                                                                                                                        mobjQuote.QuoteDataRow("SystemOfMeasurement").ToString, _
                                                                                                                        Nz(e.Row("Length"), 0), _
                                                                                                                        Nz(e.Row("Width"), 0), _
                                                                                                                        Nz(e.Row("Height"), 0), _
                                                                                                                        Nz(e.Row("ActualWeight"), 0), _
                                                                                                                        False)
                        ' An empty result leaves the class unchanged. A non-numeric result makes
                        ' Decimal.Parse throw, which lands in the Catch block and resets
                        ' Populating there.
                        If strCalculatedFreightClass <> "" Then e.Row("FreightClass") = Decimal.Parse(strCalculatedFreightClass)
                    End If

                    Populating = False

                    ' The deltas are zeroed for added rows, so CalculateItemsTotals receives all
                    ' zeros for them.
                    decPallets = 0
                    decPieces = 0
                    decActualWeight = 0
                    decDimWeight = 0
                    decCube = 0

                ' Performs the same recalculation as Add but leaves CustomerOrderID as it is.
                Case DataRowAction.Change
                    decDimWeight = BridaLin.ClientObjects.clsDataFunctions.CalculateDimWeight(Nz(e.Row("ActualWeight"), 0), _
                                                                      Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), _
                                                                      Nz(e.Row("Length"), 0), _
                                                                      Nz(e.Row("Width"), 0), _
                                                                      Nz(e.Row("Height"), 0), _
                                                                      Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")), _
                                                                      bIsUS)
                    decCube = BridaLin.ClientObjects.clsDataFunctions.CalculateCube(Nz(e.Row("Pallets"), 0), _
                                                                      Nz(e.Row("Pieces"), 0), _
                                                                      Nz(e.Row("Length"), 0), _
                                                                      Nz(e.Row("Width"), 0), _
                                                                      Nz(e.Row("Height"), 0), _
                                                                      Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")))

                    ' Set again here so that the writes to the changed row do not re-enter this
                    ' handler.
                    Populating = True

                    e.Row("DimWeight") = FormatNumber(decDimWeight, 1)
                    e.Row("Cube") = FormatNumber(decCube, 2)
                    e.Row("IsStackable") = IIf(e.Row("IsStackableYesNo").ToString = "Yes", True, False)
                    e.Row("IsHazMat") = IIf(e.Row("IsHazMatYesNo").ToString = "Yes", True, False)


                    If Nz(e.Row("FreightClass"), 0) = 0 Then
                        Dim strCalculatedFreightClass As String
                        strCalculatedFreightClass = BridaLin.ClientObjects.clsDataFunctions.CalculateFreightClass(pobjUser.CompanyID, _
                                                                        pobjUser.SubscriberID, _
                                                                        e.Row("PackageType").ToString, _
                                                                        Nz(e.Row("Pallets"), 0), _
                                                                        Nz(e.Row("Pieces"), 0), _
                                                                        mobjQuote.QuoteDataRow("SystemOfMeasurement").ToString, _
                                                                        Nz(e.Row("Length"), 0), _
                                                                        Nz(e.Row("Width"), 0), _
                                                                        Nz(e.Row("Height"), 0), _
                                                                        Nz(e.Row("ActualWeight"), 0), _
                                                                        False)
                        If strCalculatedFreightClass <> "" Then e.Row("FreightClass") = Decimal.Parse(strCalculatedFreightClass)
                    End If
                    Populating = False

                    ' As with Add, the changed row passes zero deltas to CalculateItemsTotals.
                    decPallets = 0
                    decPieces = 0
                    decActualWeight = 0
                    decDimWeight = 0
                    decCube = 0

                Case DataRowAction.Delete
                    ' The deleted row's figures are passed negated. For example, a row of 3
                    ' pallets and 120 pounds contributes -3 and -120.
                    decPieces = -1 * Nz(e.Row("Pieces"), 0)
                    decPallets = -1 * Nz(e.Row("Pallets"), 0)
                    decActualWeight = -1 * Nz(e.Row("ActualWeight"), 0)
                    decDimWeight = -1 * Nz(e.Row("DimWeight"), 0)
                    decCube = -1 * Nz(e.Row("Cube"), 0)
                ' Commit leaves totals unchanged, but the Finally block still runs UpdateUI.
                Case DataRowAction.Commit
                    'Do nothing
                    Exit Sub
            End Select

            ' Any action not listed, such as a rollback, reaches here with all deltas at zero.
            CalculateItemsTotals(decPallets, decPieces, decActualWeight, decDimWeight, decCube)
        Catch ex As Exception
            ' Clears the flag so that a failure partway through a recalculation does not leave
            ' later row events ignored.
            Populating = False
            ShowErrorMsg(ex, False)
        Finally
            ' Runs on every path inside the Try, so the command states reflect the edit.
            UpdateUI()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sets menu commands and links from AddNew, IsReadOnly, Modified, the quote's status, the
    ''' selected load type and the payment method. It returns early while Populating or in message
    ''' preview, and in those cases the base UpdateUI is not called either.
    ''' </summary>
    Overloads Overrides Sub UpdateUI()
        Dim bIsCanceled As Boolean = False

        Try
            If Populating Then Exit Sub
            ' A canceled quote is noted before the preview check because Delete depends on it.
            If mobjQuote IsNot Nothing AndAlso Nz(mobjQuote.QuoteDataRow("CustomerOrderStatusID"), 0) = clsTFEnums.CustomerOrderStatusID.Canceled Then
                bIsCanceled = True
            End If

            ' In message preview, menu commands and links keep their current state.
            If mbMessagePreview Then Exit Sub

            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)

                ' Save needs unsaved changes on an editable quote, while Undo needs only unsaved
                ' changes.
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Undo", Modified)
                ' Delete needs a saved quote that is either editable or has Canceled status, even
                ' when it is read-only.
                .SetApplicationFunction("File.Delete", Not (AddNew) And (Not (IsReadOnly) Or bIsCanceled))
                ' Print is available only for a quote that has already been saved.
                .SetApplicationFunction("File.Print", Not (AddNew))

            End With

            lnkAssign.Enabled = Not (AddNew Or IsReadOnly)

            lnkAddToExistingLoad.Enabled = Not (AddNew) And Not (IsReadOnly)
            ' Creating a new load also needs CanCreateLoadFromQuote, on top of the rules for
            ' adding to an existing load.
            lnkCreateNewLoad.Enabled = Not (AddNew) And Not (IsReadOnly) And CanCreateLoadFromQuote

            lnkBids.Enabled = Not (AddNew)

            lnkEvents.Enabled = Not (AddNew)

            lnkOrderedBy.Enabled = Not (IsReadOnly)
            lnkOrderedByContact.Enabled = Not (IsReadOnly)

            lnkGetShipperContactCode.Enabled = Not (IsReadOnly)
            lnkShipperContactPersonName.Enabled = Not (IsReadOnly)
            lnkGetConsigneeContactCode.Enabled = Not (IsReadOnly)
            lnkConsigneeContactPersonName.Enabled = Not (IsReadOnly)
            lnkAutoRate.Enabled = Not (IsReadOnly)
            lnkCalculateMileage.Enabled = Not (IsReadOnly)
            lnkGetBillAsCarrierContactCode.Enabled = Not (IsReadOnly)
            lnkGetShipperZipCode.Enabled = Not (IsReadOnly)
            lnkGetConsigneeZipCode.Enabled = Not (IsReadOnly)
            lnkGetBillToZipCode.Enabled = Not (IsReadOnly)

            ' The open-load link is shown only when the quote has a positive LoadID, and its
            ' caption shows that ID.
            If mobjQuote Is Nothing Then
                lnkAccessLoad.Visible = False
            ElseIf mobjQuote.QuoteDataRow Is Nothing Then
                lnkAccessLoad.Visible = False
            Else
                lnkAccessLoad.Visible = Nz(mobjQuote.QuoteDataRow("LoadID"), 0) > 0
                If lnkAccessLoad.Visible Then
                    lnkAccessLoad.Text = "Open Load " & mobjQuote.QuoteDataRow("LoadID")
                End If
            End If

            If mobjQuote Is Nothing Then
                lnkMatchContacts.Visible = False
                lnkCancelOrder.Enabled = False
            Else
                ' Matching contacts is offered only when the quote has a positive
                ' MessageReferenceID, and cancelling follows CanEditQuote.
                lnkMatchContacts.Visible = Nz(mobjQuote.QuoteDataRow("MessageReferenceID"), 0) > 0
                lnkCancelOrder.Enabled = CanEditQuote
            End If

            Dim iLoadType As Integer
            ' No selected load type is treated as Brokerage.
            If cboLoadType.SelectedItem Is Nothing Then
                iLoadType = clsTFEnums.LoadTypeID.Brokerage
            Else
                iLoadType = CType(cboLoadType.SelectedItem, basStringUtils.ComboItem).ID
            End If

            ' The carrier-quote frame is disabled only for Dedicated loads, and the customer-quote
            ' frame is enabled only for the four load types listed.
            fraQuoteInfoCarrierQuote.Enabled = Not (iLoadType = clsTFEnums.LoadTypeID.Dedicated)
            fraQuoteInfoCustomerQuote.Enabled = (iLoadType = clsTFEnums.LoadTypeID.Brokerage) Or (iLoadType = clsTFEnums.LoadTypeID.Dedicated) Or (iLoadType = clsTFEnums.LoadTypeID.RouteAndPayBill) Or (iLoadType = clsTFEnums.LoadTypeID.RouteAndPayQuote)

            lnkRoute.Enabled = Not (IsReadOnly)

            If mobjQuote Is Nothing Then
                lnkCopyQuote.Enabled = False
            Else
                lnkCopyQuote.Enabled = Not (mobjQuote.AddNew)
            End If

            ' Each load link is shown only when routing can be bypassed and the matching
            ' permission is held, the same condition OnResize uses to place them.
            lnkAddToExistingLoad.Visible = CanBypassRouting And CanImportQuote
            lnkCreateNewLoad.Visible = CanBypassRouting And CanCreateLoadFromQuote

            Dim strMOP As String
            ' With no payment method selected the value is empty, which keeps the bill-to frame
            ' disabled.
            If cboMOP.SelectedItem Is Nothing Then
                strMOP = ""
            Else
                strMOP = CType(cboMOP.SelectedItem, basStringUtils.ComboItem).Value
            End If

            ' Bill-to details are editable only for the "3P" payment method on a quote that is not
            ' read-only.
            fraBillTo.Enabled = Not (IsReadOnly) And (strMOP = "3P")

            ' The base class update runs after this form's own settings.
            MyBase.UpdateUI()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

End Class
