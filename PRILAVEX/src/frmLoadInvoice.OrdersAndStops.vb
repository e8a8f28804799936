' Builds the order and stop lists, total labels, column layouts, save checks and charge GL code
' lookup for a load invoice, with Option Compare Text making every string comparison here
' ("Charge", "Cost", "Metric", the list view names) case-insensitive. Both display routines first
' sync totals through mobjLoad, copy the load rows linked to mobjDRInvoice into a detached clone
' of the load table, and bind that copy to tflvwOrders. SetupColumnHeaders is called just before
' each bind, and its layout is chosen by mstrLoadInvoiceType, not by which display routine called
' it. ValidateInvoice reports the first failing check through ShowErrorMsg, and GetChargeGLCodes
' caches a per-contact table in mobjDTChargeGLCodes.
Option Compare Text

Partial Public Class frmLoadInvoice
    Inherits frmTFBase

#Region "Accounting Member Variables"

#End Region

#Region "Accounting Methods"

    ''' <summary>
    ''' Shows the orders attached to the current invoice by looking up each child LoadInvoiceOrders
    ''' row's LoadOrderScreenID in the load's LoadOrders table and copying that order into a
    ''' display-only table. The total labels read from mobjDRInvoice only after SyncLoadTotals has
    ''' run, so that call must stay first. Any error is shown rather than raised, and UpdateUI runs
    ''' on both paths.
    ''' </summary>
    Private Sub DisplayLoadInvoiceOrders()

        'Display the aggregated totals and the list of invoice orders.
        Dim objDRNewOrder As DataRow
        Dim intLoadOrderScreenID As Integer
        Dim objDTLoadOrders As DataTable
        Dim objDRSourceOrder As DataRow
        Dim objDRLoadInvoiceOrders As DataRow()

        Try
            'Sync aggregated totals from underlying LoadDataSet's LoadOrders table.
            If Not mobjLoad.SyncLoadTotals(False) Then
                ' A failed sync only sets the form's DialogResult; the rest of the method still
                ' runs and rebuilds the list.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If

            ' Clone copies the schema, including the primary key, but no rows, so the list view
            ' gets a separate table and the load's own rows are never bound or edited through it.
            objDTLoadOrders = mobjLoad.LoadDataSet.Tables("LoadOrders").Clone

            objDRLoadInvoiceOrders = Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders")
            For intIndex As Integer = 0 To objDRLoadInvoiceOrders.Length - 1

                ' The screen ID serves as the primary key value for the Find on LoadOrders below.
                intLoadOrderScreenID = objDRLoadInvoiceOrders(intIndex).Item("LoadOrderScreenID")

                'Add this order to the load invoice UI's listview.
                objDRSourceOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)

                objDRNewOrder = objDTLoadOrders.NewRow
                ' Assigning ItemArray copies the column values, so the new row stands alone from
                ' the source order row.
                objDRNewOrder.ItemArray = objDRSourceOrder.ItemArray
                objDTLoadOrders.Rows.Add(objDRNewOrder)
            Next intIndex

            'Add the rows to the listview.
            With Me.tflvwOrders
                ' Columns are rebuilt before binding so the fields shown match the current invoice
                ' type.
                SetupColumnHeaders("tflvwOrders")
                .SetDataTable(objDTLoadOrders, New String() {"LoadOrderScreenID"})
            End With

            ' Nz turns a null total into 0, so an empty invoice shows "0" rather than failing.
            ' Counts use 0 decimals and measures use 1; under US settings a TotalActualWeight of
            ' 1234.56 shows as "1,234.6".
            Me.lblTotalPalletsData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalPallets"), 0), 0)
            Me.lblTotalPiecesData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalPieces"), 0), 0)
            Me.lblTotalActualWeightData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalActualWeight"), 0), 1)
            Me.lblTotalDimWeightData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalDimWeight"), 0), 1)
            Me.lblTotalCubeData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalCube"), 0), 1)
            Me.lblTotalLengthData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalLength"), 0), 1)
            Me.lblTotalMileageData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalMileage"), 0), 1)
            Me.lblTotalStopsData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalStops"), 0), 0)

            'Refresh to reflect the correct number of rows.
            Me.OnResize(New System.EventArgs)

        Catch ex As Exception
            ' Errors are reported here, not rethrown, so callers carry on as if the display
            ' succeeded.
            ShowErrorMsg(ex, False)
        Finally
            ' Clears only the local references; the bound table stays alive through the list view.
            objDRNewOrder = Nothing
            objDTLoadOrders = Nothing
            objDRSourceOrder = Nothing

            ' Inside Finally, so the control state refreshes even after a failed display.
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when every required field passes. Each failing check throws an exception
    ''' whose message becomes the user-facing prompt, so only the first problem found is reported.
    ''' The service mode question is the one check that returns False quietly, when the user answers
    ''' No.
    ''' </summary>
    Private Function ValidateInvoice() As Boolean

        'Checks all of the relevant data to make sure that everything
        'is ready for this load invoice to be saved.

        'Make sure the essential fields are filled in.
        Try

            ' Compared with Nothing, which for a Date value is its default, so an unset PRO date
            ' stops the save.
            If Me.datPRODate.Value = Nothing Then Throw New Exception("Please specify a PRO date.")

            ' Both branches need the same combo filled; only the wording differs, because the
            ' contact is labelled 'Bill As' on Charge invoices and 'Carrier' otherwise.
            If Me.mstrLoadInvoiceType = "Charge" Then
                If Me.cboAgentCode.Text = "" Then Throw New Exception("Please specify the 'Bill As' contact.")
            Else
                If Me.cboAgentCode.Text = "" Then Throw New Exception("Please specify the 'Carrier' contact.")
            End If

            If Me.cboBillToCode.Text = "" Then Throw New Exception("Please specify the 'Bill To' contact.")

            For Each objDR As DataRow In Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows
                ' Deleted rows must be skipped, since reading Item on a deleted DataRow throws.
                If objDR.RowState <> DataRowState.Deleted Then
                    ' Nz with 0 makes a null ChargeID and a zero ChargeID fail the same way.
                    If Nz(objDR.Item("ChargeID"), 0) = 0 Then Throw New Exception("All charges must have a charge code specified before you can save this freight bill.")
                End If
            Next objDR

            'Check to make sure they understand that the service mode specified is not
            'the default for the selected service.
            Dim intSelectedServiceModeID As Integer
            If Me.cboServiceMode.SelectedItem Is Nothing Then
                ' No selection counts as ID 0, so the confirmation below fires whenever the
                ' default is nonzero and nothing is picked.
                intSelectedServiceModeID = 0
            Else
                intSelectedServiceModeID = CType(Me.cboServiceMode.SelectedItem, ComboItem).ID
            End If

            ' For example, with a default of 3 and mode 5 selected, the user is asked; answering
            ' Yes goes on to the payment checks.
            If intSelectedServiceModeID <> Me.mintDefaultServiceModeID Then
                If MsgBox("The service mode specified is not the default for the selected service. Continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Return False
                End If
            End If

            'Payment Status checks
            If Me.cboPaymentStatus.SelectedItem Is Nothing Then
                ' A payment status is mandatory whatever the invoice type.
                Throw New Exception("Please select a Payment Status.")
            Else
                Select Case CType(Me.cboPaymentStatus.SelectedItem, ComboItem).ID
                    ' Only Hold and Rejected need a reason; every other status passes with the
                    ' reason box empty.
                    Case BridaLin.clsTFEnums.PaymentStatus.Hold, BridaLin.clsTFEnums.PaymentStatus.Rejected
                        ' Trim makes a reason of only spaces count as missing.
                        If Me.cboPaymentStatusReason.Text.Trim = "" Then Throw New Exception("Please select a reason for the audit status '" & Me.cboPaymentStatus.Text & "'.")
                End Select
            End If

            Return True

        Catch ex As Exception
            ' Shows the thrown validation message, then reports failure to the caller.
            ShowErrorMsg(ex, False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the stops attached to the current invoice in tflvwOrders, using the same
    ''' clone-and-copy approach as the order display. When bUpdateAddresses is True, it first
    ''' rewrites the invoice's FirstPickupAddress and LastDropoffAddress from the stops those
    ''' invoice fields point to. A stop ID that cannot be found in LoadStops aborts the list with an
    ''' error message.
    ''' </summary>
    Private Sub DisplayLoadInvoiceStops(ByVal bUpdateAddresses As Boolean)

        'Display the list of stops associated with this invoice.
        Dim objDRInvoiceStop As DataRow
        Dim objDRLoadStop As DataRow
        Dim objDRNewInvoiceStop As DataRow
        Dim objDTInvoiceStops As DataTable

        Try

            'Sync aggregated totals from underlying LoadDataSet's LoadXXXX tables.
            If Not mobjLoad.SyncLoadTotals(False) Then
                ' As in the order display, a failed sync only sets DialogResult and the method
                ' continues.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If

            If bUpdateAddresses Then
                'Update the Pickup and Delivery addresses of the Invoice with the first and last Pickup and Delivery Stops respectively.
                If CShort(Nz(Me.mobjDRInvoice.Item("FirstPickupLoadStopScreenID"), 0)) <> 0 Then
                    objDRLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(Me.mobjDRInvoice.Item("FirstPickupLoadStopScreenID")))
                    ' Each location part goes through Nz before formatting, so missing city,
                    ' state, zip or country values are passed as empty. The result is written to
                    ' the invoice row, not to the stop.
                    Me.mobjDRInvoice.Item("FirstPickupAddress") = BridaLin.ClientObjects.clsStringFunctions.GetLocationString(Nz(objDRLoadStop.Item("StopCity")), Nz(objDRLoadStop.Item("StopState")), Nz(objDRLoadStop.Item("StopZip")), Nz(objDRLoadStop.Item("StopCountry")))
                End If

                ' Same rule for the drop-off end: a zero or null ID skips the update.
                If CShort(Nz(Me.mobjDRInvoice.Item("LastDropoffLoadStopScreenID"), 0)) <> 0 Then
                    objDRLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(CInt(Me.mobjDRInvoice.Item("LastDropoffLoadStopScreenID")))
                    Me.mobjDRInvoice.Item("LastDropoffAddress") = BridaLin.ClientObjects.clsStringFunctions.GetLocationString(Nz(objDRLoadStop.Item("StopCity")), Nz(objDRLoadStop.Item("StopState")), Nz(objDRLoadStop.Item("StopZip")), Nz(objDRLoadStop.Item("StopCountry")))
                End If
            End If

            ' A schema-only copy of LoadStops, so the displayed rows are separate from the load's
            ' own stops.
            objDTInvoiceStops = mobjLoad.LoadDataSet.Tables("LoadStops").Clone

            'Display the stops.
            For Each objDRInvoiceStop In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceStops")

                objDRLoadStop = mobjLoad.LoadDataSet.Tables("LoadStops").Rows.Find(objDRInvoiceStop.Item("LoadStopScreenID"))
                ' Throwing here jumps to the Catch, so the list view keeps whatever it held before
                ' and the totals are not refreshed.
                If objDRLoadStop Is Nothing Then Throw New Exception("Could not find stop in underlying table.")

                objDRNewInvoiceStop = objDTInvoiceStops.NewRow
                objDRNewInvoiceStop.ItemArray = objDRLoadStop.ItemArray
                objDTInvoiceStops.Rows.Add(objDRNewInvoiceStop)
            Next objDRInvoiceStop

            'Add the rows to the listview.
            With Me.tflvwOrders
                ' The layout comes from the invoice type; with "Cost" this gives the stop columns
                ' that match this table.
                SetupColumnHeaders("tflvwOrders")
                .SetDataTable(objDTInvoiceStops, New String() {"LoadStopScreenID"})
            End With

            ' Same formatting as the order display: null totals show as 0, counts with no decimals
            ' and measures with one.
            Me.lblTotalPalletsData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalPallets"), 0), 0)
            Me.lblTotalPiecesData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalPieces"), 0), 0)
            Me.lblTotalActualWeightData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalActualWeight"), 0), 1)
            Me.lblTotalDimWeightData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalDimWeight"), 0), 1)
            Me.lblTotalCubeData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalCube"), 0), 1)
            Me.lblTotalLengthData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalLength"), 0), 1)
            Me.lblTotalMileageData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalMileage"), 0), 1)
            Me.lblTotalStopsData.Text = FormatNumber(Nz(Me.mobjDRInvoice.Item("TotalStops"), 0), 0)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            objDRInvoiceStop = Nothing
            objDRLoadStop = Nothing
            objDRNewInvoiceStop = Nothing
            objDTInvoiceStops = Nothing

            ' Runs after both success and failure, like the order display.
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the columns of the list view named by strListview. Matching is by text, and any
    ''' name other than the two transaction views falls through to tflvwOrders. Cost invoices get AP
    ''' transaction columns and all other types get AR ones. The orders view is rebuilt only for
    ''' "Charge" (order columns) or "Cost" (stop columns); for any other type its existing columns
    ''' are left as they are.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As Object)

        'Creates the necessary columns in the specified Listview.
        Dim strSystemOfMeasurement As String

        If Me.mobjLoad IsNot Nothing Then
            ' Read from the first row of the load's first table, so when mobjLoad is set that
            ' table must hold a row. When mobjLoad is Nothing the value stays Nothing, never
            ' equals "Metric", and the distance heading falls back to "Mileage".
            strSystemOfMeasurement = Nz(Me.mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement"))
        End If

        Select Case strListview
            Case "tflvwAppliedTransactions"
                With Me.tflvwAppliedTransactions
                    .TFClear()
                    ' Only "Cost" selects the AP columns; "Charge" and any other type get the AR
                    ' layout.
                    If Me.mstrLoadInvoiceType = "Cost" Then
                        .TFAddColumn("APTransactionDetailID", "Detail ID", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("PaymentType", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("PaymentNumber", "Number", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("PostDateInt", "Posted", 80, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("FundingAccountName", "Funding Acct", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ApplyGLCode", "Apply To GL", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
                    Else
                        .TFAddColumn("ARTransactionDetailID", "Detail ID", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("ReceiptType", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ReceiptNumber", "Number", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("PostDateInt", "Posted", 80, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("InvoiceNumber", "Invoice #", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("GLCode", "GL Code", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
                    End If
                End With

            Case "tflvwUnappliedTransactions"
                With Me.tflvwUnappliedTransactions
                    ' Clearing first keeps repeated calls from stacking duplicate columns.
                    .TFClear()
                    If Me.mstrLoadInvoiceType = "Cost" Then
                        .TFAddColumn("APTransactionID", "Tran. ID", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("PaymentType", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("PaymentNumber", "Number", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("PaymentDateInt", "Date", 80, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("PaymentAmount", "Amount", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("AppliedAmount", "Applied", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("RemainingBalance", "Remaining", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("OriginalAPTransactionID", "Orig. Tran.", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("CreatedDate", "Entered", 80, HorizontalAlignment.Left, "TFDate")
                    Else
                        .TFAddColumn("ARTransactionID", "Tran. ID", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("BillToContactCode", "Paid By", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ReceiptType", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ReceiptNumber", "Number", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("ReceiptDateInt", "Date", 80, HorizontalAlignment.Left, "TFDateInt")
                        .TFAddColumn("ReceiptAmount", "Amount", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("AppliedAmount", "Applied", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("RemainingBalance", "Remaining", 80, HorizontalAlignment.Left, "Currency")
                        .TFAddColumn("MemoReason", "Reason", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("OriginalARTransactionID", "Orig. Tran.", 80, HorizontalAlignment.Left, "ID")
                        .TFAddColumn("CreatedDate", "Entered", 80, HorizontalAlignment.Left, "TFDate")
                    End If
                End With

            Case Else
                With Me.tflvwOrders
                    ' Charge invoices list orders, and Cost invoices list stops through the Cost
                    ' branch below.
                    If Me.mstrLoadInvoiceType = "Charge" Then
                        'Get the column headers for Load Orders.
                        .TFClear()
                        .TFAddColumn("OrderContactName", "Ordered By", 120, HorizontalAlignment.Left, "")
                        .TFAddColumn("OrderNumber", "Order Number", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("EquipmentTypeDescription", "Equipment", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("TotalPallets", "Pallets", 70, HorizontalAlignment.Center, "Decimal(2)")
                        .TFAddColumn("TotalPieces", "Pieces", 70, HorizontalAlignment.Center, "")
                        .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
                        ' Only the heading changes with the measurement system; the bound field is
                        ' still Mileage.
                        If strSystemOfMeasurement = "Metric" Then
                            .TFAddColumn("Mileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                        Else
                            .TFAddColumn("Mileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                        End If
                        .TFAddColumn("DropoffRequestedDateInt", "Dropoff Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                        .TFAddColumn("PickupCount", "Picked", 60, HorizontalAlignment.Center, "")
                        .TFAddColumn("DropoffCount", "Dropped", 60, HorizontalAlignment.Center, "")
                        .TFAddColumn("InvoiceCount", "Invoiced", 60, HorizontalAlignment.Center, "")
                    ElseIf Me.mstrLoadInvoiceType = "Cost" Then
                        'Get the column headers for Load Stops.
                        .TFClear()
                        .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                        .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
                        .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
                        .TFAddColumn("InvoiceCount", "Invoiced", 60, HorizontalAlignment.Center, "")
                        .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                        .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                        .TFAddColumn("TotalPallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
                        .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
                        .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                        .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")

                        ' As for orders, metric loads show a kilometre heading over the same
                        ' TotalMileage field.
                        If strSystemOfMeasurement = "Metric" Then
                            .TFAddColumn("TotalMileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                        Else
                            .TFAddColumn("TotalMileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                        End If
                    End If
                End With
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes mobjDTChargeGLCodes for the contact that matters to this invoice: the invoice
    ''' row's BillToContactID on Cost invoices, and mintAgentContactID otherwise. With no invoice
    ''' row or a zero contact, the cache is disposed and set to Nothing instead of calling the
    ''' server, so readers must allow for a missing table.
    ''' </summary>
    Private Sub GetChargeGLCodes()

        Try
            Dim intContactID As Integer

            If mobjDRInvoice Is Nothing Then
                intContactID = 0
            Else

                If Me.mstrLoadInvoiceType = "Cost" Then
                    ' Nz with 0 turns a null bill-to contact into 0, which takes the no-contact
                    ' path below.
                    intContactID = CInt(Nz(mobjDRInvoice.Item("BillToContactID"), 0))
                Else
                    intContactID = Me.mintAgentContactID
                End If

            End If
            If intContactID = 0 Then
                'No sense in asking the server when there is no contact selected.
                If mobjDTChargeGLCodes IsNot Nothing Then mobjDTChargeGLCodes.Dispose()
                mobjDTChargeGLCodes = Nothing

            Else

                'Get a list of the Charge GL Codes for this contact.
                Dim objContacts As BridaLin.IContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)
                ' Only the first table of the returned DataSet is kept. If the remote call throws,
                ' this assignment never runs and the previous cached table stays in place.
                mobjDTChargeGLCodes = objContacts.GetContactChargeGLCodes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, intContactID).Tables(0)
            End If

        Catch ex As Exception
            ' Lookup errors are shown to the user, not rethrown, so the form stays open with the
            ' old or empty code list.
            ShowErrorMsg(ex, False)
        End Try

    End Sub

#End Region

End Class
