' Keeps the quote form's totals in step with its charges grid and line-item grid.
' Charges_RowChanged reacts to a charge row edit: CalculateRowChargeTotals recomputes that row's
' amount, the handler resolves its ChargeID from the charge-code table, and
' CalculateCustomerQuoteTotal sums the grid into a text box and the quote's data row.
' CalculateItemsTotals totals pallets, pieces, weights and cube for the items grid into form
' fields and labels. The shared Populating flag marks writes made by this code so the handler
' skips them, and mbClosing, set in OnClosing, silences the handler while the form closes.
' ShopRates wraps the quote in an unsaved load and opens a rate comparison dialog.
Option Compare Text
Option Strict Off
Option Explicit On

Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basMain
Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmQuote
    Inherits PRILAVEX.frmTFBase

#Region "Member Variables"

#End Region 'Member Variables

#Region "Events"

    ''' <summary>
    ''' Does nothing while mbClosing or Populating is set, so column writes made by the
    ''' recalculation below do not start another pass through this handler.
    ''' </summary>
    Private Sub Charges_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Try
            If mbClosing Then Exit Sub

            Dim objDR As System.Data.DataRow
            Dim strChargeCode As String
            Dim decAddOrDeletedAmount As Decimal = 0
            Dim bCalculateTotal As Boolean = False

            ' Reading a column from a deleted row's current version throws in ADO.NET, so such
            ' rows leave before any column is read.
            If e.Row.RowState = DataRowState.Deleted Or e.Row.RowState = DataRowState.Detached Then Exit Sub
            If Not Populating Then

                Try
                    Dim objTFLookups As ILookups = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)
                    'search the charge code collection

                    strChargeCode = Nz(e.Row("ChargeCode"))

                    If strChargeCode <> "" Then
                        For Each objDR In mobjDTChargeCodes.Rows
                            If objDR("ChargeCode") = strChargeCode Then
                                Dim intChargeID As Integer
                                intChargeID = objDR("ChargeID")
                                Exit For
                            End If
                        Next
                    End If

                    ' Runs for every action that gets this far, including Commit, which exits just
                    ' below without recalculating.
                    Modify()
                    ' A new row is tied to this quote by copying QuoteID into CustomerOrderID
                    ' before its amount is computed.
                    If e.Action = DataRowAction.Add Then
                        e.Row("CustomerOrderID") = mobjQuote.QuoteID
                        CalculateRowChargeTotals(e.Row)
                        bCalculateTotal = True


                    ElseIf e.Action = DataRowAction.Delete Then
                        '   maintain a counter to keep track of the charge total
                        decAddOrDeletedAmount = -1 * (Nz(e.Row("ChargeAmount"), 0))

                    ElseIf e.Action = DataRowAction.Change Then
                        CalculateRowChargeTotals(e.Row)
                        bCalculateTotal = True

                    ElseIf e.Action = DataRowAction.Commit Then
                        ' Commit comes from accepting changes; the values are unchanged, so no
                        ' totals are recomputed.
                        Exit Sub
                    End If

                    ' After an add or change the charge code may differ, so ChargeID is looked up
                    ' again; each write is wrapped in Populating so this handler ignores it.
                    If bCalculateTotal Then
                        Dim bFound As Boolean = False
                        For Each objDR In mobjDTChargeCodes.Rows
                            If Nz(objDR("ChargeCode")) = Nz(e.Row("ChargeCode")) Then
                                bFound = True
                                Populating = True
                                e.Row("ChargeID") = objDR("ChargeID")
                                Populating = False
                                Exit For
                            End If
                        Next
                        'did we find a matching charge ID?
                        If bFound = False Then
                            'if not in list set it to 0
                            Populating = True
                            ' A code with no match, such as a blank one, stores 0 instead of
                            ' keeping a stale ID.
                            e.Row("ChargeID") = 0
                            Populating = False
                        End If
                    End If
                    ' The adjustment is 0 except in the Delete branch, where it subtracts the
                    ' removed row's amount.
                    CalculateCustomerQuoteTotal(decAddOrDeletedAmount)

                    OnResize(New System.EventArgs())
                Catch ex As Exception
                    ShowErrorMsg(ex, False)
                Finally
                    ' Runs even when recalculation fails, so the UI still reflects the current
                    ' state.
                    UpdateUI()
                End Try
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the row's ChargeAmount and then recalculates the table's dependent charges, passing
    ''' the whole table so other rows can be updated. Populating is set for the duration and always
    ''' cleared in Finally, even after an error.
    ''' </summary>
    Private Sub CalculateRowChargeTotals(ByRef objDR As System.Data.DataRow)
        Try
            Populating = True

            objDR("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(Nz(objDR("UnitCharge"), 0), Nz(objDR("ChargeUnitQuantity"), 0), Nz(objDR("ChargeUnits")), Nz(objDR("ChargeType")), objDR.Table, pintCurrencyPrecision)

            'Must pass the table--datarow will not update grand totals
            RecalculateDependentCharges(objDR.Table)
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False

        End Try
    End Sub

    ''' <summary>
    ''' Sums ChargeAmount over the rows of the table behind the grid's view, so any view filter is
    ''' ignored, then adds the adjustment. Example: rows of 100 and 50 with an adjustment of -50
    ''' show 100 and store 100 in TotalChargeAmount.
    ''' </summary>
    Private Sub CalculateCustomerQuoteTotal(ByVal decAddOrDeletedAmount As Decimal)

        Dim objDR As System.Data.DataRow
        Try
            Dim decCustomerTotal As Decimal = 0

            'grand total charges
            For Each objDR In CType(grdCharges.DataSource, System.Data.DataView).Table.Rows
                ' Deleted rows no longer count toward the total, and reading them would throw.
                If objDR.RowState <> DataRowState.Deleted Then
                    decCustomerTotal = decCustomerTotal + Nz(objDR("ChargeAmount"), 0)
                End If
            Next 'objDR
            Debug.Print("Total on grid " & decCustomerTotal)

            ' Currency formatting follows the current culture's symbol and decimal places.
            txtTotalChargeAmount.Text = Format(decCustomerTotal + decAddOrDeletedAmount, "Currency")
            mobjQuote.QuoteDataRow.Item("TotalChargeAmount") = decCustomerTotal + decAddOrDeletedAmount
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Debug.Print("Exiting CalculateTotal " & Now())

            objDR = Nothing
            OnResize(New System.EventArgs())
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the item totals from the grid rows, then adds the passed amounts for changes not
    ''' yet in the table. Unlike the charge methods, it saves and restores the caller's Populating
    ''' value.
    ''' </summary>
    Private Sub CalculateItemsTotals(ByVal decPalletsAdded As Decimal, ByVal decPiecesAdded As Decimal, ByVal decActualWeightAdded As Decimal, ByVal decDimWeightAdded As Decimal, ByVal decCubeAdded As Decimal)
        Dim objDR As System.Data.DataRow
        Dim bPopulating As Boolean
        Try
            bPopulating = Populating
            Populating = True

            ' An empty country falls back to the user's default country.
            Dim strCountryOrigin As String = IIf(tfcouShipperCountry.Value = "", pobjUser.DefaultCountry, tfcouShipperCountry.Value)
            Dim strCountryDestination As String = IIf(tfcouConsigneeCountry.Value = "", pobjUser.DefaultCountry, tfcouConsigneeCountry.Value)
            ' A shipment counts as domestic only when both ends are US; this flag is passed to the
            ' dim weight calculation.
            Dim bIsDomestic As Boolean = (strCountryOrigin = "US" And strCountryDestination = "US")

            ' Totals are cleared before the unbound-grid check, so with no grid they stay at zero
            ' while the labels keep their previous text.
            mdecTotalPallets = 0
            mdecTotalPieces = 0
            mdecTotalActualWeight = 0
            mdecTotalDimWeight = 0
            mdecTotalCube = 0

            ' Exiting here still runs Finally, so Populating is restored.
            If dgvItems.DataSource Is Nothing Then Exit Sub

            'grand total items
            For Each objDR In CType(dgvItems.DataSource, System.Data.DataView).Table.Rows
                If objDR.RowState <> DataRowState.Deleted Then

                    ' DimWeight is recomputed and written back on each live row, using the quote's
                    ' system of measurement, before it is added to the totals.
                    objDR("DimWeight") = clsDataFunctions.CalculateDimWeight(Nz(objDR("ActualWeight"), 0), Nz(objDR("Pallets"), 0), Nz(objDR("Pieces"), 0), Nz(objDR("Length"), 0), Nz(objDR("Width"), 0), Nz(objDR("Height"), 0), Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement")), bIsDomestic)

                    mdecTotalPallets += Nz(objDR("Pallets"), 0)
                    mdecTotalPieces += Nz(objDR("Pieces"), 0)
                    mdecTotalActualWeight += Nz(objDR("ActualWeight"), 0)
                    mdecTotalDimWeight += Nz(objDR("DimWeight"), 0)
                    mdecTotalCube += Nz(objDR("Cube"), 0)

                End If 'rowstate <>deleted
            Next 'objDR

            'Recalculate totals
            mdecTotalPallets += decPalletsAdded
            mdecTotalPieces += decPiecesAdded
            mdecTotalActualWeight += decActualWeightAdded
            mdecTotalDimWeight += decDimWeightAdded
            mdecTotalCube += decCubeAdded

            ' Counts show no decimals, weights show one and cube shows two.
            lblTotalPalletsData.Text = FormatNumber(mdecTotalPallets, 0)
            lblTotalPiecesData.Text = FormatNumber(mdecTotalPieces, 0)
            lblTotalActualWeightData.Text = FormatNumber(mdecTotalActualWeight, 1)
            lblTotalDimWeightData.Text = FormatNumber(mdecTotalDimWeight, 1)
            lblTotalCubeData.Text = FormatNumber(mdecTotalCube, 2)

            OnResize(New System.EventArgs())
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDR = Nothing
            Populating = bPopulating
        End Try
    End Sub

    ''' <summary>
    ''' mbClosing is set only when there are no unsaved changes; otherwise the handlers stay active
    ''' while the base class handles the close.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If Modified = False Then
            mbClosing = True
        End If
        MyBase.OnClosing(e)


    End Sub

#End Region

#Region "Protected Methods"


    ''' <summary>
    ''' Missing inputs are reported by throwing, so the Catch block shows the message and no dialog
    ''' opens.
    ''' </summary>
    Private Sub ShopRates(ByVal intBillToContactID As Integer, ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer)

        Dim frmRates As frmLoadRateComparison = Nothing
        Dim objLoad As BridaLin.ClientObjects.clsLoad
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim intLoadInvoiceScreenID As Integer

            ' check for required fields before rating
            If intBillToContactID = 0 Then
                Throw New Exception("A bill to contact is required for rating.")
            End If

            If txtShipperState.Text = "" Then
                Throw New Exception("A shipper state is required for rating.")
            End If

            If txtConsigneeState.Text = "" Then
                Throw New Exception("A consignee state is required for rating.")
            End If

            ' The line-item check applies only when the grid is bound; an unbound grid passes.
            If Not dgvItems.DataSource Is Nothing Then
                If CType(dgvItems.DataSource, DataView).Table.Rows.Count <= 0 Then
                    Throw New Exception("There are no line items on this quote for rating.")
                End If
            End If

            objLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)

            ' set to zero to not save to database
            objLoad.LoadID = 0

            ' package quote as a fake Load object
            objLoad.AddQuoteToLoad(mobjQuote, False, True)

            ' A new cost invoice screen is created on the temporary load and made current before
            ' rate shopping uses it.
            intLoadInvoiceScreenID = objLoad.NewCostLoadInvoiceScreenID
            objLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)

            ' show the form
            frmRates = New frmLoadRateComparison
            frmRates.ReturnForm = Me
            frmRates.RateShopLoadInvoice(objLoad, intLoadInvoiceScreenID)
            ' Modal, owned by the main MDI window; Finally disposes the form and restores the
            ' cursor whether rating succeeded or failed.
            frmRates.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex)
        Finally
            Cursor.Current = Cursors.Default
            If Not frmRates Is Nothing Then
                frmRates.Dispose()
            End If

            objLoad = Nothing
            UpdateUI()
        End Try

    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Only stores the report list, comments and preview flag for later printing; the array
    ''' reference is kept as passed.
    ''' </summary>
    Public Sub SetPrintParameters(ByVal strReports() As String, ByVal strComments As String, ByVal bPreview As Boolean)
        Try
            mstrPrintReports = strReports
            mstrPrintComments = strComments
            mbPrintPreview = bPreview

        Catch ex As Exception
            ShowErrorMsg(ex)
        End Try
    End Sub

#End Region

End Class
