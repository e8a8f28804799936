' Builds the column layouts of the quote's item and charge grids and keeps charge rows consistent
' while they are edited. SetupItemsTableStyle rebinds dgvItems to a new DataView over
' CustomerOrderItems and rebuilds every column. SetupChargesTableStyle fills mobjDTChargeCodes,
' builds a DataGridTableStyle for grdCharges, binds it, and hooks Charges_ColumnChanging, which
' reads that table and the style's description combo, so setup must run before charge edits can be
' resolved. The handler uses the form flag mbInColumnChangingChargeCodeEvent to stop ChargeCode
' and ChargeDescription from rewriting each other in a loop. Option Compare Text makes the plain
' string comparisons and Select Case tests here case-insensitive.
Option Compare Text
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects
Imports PRILAVEX.basMain
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basDataGrid
Imports PRILAVEX.DataGridTextBoxCombo
Imports PRILAVEX.basStringUtils

Partial Public Class frmQuote
    Inherits PRILAVEX.frmTFBase

#Region " Class Level Variables "

#End Region
#Region " Form Methods "

    ''' <summary>
    ''' Can be called again to rebuild the grid. A zero contact ID means the quote's own
    ''' OrderContactID is used, and an empty commodity means no extra description is added.
    ''' </summary>
    Private Sub SetupItemsTableStyle(Optional ByVal intOrderContactID As Integer = 0, Optional ByVal strDefaultCommodity As String = "")
        Dim objDT As DataTable
        Dim objDTContactItems As DataTable
        Dim arstrImportItemDescriptions As ArrayList
        Dim objComboBoxColumn As DataGridViewComboBoxColumn

        Try
            ' Read once and used for every unit label below. Any value other than "Metric"
            ' (compared without regard to case) gives imperial labels, so "metric" shows kg and
            ' cm, but an empty value shows lbs and in.
            Dim strSystemOfMeasurement As String = Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement"))

            Dim objLookups As ILookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
            ' A new view is created on each call, so the handler wiring and the Allow* flags at
            ' the end must be set on this view every time.
            Dim objDataView As New DataView(mobjQuote.QuoteDataSet.Tables("CustomerOrderItems"))
            dgvItems.DataSource = objDataView

            ' Setup Autocomplete Item Descriptions
            Dim objContacts As IContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

            ' Zero stands for "not supplied". The quote row's OrderContactID is used instead, and
            ' a null there becomes 0.
            If intOrderContactID = 0 Then
                intOrderContactID = Nz(mobjQuote.QuoteDataRow("OrderContactID"), 0I)
            End If

            ' The first table of the contact's item list is also kept in mobjDTOrderContactItems,
            ' so the form holds the list loaded for the current contact.
            objDTContactItems = objContacts.GetContactItems(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intOrderContactID).Tables(0)
            mobjDTOrderContactItems = objDTContactItems

            objDT = DirectCast(dgvItems.DataSource, DataView).Table

            ' Runs before Columns.Clear and only when an earlier call has already placed the
            ' Description column at index 1. It captures the text each row currently shows (blank
            ' rows give ""), so those values stay selectable in the rebuilt dropdown.
            If dgvItems.Columns.Count > 2 AndAlso dgvItems.Columns(1).HeaderText = "Description" Then
                arstrImportItemDescriptions = New ArrayList
                For Each objDR As DataGridViewRow In dgvItems.Rows
                    arstrImportItemDescriptions.Add(objDR.Cells(1).FormattedValue.ToString)
                Next
            End If

            ' Columns are defined by hand below. Without this, the grid would add its own column
            ' for every table field once the columns are cleared.
            dgvItems.AutoGenerateColumns = False
            dgvItems.Columns.Clear()


            Dim objDataGridTextBoxColumn As DataGridViewTextBoxColumn

            ' Display ItemCode column
            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "ItemCode"
            objDataGridTextBoxColumn.HeaderText = "Code"
            objDataGridTextBoxColumn.Name = "Code"
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            ' Setup ItemDescription column
            objComboBoxColumn = New DataGridViewComboBoxColumn
            With objComboBoxColumn
                .DataPropertyName = "ItemDescription"
                .HeaderText = "Description"
                .Name = "Description"
                .Width = 120
            End With

            With objComboBoxColumn
                .Items.Clear()

                ' A DataGridViewComboBoxColumn raises DataError for any cell value that is not in
                ' Items, so every description already stored in a row is added as well. Contact
                ' items come first. Row descriptions are then added only if they are new, and when
                ' the contact has no items they are added with no duplicate check.
                If objDTContactItems.Rows.Count > 0 Then
                    For Each objDR As DataRow In objDTContactItems.Rows
                        .Items.Add(objDR.Item("ItemDescription").ToString)
                    Next

                    ' Select() with no filter returns the table's current rows. A DBNull
                    ' description becomes "" through ToString.
                    For Each objDR As DataRow In objDT.Select()
                        If objComboBoxColumn.Items.Contains(objDR.Item("ItemDescription").ToString) = False Then
                            .Items.Add(objDR.Item("ItemDescription").ToString)
                        End If
                    Next
                Else
                    For Each objDR As DataRow In objDT.Select()
                        .Items.Add(objDR.Item("ItemDescription").ToString)
                    Next
                End If

                ' The default commodity is appended only when it is non-empty and not already
                ' listed, so rows defaulted to it display without a DataError.
                If strDefaultCommodity <> "" Then
                    If objComboBoxColumn.Items.Contains(strDefaultCommodity) = False Then
                        .Items.Add(strDefaultCommodity)
                    End If
                End If

                ' Only set when the earlier grid layout was captured above. Previously shown
                ' descriptions are appended last and skipped if they are already present.
                If arstrImportItemDescriptions IsNot Nothing Then
                    For Each strImportItemDescription As String In arstrImportItemDescriptions
                        If objComboBoxColumn.Items.Contains(strImportItemDescription) = False Then
                            .Items.Add(strImportItemDescription)
                        End If
                    Next
                End If
            End With
            ' Cells holding DBNull display blank instead of a null placeholder.
            objComboBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objComboBoxColumn)

            ' Setup ItemClass column
            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "FreightClass"
            objDataGridTextBoxColumn.HeaderText = "Class"
            objDataGridTextBoxColumn.Name = "Class"
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            ' Setup PackageType column
            objComboBoxColumn = New DataGridViewComboBoxColumn
            With objComboBoxColumn
                .DataPropertyName = "PackageType"
                .HeaderText = "Handling Unit Type"
                .Name = "Package Type"
                .Width = 120
            End With

            ' The package list comes only from clsDataFunctions.GetPackageTypes and is not merged
            ' with values already stored in rows.
            Dim arPackageTypes As ArrayList = clsDataFunctions.GetPackageTypes
            With objComboBoxColumn
                .Items.Clear()

                For Each strPackageType As String In arPackageTypes
                    .Items.Add(strPackageType)
                Next
            End With
            objComboBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objComboBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            ' The Name differs from the bound field: code that finds this column by name must use
            ' "Packages", not "Pallets". The same applies to "Package Type" and "Dim Weight".
            objDataGridTextBoxColumn.DataPropertyName = "Pallets"
            objDataGridTextBoxColumn.HeaderText = "Handling Units"
            objDataGridTextBoxColumn.Name = "Packages"
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "Pieces"
            objDataGridTextBoxColumn.HeaderText = "Pieces"
            objDataGridTextBoxColumn.Name = "Pieces"
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "ActualWeight"
            objDataGridTextBoxColumn.Name = "Weight"
            objDataGridTextBoxColumn.Width = 120
            ' Only the header text changes. The stored ActualWeight value is shown as-is under
            ' either label.
            If strSystemOfMeasurement = "Metric" Then
                objDataGridTextBoxColumn.HeaderText = "Act. Weight (kg)"
            Else
                objDataGridTextBoxColumn.HeaderText = "Act. Weight (lbs)"
            End If
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "Length"
            objDataGridTextBoxColumn.Name = "Length"
            If strSystemOfMeasurement = "Metric" Then
                objDataGridTextBoxColumn.HeaderText = "Length (cm)"
            Else
                objDataGridTextBoxColumn.HeaderText = "Length (in)"
            End If
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "Width"
            objDataGridTextBoxColumn.Name = "Width"
            If strSystemOfMeasurement = "Metric" Then
                objDataGridTextBoxColumn.HeaderText = "Width (cm)"
            Else
                objDataGridTextBoxColumn.HeaderText = "Width (in)"
            End If
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "Height"
            objDataGridTextBoxColumn.Name = "Height"
            If strSystemOfMeasurement = "Metric" Then
                objDataGridTextBoxColumn.HeaderText = "Height (cm)"
            Else
                objDataGridTextBoxColumn.HeaderText = "Height (in)"
            End If
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "Cube"
            objDataGridTextBoxColumn.Name = "Cube"
            If strSystemOfMeasurement = "Metric" Then
                objDataGridTextBoxColumn.HeaderText = "Cube (m³)"
            Else
                objDataGridTextBoxColumn.HeaderText = "Cube (ft³)"
            End If
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            ' Cube and DimWeight cannot be typed into the grid. This grid never edits these
            ' values.
            objDataGridTextBoxColumn.ReadOnly = True
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridViewTextBoxColumn
            objDataGridTextBoxColumn.DataPropertyName = "DimWeight"
            objDataGridTextBoxColumn.Name = "Dim Weight"
            objDataGridTextBoxColumn.HeaderText = "Dim Weight"
            objDataGridTextBoxColumn.DefaultCellStyle.NullValue = ""
            objDataGridTextBoxColumn.ReadOnly = True
            dgvItems.Columns.Add(objDataGridTextBoxColumn)

            ' Setup Stackable column
            Dim objHasColumn As DataGridViewComboBoxColumn
            objHasColumn = New DataGridViewComboBoxColumn
            With objHasColumn
                ' Bound to a text field, so the stored values must be exactly "No" or "Yes" to
                ' match the two items; anything else triggers the combo column's DataError.
                .DataPropertyName = "IsStackableYesNo"
                .HeaderText = "Stackable?"
                .Name = "Stackable?"
                .Width = 80
            End With

            With objHasColumn
                .Items.Clear()
                .Items.Add("No")
                .Items.Add("Yes")
            End With
            dgvItems.Columns.Add(objHasColumn)

            ' Setup HazMat column
            objHasColumn = New DataGridViewComboBoxColumn
            With objHasColumn
                .DataPropertyName = "IsHazMatYesNo"
                .HeaderText = "Haz?"
                .Name = "Haz?"
                .Width = 80
            End With

            With objHasColumn
                .Items.Clear()
                .Items.Add("No")
                .Items.Add("Yes")
            End With
            dgvItems.Columns.Add(objHasColumn)

            ' Removing before adding keeps exactly one subscription per table when this method
            ' runs again. RowDeleting shares Items_RowChanged because both events use the same
            ' DataRowChangeEventHandler signature.
            RemoveHandler DirectCast(dgvItems.DataSource, DataView).Table.RowChanged, AddressOf Items_RowChanged
            AddHandler DirectCast(dgvItems.DataSource, DataView).Table.RowChanged, AddressOf Items_RowChanged
            RemoveHandler DirectCast(dgvItems.DataSource, DataView).Table.RowDeleting, AddressOf Items_RowChanged
            AddHandler DirectCast(dgvItems.DataSource, DataView).Table.RowDeleting, AddressOf Items_RowChanged

            ' Read-only quotes block adding, editing and deleting at the view level, whatever the
            ' grid's own settings are.
            DirectCast(dgvItems.DataSource, DataView).AllowNew = Not IsReadOnly
            DirectCast(dgvItems.DataSource, DataView).AllowEdit = Not IsReadOnly
            DirectCast(dgvItems.DataSource, DataView).AllowDelete = Not IsReadOnly

        Catch objException As Exception
            ' The error is shown and not rethrown, so a failure partway leaves only the columns
            ' added up to that point.
            ShowErrorMsg(objException, False)
        Finally
            objDT = Nothing
            objDTContactItems = Nothing
            arstrImportItemDescriptions = Nothing
            objComboBoxColumn = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Loads the charge lookup table, adds any charges the quote already uses that are not in that
    ''' table, builds the legacy DataGrid style for CustomerOrderCharges, then binds the grid and
    ''' wires its edit handlers.
    ''' </summary>
    Private Sub SetupChargesTableStyle()

        Try
            ' First load the charge codes that will be used in the datagrid
            Dim objLookups As ILookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))
            mobjDTChargeCodes = New System.Data.DataTable("ChargeCodes")

            mobjDTChargeCodes = objLookups.GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, False).Tables(0)

            ' Add a blank row to the charge codes datatable
            Dim objNewDR As System.Data.DataRow = mobjDTChargeCodes.NewRow()
            objNewDR("ChargeID") = 0
            objNewDR("ChargeCode") = ""
            objNewDR("ChargeDescription") = ""
            mobjDTChargeCodes.Rows.Add(objNewDR)

            ' Each existing charge row is matched by ChargeID against the loaded list with a
            ' linear scan. An unmatched ID is fetched on its own and appended, so its description
            ' still has a combo entry.
            For Each objDR As System.Data.DataRow In mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges").Rows()
                Dim intChargeID As Integer = objDR.Item("ChargeID")
                Dim blnFound As Boolean = False
                For Each objDR2 As DataRow In mobjDTChargeCodes.Rows
                    If objDR2.Item("ChargeID") = intChargeID Then
                        blnFound = True
                        Exit For
                    End If
                Next

                If Not blnFound Then
                    Dim objDT As System.Data.DataTable
                    objDT = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intChargeID).Tables(0)
                    ' The message names the row's stored ChargeCode. The quote row itself is kept,
                    ' only without a lookup entry.
                    If objDT.Rows.Count = 0 Then
                        MsgBox("Charge code '" & Nz(objDR.Item("ChargeCode")) & "' could not be retrieved from the database.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                    Else
                        objNewDR = mobjDTChargeCodes.NewRow()
                        objNewDR("ChargeID") = objDT.Rows(0)("ChargeID")
                        objNewDR("ChargeCode") = objDT.Rows(0)("ChargeCode")
                        objNewDR("ChargeDescription") = objDT.Rows(0)("ChargeDescription")
                        objNewDR("ChargeType") = objDT.Rows(0)("ChargeType")
                        mobjDTChargeCodes.Rows.Add(objNewDR)
                    End If
                End If
            Next

            ' Marks the appended rows as unchanged, so the lookup table carries no pending row
            ' states.
            mobjDTChargeCodes.AcceptChanges()

            ' Now set up the columns of the datagrid
            Dim objDataGridTextBoxColumn As System.Windows.Forms.DataGridTextBoxColumn
            Dim objDataGridComboBoxColumn As DataGridTextBoxCombo.DataGridComboBoxColumn
            Dim objComboBoxColumn_ChargeCodeDataGridComboBoxColumn As ChargeCodeDataGridComboBoxColumn
            Dim objDV As DataView

            ' The MappingName must equal the bound table's name, or the DataGrid ignores this
            ' style and falls back to default columns.
            Dim objDGTS_CustomerQuoteCharge As New DataGridTableStyle
            objDGTS_CustomerQuoteCharge.MappingName = "CustomerOrderCharges"

            objDataGridTextBoxColumn = New DataGridTextBoxColumn
            With objDataGridTextBoxColumn
                .NullText = ""
                .MappingName = "ChargeCode"
                .HeaderText = "Code"
                .Width = 40
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridTextBoxColumn)

            objComboBoxColumn_ChargeCodeDataGridComboBoxColumn = New ChargeCodeDataGridComboBoxColumn
            With objComboBoxColumn_ChargeCodeDataGridComboBoxColumn
                .NullText = ""
                .MappingName = "ChargeDescription"
                .HeaderText = "Charge Description"
                .Width = 120

                ' Items are added in description order. Each ComboItem pairs the shown description
                ' with its ChargeID, which Charges_ColumnChanging uses to find the chosen charge.
                For Each objDR As System.Data.DataRow In mobjDTChargeCodes.Select("", "ChargeDescription")
                    .ColumnComboBox.Items.Add(New ComboItem(objDR("ChargeDescription"), objDR("ChargeID")))
                Next
                .ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                .ColumnComboBox.DropDownWidth = 200
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objComboBoxColumn_ChargeCodeDataGridComboBoxColumn)

            objDataGridTextBoxColumn = New DataGridTextBoxColumn
            With objDataGridTextBoxColumn
                .NullText = ""
                .MappingName = "UnitCharge"
                .HeaderText = "Unit Charge"
                ' Shows the unit charge with exactly two decimals, for example 12.5 as 12.50.
                .Format = "0.00"
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridTextBoxColumn)

            objDataGridComboBoxColumn = New PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn
            With objDataGridComboBoxColumn
                .MappingName = "ChargeUnits"
                .HeaderText = "Units"
                .Width = 120
            End With

            ' Load up the data in the charge units column
            Dim objDT_ChargeUnitTypes As System.Data.DataTable = objLookups.GetRateTypes(pRequestSettings, Nz(mobjQuote.QuoteDataRow("SystemOfMeasurement"))).Tables(0)
            With objDataGridComboBoxColumn.ColumnComboBox
                .DropDownStyle = ComboBoxStyle.DropDownList
                .Items.Clear()
                'Add a blank entry in the beginning of the list
                .Items.Add("")
                For Each objDR As System.Data.DataRow In objDT_ChargeUnitTypes.Rows
                    .Items.Add(objDR("RateTypeDescription"))
                Next
                .SelectedIndex = 0
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridComboBoxColumn)

            objDataGridTextBoxColumn = New DataGridTextBoxColumn
            With objDataGridTextBoxColumn
                .NullText = ""
                .MappingName = "ChargeUnitQuantity"
                .HeaderText = "Quantity"
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridTextBoxColumn
            With objDataGridTextBoxColumn
                .NullText = ""
                .MappingName = "ChargeAmount"
                .HeaderText = "Charge Amt"
                ' "c" formats the amount as currency for the current culture. The column is
                ' read-only, so amounts are only set by code.
                .Format = "c"
                .ReadOnly = True
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridTextBoxColumn)

            objDataGridTextBoxColumn = New DataGridTextBoxColumn
            With objDataGridTextBoxColumn
                .NullText = ""
                .MappingName = "ChargeComments"
                .HeaderText = "Comments"
            End With
            objDGTS_CustomerQuoteCharge.GridColumnStyles.Add(objDataGridTextBoxColumn)

            ' Earlier styles are cleared first. The collection rejects a second style with the
            ' same MappingName when this method runs again.
            grdCharges.TableStyles.Clear()
            grdCharges.TableStyles.Add(objDGTS_CustomerQuoteCharge)
            objDV = New DataView(mobjQuote.QuoteDataSet.Tables("CustomerOrderCharges"))
            grdCharges.DataSource = objDV
            ' An empty data member binds the grid directly to the view, not to a child relation.
            grdCharges.SetDataBinding(objDV, "")

            ' Same remove-then-add pattern as the items grid. ColumnChanging fires before a value
            ' is stored, which lets Charges_ColumnChanging replace e.ProposedValue.
            RemoveHandler DirectCast(grdCharges.DataSource, DataView).Table.RowChanged, AddressOf Charges_RowChanged
            RemoveHandler DirectCast(grdCharges.DataSource, DataView).Table.RowDeleting, AddressOf Charges_RowChanged
            RemoveHandler DirectCast(grdCharges.DataSource, DataView).Table.ColumnChanging, AddressOf Charges_ColumnChanging
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.RowChanged, AddressOf Charges_RowChanged
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.RowDeleting, AddressOf Charges_RowChanged
            AddHandler DirectCast(grdCharges.DataSource, DataView).Table.ColumnChanging, AddressOf Charges_ColumnChanging

            DirectCast(grdCharges.DataSource, DataView).AllowNew = Not IsReadOnly
            DirectCast(grdCharges.DataSource, DataView).AllowEdit = Not IsReadOnly
            DirectCast(grdCharges.DataSource, DataView).AllowDelete = Not IsReadOnly

            CalculateCustomerQuoteTotal(0D)

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every column change in CustomerOrderCharges before the value is stored. Only
    ''' ChargeCode, ChargeDescription and ChargeUnits are handled, and any other column passes
    ''' through unchanged.
    ''' </summary>
    Private Sub Charges_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)
        Dim objDT As System.Data.DataTable
        Dim objComboItem As ComboItem

        Try
            Dim objLookups As ILookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))

            If e.Column.ColumnName = "ChargeCode" Then
                ' Writing ChargeDescription below raises this handler again for that column. The
                ' flag tells that nested call not to write ChargeCode back, which would re-enter
                ' this branch.
                mbInColumnChangingChargeCodeEvent = True
                If Nz(e.ProposedValue) = "" Then
                    e.Row("ChargeDescription") = ""
                    e.Row("ChargeType") = ""
                Else
                    Dim strChargeCode As String = e.ProposedValue
                    ' Single quotes are doubled for the filter expression, so a code such as O'X
                    ' becomes 'O''X'. Case matching here follows the DataTable's CaseSensitive
                    ' setting, not Option Compare.
                    Dim objDRs() As System.Data.DataRow = mobjDTChargeCodes.Select("ChargeCode='" & strChargeCode.Replace("'", "''") & "'")
                    If objDRs.Length = 0 Then
                        ' A code not loaded locally is looked up by code text. If it is still not
                        ' found, the typed code is replaced with "" and the description and type
                        ' are cleared.
                        objDT = objLookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, strChargeCode).Tables(0)
                        If objDT.Rows.Count = 0 Then
                            e.ProposedValue = ""
                            e.Row("ChargeDescription") = ""
                            e.Row("ChargeType") = ""
                        Else
                            ' The code as returned by the lookup is stored in place of what was
                            ' typed.
                            strChargeCode = Nz(objDT.Rows(0)("ChargeCode"))
                            Dim strChargeDescription As String = Nz(objDT.Rows(0)("ChargeDescription"))

                            Dim objChargeDVC As New ChargeCodeDataGridComboBoxColumn
                            ' Assumes SetupChargesTableStyle has built the style at index 0 with a
                            ' ChargeCodeDataGridComboBoxColumn mapped to ChargeDescription.
                            objChargeDVC = grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription")

                            Dim objNewDR As System.Data.DataRow = mobjDTChargeCodes.NewRow()
                            objNewDR("ChargeID") = objDT.Rows(0)("ChargeID")
                            objNewDR("ChargeCode") = strChargeCode
                            objNewDR("ChargeDescription") = objDT.Rows(0)("ChargeDescription")
                            objNewDR("ChargeType") = objDT.Rows(0)("ChargeType")
                            ' The fetched charge is added to the lookup table so later edits find
                            ' it locally without another remote call.
                            mobjDTChargeCodes.Rows.Add(objNewDR)

                            mobjDTChargeCodes.AcceptChanges()

                            ' The combo is rebuilt, not appended to, so the new charge appears in
                            ' description order among the existing items.
                            objChargeDVC.ColumnComboBox.Items.Clear()
                            For Each objDR As System.Data.DataRow In mobjDTChargeCodes.Select("", "ChargeDescription")
                                objChargeDVC.ColumnComboBox.Items.Add(New ComboItem(objDR("ChargeDescription"), objDR("ChargeID")))
                            Next

                            ' Setting ProposedValue replaces what will be stored for ChargeCode in
                            ' this change.
                            e.ProposedValue = strChargeCode
                            e.Row("ChargeDescription") = strChargeDescription
                            e.Row("ChargeType") = Nz(objDT.Rows(0)("ChargeType"))
                        End If
                    Else
                        ' Found locally: description and type come from the first matching lookup
                        ' row, and the code is stored as it appears there.
                        strChargeCode = Nz(objDRs(0)("ChargeCode"))
                        Dim strChargeDescription As String = Nz(objDRs(0)("ChargeDescription"))
                        e.Row("ChargeDescription") = strChargeDescription
                        e.Row("ChargeType") = Nz(objDRs(0)("ChargeType"))
                        e.ProposedValue = strChargeCode
                    End If

                End If
                mbInColumnChangingChargeCodeEvent = False
            ElseIf e.Column.ColumnName = "ChargeDescription" Then
                ' The chosen charge is identified by the combo's selected ComboItem ID, not by the
                ' proposed description text, since different charges could share a description.
                Dim objComboBox As DataGridTextBoxCombo.NoKeyUpCombo = DirectCast(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn).ColumnComboBox
                objComboItem = objComboBox.SelectedItem

                If objComboItem Is Nothing = False Then
                    For Each objDR As System.Data.DataRow In mobjDTChargeCodes.Rows
                        If objDR("ChargeID") = objComboItem.ID Then
                            ' Trace: picking a description sets ChargeCode, which enters the
                            ' ChargeCode branch and sets the flag. That branch writes
                            ' ChargeDescription, and this nested call sees the flag and skips, so
                            ' the chain ends there.
                            If mbInColumnChangingChargeCodeEvent Then
                                'Don't set the values of this column since that is already being done in the 'ChargeCode' column changing event
                            Else
                                e.Row("ChargeCode") = objDR("ChargeCode")
                            End If
                            Exit For
                        End If
                    Next
                End If
            ElseIf e.Column.ColumnName = "ChargeUnits" Then
                ' Runs only when the units actually change, so reselecting the same units keeps a
                ' quantity that was typed by hand.
                If Nz(e.ProposedValue) <> Nz(e.Row("ChargeUnits")) Then
                    Dim decQuantity As Decimal
                    ' Quantity defaults from form-level totals by unit type. For example, "Per
                    ' CWT" takes mdecTotalActualWeight and "Per Mile" takes the mileage box. "Per
                    ' Stop" and any unlisted unit give 0.
                    Select Case e.ProposedValue
                        Case "Per Pound", "Per CWT", "Per Kilo"
                            decQuantity = mdecTotalActualWeight
                        Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)"
                            decQuantity = mdecTotalDimWeight
                        Case "Per Mile", "Per Km"
                            decQuantity = tfdecMileage.Value
                        Case "Per Stop"
                            decQuantity = 0D
                        Case "Per Piece"
                            decQuantity = mdecTotalPieces
                        Case "Per Pallet"
                            decQuantity = mdecTotalPallets
                        Case Else
                            decQuantity = 0.0D
                    End Select
                    ' Writing another column raises ColumnChanging for ChargeUnitQuantity, which
                    ' matches no branch here.
                    e.Row("ChargeUnitQuantity") = decQuantity
                    ' Only percentage units compute the amount here. The whole charges table is
                    ' passed so the calculation can see the other rows, and the quantity used is
                    ' the 0 just written through Case Else.
                    Select Case e.ProposedValue
                        Case "% of Net", "% of Gross"
                            e.Row("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(Nz(e.Row("UnitCharge"), 0), Nz(e.Row("ChargeUnitQuantity"), 0), e.ProposedValue, Nz(e.Row("ChargeType")), e.Row.Table, pintCurrencyPrecision)
                    End Select
                    ' Repaints so values written into other columns of the row show immediately.
                    grdCharges.Refresh()
                End If
            End If

        Catch objException As Exception
            ' The error is shown and not rethrown, so the column change still completes with
            ' whatever ProposedValue holds at that point.
            ShowErrorMsg(objException, False)
        Finally
            ' The flag is reset even after an exception, so later description picks are not
            ' blocked from writing ChargeCode.
            If e.Column.ColumnName = "ChargeCode" Then mbInColumnChangingChargeCodeEvent = False
            If objDT IsNot Nothing Then
                ' Only set when a charge code was looked up remotely, so this check is needed on
                ' every other path.
                objDT.Dispose()
            End If
            objDT = Nothing
            objComboItem = Nothing
        End Try

    End Sub

#End Region

End Class
