' Validates and fills in the invoice charges grid as the user edits it, and mirrors each grid row
' into the LoadInvoiceCharges table of the load's dataset so invoice totals stay current.
' Charges_ColumnChanging corrects a proposed GL code, charge code, description or unit before it
' is committed, using mobjDTChargeCodes as a local cache of known charges. Charges_RowChanged then
' copies the committed row to the dataset, matching rows by LoadInvoiceChargeScreenID, and resyncs
' the totals. The Populating flag lets this form's own writes, including those made in
' CalculateRowChargeTotals, pass without being mirrored again. The rest handles the default GL
' code box, read-only switching, closing and the return form. Option Compare Text makes the string
' comparisons and Select Case tests here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmLoadInvoice : Inherits frmTFBase

#Region "Private Variables"

#End Region

#Region "Form Designer Variables"
    'Do not modify or move this section
    'This section is used by the Windows
    ' Form Designer

#End Region

#Region "Form Controls"
#Region "Charges Grid"
    ''' <summary>
    ''' This has no Handles clause, so it runs only where it is attached as a ColumnChanging
    ''' handler. It can rewrite e.ProposedValue and other columns of e.Row before the edit commits.
    ''' Writing to e.Row raises ColumnChanging again for that column, so this method re-enters
    ''' itself.
    ''' </summary>
    Private Sub Charges_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        Dim objGLCodesServer As IGLCodes
        Dim objLookupsServer As ILookups
        Dim objDT As DataTable
        Dim objFoundRows() As DataRow
        Dim objForm As Form
        Dim decMultFactor As Decimal
        Dim strChargeCode As String
        Dim objDR As DataRow
        Dim objMasterDR As DataRow
        Dim strNextChargeDescription As String
        Dim comboChargeCode As ChargeCodeDataGridComboBoxColumn
        Dim cboitm As ComboItem
        Dim intChargeID As Integer = 0
        Dim objFound() As DataRow

        Try

            ' Both server proxies are fetched on every column change, whichever column is being
            ' edited.
            objGLCodesServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes)
            objLookupsServer = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

            ' A blank GL code sets GLCodeID to 0. A code the server knows takes its ID. An unknown
            ' code shows a message and opens the GL code picker.
            If e.Column.ColumnName = "GLCode" Then
                If Nz(e.ProposedValue) <> "" Then
                    objDT = objGLCodesServer.GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(e.ProposedValue)).Tables(0)
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid GL code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' Before the picker opens, the type is marked "Charge" and the returned
                        ' code is cleared. The picker gets this form as ReturnForm, and after it
                        ' closes the chosen code is read from mstrChargeGLCode and
                        ' mintChargeGLCodeID.
                        mstrGLCodeType = "Charge"
                        mstrChargeGLCode = ""
                        objForm = New frmGLCodes
                        CType(objForm, frmGLCodes).ReturnForm = Me
                        If objForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                            ' On Cancel, the row's current GLCode becomes the proposed value, so
                            ' the edit changes nothing and GLCodeID is left as it was.
                            e.ProposedValue = e.Row("GLCode")
                        Else
                            e.ProposedValue = mstrChargeGLCode
                            e.Row("GLCodeID") = mintChargeGLCodeID
                        End If
                    Else
                        e.Row("GLCodeID") = objDT.Rows(0)("GLCodeID")
                    End If
                Else
                    e.Row("GLCodeID") = 0
                End If

            ElseIf e.Column.ColumnName = "ChargeCode" Then
                'Set a module-level flag that just says we're performing a charge code change
                mbInColumnChangingChargeCodeEvent = True

                ' A blank charge code clears only the description. ChargeType and GLCodeID keep
                ' their old values.
                If Nz(e.ProposedValue).Trim = "" Then
                    e.Row("ChargeDescription") = ""
                Else
                    strChargeCode = e.ProposedValue
                    'look it up in the table of charge codes we already have loaded
                    objFoundRows = mobjDTChargeCodes.Select("ChargeCode='" & strChargeCode.Replace("'", "''") & "'")
                    'If it wasn't found in our datatable for this grid, then query the DB
                    If objFoundRows.Length = 0 Then
                        ' Only a cache miss goes to the server. If the server has no match, the
                        ' proposed code, description and type are all blanked.
                        objDT = objLookupsServer.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strChargeCode).Tables(0)
                        If objDT.Rows.Count = 0 Then
                            e.ProposedValue = ""
                            e.Row("ChargeDescription") = ""
                            e.Row("ChargeType") = ""
                        Else
                            ' The row stores the code as spelled in the server's result, not as
                            ' typed.
                            strChargeCode = Nz(objDT.Rows(0)("ChargeCode"))
                            strNextChargeDescription = Nz(objDT.Rows(0)("ChargeDescription"))

                            comboChargeCode = New ChargeCodeDataGridComboBoxColumn
                            ' The combo used is the one on the grid's ChargeDescription column
                            ' style, so the description picker gains the new charge too.
                            comboChargeCode = DirectCast(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn)

                            'Insert this new row into the array behind this grid's combo
                            'so that it's there when we set strNextChargeDescription below
                            objMasterDR = mobjDTChargeCodes.NewRow
                            intChargeID = Nz(objDT.Rows(0)("ChargeID"), 0)
                            objMasterDR("ChargeID") = objDT.Rows(0)("ChargeID")
                            objMasterDR("ChargeCode") = strChargeCode
                            objMasterDR("ChargeDescription") = objDT.Rows(0)("ChargeDescription")
                            objMasterDR("ChargeType") = objDT.Rows(0)("ChargeType")

                            'Add it to the current datatable of charge codes for the grids
                            mobjDTChargeCodes.Rows.Add(objMasterDR)
                            'now that we added it, we can accept changes to it, because we aren't going
                            'to be saving this data table back to the database
                            mobjDTChargeCodes.AcceptChanges()

                            'Now that we have added it to the table of charge codes,
                            'we can repopulate the combo with this table (so it has this newly found
                            'charge code in it)
                            comboChargeCode.ColumnComboBox.Items.Clear()

                            ' An empty filter with a sort returns every cached charge ordered by
                            ' description. Each combo item carries the ChargeID, which the
                            ' ChargeDescription branch matches against the cache.
                            objFound = mobjDTChargeCodes.Select("", "ChargeDescription")
                            For Each objDR In objFound
                                comboChargeCode.ColumnComboBox.Items.Add(New ComboItem(CType(objDR("ChargeDescription"), String), CType(objDR("ChargeID"), Integer)))
                            Next

                            ' The description is written while the charge-code flag is still True.
                            ' The nested ChargeDescription event therefore exits before it can
                            ' overwrite the code.
                            e.ProposedValue = strChargeCode
                            e.Row("ChargeDescription") = strNextChargeDescription
                            e.Row("ChargeType") = Nz(objDT.Rows(0)("ChargeType"))
                        End If
                    Else
                        ' On a cache hit the cached row supplies the ID, the canonical code, the
                        ' description and the type. The server is not called.
                        intChargeID = Nz(objFoundRows(0)("ChargeID"), 0)

                        strChargeCode = Nz(objFoundRows(0)("ChargeCode"))
                        strNextChargeDescription = Nz(objFoundRows(0)("ChargeDescription"))

                        e.Row("ChargeDescription") = strNextChargeDescription
                        e.Row("ChargeType") = Nz(objFoundRows(0)("ChargeType"))
                        e.ProposedValue = strChargeCode
                    End If

                    ' A default GL code is looked up only when the charge resolved to a non-zero
                    ' ID. The event args are passed on so that call can change the same row.
                    If intChargeID <> 0 Then
                        GetDefaultGLCodeForCharge(e, intChargeID)
                    End If
                End If

                ' The flag is also cleared in Finally. Without that, an exception would leave it
                ' True and block later description-driven code changes.
                mbInColumnChangingChargeCodeEvent = False

            ElseIf e.Column.ColumnName = "ChargeDescription" Then
                ' The code uses the combo's selected item rather than e.ProposedValue, and matches
                ' it to the cache by ChargeID. With nothing selected, no other column changes.
                cboitm = CType(CType(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn).ColumnComboBox.SelectedItem, ComboItem)
                If Not cboitm Is Nothing Then
                    For Each objMasterDR In mobjDTChargeCodes.Rows
                        If objMasterDR("ChargeID") = cboitm.ID() Then
                            ' During a charge-code change the code is already set, so nothing is
                            ' copied. Otherwise, writing ChargeCode here re-enters this method
                            ' through its ChargeCode branch, which normally finds the code in the
                            ' cache.
                            If mbInColumnChangingChargeCodeEvent = True Then Exit For
                            e.Row("ChargeCode") = objMasterDR("ChargeCode")
                            e.Row("ChargeType") = objMasterDR("ChargeType")
                            Exit For
                        End If
                    Next

                End If
            ElseIf e.Column.ColumnName = "ChargeUnits" Then
                ' The quantity is recomputed only when the unit actually changes. The Select Case
                ' tests are case-insensitive under Option Compare Text.
                If e.ProposedValue <> e.Row("ChargeUnits") Then
                    Select Case e.ProposedValue
                        Case "Per Pound", "Per CWT", "Per Kilo"
                            ' Quantities are parsed from the totals labels on the form. Text that
                            ' is not numeric makes CDec throw, and the Catch below reports it.
                            decMultFactor = CDec(lblTotalActualWeightData.Text)
                        Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)"
                            decMultFactor = CDec(lblTotalDimWeightData.Text)
                        Case "Per Mile", "Per Km"
                            decMultFactor = tfdecBillableMileage.Value
                        Case "Per Stop"
                            decMultFactor = CDec(lblTotalStopsData.Text)
                            ' The first two stops are free. For example, 5 stops give a quantity
                            ' of 3, and 1 or 2 stops give 0.
                            decMultFactor = CDec(IIf(decMultFactor <= 2, 0, (decMultFactor - 2)))
                        Case "Per Piece"
                            decMultFactor = CDec(lblTotalPiecesData.Text)
                        Case "Per Pallet"
                            decMultFactor = CDec(lblTotalPalletsData.Text)
                        ' Any other unit, including the percentage units, gets a quantity of 0.
                        Case Else
                            decMultFactor = 0
                    End Select
                    e.Row("ChargeUnitQuantity") = decMultFactor

                    'update amount now for percentage charges
                    Select Case e.ProposedValue
                        ' The new unit is passed as e.ProposedValue because e.Row("ChargeUnits")
                        ' still holds the old unit until this event finishes. The whole table is
                        ' passed, so the amount can depend on other rows.
                        Case "% of Net", "% of Gross"
                            e.Row("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(CDec(Nz(e.Row("UnitCharge"), 0)), _
                                                CDec(Nz(e.Row("ChargeUnitQuantity"), 0)), e.ProposedValue, Nz(e.Row("ChargeType")), _
                                                e.Row.Table, pintCurrencyPrecision)
                    End Select
                    ' The grid is refreshed so the other columns written here show at once.
                    grdCharges.Refresh()
                End If
            End If

        Catch ex As Exception
            ' The exception is reported, not rethrown, so the edit still commits with whatever
            ' e.ProposedValue held when the error occurred.
            ShowErrorMsg(ex, False)
        Finally

            objGLCodesServer = Nothing
            If e.Column.ColumnName = "ChargeCode" Then mbInColumnChangingChargeCodeEvent = False
            If Not objDT Is Nothing Then objDT.Dispose()
            objDT = Nothing
            If Not objForm Is Nothing Then objForm.Dispose()
            objForm = Nothing
            cboitm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Every added, changed or deleted grid row is copied to LoadInvoiceCharges, and the totals are
    ''' then resynced. Nothing is copied while closing or while Populating is True. That flag covers
    ''' the amount writes made by CalculateRowChargeTotals.
    ''' </summary>
    Private Sub Charges_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Try
            ' mbClosing is set only when the form closes with no unsaved changes.
            If mbClosing Then Exit Sub
            If Not Populating Then
                Try
                    Dim objMasterDR As DataRow
                    Dim objDR As DataRow
                    Dim intChargeScreenID As Integer
                    Dim lngChargeID As Integer
                    Dim strChargeCode As String
                    Dim intGLCodeID As Integer
                    Dim objColumn As DataColumn


                    Dim objLookupsServer As ILookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

                    ' The ChargeID is found by scanning the cached charges for the code, a
                    ' comparison that is case-insensitive. A code that is blank or not in the
                    ' cache leaves the ID at 0.
                    strChargeCode = Nz(e.Row("ChargeCode"))
                    intGLCodeID = Nz(e.Row("GLCodeID"), 0)

                    If strChargeCode <> "" Then
                        'Find this record
                        For Each objMasterDR In mobjDTChargeCodes.Rows
                            If objMasterDR("ChargeCode") = strChargeCode Then
                                lngChargeID = CType(objMasterDR("ChargeID"), Integer)
                                Exit For
                            End If
                        Next
                    Else
                        lngChargeID = 0
                    End If

                    Modified = True

                    ' On Add, the amount is calculated first so the copied values include it. The
                    ' ItemArray copy is by position, so the grid table's columns must line up in
                    ' order with LoadInvoiceCharges. The keys, ChargeID and GLCodeID are then
                    ' overwritten.
                    If e.Action = DataRowAction.Add Then
                        'Calculate it first
                        CalculateRowChargeTotals(e.Row)

                        'Add this new row to the Charges table for this load
                        objDR = mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
                        objDR.ItemArray = e.Row.ItemArray
                        objDR("LoadID") = mobjDRInvoice("LoadID")
                        objDR("LoadInvoiceID") = mobjDRInvoice("LoadInvoiceID")
                        objDR("LoadInvoiceScreenID") = mobjDRInvoice("LoadInvoiceScreenID")
                        objDR("LoadInvoiceChargeID") = 0
                        objDR("ChargeID") = lngChargeID
                        objDR("GLCodeID") = intGLCodeID
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(objDR)

                    ElseIf e.Action = DataRowAction.Delete Then
                        'The delete already occured so mark the matching record for deletion on the
                        'dependent table.
                        intChargeScreenID = e.Row("LoadInvoiceChargeScreenID")
                        ' Rows already marked Deleted are skipped because reading their fields
                        ' throws. Only the first matching row is deleted.
                        For Each objDR In mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows
                            If objDR.RowState <> DataRowState.Deleted Then
                                If objDR("LoadInvoiceChargeScreenID") = intChargeScreenID Then
                                    objDR.Delete()
                                    Exit For
                                End If
                            End If
                        Next

                    ElseIf e.Action = DataRowAction.Change Then
                        'Calculate it first
                        CalculateRowChargeTotals(e.Row)

                        'Update the dependent row (update it's data)
                        intChargeScreenID = e.Row("LoadInvoiceChargeScreenID")
                        ' On Change, values are copied by column name, so every LoadInvoiceCharges
                        ' column except the four key columns must also exist in the grid table.
                        ' ChargeID and GLCodeID are then replaced with the resolved values.
                        For Each objDR In mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows
                            If objDR.RowState <> DataRowState.Deleted Then
                                If objDR("LoadInvoiceChargeScreenID") = intChargeScreenID Then
                                    'Update each from the current record
                                    For Each objColumn In objDR.Table.Columns
                                        'never reset primary keys
                                        If objColumn.ColumnName <> "LoadID" And objColumn.ColumnName <> "LoadInvoiceID" And _
                                                objColumn.ColumnName <> "LoadInvoiceScreenID" And objColumn.ColumnName <> "LoadInvoiceChargeID" Then
                                            objDR(objColumn.ColumnName) = e.Row(objColumn.ColumnName)
                                        End If
                                    Next
                                    objDR.Item("ChargeID") = lngChargeID
                                    objDR.Item("GLCodeID") = intGLCodeID
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                    'Update the total charges for this invoice and carrier
                    mobjLoad.SyncLoadTotals(False)

                    ' The label is read after SyncLoadTotals, so it shows the invoice amount that
                    ' was just recomputed. A null amount shows as 0 in currency format.
                    lblTotalChargesData.Text = Format(Nz(mobjDRInvoice("LoadInvoiceAmount"), 0), "Currency")

                    ' OnResize is called with empty args so the form's resize handling runs again
                    ' after the totals change.
                    OnResize(New System.EventArgs)

                Catch ex As Exception
                    ShowErrorMsg(ex, False)
                Finally
                    ' UpdateUI runs in Finally, so the UI is refreshed even after an error.
                    UpdateUI()
                End Try
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Populating while writing ChargeAmount and recalculating dependent charges, so
    ''' Charges_RowChanged ignores those writes. Populating is set to False afterwards rather than
    ''' restored, so a caller that was already populating sees False on return.
    ''' </summary>
    Private Sub CalculateRowChargeTotals(ByRef objDR As DataRow)

        Try
            Populating = True

            'Anytime a unit charge, quantity charge, or charge type is change, update the amount column
            objDR.Item("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(CDec(Nz(objDR.Item("UnitCharge"), 0)), _
                                                CDec(Nz(objDR.Item("ChargeUnitQuantity"), 0)), Nz(objDR.Item("ChargeUnits")), _
                                                Nz(objDR.Item("ChargeType")), _
                                                objDR.Table, pintCurrencyPrecision)

            ' The whole table is passed after this row's amount is updated, so dependent charges
            ' are worked out from the new amount.
            RecalculateDependentCharges(objDR.Table)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Populating = False
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' mbClosing is set only when nothing is modified. With unsaved changes it stays False, and
    ''' grid rows are still mirrored during closing.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Modified Then
            mbClosing = True
        End If
        MyBase.OnClosing(e)
    End Sub


#Region "  Else Area  "

    ''' <summary>
    ''' Setting the value also toggles the three lookup links to the opposite state. Read-only
    ''' disables them.
    ''' </summary>
    Friend Overrides Property IsReadOnly() As Boolean
        Get
            Return MyBase.IsReadOnly
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsReadOnly() = Value
            lnkGetAgentCode.Enabled = Not Value
            lnkGetBillToCode.Enabled = Not Value
            lnkGetDefaultGLCode.Enabled = Not Value
        End Set
    End Property


    Private Sub txtDefaultGLCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultGLCode.TextChanged
        ' Text filled in while populating is not counted as a user edit.
        If Not Populating Then mbDefaultGLCodeModified = True
    End Sub

    ''' <summary>
    ''' The code is validated only if it was edited since the box got focus. A blank box sets the ID
    ''' to 0. An unknown code shows a message, restores mstrDefaultGLCode and returns focus to the
    ''' box.
    ''' </summary>
    Private Sub txtDefaultGLCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultGLCode.Leave
        Dim objDT As DataTable

        Try
            If mbDefaultGLCodeModified Then
                If Trim(txtDefaultGLCode.Text) = "" Then
                    DefaultGLCodeID = 0
                Else

                    objDT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IGLCodes,BridaLin")), IGLCodes).GetGLCode(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, txtDefaultGLCode.Text).Tables(0)
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid GL code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        txtDefaultGLCode.Text = mstrDefaultGLCode
                        ' Restoring the text raises TextChanged, which sets the flag again, so it
                        ' is cleared here.
                        mbDefaultGLCodeModified = False
                        txtDefaultGLCode.Focus()
                    Else
                        DefaultGLCodeID = CType(objDT.Rows(0)("GLCodeID"), Integer)
                    End If
                End If
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The flag is cleared on every exit, so leaving the box again without editing does not
            ' repeat the server lookup.
            mbDefaultGLCodeModified = False
            If Not objDT Is Nothing Then objDT.Dispose()
        End Try
    End Sub

    Private Sub txtDefaultGLCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultGLCode.Enter
        mbDefaultGLCodeModified = False
    End Sub

    Private Sub lnkGetDefaultGLCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetDefaultGLCode.LinkClicked
        Dim objForm As frmGLCodes

        Try
            ' The type is marked "Default" here, but the GL code branch of Charges_ColumnChanging
            ' marks it "Charge". Both open the same picker with this form as ReturnForm, so the
            ' type shows which field the chosen code is for.
            mstrGLCodeType = "Default"

            objForm = New frmGLCodes
            objForm.ReturnForm = Me
            objForm.ShowDialog(Me)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objForm Is Nothing Then objForm.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Form values are pushed to the dataset first, so the bill-to prompt sees the new payment
    ''' method. Bill-to and, for "Charge" invoices, the orders are redisplayed only when the prompt
    ''' call returns True.
    ''' </summary>
    Private Sub cboMethodOfPayment_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMethodOfPayment.SelectedIndexChanged
        If Not Populating Then

            UpdateDataSetValues()

            If SetLoadInvoiceBillToWithPrompt(mobjLoad, mintLoadInvoiceScreenID, -1) Then
                DisplayBillToInfo()
                If mstrLoadInvoiceType = "Charge" Then
                    DisplayLoadInvoiceOrders()
                End If
            End If
        End If
    End Sub


#Region "Switch Invoice Types (Tab Clicks) Event Handlers"

    ''' <summary>
    ''' Switching tabs re-runs the resize layout for the newly shown page.
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        OnResize(e)
    End Sub

#End Region


#Region "  Misc  "

    ''' <summary>
    ''' The load form is cached in mfrmLoadForm only when the value is a frmLoad. Any other value
    ''' leaves mfrmLoadForm unchanged.
    ''' </summary>
    Public Overrides Property ReturnForm() As Object
        Get
            Return MyBase.ReturnForm
        End Get
        Set(ByVal Value As Object)
            MyBase.ReturnForm() = Value
            If TypeOf Value Is frmLoad Then
                mfrmLoadForm = Value
            End If
        End Set
    End Property

#End Region

#End Region

#End Region

End Class
