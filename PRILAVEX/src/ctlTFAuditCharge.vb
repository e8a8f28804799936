' Provides one editable row of an audit charge grid: a charge code box, a charge description
' combo, four decimal amounts (pay, carrier, contract, benchmark) and a delete link.
' PopulateMemberValues copies the bound MemberDataRow into the controls with the Populating flag
' raised, so the combo's change handler does not recalculate amounts while loading. Charge codes
' and descriptions are resolved against the grid panel's first lookup table, which the code
' validator extends from the remote lookup service when a code is unknown. Picking a description
' recalculates the benchmark and contract amounts from the parent audit form's rate profiles, and
' UpdateDataRow writes everything back. Option Compare Text makes every string comparison here
' case-insensitive, including the rate type Select Case and the billing method check.
Option Compare Text
Imports BridaLin.ClientObjects
''' <summary>
''' A row member hosted by a grid panel, which supplies the lookup tables, the load invoice lock and
''' the delete handling used below.
''' </summary>
Public Class ctlTFAuditCharge
    Inherits ctlTFGridMember

#Region "Constructor"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent, because the designer controls only exist once that call
        ' has created them.
        Me.TFInitializeControl()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

    ''' <summary>
    ''' Valid only when both the trimmed code and the trimmed description are non-blank, e.g. a code
    ''' of "  " gives False; the amounts are not checked.
    ''' </summary>
    Friend Overrides Property IsValid() As Boolean
        Get
            If Trim(Me.txtChargeCode.Text) = "" Or Trim(Me.cboChargeDescription.Text) = "" Then
                'The change code or the charge description is blank.
                'isvalid is false
                Return False

            Else
                Return True

            End If

        End Get
        Set(ByVal Value As Boolean)
            ' The getter above never reads the base value, so whatever is stored here does not
            ' change what IsValid returns.
            MyBase.IsValid = Value
        End Set
    End Property

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Any layout exception is swallowed, so a failure part way through leaves the earlier
        ' positions applied while the base OnResize still runs.
        Try
            panControls.Width = Me.Width
            panControls.Left = 0

            Dim ctlControl As Control

            ' Only the top is reset; each control's left is set explicitly below.
            For Each ctlControl In Me.panControls.Controls
                ctlControl.Top = 0
            Next

            'right justify some controls for resizing


            Me.lnkDelete.Left = panControls.Width - Me.lnkDelete.Width - 7
            ' The amount boxes are chained right to left, each ending where the next one starts.
            ' For example, with a panel 600 wide and a delete link 40 wide, the link sits at 553,
            ' and 80-wide boxes then start at 473 (benchmark), 393 (contract), 313 (carrier) and
            ' 233 (pay).
            Me.tfdecBenchmarkChargeAmount.Left = Me.lnkDelete.Left - Me.tfdecBenchmarkChargeAmount.Width
            Me.tfdecContractChargeAmount.Left = Me.tfdecBenchmarkChargeAmount.Left - Me.tfdecContractChargeAmount.Width
            Me.tfdecCarrierChargeAmount.Left = Me.tfdecContractChargeAmount.Left - Me.tfdecCarrierChargeAmount.Width
            Me.tfdecPayChargeAmount.Left = Me.tfdecCarrierChargeAmount.Left - Me.tfdecPayChargeAmount.Width

            'left justify some controls
            Me.txtChargeCode.Left = 0
            ' The description starts right after the code box and is stretched to the pay box, so
            ' it absorbs all width changes. With a 60-wide code box and the example above, it
            ' spans from 60 to 233, a width of 173.
            Me.cboChargeDescription.Left = Me.txtChargeCode.Left + Me.txtChargeCode.Width

            'set widths
            Me.cboChargeDescription.Width = Me.tfdecPayChargeAmount.Left - Me.cboChargeDescription.Left

            'set the depth
            Me.panControls.Height = Me.cboChargeDescription.Height

            ' Header labels reuse the left positions just computed for their input controls, so
            ' the column headings stay aligned with the columns after each resize.
            If Me.ShowHeader = True Then
                Me.panHeader.Width = Me.Width
                Me.panHeader.Left = 0
                Me.panHeader.Visible = True
                '
                'set the top of the panel
                '
                Me.panHeader.Top = 0
                For Each ctlControl In Me.panHeader.Controls
                    ctlControl.Top = 0
                Next

                Me.lblChargeCode.Left = Me.txtChargeCode.Left
                Me.lblChargeDescription.Left = Me.cboChargeDescription.Left
                Me.lblPayChargeAmount.Left = Me.tfdecPayChargeAmount.Left
                Me.lblCarrierChargeAmount.Left = Me.tfdecCarrierChargeAmount.Left
                Me.lblContractChargeAmount.Left = Me.tfdecContractChargeAmount.Left
                Me.lblBenchmarkChargeAmount.Left = Me.tfdecBenchmarkChargeAmount.Left

                Me.panHeader.Height = Me.lblChargeCode.Height

                ' The input panel is pushed below the header, so a row that shows a header is
                ' taller than one that does not.
                Me.panControls.Top = Me.panHeader.Top + Me.panHeader.Height

            Else

                'set the visible property of the header panel
                Me.panHeader.Visible = False
                Me.panControls.Top = 0

            End If


            ' The control's own height is fitted to the bottom of the input panel, whether or not
            ' the header is shown.
            Me.Height = Me.panControls.Top + Me.panControls.Height
        Catch ex As Exception
            'do nothing for now
        End Try
        MyBase.OnResize(e)
    End Sub

    ''' <summary>
    ''' A fixed value, independent of the current control widths or of whether a header is shown.
    ''' </summary>
    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            Return 408
        End Get
    End Property

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        ' The grid panel side handles removal; this row only passes itself.
        DeleteMember(Me)
    End Sub


    Friend Overrides Sub UpdateUI()
        Try
            ' Defaults to locked when there is no grid panel, so a row without a panel keeps its
            ' code, description, carrier amount and delete link unavailable.
            Dim blnLoadInvoiceReadOnly As Boolean = True
            If Not Me.GridPanel Is Nothing Then
                blnLoadInvoiceReadOnly = Me.GridPanel.LoadInvoiceIsReadOnly
            End If

            'load invoice links are never deletable
            Me.lnkDelete.Visible = Not Me.IsNewRow

            ' Deleting needs every condition at once: an existing row, CanDelete, the row not
            ' read-only and the load invoice not locked.
            Me.lnkDelete.Enabled = (Not Me.IsNewRow And (CanDelete And (Not IsReadOnly) And Not blnLoadInvoiceReadOnly))

            Me.txtChargeCode.Enabled = (Not (Me.IsReadOnly Or blnLoadInvoiceReadOnly))
            Me.cboChargeDescription.Enabled = ((Not Me.IsReadOnly) And (Not blnLoadInvoiceReadOnly))
            ' The pay, contract and benchmark amounts follow only the row's read-only state. The
            ' carrier amount, code and description also lock when the load invoice is read-only.
            Me.tfdecPayChargeAmount.ReadOnly = Me.IsReadOnly
            Me.tfdecCarrierChargeAmount.ReadOnly = (Me.IsReadOnly Or blnLoadInvoiceReadOnly)
            Me.tfdecContractChargeAmount.ReadOnly = Me.IsReadOnly
            Me.tfdecBenchmarkChargeAmount.ReadOnly = Me.IsReadOnly
        Catch ex As Exception
            'Do nothing for now
        End Try
    End Sub

    ''' <summary>
    ''' No Catch block, so exceptions from the row reads reach the caller, but the Finally still
    ''' clears the flag and refreshes the enabled states.
    ''' </summary>
    Friend Overrides Sub PopulateMemberValues()
        Try
            ' Setting the combo text below can select an item and fire SelectedIndexChanged. That
            ' handler exits while this flag is set, so stored amounts are not overwritten by
            ' recalculated ones.
            Me.Populating = True
            If Not Me.MemberDataRow Is Nothing Then
                With Me.MemberDataRow
                    Me.txtChargeCode.Text = basMain.Nz(.Item("ChargeCode"))
                    Me.cboChargeDescription.Text = basMain.Nz(.Item("ChargeDescription"))
                    ' Each amount passes 0 as the second argument before CDec converts the result
                    ' to Decimal for the edit box.
                    Me.tfdecPayChargeAmount.Value = CDec(basMain.Nz(.Item("PayChargeAmount"), 0))
                    Me.tfdecCarrierChargeAmount.Value = CDec(basMain.Nz(.Item("CarrierChargeAmount"), 0))
                    Me.tfdecContractChargeAmount.Value = CDec(basMain.Nz(.Item("ContractChargeAmount"), 0))
                    Me.tfdecBenchmarkChargeAmount.Value = CDec(basMain.Nz(.Item("BenchmarkChargeAmount"), 0))
                End With
            End If
        Finally
            Me.Populating = False
            ' Runs after every populate, even when there is no data row, so the enabled states
            ' always reflect the current row.
            Me.UpdateUI()

        End Try
    End Sub

    Friend Overrides Sub UpdateDataRow()
        Try
            Dim charid As Integer
            Dim drarChargeArray() As DataRow
            ' Reads the ID of the selected combo item. If nothing is selected, the cast yields
            ' Nothing and reading ID raises an exception, which the Catch shows and the row stays
            ' unchanged.
            charid = CType(Me.cboChargeDescription.SelectedItem, basStringUtils.ComboItem).ID

            'get the rest of the information
            'modify the lookup table code
            drarChargeArray = Me.GridPanel.LookupTables(0).Select("ChargeID=" & charid.ToString())
            'if we can't find the charge array, throw an error
            If drarChargeArray.Length = 0 Then
                ' Raised for an ID with no lookup row, including the blank item's ID of 0 unless
                ' the table holds a row with that ID. The Catch displays it.
                Throw New System.Exception("Could not find selected charge code in underlying charge codes table.")
            End If
            'They should be the same

            'set the values of the grid datarow
            With Me.MemberDataRow
                ' The charge columns are copied from the lookup row, not from the text box, so the
                ' stored code, type and description always match the chosen ID.
                .Item("ChargeID") = drarChargeArray(0).Item("ChargeID")
                .Item("ChargeCode") = drarChargeArray(0).Item("ChargeCode")
                .Item("ChargeType") = drarChargeArray(0).Item("ChargeType")
                .Item("ChargeDescription") = drarChargeArray(0).Item("ChargeDescription")
                .Item("PayChargeAmount") = Me.tfdecPayChargeAmount.Value
                .Item("CarrierChargeAmount") = Me.tfdecCarrierChargeAmount.Value
                .Item("ContractChargeAmount") = Me.tfdecContractChargeAmount.Value
                .Item("BenchmarkChargeAmount") = Me.tfdecBenchmarkChargeAmount.Value
            End With

        Catch ex As Exception
            ' Errors are shown but not rethrown, so the caller is not told that the write-back did
            ' not happen.
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Resolves a typed code to a known charge. It tries the local lookup table first, then the
    ''' remote lookup service, and adds any charge found remotely to the local table and the combo.
    ''' </summary>
    Private Sub txtChargeCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtChargeCode.Validating
        Dim dracChargeArray() As DataRow
        Dim drowCharge As DataRow
        Dim drowChargeLookup As DataRow
        Dim dtLookupCharges As DataTable = Nothing
        Try
            'code can be blank for any row, but description cannot
            Me.txtChargeCode.Text = Trim(Me.txtChargeCode.Text)
            ' A blank code is an error for an existing row. On a new row it is allowed and also
            ' clears the description, matching the rule in the description validator.
            If Me.txtChargeCode.Text = "" Then
                If Not Me.IsNewRow Then
                    Throw New System.Exception("Charge code is required.")
                Else
                    'blank out the text
                    Me.txtChargeCode.Text = ""
                    Me.cboChargeDescription.Text = ""
                End If
            Else
                'check if it is in the list box
                Dim strChargeCode As String
                Dim strChargeDesc As String

                strChargeCode = Me.txtChargeCode.Text
                ' Single quotes are doubled for the filter expression, so a code like A'B becomes
                ' ChargeCode='A''B' instead of breaking the filter.
                dracChargeArray = Me.GridPanel.LookupTables(0).Select("ChargeCode='" & strChargeCode.Replace("'", "''") & "'")

                If dracChargeArray.Length = 0 Then
                    'the charge code is not in the table, so lets look it up and add it
                    dtLookupCharges = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetCharge(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, strChargeCode).Tables(0)

                    ' The service returned no rows for this company and subscriber, so the code is
                    ' rejected and focus stays in the box.
                    If dtLookupCharges.Rows.Count = 0 Then
                        Throw New System.Exception("Invalid charge code.")
                    Else
                        strChargeCode = basMain.Nz(dtLookupCharges.Rows(0).Item("ChargeCode"))
                        strChargeDesc = basMain.Nz(dtLookupCharges.Rows(0).Item("ChargeDescription"))
                        basMain.Nz(dtLookupCharges.Rows(0).Item("ChargeType"))

                        'add the values to the datarow, load the control, set the model data
                        'add the row to the underlying datatable
                        drowChargeLookup = Me.GridPanel.LookupTables(0).NewRow()
                        ' The new lookup row takes the service's values, so later Select calls by
                        ' code or ID find it locally without another remote call.
                        drowChargeLookup.Item("ChargeID") = dtLookupCharges.Rows(0).Item("ChargeID")
                        drowChargeLookup.Item("ChargeCode") = strChargeCode
                        drowChargeLookup.Item("ChargeDescription") = dtLookupCharges.Rows(0).Item("ChargeDescription")
                        drowChargeLookup.Item("ChargeType") = dtLookupCharges.Rows(0).Item("ChargeType")

                        Me.GridPanel.LookupTables(0).Rows.Add(drowChargeLookup)
                        ' Accepts the added row in the lookup table so it is treated as unchanged
                        ' data, not as a pending insert.
                        Me.GridPanel.LookupTables(0).AcceptChanges()
                        'need to reload the combo box

                        With Me.cboChargeDescription
                            ' The combo is rebuilt from the whole table, sorted by description, so
                            ' the new charge appears in order and carries its ChargeID.
                            .Items.Clear()
                            For Each drowCharge In Me.GridPanel.LookupTables(0).Select("", "ChargeDescription")
                                .Items.Add(New basStringUtils.ComboItem(CStr(drowCharge.Item("ChargeDescription")), CInt(drowCharge.Item("ChargeID"))))
                            Next
                        End With

                        ' Setting the description can select the new item and trigger
                        ' SelectedIndexChanged, which rewrites the code box and recalculates
                        ' amounts. The code is therefore set again afterwards so the service's
                        ' code is what remains.
                        Me.cboChargeDescription.Text = strChargeDesc
                        Me.txtChargeCode.Text = strChargeCode
                    End If
                Else
                    'the combo box datarow is in the table. Load the Charge into the control
                    strChargeCode = basMain.Nz(dracChargeArray(0).Item("ChargeCode"))
                    strChargeDesc = basMain.Nz(dracChargeArray(0).Item("ChargeDescription"))
                    ' Normalises both boxes to the stored code and description, for example
                    ' replacing a typed code that differs only in spacing.
                    Me.cboChargeDescription.Text = strChargeDesc
                    Me.txtChargeCode.Text = strChargeCode
                End If
            End If
        Catch ex As Exception
            ' Cancelling validation keeps focus in the code box until a valid code is entered or,
            ' on a new row, the box is cleared.
            e.Cancel = True
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            dracChargeArray = Nothing
            drowCharge = Nothing
            drowChargeLookup = Nothing
            ' The fetched table can be disposed here because its values were already copied into
            ' the lookup row.
            If Not dtLookupCharges Is Nothing Then dtLookupCharges.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Syncs the code box to the chosen description and, on an audit details form, prices the
    ''' charge from the benchmark and contract rate profiles.
    ''' </summary>
    Private Sub cboChargeDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChargeDescription.SelectedIndexChanged
        Dim dracArray() As DataRow
        Try
            Dim intChargeID As Integer
            Dim dtAccessorialList As DataTable

            ' Skipped during PopulateMemberValues, so loading a stored row never recalculates its
            ' amounts.
            If Me.Populating = True Then Exit Sub

            Dim intBenchmarkRateProfileID, intContractRateProfileID As Integer
            Dim dtProfileChargeTable As DataTable
            Dim drowLoadInvoice As DataRow

            'Get the rate profiles in the audit detail form

            If TypeOf Me.ParentForm Is frmAuditDetails Then
                If Not Me.MemberDataRow Is Nothing Then
                    ' The row's own table is passed to CalculateChargeAmount below as the profile
                    ' charge table.
                    dtProfileChargeTable = Me.MemberDataRow.Table
                End If
                With CType(Me.ParentForm, frmAuditDetails)


                    'Get the rate profile accesorial table for obtaining charge amounts
                    dtAccessorialList = .RateProfileAccessorials

                    'Get the contract rate profile header. This has the units
                    drowLoadInvoice = .LoadInvoice

                    'Get the contract and benchmark rate profile pricing headers
                    If Not .ContractRateProfilePricing Is Nothing Then
                        ' A missing pricing header leaves the profile ID at 0, and the rate
                        ' lookups below then use RateProfileID = 0.
                        intContractRateProfileID = basMain.Nz(.ContractRateProfilePricing("RateProfileID"), 0)
                    End If
                    If Not .BenchmarkRateProfilePricing Is Nothing Then
                        intBenchmarkRateProfileID = basMain.Nz(.BenchmarkRateProfilePricing("RateProfileID"), 0)
                    End If
                End With
            End If

            'check to make sure it is not nothing
            If Me.cboChargeDescription.SelectedItem Is Nothing Then
                ' No selection is treated like the blank item, whose ID is 0, and clears the code.
                intChargeID = 0
            Else
                intChargeID = CType(Me.cboChargeDescription.SelectedItem, basStringUtils.ComboItem).ID
            End If

            'set the charge code
            If intChargeID = 0 Then
                Me.txtChargeCode.Text = ""
            Else
                'get the charge code
                dracArray = Me.GridPanel.LookupTables(0).Select("ChargeID = " & intChargeID.ToString())
                ' An ID missing from the lookup table also clears the code, instead of leaving a
                ' stale one.
                If dracArray.Length = 0 Then
                    Me.txtChargeCode.Text = ""
                Else
                    'Assign the charge code
                    Me.txtChargeCode.Text = CStr(basMain.Nz(dracArray(0).Item("ChargeCode")))
                End If
            End If

            'get the carrier dollar amount and set the row values
            If Not dtAccessorialList Is Nothing Then
                ' Amounts are only calculated when the parent is an audit details form (which
                ' supplies the accessorial list) and a real charge is chosen.
                If intChargeID > 0 Then
                    'load the benchmark charge amount
                    Dim dracRatesArray() As DataRow
                    Dim dblAccessorialAmount As Decimal
                    Dim decTotalUnits As Decimal
                    ' Finds the benchmark profile's rate for this charge. Only the first match is
                    ' used, and with no match the benchmark amount keeps its current value.
                    dracRatesArray = dtAccessorialList.Select("RateProfileID = " & intBenchmarkRateProfileID & " AND ChargeID = " & intChargeID)
                    'it should be less than or equal of 1, always
                    If dracRatesArray.Length > 0 Then
                        With dracRatesArray(0)
                            Select Case .Item("RateTypeDescription")
                                ' Weight-based rates use actual weight, and the "(Dim)" variants
                                ' use dimensional weight. Option Compare Text lets these labels
                                ' match regardless of case.
                                Case "Per Pound", "Per CWT", "Per Kilo"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalActualWeight"), 0))
                                    End If
                                Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalDimWeight"), 0))
                                    End If
                                Case "Per Mile", "Per Km"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("BillableMileage"), 0))
                                    End If
                                Case "Per Stop"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalStops"), 0))
                                    End If
                                    'we must deduct two stops from total, one is pickup and one is delivery
                                    decTotalUnits = CDec(IIf(decTotalUnits <= 2, 0, decTotalUnits - 2))
                                Case "Per Piece"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalPieces"), 0))
                                    End If
                                Case "Per Pallet"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalPallets"), 0))
                                    End If
                                ' Unrecognised rate types pass 0 units to the calculation.
                                Case Else
                                    decTotalUnits = 0 'don't care
                            End Select
                            'calculate the amount
                            dblAccessorialAmount = clsDataFunctions.CalculateChargeAmount(CDec(.Item("Rate")), decTotalUnits, CStr(.Item("RateTypeDescription")), CStr(.Item("ChargeType")), dtProfileChargeTable, basMain.pintCurrencyPrecision)
                        End With
                        'assign the amount
                        Me.tfdecBenchmarkChargeAmount.Value = dblAccessorialAmount
                    End If
                    'then, the contract charge amount
                    dracRatesArray = dtAccessorialList.Select("RateProfileID = " & intContractRateProfileID & " AND ChargeID = " & intChargeID)
                    ' The contract rate is worked out the same way as the benchmark rate, but for
                    ' the contract profile.
                    If dracRatesArray.Length > 0 Then
                        With dracRatesArray(0)
                            Select Case .Item("RateTypeDescription")
                                Case "Per Pound", "Per CWT", "Per Kilo"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalActualWeight"), 0))
                                    End If
                                Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalDimWeight"), 0))
                                    End If
                                Case "Per Mile", "Per Km"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("BillableMileage"), 0))
                                    End If
                                Case "Per Stop"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalStops"), 0))
                                    End If
                                    'we must deduct two stops from total, one is pickup and one is delivery
                                    decTotalUnits = CDec(IIf(decTotalUnits <= 2, 0, decTotalUnits - 2))
                                Case "Per Piece"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalPieces"), 0))
                                    End If
                                Case "Per Pallet"
                                    If Not drowLoadInvoice Is Nothing Then
                                        decTotalUnits = CDec(basMain.Nz(drowLoadInvoice.Item("TotalPallets"), 0))
                                    End If
                                Case Else
                                    decTotalUnits = 0 'don't care
                            End Select
                            'calculate the amount
                            dblAccessorialAmount = clsDataFunctions.CalculateChargeAmount(CDec(.Item("Rate")), decTotalUnits, CStr(.Item("RateTypeDescription")), CStr(.Item("ChargeType")), dtProfileChargeTable, basMain.pintCurrencyPrecision)
                        End With
                        'assign the amount
                        Me.tfdecCarrierChargeAmount.Value = dblAccessorialAmount
                        ' The contract result seeds the carrier, pay and contract boxes together,
                        ' so all three start equal until the user edits them.
                        Me.tfdecPayChargeAmount.Value = dblAccessorialAmount
                        Me.tfdecContractChargeAmount.Value = dblAccessorialAmount
                    End If
                End If
            End If
        Catch ex As Exception
            'handle the result properly
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            dracArray = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo from the grid panel's first lookup table, sorted by description. A GridPanel
    ''' must already be assigned, otherwise the error is only displayed.
    ''' </summary>
    Friend Overrides Sub InitializeControl()
        Try
            With Me.cboChargeDescription
                .Items.Clear()
                ' The blank first item has ID 0, which the selection handler treats as no charge
                ' and UpdateDataRow cannot resolve.
                .Items.Add(New basStringUtils.ComboItem("", 0))
                Dim drowCharge As DataRow
                For Each drowCharge In Me.GridPanel.LookupTables(0).Select("", "ChargeDescription")
                    .Items.Add(New basStringUtils.ComboItem(CStr(drowCharge.Item("ChargeDescription")), CInt(drowCharge.Item("ChargeID"))))
                Next
            End With
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the pay, carrier and contract boxes but not the benchmark box. It only acts on new
    ''' rows, and only copies into amounts that are still 0.
    ''' </summary>
    Private Sub tfdecPayChargeAmount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles tfdecPayChargeAmount.Validated, tfdecCarrierChargeAmount.Validated, tfdecContractChargeAmount.Validated
        If Me.IsNewRow Then
            If Not sender Is Me.tfdecContractChargeAmount Then
                If sender Is Me.tfdecPayChargeAmount Then
                    ' Entering a pay amount copies it to the carrier amount only while the load
                    ' invoice is editable, since the carrier amount is locked otherwise.
                    If Me.tfdecCarrierChargeAmount.Value = 0 And Not Me.GridPanel.LoadInvoiceIsReadOnly Then
                        Me.tfdecCarrierChargeAmount.Value = tfdecPayChargeAmount.Value
                    End If
                    ' The parent form must be an frmAuditDetails for this cast to succeed. The
                    ' "Benchmark" match ignores case because of Option Compare Text.
                    If CType(Me.ParentForm, frmAuditDetails).txtAuditProfileBillingMethod.Text = "Benchmark" Then
                        'align the benchmark charge amount and the pay charge amount
                        If Me.tfdecBenchmarkChargeAmount.Value = 0 And Not Me.GridPanel.LoadInvoiceIsReadOnly Then
                            Me.tfdecBenchmarkChargeAmount.Value = tfdecPayChargeAmount.Value
                        End If
                    End If
                Else 'we know it is the carrier charge amount
                    'we also want to align the pay charge amount in this case
                    If Me.tfdecPayChargeAmount.Value = 0 Then
                        ' A carrier amount entered first is copied back to an empty pay amount.
                        Me.tfdecPayChargeAmount.Value = tfdecCarrierChargeAmount.Value
                    End If
                End If
            Else 'it is the contract charge amount, want to align with pay charge amount for audit purposes
                ' A contract amount fills whichever of pay and carrier are still 0. For example,
                ' entering 125.00 with both at 0 sets both to 125.00, without checking the load
                ' invoice lock.
                If Me.tfdecPayChargeAmount.Value = 0 Then
                    Me.tfdecPayChargeAmount.Value = tfdecContractChargeAmount.Value
                    'this story came later.  Again, to save the user from mindless tasks
                End If
                If Me.tfdecCarrierChargeAmount.Value = 0 Then
                    Me.tfdecCarrierChargeAmount.Value = tfdecContractChargeAmount.Value
                End If
            End If
        End If

    End Sub

    Private Sub cboChargeDescription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboChargeDescription.Validating
        Try
            ' A description is required only on existing rows, so a new row can be left blank,
            ' matching the code validator.
            If Not Me.IsNewRow Then
                If Trim(Me.cboChargeDescription.Text) = "" Then
                    Throw New System.Exception("Charge description is required.")
                End If
            End If
        Catch ex As Exception
            ' Cancelling keeps focus in the combo until a description is supplied.
            e.Cancel = True
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally

        End Try
    End Sub

End Class
