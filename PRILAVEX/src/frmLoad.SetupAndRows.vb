' Builds and refreshes the load form's order list and its totals, defines the columns of each list
' view on the form, prepares the form's lookups and context menus once, and wraps the load
' object's row-creation and order-removal calls with error display. Control enters through
' InitializeForm, which loads combo boxes, sets the columns for six list views and wires menu
' handlers while Populating is True. DisplayLoadOrders later reads the load's child order rows
' from mobjLoad, binds them to tflvwOrders and sums their totals into labels. The other methods
' share mobjLoad and its LoadDataSet, so they all depend on a loaded load. With Option Compare
' Text, every string "=" and Select Case here is case-insensitive, so "metric" also matches
' "Metric".
Option Compare Text
Option Explicit On 

Imports BridaLin.ClientObjects
Imports System.Runtime.Remoting
Imports System.Windows.Forms
Imports BridaLin.Server
Imports GrapeCity.ActiveReports
Imports PRILAVEX.basFileUtils
Imports BridaLin
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.clsReports

Partial Public Class frmLoad
    Inherits frmTFBase

#Region "Order Dispatching"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Rebuilds the order list from the current load and shows the summed pallets, pieces, weights,
    ''' cube and mileage of its orders in the summary labels.
    ''' </summary>
    Private Sub DisplayLoadOrders()

        Dim intLoadOrderPalletCount As Integer
        Dim intLoadOrderPieceCount As Integer
        Dim dblLoadOrderActualWeight As Decimal
        Dim dblLoadOrderDimWeight As Decimal
        Dim dblLoadOrderCube As Decimal
        Dim dblLoadOrderMileage As Decimal
        Dim drLoadOrders() As DataRow
        Dim drLoadOrder As DataRow
        Try

            ' Totals are synced only outside of population, so the load's totals are not resynced
            ' while the form is still being filled.
            If Populating = False Then mobjLoad.SyncLoadTotals(False)

            intLoadOrderPieceCount = 0
            dblLoadOrderActualWeight = 0
            dblLoadOrderDimWeight = 0
            dblLoadOrderCube = 0
            dblLoadOrderMileage = 0

            ' Orders are reached through the "LoadsToLoadOrders" relation of the load's own row,
            ' so only orders linked to this load are listed and summed.
            drLoadOrders = mobjLoad.LoadDataRow.GetChildRows("LoadsToLoadOrders")

            With tflvwOrders
                ' Columns are reset before binding, because the Metric or English setting of the
                ' load decides the distance header.
                SetupColumnHeaders("tflvwOrders")
                .SetDataTable(drLoadOrders, "LoadOrderScreenID")
            End With
            ' Each order's totals are added into the local accumulators; with two orders of 3 and
            ' 5 pallets the pallet label reads "8".
            For Each drLoadOrder In drLoadOrders
                intLoadOrderPalletCount += Nz(drLoadOrder("TotalPallets"), 0)
                intLoadOrderPieceCount += Nz(drLoadOrder("TotalPieces"), 0)
                dblLoadOrderActualWeight += Nz(drLoadOrder("TotalActualWeight"), 0)
                dblLoadOrderDimWeight += Nz(drLoadOrder("TotalDimWeight"), 0)
                dblLoadOrderCube += Nz(drLoadOrder("TotalCube"), 0)
                dblLoadOrderMileage += Nz(drLoadOrder("Mileage"), 0)
            Next
            Me.lblOrderPalletsData.Text = intLoadOrderPalletCount.ToString
            Me.lblOrderPiecesData.Text = intLoadOrderPieceCount.ToString
            ' Weights and mileage are shown with one decimal and cube with two, so a cube of 12.3
            ' displays as "12.30".
            Me.lblOrderActualWeightData.Text = FormatNumber(dblLoadOrderActualWeight, 1)
            Me.lblOrderDimWeightData.Text = FormatNumber(dblLoadOrderDimWeight, 1)
            Me.lblOrderCubeData.Text = FormatNumber(dblLoadOrderCube, 2)
            Me.lblOrderMileageData.Text = FormatNumber(dblLoadOrderMileage, 1)

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally

            ' Runs even when loading the list fails, so PickOrder and UpdateUI always refresh the
            ' dependent controls after a rebuild attempt.
            Call PickOrder(False)

            drLoadOrders = Nothing
            drLoadOrder = Nothing
            UpdateUI()

        End Try

    End Sub

    ''' <summary>
    ''' Clears a list view by its control name and adds its columns in display order, each given a
    ''' data field, a header, a width, an alignment and a format string. A name matching no case
    ''' leaves every list unchanged.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)

        Dim strSystemOfMeasurement As String

        ' With no load object yet, the English headers are used; otherwise the load row's
        ' SystemOfMeasurement value decides.
        If mobjLoad Is Nothing Then
            strSystemOfMeasurement = "English"
        Else
            strSystemOfMeasurement = Nz(mobjLoad.LoadDataRow("SystemOfMeasurement"))
        End If

        Select Case strListview
            Case "tflvwStops", "tflvwOrderStops"
                ' Both stop lists share one column layout, so IIf picks which control to configure
                ' from the requested name.
                With CType(IIf(strListview = "tflvwOrderStops", tflvwOrderStops, tflvwStops), ctlTFListview)
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
                    .TFAddColumn("InvoiceCount", "Invoiced", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("StopZip", "Zip/Post", 60, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("TotalPallets", "Handling Units", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
                    'Weight, Distance, and dimensions change based on system of measurement.
                    If strSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("TotalMileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                    Else
                        .TFAddColumn("TotalMileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                    End If
                End With
            Case "tflvwOrders"
                ' Order columns mirror the totals summed by DisplayLoadOrders, and its distance
                ' column reads the Mileage field rather than TotalMileage.
                With tflvwOrders
                    .TFClear()
                    .TFAddColumn("OrderContactName", "Ordered By", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("OrderNumber", "Order Number", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("EquipmentTypeDescription", "Equipment Type", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("TotalPallets", "Handling Units", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
                    'Weight, Distance, and dimensions change based on system of measurement.
                    If strSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("Mileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                    Else
                        .TFAddColumn("Mileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                    End If
                    .TFAddColumn("DropoffRequestedDateInt", "Dropoff Req.", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("PickupCount", "Picked", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("DropoffCount", "Dropped", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("InvoiceCount", "Invoiced", 60, HorizontalAlignment.Center, "")
                End With
            Case "tflvwCharges"
                ' Charge and cost lists use "Currency" for amounts and "TFDateInt" for PRO dates;
                ' the charge list also shows the first sales rep payment ID.
                With tflvwCharges
                    .TFClear()
                    .TFAddColumn("BillToContactName", "Bill To", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Center, "")
                    .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("InvoiceStatus", "A/R Status", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("PaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("MethodOfPayment", "Payment", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("FirstSalesRepPaymentID", "SRPymt", 60, HorizontalAlignment.Center, "")
                End With
            Case "tflvwCosts"
                With tflvwCosts
                    .TFClear()
                    .TFAddColumn("AgentContactName", "Carrier", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("FirstPickupAddress", "Origin", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("LastDropoffAddress", "Destination", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("PRONumber", "PRO Number", 100, HorizontalAlignment.Center, "")
                    .TFAddColumn("PRODateInt", "PRO Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("LoadInvoiceAmount", "Amount", 80, HorizontalAlignment.Center, "Currency")
                    .TFAddColumn("InvoiceStatus", "A/P Status", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("PaymentStatus", "Pymt Status", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("MethodOfPayment", "Payment", 60, HorizontalAlignment.Center, "")

                End With

            Case "tflvwEvents"
                With tflvwEvents
                    ' The tracking view adds the Ordered By and Order # columns; the other event
                    ' views show the same columns without them.
                    If optShowTracking.Checked Then
                        .TFClear()
                        .TFAddColumn("EventTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("EventDateInt", "Event Date", 80, HorizontalAlignment.Center, "TFDateInt")
                        .TFAddColumn("EventDateTime", "Event Time", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("EventDescription", "Event Description", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("OrderContactCode", "Ordered By", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("OrderNumber", "Order #", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("Comments", "Note/Comments", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationDescription", "Location", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationCity", "City", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationState", "State/Loc", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")
                    Else
                        .TFClear()
                        .TFAddColumn("EventTypeDescription", "Type", 80, HorizontalAlignment.Left, "")
                        .TFAddColumn("EventDateInt", "Event Date", 80, HorizontalAlignment.Center, "TFDateInt")
                        .TFAddColumn("EventDateTime", "Event Time", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("EventDescription", "Event Description", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("Comments", "Note/Comments", 150, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationDescription", "Location", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationCity", "City", 100, HorizontalAlignment.Left, "")
                        .TFAddColumn("LocationState", "State/Loc", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("CreatedUserName", "User", 80, HorizontalAlignment.Center, "")
                        .TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")
                    End If
                End With

            Case "tflvwLoadStopOrders"
                ' This layout uses the per-stop quantity fields (StopPallets, StopPieces and so
                ' on) instead of order totals. InitializeForm does not set it up, so it must be
                ' called before that list is filled.
                With tflvwLoadStopOrders
                    .TFClear()
                    .TFAddColumn("OrderContactName", "Ordered By", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("OrderNumber", "Order Number", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("EquipmentTypeDescription", "Equipment Type", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopPallets", "Handling Units", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("StopPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("StopActualWeight", "Actual Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("StopDimWeight", "Dim Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
                    .TFAddColumn("StopCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
                    'Weight, Distance, and dimensions change based on system of measurement.
                    If strSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("StopMileage", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(2)")
                    Else
                        .TFAddColumn("StopMileage", "Mileage", 80, HorizontalAlignment.Center, "Decimal(2)")
                    End If

                End With
        End Select
    End Sub

    ''' <summary>
    ''' Sets up the form once: turns on the import, routing, carrier and stop-creation abilities,
    ''' fills the load and equipment type lists from the server, defines list columns and attaches
    ''' context menus. Errors are rethrown to the caller, but the Finally block still marks the form
    ''' unmodified and initialized.
    ''' </summary>
    Private Sub InitializeForm()

        Dim dt As DataTable
        Dim dr As DataRow
        Dim cbo As ComboBox
        Try

            CanImportCustomerOrder = True
            AllowRouteOrders = True
            CanAssignCarrier = True
            CanCreateLoadStops = True

            ' Base initialization runs before the option buttons are moved into their frames and
            ' before the list views' context menus are used below.
            TFInitializeForm()
            ' Adding the option buttons to a frame makes each frame's buttons one group, so
            ' checking one clears the others in the same frame.
            Me.fraEvents.Controls.Add(optShowNotes)
            Me.fraEvents.Controls.Add(optShowTracking)
            Me.fraEvents.Controls.Add(optShowAllEvents)

            Me.fraOrderStops.Controls.Add(optShowOrderStops)
            Me.fraOrderStops.Controls.Add(optShowAllStops)

            ' Sorting is turned off on both stop lists, so they keep the order in which rows are
            ' bound.
            tflvwStops.CanSort = False
            tflvwOrderStops.CanSort = False
            Me.optShowOrderStops.Checked = True

            mintOrderShippingID = 0
            mintQuoteID = 0

            ' Populating stays True through the lookups and column setup and is reset in Finally,
            ' even when an exception is thrown.
            Populating = True

            ' Load types come from the remote lookups service for the user's company and
            ' subscriber; each item pairs the description with the LoadTypeID.
            dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetLoadTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            cbo = Me.cboLoadType
            cbo.Items.Clear()
            For Each dr In dt.Rows
                cbo.Items.Add(New basStringUtils.ComboItem(CStr(dr("LoadTypeDescription")), CInt(dr("LoadTypeID"))))
            Next
            ' A form without load types cannot go on, so an empty list is turned into an error the
            ' caller must handle.
            If cbo.Items.Count = 0 Then
                Throw New System.Exception("There are no load types in the Load Types table.  Please contact a system administrator.")
            End If

            dt = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
            cbo = Me.cboEquipmentType
            cbo.Items.Clear()
            ' The blank item with ID 0 comes first, so a load can be left with no equipment type;
            ' no check is made for an empty equipment list.
            cbo.Items.Add(New basStringUtils.ComboItem("", 0))
            For Each dr In dt.Rows
                cbo.Items.Add(New basStringUtils.ComboItem(CStr(dr("EquipmentTypeDescription")), CInt(dr("EquipmentTypeID"))))
            Next

            SetupColumnHeaders("tflvwStops")
            SetupColumnHeaders("tflvwOrders")
            SetupColumnHeaders("tflvwCharges")
            SetupColumnHeaders("tflvwCosts")
            SetupColumnHeaders("tflvwOrderStops")
            SetupColumnHeaders("tflvwEvents")
            ' Only the order-stop list accepts drag and drop here.
            tflvwOrderStops.AllowDrop = True

            ' The import link gets a menu only when at least one import source is allowed, and
            ' each item is added only for its own flag.
            If CanImportCustomerOrder Or AllowRouteOrders Then
                lnkLoadOrdersImport.ContextMenu = New ContextMenu
                If CanImportCustomerOrder Then lnkLoadOrdersImport.ContextMenu.MenuItems.Add("From Quotes", AddressOf Me.ImportQuote)
                If AllowRouteOrders Then lnkLoadOrdersImport.ContextMenu.MenuItems.Add("From Orders", AddressOf Me.ImportLoadOrder)
            End If

            If CanCreateLoadStops Then
                ' Menu items are kept in fields so their state can be changed later; the dropoff
                ' item exists only when stops may be created.
                mmnuCreateDropoffForPickup = tflvwStops.ContextMenu.MenuItems.Add("Create dropoff for this pickup", AddressOf Me.CopyPickupToNewDropoffStop)
            End If
            mmnuDispatchStop = tflvwStops.ContextMenu.MenuItems.Add("Dispatch", AddressOf Me.DispatchStop)
            mmnuSendRebillNotification = tflvwCharges.ContextMenu.MenuItems.Add("Send Re-bill Notification", AddressOf Me.SendRebillNotification)
            mmnuCreateCorrespondingChargeLoadInvoice = tflvwCosts.ContextMenu.MenuItems.Add("Create corresponding customer invoice", AddressOf Me.CreateCorrespondingChargeLoadInvoice)
            mmnuRemoveLoadOrderFromLoad = tflvwOrders.ContextMenu.MenuItems.Add("Move Order To Unrouted", AddressOf Me.RemoveLoadOrderFromLoad)

            lnkUpdateWorkflowStatus.ContextMenu = New ContextMenu
            ' All six workflow items share the ChangeWorkflowStatus handler, so the stored item
            ' references are what tell the chosen status apart.
            mmnuRemoveWorkflowStatus = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Clear Status", AddressOf Me.ChangeWorkflowStatus)
            mmnuChangeWorkflowStatusNeedsReview = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Move to Needs Review", AddressOf Me.ChangeWorkflowStatus)
            mmnuChangeWorkflowStatusWaitingForRateConf = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Move to Waiting For Rate Conf", AddressOf Me.ChangeWorkflowStatus)
            mmnuChangeWorkflowStatusConfirmPayment = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Move to Confirm Payment", AddressOf Me.ChangeWorkflowStatus)
            mmnuChangeWorkflowStatusReadyForDispatch = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Move to Ready For Dispatch", AddressOf Me.ChangeWorkflowStatus)
            mmnuChangeWorkflowStatusHold = lnkUpdateWorkflowStatus.ContextMenu.MenuItems.Add("Move to Hold", AddressOf Me.ChangeWorkflowStatus)

        Catch ex As System.Exception
            Throw ex
        Finally
            Populating = False
            ' Resetting Modified after population means the values loaded above never count as
            ' user edits.
            Modified = False
            dr = Nothing
            If Not dt Is Nothing Then
                dt.Dispose()
            End If
            UpdateUI()
            ' The flag is set even when setup failed, since it sits in Finally.
            mbInitialized = True
        End Try


    End Sub

    ''' <summary>
    ''' Delegates to the load object; on an error the message is shown and the function returns
    ''' Nothing, so callers must check the result before adding it to a table.
    ''' </summary>
    Public Function CreateNewStopOrderRow(ByVal intLoadStopScreenID As Integer, ByVal intLoadOrderScreenID As Integer) As DataRow
        Try
            CreateNewStopOrderRow = mobjLoad.CreateNewStopOrderRow(intLoadStopScreenID, intLoadOrderScreenID)
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Same pattern as CreateNewStopOrderRow: an error is shown and Nothing is returned instead of
    ''' a row.
    ''' </summary>
    Public Function CreateInvoiceOrderRow(ByVal intLoadInvoiceScreenID As Integer, ByVal intLoadOrderScreenID As Integer) As DataRow
        Try
            CreateInvoiceOrderRow = mobjLoad.CreateInvoiceOrderRow(intLoadInvoiceScreenID, intLoadOrderScreenID)
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function

    ''' <summary>
    ''' Only the two screen IDs are passed to the load object to build the invoice-stop link row; on
    ''' error Nothing is returned.
    ''' </summary>
    Public Function CreateInvoiceStopRow(ByVal intLoadInvoiceScreenID As Integer, ByVal intLoadInvoiceID As Integer, ByVal intLoadStopScreenID As Integer, ByVal intLoadStopID As Integer) As DataRow
        Try
            CreateInvoiceStopRow = mobjLoad.CreateInvoiceStopRow(intLoadInvoiceScreenID, intLoadStopScreenID)
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Unlike the other wrappers, errors are rethrown rather than shown, so the caller must handle
    ''' a failed charge row.
    ''' </summary>
    Public Function CreateInvoiceChargeRow(ByVal intLoadInvoiceScreenID As Integer, ByVal intLoadInvoiceID As Integer) As DataRow
        Try
            CreateInvoiceChargeRow = mobjLoad.CreateInvoiceChargeRow(intLoadInvoiceScreenID, intLoadInvoiceID)
        Catch ex As System.Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Removes an order by its screen ID through the load object; on an error the message is shown
    ''' and False is returned.
    ''' </summary>
    Public Function RemoveOrderFromLoad(ByVal intLoadOrderScreenID As Integer) As Boolean
        Try
            RemoveOrderFromLoad = mobjLoad.RemoveOrderFromLoad(intLoadOrderScreenID)
        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        End Try
    End Function


    ''' <summary>
    ''' Deletes the order row itself: a row added since the last AcceptChanges is removed at once,
    ''' while any other row is only marked Deleted until changes are accepted.
    ''' </summary>
    Public Function RemoveOrderFromLoad(ByVal objDROrder As DataRow) As Boolean
        Try
            objDROrder.Delete()
            Return True
        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Offers to attach a stop to an existing carrier freight bill: finds the first editable
    ''' invoice on this load for the stop's carrier, asks the user, and on Yes adds a
    ''' LoadInvoiceStops row linking the two.
    ''' </summary>
    Public Sub PromptForCarrierInvoiceAddition(ByVal objDRStop As DataRow)
        Dim intLoadStopScreenID As Integer
        Dim intAgentContactID As Integer
        Dim intLoadInvoiceID As Integer
        Dim intLoadInvoiceScreenID As Integer
        Dim drLoadInvoice, newDRLoadInvoiceStop As DataRow
        Dim strPRONumber As String
        Dim intLoadStopID As Integer
        Try
            intLoadStopScreenID = CInt(objDRStop("LoadStopScreenID"))
            intLoadStopID = CInt(objDRStop("LoadStopID"))
            intAgentContactID = CInt(Nz(objDRStop("AgentContactID"), 0))
            ' A stop with no carrier has nothing to match against, so it returns at once; the
            ' Finally block still runs.
            If intAgentContactID = 0 Then Exit Sub

            intLoadInvoiceScreenID = 0
            For Each drLoadInvoice In mobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                ' Deleted rows are skipped before their fields are read, because ADO.NET throws
                ' when reading the current values of a deleted row.
                If drLoadInvoice.RowState <> DataRowState.Deleted AndAlso CInt(Nz(drLoadInvoice("AgentContactID"), 0)) = intAgentContactID Then
                    'Check read only status by screen id
                    If BridaLin.ClientObjects.clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CInt(drLoadInvoice("LoadInvoiceScreenID")), "LoadInvoice", pobjUser.UserInfo) = "" Then
                        intLoadInvoiceScreenID = CInt(drLoadInvoice("LoadInvoiceScreenID"))
                        intLoadInvoiceID = CInt(drLoadInvoice("LoadInvoiceID"))
                        strPRONumber = Nz(drLoadInvoice("PRONumber"))
                        ' Only the first match is used, so later invoices for the same carrier are
                        ' never offered.
                        Exit For
                    End If
                End If
            Next

            ' The prompt is shown only if a matching invoice was found; a blank PRO number appears
            ' as "(blank)" in the message, and answering No leaves the data unchanged.
            If (intLoadInvoiceScreenID > 0) AndAlso _
             (MsgBox("Carrier " & objDRStop("AgentContactCode") & " has a freight bill (PRO #: " & IIf(strPRONumber = "", "(blank)", strPRONumber) & ") on this load.  Would you like to add stop " & objDRStop("StopSequence") & " to this freight bill?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes) Then
                newDRLoadInvoiceStop = CreateInvoiceStopRow(intLoadInvoiceScreenID, intLoadInvoiceID, intLoadStopScreenID, intLoadStopID)
                ' The new link row is created first, then added to the LoadInvoiceStops table of
                ' the same data set.
                mobjLoad.LoadDataSet.Tables("LoadInvoiceStops").Rows.Add(newDRLoadInvoiceStop)
            End If

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            drLoadInvoice = Nothing
            newDRLoadInvoiceStop = Nothing
        End Try

    End Sub

#End Region

    
End Class
