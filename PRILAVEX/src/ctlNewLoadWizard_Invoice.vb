Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

''' <summary>
''' Wizard step that edits one LoadInvoice of the load, customer "Charge" or carrier "Cost",
''' together with its contact, charge lines, PRO number and notes. It works on the clsLoad passed to
''' SetLoadObject.
''' </summary>
Public Class ctlNewLoadWizard_Invoice
    Inherits ctlTFWizardControl

#Region " Vars "
    'Module level references to objects passed into the control
    Private mobjLoad As clsLoad

    ''' <summary>
    ''' The code treats "Charge" as customer billing and any other value as carrier payment. "Cost"
    ''' is also tested by name in CreateInvoiceRow.
    ''' </summary>
    Private mstrInvoiceType As String
    ''' <summary>
    ''' Nothing means the "no charges" state. DisplayContactInfo keeps the radio buttons in line
    ''' with it.
    ''' </summary>
    Private mobjDRInvoice As DataRow
    Private mobjDTChargeCodes As DataTable
    Private mobjDTLoadInvoiceCharges As DataTable
    Private mobjDROrder As DataRow
    Private mobjDRPickup As DataRow
    Private mobjDRDropoff As DataRow

    ''' <summary>
    ''' Starts True so that change events raised by InitializeComponent, such as
    ''' radNoCharges.Checked = True, create or delete nothing. SetLoadObject's Finally clears it.
    ''' </summary>
    Private mbPopulating As Boolean = True   '// To track if we are populating this control

#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeControl()

    End Sub

    Private Sub InitializeControl()

        'add the element further to the user
        Me.lnkHelp.ContextMenu = New ContextMenu
        Me.lnkHelp.ContextMenu.MenuItems.Add("From Auto-Rating", New EventHandler(AddressOf Me.AutoRate))

    End Sub

#Region " Public Interface "

    Public ReadOnly Property Valid() As Boolean
        '// This function will loop through all the child
        '// controls and ensure that the data is valid.
        '// Returns A boolean value on whether the data is valid
        '// or not.
        Get
            Dim objDRTemp As DataRow

            Try

                'if this control has focus then the updatable property has not yet been set -- set it here
                If Not Me.ActiveControl Is Nothing AndAlso Me.ActiveControl Is txtCode Then
                    ' Leave has not fired yet while txtCode has focus, so it is run here to push
                    ' the typed code into the invoice row before checking it.
                    Me.txtCode_Leave(New Object, New EventArgs)
                End If

                If Me.mstrInvoiceType = "Charge" Then
                    If Me.radCharges.Checked Then
                        'if bill to contact not selected then throw exception
                        If Me.mobjDRInvoice Is Nothing Then
                            Throw New Exception("Error - no invoice row.")
                        End If

                        ' Nz maps a null to 0, so both a null and 0 count as "not specified".
                        If Nz(mobjDRInvoice.Item("BillToContactID"), 0) = 0 Then
                            Throw New Exception("Bill to contact not specified.")
                        End If
                    End If
                Else
                    If Me.radCharges.Checked Then
                        'if agent contact not selected then throw exception
                        If Me.mobjDRInvoice Is Nothing Then
                            Throw New Exception("Error - no invoice row.")
                        End If
                        If Nz(mobjDRInvoice.Item("AgentContactID"), 0) = 0 Then
                            Throw New Exception("Please specify the carrier.")
                        End If
                    End If
                End If

                'validate that every charge has a charge code selected
                For Each objDRTemp In Me.mobjDTLoadInvoiceCharges.Rows
                    ' Reading Item on a deleted row throws, so deleted rows are skipped. Any
                    ' exception in this Get, including one from a working copy that is still
                    ' Nothing, is shown and turned into False.
                    If objDRTemp.RowState <> DataRowState.Deleted Then
                        If Nz(objDRTemp.Item("ChargeID"), 0) = 0 Then
                            Throw New Exception("All charges must have a charge description selected.")
                        End If
                    End If
                Next

                Return True
            Catch ex As Exception
                ShowErrorMsg(ex, False)
                Return False
            End Try
        End Get
    End Property

    Public Sub SetLoadObject(ByRef objLoad As clsLoad, ByVal strInvoiceType As String)
        '// This function is called through the interface
        '// when this control has been instantiated on a form.
        '// Here we'll accept a LoadObject and save it for later.  The control
        '// can then get any values that it needs from the load object.
        Dim objDRTemp As DataRow

        Try
            ' Suppresses the radio handlers while RefreshScreen sets the radio buttons, so loading
            ' never creates or deletes an invoice row.
            mbPopulating = True

            Me.mobjLoad = objLoad
            Me.mstrInvoiceType = strInvoiceType

            'get the Invoice row
            For Each objDRTemp In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then
                    If objDRTemp.Item("LoadInvoiceType") = strInvoiceType Then
                        Me.mobjDRInvoice = objDRTemp
                        Exit For
                    End If
                End If
            Next

            'set the dataview for the order
            For Each objDRTemp In Me.mobjLoad.LoadDataSet.Tables("LoadOrders").Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then
                    Me.mobjDROrder = objDRTemp
                    Exit For
                End If
            Next
            If Me.mobjDROrder Is Nothing Then
                Throw New Exception("Unable to find order in underlying data table.")
            End If

            'set the pickup
            For Each objDRTemp In Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then
                    If objDRTemp.Item("PickupOrDropoff") = "P" Then
                        mobjDRPickup = objDRTemp
                        Exit For
                    End If
                End If
            Next
            If mobjDRPickup Is Nothing Then
                Throw New Exception("Unable to find pickup in underlying data table.")
            End If

            'set the dropoff
            For Each objDRTemp In Me.mobjLoad.LoadDataSet.Tables("LoadStops").Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then
                    If objDRTemp.Item("PickupOrDropoff") = "D" Then
                        mobjDRDropoff = objDRTemp
                        Exit For
                    End If
                End If
            Next
            If mobjDRDropoff Is Nothing Then
                Throw New Exception("Unable to find dropoff in underlying data table.")
            End If

            'get the Invoice row
            For Each objDRTemp In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then
                    If objDRTemp.Item("LoadInvoiceType") = strInvoiceType Then
                        Me.mobjDRInvoice = objDRTemp
                        Exit For
                    End If
                End If
            Next

            If strInvoiceType = "Charge" Then
                ' The markup item is added only for customer billing. It copies charges from the
                ' invoice of the other type.
                Me.lnkHelp.ContextMenu.MenuItems.Add("Markup carrier rate", New EventHandler(AddressOf Me.MarkupInvoice))
            End If

            ' The grid is bound before RefreshScreen fills the contact fields. This call also
            ' builds the working charge table that Valid and SaveValues iterate.
            Me.SetupChargesTableStyle()
            Me.RefreshScreen()

        Catch ex As Exception
            Throw ex
        Finally
            objDRTemp = Nothing
            mbPopulating = False
        End Try


    End Sub

#End Region

#Region " Event Handlers "

    Private Sub radCharges_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radCharges.CheckedChanged
        'We need to switch what we are accessing based
        'on what charges information is currently present
        If Not mbPopulating Then
            If radCharges.Checked Then
                If Me.mobjDRInvoice Is Nothing Then
                    Me.CreateInvoiceRow()
                End If

                Me.DisplayContactInfo()
            End If
        End If

        ' This runs even while populating, so the panel always follows the radio button.
        Me.panCharges.Enabled = Me.radCharges.Checked

    End Sub

    Private Sub radNoCharges_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radNoCharges.CheckedChanged

        If Not mbPopulating Then
            If radNoCharges.Checked Then
                ' Only a Charge invoice is removed here. A Cost invoice keeps its row, so
                ' DisplayContactInfo below sees a row and checks radCharges again.
                If Me.mstrInvoiceType = "Charge" AndAlso Not Me.mobjDRInvoice Is Nothing Then
                    'We need to delete the invoice
                    'if the user hit back, wiping out the info but then clicked no charges info
                    Me.mobjDRInvoice.Delete()
                    ' The deletion stays pending in LoadDataSet, and SetLoadObject skips the
                    ' deleted row.
                    Me.mobjDRInvoice = Nothing
                End If

                Me.DisplayContactInfo()
            End If
        End If

    End Sub

    Private Sub CreateInvoiceRow()

        Dim objContacts As IContacts
        Dim objDRTemp As DataRow
        Dim objDTTemp As DataTable
        Dim objDRServices As DataRow

        Try

            objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)

            ' A carrier invoice is never created here. An error is shown instead and mobjDRInvoice
            ' stays Nothing, so the caller's DisplayContactInfo switches back to "no charges".
            If Me.mstrInvoiceType = "Cost" Then
                Throw New Exception("A carrier invoice could not be found.")
            End If

            objDRServices = CType(Me.WizardForm, frmNewLoadWizard).LoadForm.CreateNewInvoiceRow(mstrInvoiceType)

            ' radNoCharges is checked before throwing, so the handler resets the screen while the
            ' new row has not yet been added to the load.
            If Me.mstrInvoiceType = "Charge" AndAlso objDRServices.Item("AgentContactID") = 0 Then
                Me.radNoCharges.Checked = True
                Throw New Exception("You cannot enter customer charges because you have not defined your default bill-as contact." & vbCrLf & "Please set this value in your user options.")
            End If

            Me.mobjDRInvoice = objDRServices
            ' The row is added to LoadInvoices before MethodOfPayment and ServiceModeID are set on
            ' it.
            Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows.Add(Me.mobjDRInvoice)

            If Me.mstrInvoiceType = "Charge" Then
                mobjDRInvoice.Item("MethodOfPayment") = CType(Me.WizardForm, frmNewLoadWizard).MethodOfPayment
            End If

            If Nz(Me.mobjDRInvoice.Item("AgentContactServiceID"), 0) > 0 Then    'can convert ServiceContactID to ServiceModeID

                objDTTemp = objContacts.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(Me.mobjDRInvoice.Item("AgentContactID"), 0)).Tables(0)
                For Each objDRTemp In objDTTemp.Rows
                    If objDRTemp.RowState <> DataRowState.Deleted Then
                        ' If no service of the agent matches, ServiceModeID keeps whatever
                        ' CreateNewInvoiceRow gave it.
                        If objDRTemp.Item("ContactServiceID") = Nz(mobjDRInvoice.Item("AgentContactServiceID"), 0) Then
                            mobjDRInvoice.Item("ServiceModeID") = objDRTemp.Item("ServiceModeID")
                            Exit For
                        End If
                    End If
                Next

            End If

            ' A Charge invoice is linked to the load's first order only once. OrderSequence counts
            ' every row in LoadInvoiceOrders, e.g. 2 existing rows give sequence 3.
            If Me.mstrInvoiceType = "Charge" AndAlso mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceOrders").Length = 0 Then
                'we have the info we need...just need to set the service and info
                objDRTemp = mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").NewRow
                objDRTemp.Item("LoadInvoiceScreenID") = Me.mobjDRInvoice.Item("LoadInvoiceScreenID")
                objDRTemp.Item("LoadInvoiceID") = Me.mobjDRInvoice.Item("LoadInvoiceID")
                objDRTemp.Item("OrderSequence") = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Count + 1
                objDRTemp.Item("LoadOrderScreenID") = mobjDROrder.Item("LoadOrderScreenID")
                objDRTemp.Item("LoadOrderID") = mobjDROrder.Item("LoadOrderID")
                mobjLoad.LoadDataSet.Tables("LoadInvoiceOrders").Rows.Add(objDRTemp)
            End If

            SetLoadInvoiceBillToWithPrompt(mobjLoad, CInt(mobjDRInvoice.Item("LoadInvoiceScreenID")), -1)

        Catch ex As Exception
            ' The error is shown, not rethrown, so radCharges_CheckedChanged still calls
            ' DisplayContactInfo afterwards.
            ShowErrorMsg(ex, False)
        Finally
            objContacts = Nothing
            If Not objDTTemp Is Nothing Then objDTTemp.Dispose()
            objDRTemp = Nothing
        End Try

    End Sub

#End Region

#Region "Charges Table Style & Related Events"

    Private Sub SetupChargesTableStyle()

        Dim objDRTemp As DataRow
        Dim objDTTemp As DataTable
        Dim objStyle As DataGridTableStyle
        Dim objTextCol As DataGridTextBoxColumn
        Dim objComboCol As ChargeCodeDataGridComboBoxColumn
        Dim objBoundCol As PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn
        Dim objILookups As ILookups
        Dim objDVCharges As DataView
        Dim intChargeID As Integer
        Dim bChargeIDFound As Boolean


        Try


            'if this is the first time this routine is called for this load then
            'seed the DT with the LoadInvoiceCharges underlying the form -- otherwise leave it alone
            If Me.mobjDTLoadInvoiceCharges Is Nothing Then
                ' The grid edits a detached working copy. Clone copies only the schema, and the
                ' rows are added from ItemArray copies, so grid edits do not reach LoadDataSet
                ' until SaveValues copies them back. The copy is seeded only while the field is
                ' Nothing, so callers reset it to Nothing to force a reload.
                Me.mobjDTLoadInvoiceCharges = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Clone
                If Not Me.mobjDRInvoice Is Nothing Then
                    For Each objDRTemp In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                        If objDRTemp.RowState <> DataRowState.Deleted Then
                            Me.mobjDTLoadInvoiceCharges.Rows.Add(objDRTemp.ItemArray)
                        End If
                    Next
                End If
            End If

            objILookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

            Me.mobjDTChargeCodes = New DataTable("ChargeCodes")
            Me.mobjDTChargeCodes = objILookups.GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, pobjUser.UserName, False).Tables(0)
            ' A blank entry with ChargeID 0 lets a line show no charge. Valid rejects ChargeID 0
            ' at save time.
            objDRTemp = mobjDTChargeCodes.NewRow()
            objDRTemp("ChargeID") = 0
            objDRTemp("ChargeCode") = ""
            objDRTemp("ChargeDescription") = ""
            mobjDTChargeCodes.Rows.Add(objDRTemp)

            'get the basic dataset for the data table
            If Not Me.mobjDRInvoice Is Nothing Then
                For Each objDRCharge As DataRow In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                    If objDRCharge.RowState <> DataRowState.Deleted Then
                        intChargeID = CInt(objDRCharge("ChargeID"))
                        bChargeIDFound = False
                        For Each objDRTemp In Me.mobjDTChargeCodes.Rows
                            If objDRTemp.RowState <> DataRowState.Deleted Then
                                If objDRTemp.Item("ChargeID") = intChargeID Then
                                    bChargeIDFound = True
                                    Exit For
                                End If
                            End If
                        Next
                    End If


                    ' A charge already on the invoice but absent from the lookup list is fetched
                    ' on its own, so the line can still display its description.
                    If Not bChargeIDFound Then
                        objDTTemp = objILookups.GetCharge(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intChargeID).Tables(0)

                        If objDTTemp.Rows.Count = 0 Then
                            MsgBox("Charge code '" & Nz(objDRCharge.Item("ChargeCode")) & "' could not be retrieved from the database.", , pstrMsgBoxTitle)
                        Else
                            objDRTemp = mobjDTChargeCodes.NewRow()
                            objDRTemp("ChargeID") = objDTTemp.Rows(0).Item("ChargeID")
                            objDRTemp("ChargeCode") = objDTTemp.Rows(0).Item("ChargeCode")
                            objDRTemp("ChargeDescription") = objDTTemp.Rows(0).Item("ChargeDescription")
                            mobjDTChargeCodes.Rows.Add(objDRTemp)
                        End If
                    End If
                Next
                mobjDTChargeCodes.AcceptChanges()
            End If

            'now set up the parameters for the table style
            objStyle = New DataGridTableStyle
            ' DataGrid applies a table style only when MappingName equals the bound table's name.
            ' Clone keeps the name "LoadInvoiceCharges".
            objStyle.MappingName = "LoadInvoiceCharges"

            'ChargeDescription   (contdesc in routing form)
            objComboCol = New ChargeCodeDataGridComboBoxColumn
            objComboCol.NullText = ""
            objComboCol.MappingName = "ChargeDescription"
            objComboCol.HeaderText = "Charge Desc"
            objComboCol.Width = 80

            'bind the combo to the Charges DT 
            For Each objDRCombo As DataRow In mobjDTChargeCodes.Select("", "ChargeDescription")
                ' Each item carries ChargeID, which Charges_ColumnChanging reads back from
                ' SelectedItem. Sorting by description puts the blank entry first.
                objComboCol.ColumnComboBox.Items.Add(New basStringUtils.ComboItem(objDRCombo.Item("ChargeDescription"), CInt(objDRCombo.Item("ChargeID"))))
            Next


            objComboCol.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            objComboCol.ColumnComboBox.DropDownWidth = 200

            objStyle.GridColumnStyles.Add(objComboCol)

            'UnitCharge
            objTextCol = New DataGridTextBoxColumn
            objTextCol.NullText = ""
            objTextCol.MappingName = "UnitCharge"
            objTextCol.HeaderText = "Unit Charge"
            objTextCol.Format = "0.00"
            objTextCol.Width = 60

            objStyle.GridColumnStyles.Add(objTextCol)


            'ChargeUnits
            objBoundCol = New PRILAVEX.DataGridTextBoxCombo.DataGridComboBoxColumn
            objBoundCol.MappingName = "ChargeUnits"
            objBoundCol.HeaderText = "Units"
            objBoundCol.Width = 70

            ' The unit list depends on the SystemOfMeasurement of the first row of table 0. The
            ' leading "" allows no unit.
            objDTTemp = objILookups.GetRateTypes(pRequestSettings, Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement"))).Tables(0)
            With objBoundCol.ColumnComboBox
                .DropDownStyle = ComboBoxStyle.DropDownList
                .Items.Clear()
                .Items.Add("")
                For Each objDR As DataRow In objDTTemp.Rows
                    If objDR.RowState <> DataRowState.Deleted Then
                        .Items.Add(objDR.Item("RateTypeDescription"))
                    End If
                Next
                .SelectedIndex = 0
            End With

            objStyle.GridColumnStyles.Add(objBoundCol)

            'ChargeUnitQuantity
            objTextCol = New DataGridTextBoxColumn
            objTextCol.NullText = ""
            objTextCol.MappingName = "ChargeUnitQuantity"
            objTextCol.HeaderText = "Quantity"
            objTextCol.Width = 50
            objStyle.GridColumnStyles.Add(objTextCol)

            'ChargeAmount
            objTextCol = New DataGridTextBoxColumn
            objTextCol.NullText = ""
            objTextCol.MappingName = "ChargeAmount"
            objTextCol.HeaderText = "Charge Amt"
            objTextCol.Format = "c"
            ' ChargeAmount is computed only by CalculateRowChargeTotals and by the percentage
            ' branch in Charges_ColumnChanging.
            objTextCol.ReadOnly = True
            objTextCol.Width = 60
            objStyle.GridColumnStyles.Add(objTextCol)


            'finally, set the style and the source properties
            grdCharges.TableStyles.Clear()
            grdCharges.TableStyles.Add(objStyle)

            objDVCharges = New DataView(Me.mobjDTLoadInvoiceCharges)
            grdCharges.DataSource = objDVCharges
            grdCharges.SetDataBinding(objDVCharges, "")

            'set up the column change events
            'columnchanged used for the comboboxes
            AddHandler CType(grdCharges.DataSource, DataView).Table.RowChanged, AddressOf Charges_RowChanged
            AddHandler CType(grdCharges.DataSource, DataView).Table.RowDeleting, AddressOf Charges_RowChanged
            AddHandler CType(grdCharges.DataSource, DataView).Table.ColumnChanging, AddressOf Charges_ColumnChanging

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub Charges_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs)

        Dim objILookups As ILookups
        Dim objChargeCodes As DataTable
        Dim objForm As Form
        Dim dblNewQuantity As Decimal
        Dim objDR As DataRow
        Dim objComboItem As basStringUtils.ComboItem

        Try

            objILookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

            'Handle the description combo changing
            If e.Column.ColumnName = "ChargeDescription" Then

                ' ChargeCode and ChargeType come from the combo's selected item, not from
                ' e.ProposedValue.
                objComboItem = CType(CType(grdCharges.TableStyles(0).GridColumnStyles("ChargeDescription"), ChargeCodeDataGridComboBoxColumn).ColumnComboBox.SelectedItem, basStringUtils.ComboItem)

                If Not objComboItem Is Nothing Then
                    'pull out the new description
                    'find the row in the data table that represents this selection
                    For Each objDR In Me.mobjDTChargeCodes.Rows
                        If objDR.RowState <> DataRowState.Deleted Then
                            If objDR.Item("ChargeID") = objComboItem.ID Then
                                e.Row.Item("ChargeCode") = objDR.Item("ChargeCode")
                                e.Row.Item("ChargeType") = objDR.Item("ChargeType")
                                Exit For
                            End If
                        End If
                    Next

                End If

            End If

            'if this event is handling the units change (ChargeUnits) -- set the quantity of units to pull for the charge
            If e.Column.ColumnName = "ChargeUnits" Then

                'if the user changed the value of the charge units then we will automatically reset the unitquantity
                'based on the current load record -- if not then don't touch the quantity!
                If Nz(e.ProposedValue) <> Nz(e.Row.Item("ChargeUnits")) Then
                    ' The quantity is the order's raw total, whatever the unit. For example, "Per
                    ' CWT" on an order with TotalActualWeight 1500 sets the quantity to 1500. "Per
                    ' Stop", the percentage units and any unlisted unit all get 0.
                    Select Case e.ProposedValue
                        Case "Per Pound", "Per CWT", "Per Kilo"
                            'set units to current total net weight
                            dblNewQuantity = Nz(mobjDROrder.Item("TotalActualWeight"), 0)
                        Case "Per Pound (Dim)", "Per CWT (Dim)", "Per Kilo (Dim)"
                            'set units to current total gross weight
                            dblNewQuantity = Nz(mobjDROrder.Item("TotalDimWeight"), 0)
                        Case "Per Mile", "Per Km"
                            'set units to mileage
                            dblNewQuantity = Nz(mobjDROrder.Item("Mileage"), 0)
                        Case "Per Stop"
                            'current stop count
                            dblNewQuantity = 0
                        Case "Per Piece"
                            'current piece count
                            dblNewQuantity = Nz(mobjDROrder.Item("TotalPieces"), 0)
                        Case "Per Pallet"
                            'current pallet count
                            dblNewQuantity = Nz(mobjDROrder.Item("TotalPallets"), 0)
                        Case Else
                            dblNewQuantity = 0
                    End Select
                    e.Row.Item("ChargeUnitQuantity") = dblNewQuantity

                    'calculate the price for percentage based charges
                    Select Case e.ProposedValue
                        Case "% of Net", "% of Gross"
                            e.Row.Item("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(Nz(e.Row.Item("UnitCharge"), 0), Nz(e.Row.Item("ChargeUnitQuantity"), 0), e.ProposedValue, Nz(e.Row.Item("ChargeType")), e.Row.Table, pintCurrencyPrecision)
                    End Select

                    grdCharges.Refresh() 'force it to refresh now

                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objChargeCodes Is Nothing Then objChargeCodes.Dispose()
            objChargeCodes = Nothing
            If Not objForm Is Nothing Then objForm.Dispose()
            objForm = Nothing
            objComboItem = Nothing
        End Try

    End Sub

    Private Sub Charges_RowChanged(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)

        Dim objILookups As ILookups
        Dim strNewChargeCode As String
        Dim intChargeID As Integer
        Dim bRecalc As Boolean
        Dim bChargeAdded As Boolean
        Dim dblChargeAmount As Decimal
        Dim objDR As DataRow
        Dim bFound As Boolean = False
        Dim objDRTemp As DataRow

        ' Setting ChargeAmount, ChargeID and dependent charges below raises RowChanged again
        ' on this table. The flag turns those nested calls into no-ops.
        If mbPopulating Then Exit Sub
        mbPopulating = True

        Try

            bRecalc = False

            'leave straight away if the row is in the process of being deleted
            If e.Row.RowState = DataRowState.Deleted Or e.Row.RowState = DataRowState.Detached Then
                Exit Sub
            End If

            objILookups = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

            'get the charge code for the row
            strNewChargeCode = Nz(e.Row.Item("ChargeCode"))

            If strNewChargeCode <> "" Then
                'get the charge id for the code
                For Each objDR In Me.mobjDTChargeCodes.Rows
                    If objDR.RowState <> DataRowState.Deleted Then
                        If objDR.Item("ChargeCode") = strNewChargeCode Then
                            intChargeID = objDR.Item("ChargeID")
                            Exit For
                        End If
                    End If
                Next

            End If

            ' RowDeleting is also routed here with Action Delete. At that point the row is not yet
            ' in the Deleted state, so the early exit above does not catch it.
            Select Case e.Action

                Case DataRowAction.Add
                    'a new line has been added to the charges; set values that need to be customized
                    objDR = e.Row
                    CalculateRowChargeTotals(objDR)

                    'add the charge value to the total
                    dblChargeAmount = Nz(e.Row.Item("ChargeAmount"), 0)

                    bChargeAdded = True
                    bRecalc = True

                Case DataRowAction.Delete
                    'a row has been deleted from the charges; reset the total charge amount

                    dblChargeAmount = -1 * Nz(e.Row.Item("ChargeAmount"), 0)

                Case DataRowAction.Change
                    'calculate provisional row information
                    objDR = e.Row
                    CalculateRowChargeTotals(objDR)

                    bRecalc = True

                ' Commit comes from AcceptChanges and needs no recalculation.
                Case DataRowAction.Commit
                    Exit Sub

            End Select

            ' ChargeID is always re-derived from ChargeCode, which ColumnChanging sets from the
            ' chosen description. A code with no match in mobjDTChargeCodes gets ChargeID 0, and
            ' Valid then refuses to save it.
            If bRecalc Then
                bFound = False

                'find the row in the data table that represents this selection
                For Each objDRTemp In Me.mobjDTChargeCodes.Rows
                    If objDRTemp.RowState <> DataRowState.Deleted Then
                        If Nz(objDRTemp.Item("ChargeCode")) = Nz(e.Row.Item("ChargeCode")) Then
                            bFound = True
                            e.Row.Item("ChargeID") = objDRTemp.Item("ChargeID")
                            Exit For
                        End If
                    End If
                Next

                If Not bFound Then
                    e.Row.Item("ChargeID") = 0
                End If

            End If

            mbPopulating = False

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbPopulating = False
        End Try

    End Sub

    Private Sub CalculateRowChargeTotals(ByRef objDR As DataRow)

        'recalculate the net for this line item

        Try

            ' RecalculateDependentCharges works over the whole table, so editing one line can
            ' change other lines' amounts.
            objDR.Item("ChargeAmount") = clsDataFunctions.CalculateChargeAmount(Nz(objDR.Item("UnitCharge"), 0), Nz(objDR.Item("ChargeUnitQuantity"), 0), Nz(objDR.Item("ChargeUnits")), Nz(objDR.Item("ChargeType")), objDR.Table, pintCurrencyPrecision)

            'and recalculate charges based on other charges
            basMain.RecalculateDependentCharges(objDR.Table)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Private Sub RefreshScreen()

        Dim bSavedState As Boolean

        Try
            'don't respond to any change events
            bSavedState = mbPopulating
            ' The caller's state is saved and restored, so a call from SetLoadObject leaves the
            ' flag True until SetLoadObject ends.
            mbPopulating = True

            ' The contact code can be typed or searched only when MethodOfPayment is "3P".
            ' Otherwise the contact is fixed for both invoice types.
            lnkGetCode.Enabled = (CType(Me.WizardForm, frmNewLoadWizard).MethodOfPayment = "3P")
            Me.WizardForm.SetControlReadOnly(txtCode, (CType(Me.WizardForm, frmNewLoadWizard).MethodOfPayment <> "3P"))

            'if this is the LoadInvoice of type charge then label everything as Bill To otherwise
            If mstrInvoiceType = "Charge" Then
                lblHeaderMessage.Text = "Enter customer billing information"
                radNoCharges.Text = "I do not know the customer charges for this load."
                radCharges.Text = "Customer invoice information"
                lnkGetCode.Text = "Bill To:"
            Else
                lblHeaderMessage.Text = "Enter carrier payment information"
                radNoCharges.Text = "I do not know the carrier charges for this load."
                radCharges.Text = "Carrier invoice information"
                lnkGetCode.Text = "Agent:"
            End If

            DisplayContactInfo()

        Catch ex As Exception
            Throw ex
        Finally
            'reset it back
            mbPopulating = bSavedState
        End Try
    End Sub

    Public Sub SaveValues()

        Dim objDRTemp As DataRow
        Dim objDRLIC As DataRow
        Dim objLoadForm As frmLoad


        Try

            'if this control has focus then the updatable property has not yet been set -- set it here
            If Not Me.ActiveControl Is Nothing AndAlso Me.ActiveControl Is txtCode Then
                Me.txtCode_Leave(New Object, New EventArgs)
            End If

            ' Unlike the radio handler, this step deletes the invoice of either type. Its charges
            ' are not copied back.
            If Me.radNoCharges.Checked Then
                If Not Me.mobjDRInvoice Is Nothing Then
                    Me.mobjDRInvoice.Delete()
                End If
                Exit Sub
            ElseIf Me.mobjDRInvoice Is Nothing Then
                Throw New Exception("No invoice row found.")
            End If


            'Save data to underlying LoadInvoice and LoadInvoiceCharges DataTables -- they might be undergoing a purely cosmetic change or could be completely different
            If Not Me.mobjDRInvoice Is Nothing Then
                With Me.mobjDRInvoice
                    .Item("PRONumber") = txtProNumber.Text
                    .Item("Comments") = txtNotes.Text
                End With
            End If

            objLoadForm = CType(Me.WizardForm, frmNewLoadWizard).LoadForm

            ' Charges of this invoice that are no longer in the grid are deleted from LoadDataSet.
            For Each objDRTemp In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                If objDRTemp.RowState <> DataRowState.Deleted AndAlso Me.mobjDTLoadInvoiceCharges.Rows.Find(objDRTemp.Item("LoadInvoiceChargeScreenID")) Is Nothing Then
                    objDRTemp.Delete()
                End If
            Next

            For Each objDRTemp In Me.mobjDTLoadInvoiceCharges.Rows
                If objDRTemp.RowState <> DataRowState.Deleted Then

                    ' Rows.Find needs LoadInvoiceChargeScreenID to be the primary key of
                    ' LoadInvoiceCharges. A working row whose screen ID has no match is treated as
                    ' a new charge.
                    objDRLIC = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Find(objDRTemp.Item("LoadInvoiceChargeScreenID"))
                    If objDRLIC Is Nothing Then
                        'the row is not in the Underlying DataTable so that is where we are going to insert it
                        objDRTemp.Item("LoadInvoiceScreenID") = mobjDRInvoice.Item("LoadInvoiceScreenID")
                        objDRTemp.Item("LoadInvoiceID") = mobjDRInvoice.Item("LoadInvoiceID")
                        objDRTemp.Item("LoadInvoiceChargeID") = 0
                        If Me.mstrInvoiceType = "Charge" Then
                            ' The preference key is "K" plus the load type, e.g. LoadTypeID 4
                            ' reads LoadTypePreferences("K4").
                            objDRTemp.Item("GLCodeID") = CType(pobjUser.LoadTypePreferences("K" & mobjLoad.LoadDataRow.Item("LoadTypeID")), clsUserLoadTypePreference).DefaultChargeInvoiceGLCodeID
                        Else
                            objDRTemp.Item("GLCodeID") = CType(pobjUser.LoadTypePreferences("K" & mobjLoad.LoadDataRow.Item("LoadTypeID")), clsUserLoadTypePreference).DefaultCostInvoiceGLCodeID
                        End If

                        objDRLIC = objLoadForm.CreateInvoiceChargeRow(CInt(objDRTemp.Item("LoadInvoiceScreenID")), CInt(objDRTemp.Item("LoadInvoiceID")))
                        ' The whole ItemArray is copied, so every column, including the keys set
                        ' just above, comes from the working row rather than from the new row's
                        ' defaults.
                        objDRLIC.ItemArray = objDRTemp.ItemArray
                        mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(objDRLIC)
                    Else
                        objDRLIC.ItemArray = objDRTemp.ItemArray
                    End If
                End If
            Next


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "Contact-Related Routines"

    Private Sub lnkGetCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetCode.LinkClicked

        Dim fContactSearch As frmContactSearch

        Try

            fContactSearch = New frmContactSearch

            ' The search form reports its choice through ReturnForm. This handler reads nothing
            ' back.
            fContactSearch.ReturnForm = Me.WizardForm
            fContactSearch.ContactCode = Me.txtCode.Text
            If mstrInvoiceType = "Charge" Then
                fContactSearch.ContactType = "BillTo"
            Else
                fContactSearch.ContactType = "Agent"
            End If
            fContactSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            fContactSearch.Dispose()
        End Try

    End Sub

    Private Sub DisplayContactInfo()
        'This routine will look at whatever underlying data row
        'exists and will display the contact/service information

        Dim bSavedState As Boolean

        Try


            bSavedState = mbPopulating
            mbPopulating = True

            ' The radio buttons are set while the flag is True, so their handlers only toggle the
            ' panel and never create or delete rows.
            If Me.mobjDRInvoice Is Nothing Then
                Me.radNoCharges.Checked = True
                txtCode.Text = ""
                txtName.Text = ""
                txtProNumber.Text = ""
                txtNotes.Text = ""
                Exit Sub
            Else
                Me.radCharges.Checked = True
            End If

            Me.txtProNumber.Text = Nz(Me.mobjDRInvoice.Item("PRONumber"))
            Me.txtNotes.Text = Nz(Me.mobjDRInvoice.Item("Comments"))

            If Me.mstrInvoiceType = "Charge" Then
                txtCode.Text = basMain.Nz(Me.mobjDRInvoice.Item("BillToContactCode"))
                txtName.Text = basMain.Nz(Me.mobjDRInvoice.Item("BillToContactName"))
            Else
                txtCode.Text = basMain.Nz(Me.mobjDRInvoice.Item("AgentContactCode"))
                txtName.Text = basMain.Nz(Me.mobjDRInvoice.Item("AgentContactName"))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            mbPopulating = bSavedState
            panCharges.Enabled = radCharges.Checked
        End Try

    End Sub

    Public Property ContactID() As Integer
        Get
            If Me.mobjDRInvoice Is Nothing Then
                Return 0
            Else
                If Me.mstrInvoiceType = "Charge" Then
                    Return Me.mobjDRInvoice.Item("BillToContactID")
                Else
                    Return Me.mobjDRInvoice.Item("AgentContactID")
                End If
            End If
        End Get
        Set(ByVal Value As Integer)

            Dim objDT As DataTable

            Try
                'make sure there is a returned object!
                If Me.mobjDRInvoice Is Nothing Then
                    Throw New Exception("Error - no invoice row.")
                End If

                If Me.mstrInvoiceType = "Charge" Then
                    ' A bill-to contact is set through SetLoadInvoiceBillToWithPrompt. Only agent
                    ' contacts are looked up directly below.
                    SetLoadInvoiceBillToWithPrompt(Me.mobjLoad, CInt(mobjDRInvoice.Item("LoadInvoiceScreenID")), Value)
                Else
                    'get the returned object -- if the input returns a new object then set all the appropriate parameters
                    Dim objContacts As IContacts
                    Dim intResult As Integer

                    'no contact given means the agent is cleared
                    If Value = 0 Then
                        intResult = 0
                    Else

                        objContacts = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                        objDT = objContacts.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)
                        If objDT.Rows.Count = 0 Then
                            Throw New Exception("Contact record not found.")
                        Else
                            intResult = CInt(objDT.Rows(0).Item("ContactID"))
                        End If

                    End If
                    If intResult = 0 Then
                        Me.mobjDRInvoice.Item("AgentContactID") = 0
                        Me.mobjDRInvoice.Item("ParentAgentContactID") = 0
                        Me.mobjDRInvoice.Item("AgentContactCode") = ""
                        Me.mobjDRInvoice.Item("AgentContactName") = ""
                    Else
                        Me.mobjDRInvoice.Item("AgentContactID") = Nz(objDT.Rows(0).Item("ContactID"))
                        Me.mobjDRInvoice.Item("ParentAgentContactID") = Nz(objDT.Rows(0).Item("ParentContactID"))
                        Me.mobjDRInvoice.Item("AgentContactCode") = Nz(objDT.Rows(0).Item("ContactCode"))
                        Me.mobjDRInvoice.Item("AgentContactName") = Nz(objDT.Rows(0).Item("ContactName"))
                    End If

                End If

                DisplayContactInfo()

            Catch ex As Exception
                ShowErrorMsg(ex, False)
            Finally
                If Not objDT Is Nothing Then objDT.Dispose()
            End Try

        End Set
    End Property

    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.Leave

        Dim objLCDT As DataTable


        Try

            ' A blank code clears the contact through the ContactID setter.
            If Trim(Me.txtCode.Text) = "" Then
                ContactID = 0
                Exit Sub
            End If

            ' The lookup by code uses SearchContextSubscriberID, while the ContactID setter
            ' fetches by ID under SubscriberID.
            objLCDT = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(Me.txtCode.Text)).Tables(0)

            If objLCDT.Rows.Count = 0 Then
                ' After an invalid code, the box is restored from the invoice row, so the text
                ' always matches the stored contact.
                MsgBox("Invalid contact code", , pstrMsgBoxTitle)
                'make sure that the control didn't change the value to the new contact code
                If mstrInvoiceType = "Charge" Then
                    Me.txtCode.Text = Nz(Me.mobjDRInvoice.Item("BillToContactCode"))
                Else
                    Me.txtCode.Text = Nz(Me.mobjDRInvoice.Item("AgentContactCode"))
                End If

            Else
                ContactID = CInt(objLCDT.Rows(0).Item("ContactID"))
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objLCDT Is Nothing Then objLCDT.Dispose()
            objLCDT = Nothing
        End Try

    End Sub

#End Region

#Region "Setting rate shop info"

    Private Sub AutoRate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intInvoiceScreenID As Integer

        Try

            'show the wait cursor
            Cursor.Current = Cursors.WaitCursor

            'Rate shop only applies to carrier charge
            Me.radCharges.Checked = True

            'get the key for LoadInvoice from the dataview
            intInvoiceScreenID = CType(Me.mobjDRInvoice.Item("LoadInvoiceScreenID"), Integer)

            'take over the work of loading the form and running the function with the user
            CType(Me.WizardForm, frmNewLoadWizard).RateShopLoadInvoice(intInvoiceScreenID)


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            'reset the cursor
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Public Sub SetRatingInformation(ByVal objDRCharges() As System.Data.DataRow, ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer)
        Dim objInvoiceCharge As DataRow
        Dim bChargeFound As Boolean
        Dim objDRLoadInvoiceCharge As DataRow

        Try

            'populate the carrier invoice
            Me.radCharges.Checked = True

            'set the values of the various charges
            For Each objInvoiceCharge In objDRCharges

                'try to find the charge in the underlying data -- if it is found then reuse it, otherwise create a new one
                bChargeFound = False
                'First look for the LoadInvoiceCharge for the modified LoadInvoice
                For Each objDRLoadInvoiceCharge In Me.mobjDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                    ' Rated charges are matched to existing lines by ChargeCode alone, and the
                    ' first match is used. A matched line keeps its ChargeID and description, and
                    ' only units, quantity, unit charge and amount are overwritten.
                    If objInvoiceCharge.Item("ChargeCode") = objDRLoadInvoiceCharge.Item("ChargeCode") Then
                        bChargeFound = True
                        Exit For
                    End If
                Next

                If Not bChargeFound Then
                    'this is a new charge from a rating point of view so we need to add the row to the underlying data table and edit from there
                    objDRLoadInvoiceCharge = Me.mobjLoad.CreateInvoiceChargeRow(CInt(Me.mobjDRInvoice.Item("LoadInvoiceScreenID")), CInt(Me.mobjDRInvoice.Item("LoadInvoiceID")))
                    objDRLoadInvoiceCharge.Item("ChargeID") = objInvoiceCharge.Item("ChargeID")
                    objDRLoadInvoiceCharge.Item("ChargeCode") = objInvoiceCharge.Item("ChargeCode")
                    objDRLoadInvoiceCharge.Item("ChargeDescription") = objInvoiceCharge.Item("ChargeDescription")
                    objDRLoadInvoiceCharge.Item("ChargeUnits") = objInvoiceCharge.Item("ChargeUnits")
                    objDRLoadInvoiceCharge.Item("ChargeUnitQuantity") = objInvoiceCharge.Item("ChargeUnitQuantity")
                    objDRLoadInvoiceCharge.Item("UnitCharge") = objInvoiceCharge.Item("UnitCharge")
                    objDRLoadInvoiceCharge.Item("ChargeAmount") = objInvoiceCharge.Item("ChargeAmount")
                    Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(objDRLoadInvoiceCharge)
                Else
                    'this is a modified charge on the remote carriers side -- reload it with the modified values
                    objDRLoadInvoiceCharge.Item("ChargeUnits") = objInvoiceCharge.Item("ChargeUnits")
                    objDRLoadInvoiceCharge.Item("ChargeUnitQuantity") = objInvoiceCharge.Item("ChargeUnitQuantity")
                    objDRLoadInvoiceCharge.Item("UnitCharge") = objInvoiceCharge.Item("UnitCharge")
                    objDRLoadInvoiceCharge.Item("ChargeAmount") = objInvoiceCharge.Item("ChargeAmount")
                End If
            Next
            ' Discard the grid's working copy so SetupChargesTableStyle reseeds it from
            ' LoadDataSet, where the rated lines were just written. Any grid edits not yet copied
            ' over by SaveValues are lost at this point.
            mobjDTLoadInvoiceCharges = Nothing
            SetupChargesTableStyle()
        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

#Region "Markup the invoice"

    Private Sub lnkHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lnkHelp.Click
        ' The menu opens at the centre of the link. For example, a link of 96 by 13 gives CInt(48)
        ' and CInt(6.5), which is Point(48, 6) because CInt rounds a half to the even number.
        Me.lnkHelp.ContextMenu.Show(Me.lnkHelp, New Point(CInt(Me.lnkHelp.Width / 2), CInt(Me.lnkHelp.Height / 2)))
    End Sub

    Private Sub MarkupInvoice(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim objDR As DataRow
        Dim objDRTemp As DataRow
        Dim objDRInvoice As DataRow
        Dim objDTTemp As DataTable
        Dim objDCTemp As DataColumn
        Dim objDRLIRemote As DataRow

        Try

            'force the wizard to show the carrier charges
            If Not Me.radCharges.Checked Then Me.radCharges.Checked = True

            'find the correct Invoice based on row type: add all charges to a temporary DT and pass that to the markup screen
            For Each objDR In Me.mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                ' The source is the first non-deleted invoice whose type differs from this step's
                ' type, i.e. the carrier invoice when this step is customer billing.
                If objDR.RowState <> DataRowState.Deleted AndAlso objDR.Item("LoadInvoiceType") <> Me.mstrInvoiceType Then
                    objDRInvoice = objDR
                    Exit For
                End If
            Next
            If objDRInvoice Is Nothing Then
                Throw New Exception("No invoice found to mark up.")
            End If


            ' The markup form works on a copy, so Cancel leaves the source invoice's charges
            ' unchanged.
            objDTTemp = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Clone
            For Each objDRTemp In objDRInvoice.GetChildRows("LoadInvoicesToLoadInvoiceCharges")
                objDRLIRemote = objDTTemp.NewRow
                objDRLIRemote.ItemArray = objDRTemp.ItemArray
                objDTTemp.Rows.Add(objDRLIRemote)
            Next

            Dim frmLoadInvoiceMarkupForm As New frmLoadInvoiceMarkup
            frmLoadInvoiceMarkupForm.SetLoadInvoiceCharges(objDTTemp)
            frmLoadInvoiceMarkupForm.ReturnForm = Me.WizardForm
            frmLoadInvoiceMarkupForm.ShowDialog(pfrmMDIMain)

            If frmLoadInvoiceMarkupForm.DialogResult = DialogResult.OK Then
                'take the returned values in the DT and copy the values to the real DT
                For Each objDR In objDTTemp.Rows
                    ' Marked-up lines are appended to this invoice, and existing lines are kept.
                    ' The source's LoadInvoiceChargeScreenID is not copied, so the new row keeps
                    ' the key NewRow gave it. LoadInvoiceChargeID is set to 0.
                    objDRTemp = Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").NewRow
                    For Each objDCTemp In objDRTemp.Table.Columns
                        If objDCTemp.ColumnName <> "LoadInvoiceChargeScreenID" Then
                            If objDCTemp.ColumnName = "LoadInvoiceChargeID" Then
                                objDRTemp.Item(objDCTemp.ColumnName) = 0  'If this is an added charge row then set the id to 0 before committing to DB
                            ElseIf objDCTemp.ColumnName = "LoadInvoiceID" Then
                                objDRTemp.Item(objDCTemp.ColumnName) = mobjDRInvoice.Item("LoadInvoiceID")
                            ElseIf objDCTemp.ColumnName = "LoadInvoiceScreenID" Then
                                objDRTemp.Item(objDCTemp.ColumnName) = mobjDRInvoice.Item("LoadInvoiceScreenID")
                            Else
                                objDRTemp.Item(objDCTemp.ColumnName) = objDR.Item(objDCTemp.ColumnName)
                            End If
                        End If
                    Next
                    Me.mobjLoad.LoadDataSet.Tables("LoadInvoiceCharges").Rows.Add(objDRTemp)
                Next

                'reset the grid
                Me.mobjDTLoadInvoiceCharges = Nothing
                SetupChargesTableStyle()

            End If
            frmLoadInvoiceMarkupForm.Dispose()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

#End Region

End Class
