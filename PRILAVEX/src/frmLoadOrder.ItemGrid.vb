' Builds and maintains the order item grid (dgvItems) and prepares the rest of the load order
' form. SetupTableStyle rebuilds every grid column from scratch, filling the Description drop-down
' from the order contact's items, the current item rows, a default commodity and the values the
' grid was showing. InitializeForm resets the form's flags, loads the equipment type combo and
' creates the hashtable that collects deleted item IDs, which Items_RowChanged needs when handling
' deletes. Items_RowChanged reacts to item row events by recomputing derived fields and passing
' total deltas to CalculateTotals. The shared Populating flag stops the handler from reacting to
' its own writes. Option Compare Text makes the string = and <> tests here case-insensitive, so
' "metric" or "yes" match as well.
Option Compare Text

Imports System.ComponentModel

Imports BridaLin
Imports BridaLin.ClientObjects
Imports PRILAVEX.basMain
Imports PRILAVEX.basEnums
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basStringUtils
Imports PRILAVEX.basMiscRoutines
Imports PRILAVEX.basSecurityFunctions
Imports System.ComponentModel.Design
Partial Public Class frmLoadOrder
    Inherits frmTFBase


    ''' <summary>
    ''' Rebuilds the whole column layout of dgvItems. When strDefaultCommodity is empty, the default
    ''' commodity is read from the order contact. dgvItems.DataSource must be a DataView; otherwise
    ''' the CType below throws. Every exception is shown and swallowed, so the grid can be left with
    ''' only the columns added before the failure.
    ''' </summary>
    Private Sub SetupTableStyle(Optional ByVal strDefaultCommodity As String = "")

        Dim objContacts As IContacts
        Dim dataGridTextBoxColumn1 As DataGridViewTextBoxColumn
        Dim dataGridPackageTypeColumn As DataGridViewComboBoxColumn
        Dim dataGridDescriptionColumn As DataGridViewComboBoxColumn
        Dim dataGridStackableColumn As DataGridViewComboBoxColumn
        Dim dataGridHazMatColumn As DataGridViewComboBoxColumn
        Dim dtbCommodities As DataTable = Nothing
        Dim dtbCurrentItems As DataTable
        Dim strSystemOfMeasurement As String
        Dim objPackagetypes As ArrayList
        Dim strPackageTypeDesc As String
        Dim objDescriptions As ArrayList = Nothing
        Dim dtbContactItems As DataTable
        Dim drContactItem As DataRow
        Dim drCurrentItem As DataRow
        Dim dtbContact As DataTable = Nothing
        Dim intOrderContactID As Integer = 0
        Dim strDescription As String

        Try
            ' Reads the system of measurement from the first row of the load dataset's first
            ' table. Only "Metric" selects metric headers below; any other value, including an
            ' empty one, gives imperial headers.
            strSystemOfMeasurement = Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement"))

            ' get order contact item descriptions
            objContacts = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))
            ' get contact item descriptions
            dtbContactItems = objContacts.GetContactItems(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintOrderContactID).Tables(0)
            ' Item descriptions come from the contact in the field mintOrderContactID. The
            ' resulting table is also kept in mobjDTOrderContactItems for use elsewhere in the
            ' form.
            mobjDTOrderContactItems = dtbContactItems
            ' get dataview of current items
            dtbCurrentItems = CType(dgvItems.DataSource, System.Data.DataView).Table

            ' The grid already has this layout only on a rebuild; the Count guard keeps index 1
            ' valid. In that case the descriptions it currently shows are saved before
            ' Columns.Clear discards them. On a first call objDescriptions stays Nothing.
            If dgvItems.Columns.Count > 2 AndAlso dgvItems.Columns(1).HeaderText = "Description" Then
                ' get the current values in the popup grid
                objDescriptions = New ArrayList
                For Each objDataGridViewRow As DataGridViewRow In dgvItems.Rows
                    ' This walks every row in dgvItems.Rows, which includes the new-row
                    ' placeholder when the grid shows one.
                    objDescriptions.Add(objDataGridViewRow.Cells(1).FormattedValue.ToString)
                Next
            End If

            ' The contact lookup runs only when the caller supplied no commodity.
            If strDefaultCommodity = "" Then
                ' get order contact default commodity
                intOrderContactID = Nz(mobjDRLoadOrder("OrderContactID"), 0)
                If intOrderContactID <> 0 AndAlso dtbContact Is Nothing Then
                    dtbContact = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intOrderContactID, False).Tables(0)
                    ' If the contact row is missing, the default commodity stays empty and nothing
                    ' is added for it below.
                    If dtbContact.Rows.Count <> 0 Then
                        strDefaultCommodity = Nz(dtbContact.Rows(0)("DefaultCommodity"))
                    End If
                End If
            End If


            ' Setup Item Table Style
            dgvItems.AutoGenerateColumns = False
            ' AutoGenerateColumns is off, so only the columns added below appear, in this order.
            ' Description ends up at index 1, which is what the check above relies on when the
            ' method is called again.
            dgvItems.Columns.Clear()

            ' Code
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "ItemCode"
            dataGridTextBoxColumn1.HeaderText = "Code"
            dataGridTextBoxColumn1.Name = "Code"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Description
            dataGridDescriptionColumn = New DataGridViewComboBoxColumn
            ' This combo column is bound to ItemDescription. A DataGridViewComboBoxColumn raises
            ' DataError for any bound value missing from Items, so the list below gathers every
            ' value the rows could hold.
            dataGridDescriptionColumn.DataPropertyName = "ItemDescription"
            dataGridDescriptionColumn.HeaderText = "Description"
            dataGridDescriptionColumn.Name = "Description"
            dataGridDescriptionColumn.Width = 120

            With dataGridDescriptionColumn
                ' clear any filler items from the 1st initialization
                .Items.Clear()
                ' get the descriptions setup in the customer
                If dtbContactItems.Rows.Count > 0 Then
                    ' Contact descriptions go first. Current item descriptions not already listed
                    ' follow. For example, contact items Steel and Wood with current rows Wood and
                    ' Glass give Steel, Wood, Glass.
                    For Each drContactItem In dtbContactItems.Rows
                        .Items.Add(drContactItem("ItemDescription").ToString)
                    Next
                    For Each drCurrentItem In dtbCurrentItems.Rows
                        ' Deleted rows are skipped because reading a field of a deleted DataRow
                        ' throws. Items.Contains compares strings exactly, unaffected by Option
                        ' Compare Text, so "wood" and "Wood" would both be added.
                        If drCurrentItem.RowState <> DataRowState.Deleted AndAlso Not dataGridDescriptionColumn.Items.Contains(drCurrentItem("ItemDescription").ToString) Then
                            .Items.Add(drCurrentItem("ItemDescription").ToString)
                        End If
                    Next
                Else
                    ' get the descriptions of the current items
                    For Each drCurrentItem In dtbCurrentItems.Rows
                        ' When the contact has no items, each non-deleted row's description is
                        ' added without a duplicate check, so a description used by two rows
                        ' appears twice.
                        If drCurrentItem.RowState <> DataRowState.Deleted Then
                            .Items.Add(drCurrentItem("ItemDescription").ToString)
                        End If
                    Next
                End If

                ' Add the commodity if not on the list
                If strDefaultCommodity <> "" AndAlso Not .Items.Contains(strDefaultCommodity) Then
                    ' The default commodity goes to the end of the list when it is not already
                    ' there.
                    .Items.Add(strDefaultCommodity)
                End If

                ' populate the grid value list with any current values in the text box list
                ' this is to assure values are in the list to avoid bind errors
                If Not IsNothing(objDescriptions) Then
                    ' Values the grid was showing before the rebuild are re-added if missing, so
                    ' rows bound to them do not raise bind errors.
                    For Each strDescription In objDescriptions
                        If Not .Items.Contains(strDescription) Then
                            .Items.Add(strDescription)
                        End If
                    Next
                End If

            End With

            ' DBNull descriptions display as blank.
            dataGridDescriptionColumn.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridDescriptionColumn)

            ' Freight Class
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "FreightClass"
            dataGridTextBoxColumn1.HeaderText = "Class"
            dataGridTextBoxColumn1.Name = "Class"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Package Type
            dataGridPackageTypeColumn = New DataGridViewComboBoxColumn
            dataGridPackageTypeColumn.DataPropertyName = "PackageType"
            dataGridPackageTypeColumn.HeaderText = "Handling Unit Type"
            dataGridPackageTypeColumn.Name = "Package Type"
            dataGridPackageTypeColumn.Width = 120

            ' The Handling Unit Type choices come from clsDataFunctions.GetPackageTypes. Each
            ' entry is added as a string.
            objPackagetypes = clsDataFunctions.GetPackageTypes

            With dataGridPackageTypeColumn

                .Items.Clear()
                For Each strPackageTypeDesc In objPackagetypes
                    .Items.Add(strPackageTypeDesc)
                Next
            End With

            ' Default package type is pallets
            dataGridPackageTypeColumn.DefaultCellStyle.NullValue = "Pallet"
            ' NullValue only changes what is displayed. A row with null PackageType shows "Pallet"
            ' but still stores DBNull, so Items_RowChanged passes an empty string as the package
            ' type to CalculateFreightClass.
            dgvItems.Columns.Add(dataGridPackageTypeColumn)

            ' Handling Units
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            ' The Handling Units column is bound to the Pallets field and named Packages.
            ' Items_RowChanged reads Pallets for its calculations.
            dataGridTextBoxColumn1.DataPropertyName = "Pallets"
            dataGridTextBoxColumn1.HeaderText = "Handling Units"
            dataGridTextBoxColumn1.Name = "Packages"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' # Pieces
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "Pieces"
            dataGridTextBoxColumn1.HeaderText = "Pieces"
            dataGridTextBoxColumn1.Name = "Pieces"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Weight 
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "ActualWeight"
            dataGridTextBoxColumn1.Width = 120
            ' Weight, Length, Width, Height and Cube headers switch units on the measurement
            ' system read at the top.
            If strSystemOfMeasurement = "Metric" Then
                dataGridTextBoxColumn1.HeaderText = "Act. Weight (kg)"
            Else
                dataGridTextBoxColumn1.HeaderText = "Act. Weight (lbs)"
            End If
            dataGridTextBoxColumn1.Name = "Weight"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Length 
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "Length"
            If strSystemOfMeasurement = "Metric" Then
                dataGridTextBoxColumn1.HeaderText = "Length (cm)"
            Else
                dataGridTextBoxColumn1.HeaderText = "Length (in)"
            End If
            dataGridTextBoxColumn1.Name = "Length"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Width
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "Width"
            If strSystemOfMeasurement = "Metric" Then
                dataGridTextBoxColumn1.HeaderText = "Width (cm)"
            Else
                dataGridTextBoxColumn1.HeaderText = "Width (in)"
            End If
            dataGridTextBoxColumn1.Name = "Width"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Height
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "Height"
            If strSystemOfMeasurement = "Metric" Then
                dataGridTextBoxColumn1.HeaderText = "Height (cm)"
            Else
                dataGridTextBoxColumn1.HeaderText = "Height (in)"
            End If
            dataGridTextBoxColumn1.Name = "Height"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Cube
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "Cube"
            If strSystemOfMeasurement = "Metric" Then
                ' ChrW(179) is the superscript three (³) in the cube unit.
                dataGridTextBoxColumn1.HeaderText = "Cube (m" + ChrW(179) + ")"
            Else
                dataGridTextBoxColumn1.HeaderText = "Cube (ft" + ChrW(179) + ")"
            End If
            dataGridTextBoxColumn1.Name = "Cube"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            ' Cube and DimWeight are read-only because Items_RowChanged computes them and writes
            ' them back.
            dataGridTextBoxColumn1.ReadOnly = True
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' DimWeight
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "DimWeight"
            dataGridTextBoxColumn1.HeaderText = "Dim Weight"
            dataGridTextBoxColumn1.Name = "Dim Weight"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dataGridTextBoxColumn1.ReadOnly = True
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Pickup Count
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "PickupCount"
            dataGridTextBoxColumn1.HeaderText = "Picked?"
            dataGridTextBoxColumn1.Name = "Picked?"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            ' Pickup and dropoff counts are only displayed here and cannot be edited in the grid.
            dataGridTextBoxColumn1.ReadOnly = True
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' Dropoff Count
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "DropoffCount"
            dataGridTextBoxColumn1.HeaderText = "Dropped?"
            dataGridTextBoxColumn1.Name = "Dropped?"
            dataGridTextBoxColumn1.DefaultCellStyle.NullValue = ""
            dataGridTextBoxColumn1.ReadOnly = True
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            ' LoadOrderItemID
            dataGridTextBoxColumn1 = New DataGridViewTextBoxColumn
            dataGridTextBoxColumn1.DataPropertyName = "LoadOrderItemScreenID"
            dataGridTextBoxColumn1.HeaderText = "LoadOrderItemScreenID"
            dataGridTextBoxColumn1.Name = "LoadOrderItemScreenID"
            ' The screen ID column stays at minimum width. This is the key Items_RowChanged
            ' records when a row is deleted.
            dataGridTextBoxColumn1.Width = dataGridTextBoxColumn1.MinimumWidth
            dgvItems.Columns.Add(dataGridTextBoxColumn1)

            dataGridStackableColumn = New DataGridViewComboBoxColumn
            dataGridStackableColumn.DataPropertyName = "IsStackableYesNo"
            dataGridStackableColumn.HeaderText = "Stackable?"
            dataGridStackableColumn.Name = "Stackable?"
            dataGridStackableColumn.Width = 80
            With dataGridStackableColumn
                .Items.Clear()
                ' The Yes/No strings stored in IsStackableYesNo and IsHazMatYesNo are turned into
                ' booleans by Items_RowChanged. Any other value becomes False.
                .Items.Add("No")
                .Items.Add("Yes")
            End With
            dgvItems.Columns.Add(dataGridStackableColumn)

            dataGridHazMatColumn = New DataGridViewComboBoxColumn
            dataGridHazMatColumn.DataPropertyName = "IsHazMatYesNo"
            dataGridHazMatColumn.HeaderText = "Haz?"
            dataGridHazMatColumn.Name = "Haz?"
            dataGridHazMatColumn.Width = 80
            With dataGridHazMatColumn
                .Items.Clear()
                .Items.Add("No")
                .Items.Add("Yes")
            End With
            dgvItems.Columns.Add(dataGridHazMatColumn)

        Catch ex As Exception
            ' Errors are reported without rethrowing, so the caller continues with whatever
            ' columns were built.
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
            dataGridPackageTypeColumn = Nothing
            dataGridStackableColumn = Nothing
            dataGridTextBoxColumn1 = Nothing
            objPackagetypes = Nothing
            dataGridDescriptionColumn = Nothing
            dtbCurrentItems = Nothing
            dtbContactItems = Nothing
            objDescriptions = Nothing
            dtbContact = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Resets the form state for a new or reopened order, sets decimal places on the allowance and
    ''' mileage fields, and loads equipment types. It must run before Items_RowChanged handles a
    ''' delete, because it creates mcolDeleteLoadOrderItems.
    ''' </summary>
    Private Sub InitializeForm()

        Dim drEquipmentType As DataRow
        Dim dtbEquipmentTypes As DataTable


        Try
            CanRouteOrder = True
            CanOpenCustomerOrder = True

            TFInitializeForm()
            Me.tfdecFreightAllowance.NumberOfDecimals = 2
            Me.tfdecMileage.NumberOfDecimals = 1

            ' Clears any quote ID so the form starts without one.
            mintQuoteID = 0

            ' A fresh hashtable collects the screen IDs of item rows deleted by the user.
            mcolDeleteLoadOrderItems = New Hashtable

            ' populate the equipment combobox
            dtbEquipmentTypes = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)

            With cboEquipmentType
                .Items.Clear()
                For Each drEquipmentType In dtbEquipmentTypes.Rows
                    ' Each combo entry is a ComboItem built from the row's description and ID.
                    .Items.Add(New ComboItem(drEquipmentType("EquipmentTypeDescription"), drEquipmentType("EquipmentTypeID")))
                Next

                ' With no equipment types the exception is raised. It is caught below and shown,
                ' and the form is not closed here.
                If .Items.Count = 0 Then
                    Throw (New Exception("You must set up at least one equipment type before you can create or edit orders."))
                End If
            End With


            mstrContactType = ""


            mbBillToContactCodeModified = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs whether or not setup failed. The form starts unmodified, and Populating is
            ' cleared so row events are processed again.
            Modified = False
            Populating = False
            ' The equipment types table is only needed to fill the combo, so it is disposed here.
            If Not dtbEquipmentTypes Is Nothing Then dtbEquipmentTypes.Dispose()
            drEquipmentType = Nothing

        End Try


    End Sub


#Region "Load Order Item bind event handlers"

    ''' <summary>
    ''' Handles a DataRowChangeEventArgs for an item row. It recomputes derived fields on add and
    ''' change, records deletes, and updates totals. Writing to e.Row raises further row events.
    ''' Populating is set around those writes so the nested calls fall straight through this check.
    ''' </summary>
    Private Sub Items_RowChanged(ByVal sender As System.Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Dim dblDimWeight As Decimal
        Dim dblCube As Decimal
        Dim dclPackageCount As Integer
        Dim dclPieceCount As Integer
        Dim dclActualWeight As Decimal
        Dim dclDimWeight As Decimal
        Dim dclCube As Decimal
        Dim strFreightClassString As String

        If Not Populating Then

            Try
                ' Any action reaching this point marks the form modified.
                Modified = True

                If e.Action = DataRowAction.Delete Then
                    ' Hashtable.Add throws on a duplicate key. Recording the same screen ID twice
                    ' would reach the catch below and show an error.
                    mcolDeleteLoadOrderItems.Add(e.Row("LoadOrderItemScreenID"), e.Row("LoadOrderItemScreenID"))

                    ' Negative values make CalculateTotals subtract the removed row. For example,
                    ' a row with 3 pallets and weight 500 passes -3 and -500. Null fields count as
                    ' 0.
                    dclPackageCount = -1 * Nz(e.Row("Pallets"), 0)
                    dclPieceCount = -1 * Nz(e.Row("Pieces"), 0)
                    dclActualWeight = -1 * Nz(e.Row("ActualWeight"), 0)
                    dclDimWeight = -1 * Nz(e.Row("DimWeight"), 0)
                    dclCube = -1 * Nz(e.Row("Cube"), 0)
                Else
                    If e.Action = DataRowAction.Add Then
                        ' A new item is linked to this form's order through its screen ID before
                        ' its derived values are computed.
                        e.Row("LoadOrderScreenID") = mintLoadOrderScreenID
                        ' Dim weight and cube come from the row's weight, counts and dimensions,
                        ' with nulls treated as 0. The measurement system comes from the load, and
                        ' IsUS from the order row; a null IsUS makes CBool throw into the catch.
                        dblDimWeight = clsDataFunctions.CalculateDimWeight(Nz(e.Row("ActualWeight"), 0), Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement")), CBool(mobjDRLoadOrder("IsUS")))
                        dblCube = clsDataFunctions.CalculateCube(Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement")))

                        ' Set before writing back, so the row events raised by these assignments
                        ' are ignored.
                        Populating = True

                        ' FormatNumber rounds to one decimal for DimWeight and two for Cube and
                        ' returns a string, e.g. a cube of 12.347 becomes "12.35". The DataRow
                        ' then converts that string to the column's type.
                        e.Row("DimWeight") = FormatNumber(dblDimWeight, 1)
                        e.Row("Cube") = FormatNumber(dblCube, 2)
                        ' Only "Yes" gives True; No, empty or null give False.
                        e.Row("IsStackable") = IIf(e.Row("IsStackableYesNo").ToString = "Yes", True, False)
                        e.Row("IsHazMat") = IIf(e.Row("IsHazMatYesNo").ToString = "Yes", True, False)
                        ' A freight class is computed only when the row has none or zero, so a
                        ' class the user entered is kept.
                        If Nz(e.Row("FreightClass"), 0) = 0 Then
                            ' create freight class
                            strFreightClassString = clsDataFunctions.CalculateFreightClass(pobjUser.CompanyID, pobjUser.SubscriberID, e.Row("PackageType").ToString, Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), mobjLoad.LoadDataRow("SystemOfMeasurement").ToString, Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(e.Row("ActualWeight"), 0), False)
                            If strFreightClassString <> "" Then
                                ' An empty result leaves the class unset. A non-numeric result
                                ' makes Decimal.Parse throw, which is caught and shown.
                                e.Row("FreightClass") = Decimal.Parse(strFreightClassString)
                            End If
                        End If
                        ' Cleared once the derived fields are written, so later edits are handled
                        ' again.
                        Populating = False

                    ElseIf e.Action = DataRowAction.Change Then

                        ' A change repeats the same recalculation as an add but leaves
                        ' LoadOrderScreenID untouched.
                        dblDimWeight = clsDataFunctions.CalculateDimWeight(Nz(e.Row("ActualWeight"), 0), Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement")), CBool(mobjDRLoadOrder("IsUS")))
                        dblCube = clsDataFunctions.CalculateCube(Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0)("SystemOfMeasurement")))

                        Populating = True
                        e.Row("DimWeight") = FormatNumber(dblDimWeight, 1)
                        e.Row("Cube") = FormatNumber(dblCube, 2)
                        e.Row("IsStackable") = IIf(e.Row("IsStackableYesNo").ToString = "Yes", True, False)
                        e.Row("IsHazMat") = IIf(e.Row("IsHazMatYesNo").ToString = "Yes", True, False)
                        If Nz(e.Row("FreightClass"), 0) = 0 Then
                            ' create freight class
                            strFreightClassString = clsDataFunctions.CalculateFreightClass(pobjUser.CompanyID, pobjUser.SubscriberID, e.Row("PackageType").ToString, Nz(e.Row("Pallets"), 0), Nz(e.Row("Pieces"), 0), mobjLoad.LoadDataRow("SystemOfMeasurement").ToString, Nz(e.Row("Length"), 0), Nz(e.Row("Width"), 0), Nz(e.Row("Height"), 0), Nz(e.Row("ActualWeight"), 0), False)
                            If strFreightClassString <> "" Then
                                e.Row("FreightClass") = Decimal.Parse(strFreightClassString)
                            End If
                        End If

                        Populating = False
                        ' A change passes zero deltas to CalculateTotals.
                        dclPackageCount = 0
                        dclPieceCount = 0
                        dclActualWeight = 0
                        dclDimWeight = 0
                        dclCube = 0
                    End If

                End If

                ' Only a delete sends non-zero deltas. Add and any other action pass the
                ' variables' default of 0.
                CalculateTotals(dclPackageCount, dclPieceCount, dclActualWeight, dclDimWeight, dclCube)

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                ' Populating is cleared even if an exception struck between setting and clearing
                ' it. UpdateUI runs after every processed event, including failed ones.
                Populating = False
                UpdateUI()
            End Try

        End If

    End Sub

#End Region


End Class
